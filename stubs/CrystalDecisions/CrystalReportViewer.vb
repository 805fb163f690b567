' Stand-in for the Crystal Reports viewer control (CrystalDecisions.Windows.Forms), which is not
' served for Linux: it shows the report's text objects above a grid of the report's rows.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly FTexts As New Label
        Private ReadOnly FGrid As New DataGridView
        Private FReport As ReportDocument

        Public Sub New()
            FTexts.Dock = DockStyle.Top
            FTexts.AutoSize = True
            FGrid.Dock = DockStyle.Fill
            FGrid.ReadOnly = True
            FGrid.AllowUserToAddRows = False
            Controls.Add(FGrid)
            Controls.Add(FTexts)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return FReport
            End Get
            Set(ByVal value As Object)
                FReport = value
                FTexts.Text = String.Join(vbCrLf, FReport.ReportDefinition.ReportObjects.OfType(Of TextObject).Select(Function(t) t.Text))
                FGrid.DataSource = FReport.DataSource
            End Set
        End Property
    End Class
End Namespace
