''' <summary>
''' Produces a journal report for a date range. 執行 formats both date pickers as yyyyMMdd and passes
''' them, with the subject-code and account selections, to 列印日記帳. That method assembles a query
''' joining voucher main and detail rows and runs it over SQL Server or Jet OLE DB, depending on
''' SqlVerFlag. 填入資料 streams the reader into the table from GetWorkTable. 填入CrystalReport then sets
''' the report's header texts from the form controls, binds the table and shows the viewer modally,
''' all while the connection is still open.
''' </summary>
Public Class F006_日記帳報表

    Private Sub F006_日記帳報表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    
    ''' <summary>
    ''' The eight-digit yyyyMMdd strings are placed unquoted into the WHERE clause, so date bounds
    ''' compare as plain numbers in calendar order; both bounds are inclusive.
    ''' </summary>
    Public Overrides Sub 執行()
         列印日記帳(Format(DateTimePicker1.Value, "yyyyMMdd"), Format(DateTimePicker2.Value, "yyyyMMdd"), ComboBox1.Text, ComboBox2.Text)
    End Sub

    ''' <summary>
    ''' Column names must match the fields the report binds to. Every column is text except Amount1
    ''' and Amount2, which are Double so the report can total them.
    ''' </summary>
    Private Shared Function GetWorkTable() As DataTable
        Dim Column As DataColumn
        '建立排程表格
        Dim workTable As New DataTable("會計傳票")
        '設定主鍵
        Column = workTable.Columns.Add("ItemNo", _
            Type.GetType("System.String"))
        ' ItemNo must be present and distinct; 填入資料 satisfies this by numbering rows 1, 2, 3 in
        ' read order.
        Column.AllowDBNull = False
        Column.Unique = True

        workTable.Columns.Add("SubpoenaNo", Type.GetType("System.String"))
        workTable.Columns.Add("SubpoenaDate", Type.GetType("System.String"))
        workTable.Columns.Add("SubpoenaType", Type.GetType("System.String"))
        workTable.Columns.Add("AccountandUser", Type.GetType("System.String"))
        workTable.Columns.Add("Explain1", Type.GetType("System.String"))
        workTable.Columns.Add("AccNo", Type.GetType("System.String"))
        workTable.Columns.Add("SubjectCode", Type.GetType("System.String"))
        workTable.Columns.Add("SubjectName", Type.GetType("System.String"))
        workTable.Columns.Add("Borrow1", Type.GetType("System.String"))
        workTable.Columns.Add("Borrow2", Type.GetType("System.String"))
        workTable.Columns.Add("Amount1", Type.GetType("System.Double"))
        workTable.Columns.Add("Amount2", Type.GetType("System.Double"))
        workTable.Columns.Add("Explain", Type.GetType("System.String"))
        Return workTable
    End Function

    ''' <summary>
    ''' dr is typed Object so late binding accepts either a SqlDataReader or an OleDbDataReader;
    ''' rows are read until the reader is exhausted.
    ''' </summary>
    Private Sub 填入資料(ByVal workTable As DataTable, ByVal dr As Object)
        Dim cnt As Integer
        Do While dr.Read
            Dim drNew As DataRow = workTable.NewRow
            ' cnt starts at 0, so the first row read gets ItemNo 1.
            cnt = cnt + 1
            drNew("ItemNo") = cnt
            drNew("SubpoenaNo") = NoNull(dr("SubpoenaNo"))
            drNew("SubjectName") = NoNull(dr("SubjectName"))
            drNew("SubpoenaType") = NoNull(dr("SubpoenaType"))
            drNew("SubpoenaDate") = NoNull(dr("SubpoenaDate"))
            drNew("Explain1") = NoNull(dr("Explain1"))
            drNew("AccNo") = NoNull(dr("AccNo"))
            drNew("SubjectCode") = NoNull(dr("SubjectCode"))
            drNew("SubjectName") = NoNull(dr("SubjectName"))
            ' The debit/credit mark splits each entry into two column pairs: "借" fills Borrow1 and
            ' Amount1, while "貸" or its simplified form "贷" fills Borrow2 and Amount2. Any other
            ' mark leaves both pairs empty. Val turns the amount text into a Double, giving 0 for
            ' text that does not start with a number.
            Select Case NoNull(dr("Borrow"))
                Case "借"
                    drNew("Borrow1") = NoNull(dr("Borrow"))
                    drNew("Amount1") = Val(NoNull(dr("Amount")))
                Case "貸", "贷"
                    drNew("Borrow2") = NoNull(dr("Borrow"))
                    drNew("Amount2") = Val(NoNull(dr("Amount")))
            End Select

            drNew("Explain") = NoNull(dr("Explain"))
            workTable.Rows.Add(drNew)
        Loop
    End Sub

    Private Sub 填入CrystalReport(ByVal workTable As DataTable)
        Dim txtobj As CrystalDecisions.CrystalReports.Engine.TextObject '宣告TXT
        Dim Y As String
        Y = ""
        ' The subject code is appended to the date-range header only when one was chosen.
        If ComboBox1.Text.Trim = "" Then
            Y = ""
        Else
            Y = " 科目代號:" & ComboBox1.Text.Trim
        End If


        Dim myReport As New P015_日記帳報表 '套用Crystal Reports 名稱

        ' Header text objects are found by their names in the report design: Text19 shows the
        ' internal/external choice, Text22 the account and Text21 the date range plus any subject
        ' code.
        txtobj = myReport.ReportDefinition.ReportObjects.Item("CompanyText")
        txtobj.Text = CompanyName1
        txtobj = myReport.ReportDefinition.ReportObjects.Item("Text19")
        txtobj.Text = ComboBox3.Text.Trim
        txtobj = myReport.ReportDefinition.ReportObjects.Item("Text22")
        txtobj.Text = ComboBox2.Text.Trim
        txtobj = myReport.ReportDefinition.ReportObjects.Item("Text21")
        txtobj.Text = Format(DateTimePicker1.Value, "yyyy年 MM月 dd日") & "~ " & Format(DateTimePicker2.Value, "yyyy年 MM月 dd日") & "  " & Y


        myReport.SetDataSource(workTable)
        Frm_DeliveryReport2.CrystalReportViewer1.ReportSource = myReport
        ' The cursor is reset before the modal viewer opens, because ShowDialog blocks until the
        ' viewer is closed.
        Me.Cursor = Cursors.Default
        Frm_DeliveryReport2.ShowDialog()

    End Sub


    ''' <summary>
    ''' Each optional filter becomes an extra AND clause only when its argument is non-empty. SQL
    ''' Server uses named @ parameters, while OLE DB uses positional "?" marks.
    ''' </summary>
    Public Sub 列印日記帳(ByVal D1 As String, ByVal D2 As String, ByVal SubNo As String, ByVal AccID As String)
        Dim AccStr As String
        If AccID = "" Then
            AccStr = ""
        Else
            AccStr = " AND " & "(" & "AccNo " & "=" & If(SqlVerFlag, "@AccNo", "?") & ")"
        End If
        Dim SubStr As String
        Dim 內外帳 As String

        Dim workTable As DataTable = GetWorkTable()
        If SubNo = "" Then
            SubStr = ""
        Else
            SubStr = " AND " & "( SubjectCode " & "=" & If(SqlVerFlag, "@SubjectCode", "?") & ") "
        End If
        ' Both the traditional and simplified spellings count as internal books. Rows with
        ' InsAndOutAcc 2 appear under either choice.
        If ComboBox3.Text.Trim = "內帳" Or ComboBox3.Text.Trim = "内帐" Then
            內外帳 = "AND (InsAndOutAcc=0 OR InsAndOutAcc =2) "
        Else
            內外帳 = "AND (InsAndOutAcc=1 OR InsAndOutAcc =2) "
        End If

        Dim SqlStr As String
      
        ' Both tables carry Explain and SubpoenaNo, so aliases keep the main explanation as
        ' Explain and the detail explanation as Explain1 for 填入資料.
        SqlStr = " SELECT D004_Subpoena_Main.SubpoenaNo AS SubpoenaNo , D004_Subpoena_Main.Explain AS " & _
                   " Explain, D004_Subpoena_Details.Explain AS  Explain1, D004_Subpoena_Main.* ," & _
                   "D004_Subpoena_Details.*  FROM D004_Subpoena_Main D004_Subpoena_Main INNER JOIN D004_Subpoena_Details D004_Subpoena_Details ON " & _
                    "D004_Subpoena_Main.SubpoenaNo=D004_Subpoena_Details.SubpoenaNo " & _
                    "WHERE (SubpoenaDate >= " & D1 & " AND SubpoenaDate <= " & D2 & ") " & SubStr & AccStr & 內外帳 & " Order By ItemNo "
        Try
            If SqlVerFlag Then
                Using Pws As New SqlClient.SqlConnection(PwsSourceString)
                    Pws.Open()
                    Dim WorkCMDPw As SqlClient.SqlCommand
                    WorkCMDPw = New SqlClient.SqlCommand(SqlStr, Pws)
                    If SubNo <> "" Then WorkCMDPw.Parameters.AddWithValue("@SubjectCode", SubNo)
                    If AccID <> "" Then WorkCMDPw.Parameters.AddWithValue("@AccNo", AccID)
                    WorkCMDPw.ExecuteNonQuery()
                    Dim wrPr As SqlClient.SqlDataReader
                    wrPr = WorkCMDPw.ExecuteReader
                    填入資料(workTable, wrPr)
                    填入CrystalReport(workTable)
                End Using
            Else
                Dim BuilderPw As New System.Data.OleDb.OleDbConnectionStringBuilder
                ' PwsSourceString serves here as the Jet database file path rather than a full
                ' connection string.
                BuilderPw.Provider = "Microsoft.Jet.OLEDB.4.0"
                BuilderPw.DataSource = PwsSourceString
                Using Pws As New OleDb.OleDbConnection(BuilderPw.ConnectionString)
                    Pws.Open()
                    Dim WorkCMDPw As OleDb.OleDbCommand
                    WorkCMDPw = New OleDb.OleDbCommand(SqlStr, Pws)
                    ' OLE DB binds "?" by position, so parameters must be added in clause order:
                    ' the subject code first, then the account, matching SubStr before AccStr in
                    ' the query.
                    If SubNo <> "" Then WorkCMDPw.Parameters.AddWithValue("@SubjectCode", SubNo)
                    If AccID <> "" Then WorkCMDPw.Parameters.AddWithValue("@AccNo", AccID)
                    WorkCMDPw.ExecuteNonQuery()
                    Dim wrPr As OleDb.OleDbDataReader
                    wrPr = WorkCMDPw.ExecuteReader
                    填入資料(workTable, wrPr)
                    填入CrystalReport(workTable)
                End Using
            End If
        Catch ex As Exception
            ' Any failure while connecting, querying or building the report is shown as a message
            ' box and goes no further.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
