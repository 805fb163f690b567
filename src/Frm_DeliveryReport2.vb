Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' 報表預覽視窗。
''' </summary>
Public Class Frm_DeliveryReport2
    Inherits System.Windows.Forms.Form

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer

    ''' <summary>
    ''' The viewer is created in code and fills the whole window.
    ''' </summary>
    Public Sub New()
        CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        CrystalReportViewer1.Dock = DockStyle.Fill
        Me.Controls.Add(CrystalReportViewer1)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "報表預覽"
    End Sub

    Public Sub 列印分類帳1(ByVal workTable As DataTable, ByVal 期間 As String, ByVal 帳冊 As String)
        顯示報表(New P016_分類帳報表, workTable, 期間, 帳冊)
    End Sub

    Public Sub 列印損益表1(ByVal workTable As DataTable, ByVal 期間 As String, ByVal 帳冊 As String)
        顯示報表(New P017_損益表, workTable, 期間, 帳冊)
    End Sub

    Private Sub 顯示報表(ByVal myReport As ReportDocument, ByVal workTable As DataTable, ByVal 期間 As String, ByVal 帳冊 As String)
        ' The report definition must contain text objects with these names. Each one is cast to
        ' TextObject before its text is set.
        CType(myReport.ReportDefinition.ReportObjects.Item("CompanyText"), TextObject).Text = CompanyName1
        CType(myReport.ReportDefinition.ReportObjects.Item("Text21"), TextObject).Text = 期間
        CType(myReport.ReportDefinition.ReportObjects.Item("Text22"), TextObject).Text = 帳冊
        ' The data is bound after the header texts, then the report is given to the viewer.
        myReport.SetDataSource(workTable)
        CrystalReportViewer1.ReportSource = myReport
        ' ShowDialog blocks, so the caller of 列印分類帳1 or 列印損益表1 waits until the preview closes.
        Me.ShowDialog()
    End Sub
End Class
