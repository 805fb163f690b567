' Builds a ledger report for a date range. For each posting account, optionally narrowed by an
' account-code prefix, it first works out an opening balance covering the span before the range.
' It then reads every voucher line in the range and appends rows that carry a running balance,
' followed by a 合計 row for that account. The same loop runs against SQL Server or against a Jet
' OLE DB file, depending on SqlVerFlag. All rows go into one DataTable keyed by a sequential
' ItemNo, which is handed to Frm_DeliveryReport2.列印分類帳1 only when at least one account was read.
' 取得總筆數 supplies the progress bar's upper bound before the loop starts.
Imports System.Data.OleDb
Imports System.Data.SqlClient


''' <summary>
''' Form whose Load sets the default inputs and whose 執行 override starts the report from the current
''' control values.
''' </summary>
Public Class F007_分類帳報表
    Inherits A001_DialogFrmBase

    Private Sub F007_分類帳報表_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The start date defaults to the first day of the current month: year and month are
        ' formatted, "01" is appended, and the string converts to a Date on assignment.
        DateTimePicker1.Value = Format(Now, "yyyy/MM/") & "01"
        DateTimePicker2.Value = Now
        Label7.Text = "分類帳(不含金額為零)"
        ComboBox1.DisplayMember = "AccountCode"
        ' The combo box shows account codes. Its text becomes the SubNo prefix filter, and empty
        ' text means all accounts.
        ComboBox1.DataSource = S001_Load會計科目()
        ToolTip1.SetToolTip(ComboBox1, "不指定科目代號的話，查詢全部科目。")
    End Sub

    ''' <summary>
    ''' The picker values are formatted as yyyy/MM/dd strings and converted back to Date by the
    ''' parameter types, which drops any time of day. ComboBox2's text is passed as AccID, and 列印分類帳
    ''' also reads it again for the type number and the report caption.
    ''' </summary>
    Public Overrides Sub 執行()
        列印分類帳(Format(DateTimePicker1.Value, "yyyy/MM/dd"), Format(DateTimePicker2.Value, "yyyy/MM/dd"), ComboBox1.Text, ComboBox2.Text)
    End Sub



    ''' <summary>
    ''' Adds the report's display columns to a table that already holds the unique ItemNo key. The
    ''' amounts and the running balance T餘額 are Double and the rest are String; columns that a row
    ''' never sets stay DBNull on opening and total rows.
    ''' </summary>
    Private Shared Sub 設定列印分類帳資料欄位(ByVal workTable As DataTable)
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


        workTable.Columns.Add("T餘額", Type.GetType("System.Double"))
        workTable.Columns.Add("Explain", Type.GetType("System.String"))
    End Sub

    ''' <summary>
    ''' Writes one block per account: an optional 期初 row, one row per voucher line, then a 合計 row.
    ''' ItemID numbers every row in order, so ItemNo stays unique across accounts. Any exception is
    ''' shown in a message box and no report opens.
    ''' </summary>
    Public Sub 列印分類帳(ByVal D1 As Date, ByVal D2 As Date, ByVal SubNo As String, ByVal AccID As String)

        '先運算期初餘額
        Dim SumAmount As Double
        ' Borrow1Amount and Borrow2Amount collect the period's 借 and 貸 totals for the current
        ' account and are reset before each account.
        Dim Borrow1Amount As Double
        Dim Borrow2Amount As Double
        Label6.Visible = True

        Dim S6 As String
        If AccID = "" Then
            S6 = ""
        Else
            S6 = " AND (AccNo ='" & AccID & "')"
        End If

        Dim S7 As String
        If SubNo = "" Then
            S7 = ""
        Else
            S7 = " AND ( SubjectCode ='" & SubNo & "') "
        End If


        Dim ItemID As Integer = 0
        Try
            Dim MyQueryString As String
            Dim TotalAmount As Double
            Dim TotalAmount2 As Double
            Dim i As Long

            Label6.Visible = True
            ' The year of D1 is passed as a number. The returned year string decides where the
            ' opening-balance span begins.
            Dim 起始年度 As String = 取得查詢起始年度(Val(Format(D1, "yyyy")))
            Dim A1, A2 As Object
            Dim D3 As Date

            ' 取得查詢起始年度 returning 0 marks the first year on record. The opening span then starts at
            ' 1999/01/01; otherwise it starts on January 1 of 起始年度.
            If 起始年度 = 0 Then '查詢的是第一年份，所以設為最早的時間。
                D3 = "1999/01/01"
            Else
                D3 = 起始年度 & "/01/01"
            End If

            ' D4 ends the opening span, so opening balances cover movements before D1 and the
            ' detail rows start at D1 itself.
            Dim D4 As Date = 取得前一天(D1)

            Dim myTable As New DataTable("會計傳票")
            Dim myT1 As DataColumn = myTable.Columns.Add("ItemNo", Type.GetType("System.String"))
            myT1.AllowDBNull = False
            ' ItemNo is non-null and unique, so every row added below must take a fresh ItemID. A
            ' repeated value would throw a ConstraintException and land in the Catch, so no report
            ' would open.
            myT1.Unique = True
            設定列印分類帳資料欄位(myTable)
            ' This is set before the loop because each account read assigns its ordinal to
            ' ProgressBar1.Value.
            ProgressBar1.Maximum = 取得總筆數()
            ProgressBar1.Visible = True

            Dim A01 As String = ""

            ' Only the part before the first "-" is kept as the code prefix, so "1101-x" gives
            ' "1101" and "1101" stays as it is. The prefix plus "%" then matches that code and
            ' every code that begins with it.
            If SubNo <> "" Then
                If InStr(SubNo, "-") = 0 Then
                    A01 = Trim(SubNo)
                Else
                    A01 = Trim(Strings.Left(SubNo, InStr(SubNo, "-") - 1))
                End If

            End If

            Dim m1 As String
            ' Only accounts with ControlSubject = 0 are read, in AccountCode order, and that order
            ' sets the order of the blocks in the report.
            If A01 = "" Then
                m1 = "Select D001_AccountingSubject.* " _
                   & "From D001_AccountingSubject Where ControlSubject = 0 Order By D001_AccountingSubject.AccountCode"
            Else
                m1 = "Select D001_AccountingSubject.* " _
                    & "From D001_AccountingSubject Where ControlSubject = 0 " _
                    & "AND (D001_AccountingSubject.AccountCode Like @A01 ) Order By D001_AccountingSubject.AccountCode"

            End If


            Dim TypeNo As String

            ' A blank ComboBox2 falls back to type "001". The value reaches only the
            ' opening-balance sums, not the detail query.
            If ComboBox2.Text.Trim = "" Then
                TypeNo = "001"
            Else
                TypeNo = ComboBox2.Text.Trim
            End If

            Dim int_OutSideBook As Integer

            ' Only the exact text "外帳" selects 1; any other text, blank included, gives 0. This
            ' flag likewise reaches only the opening-balance sums.
            Select Case ComboBox3.Text.Trim
                Case "外帳"
                    int_OutSideBook = 1
                Case Else
                    int_OutSideBook = 0
            End Select

            If SqlVerFlag Then


                ' SQL Server
                A1 = New SqlConnection(PwsSourceString) '開啟資料庫的連結
                ' A1 stays open while the reader A3 walks the accounts. Each account's detail
                ' query runs on a second connection, B1, because a SQL Server connection with an
                ' open reader cannot run another command unless multiple active result sets are
                ' enabled.
                A1.Open()
                A2 = New SqlCommand(m1, A1)
                ' The parameter is added only when a prefix exists, matching the two forms of m1
                ' built above.
                If A01 <> "" Then A2.Parameters.AddWithValue("@A01", A01 & "%")
                A2.ExecuteNonQuery()
                Dim A3 As SqlDataReader = A2.ExecuteReader()
                i = 0

                While A3.Read()
                    i = i + 1
                    ProgressBar1.Value = i '設定目前進度值
                    ' Shows the account being processed; the DoEvents call lets the label and the
                    ' progress bar repaint during the long loop.
                    Label5.Text = A3("AccountCode") & " -- " & A3("AccountTitle")
                    '目前狀態顯示於 Lable5。
                    Application.DoEvents()
                    Borrow1Amount = 0
                    Borrow2Amount = 0
                    ' Opening balance for this account: its own side less the other. The own side is 借 when
                    ' LendingType is True, else 貸. The span is D3 to D4, and 起始年度 - 1 relies on implicit
                    ' string-to-number conversion: "2023" gives 2022, and 0 gives -1.
                    SumAmount = 取得科目合計(IIf(A3("LendingType") = True, "借", "貸"), NoNull(A3("AccountCode")), D3, D4, 起始年度 - 1, TypeNo, int_OutSideBook) - 取得科目合計(IIf(A3("LendingType") = True, "貸", "借"), NoNull(A3("AccountCode")), D3, D4, 起始年度 - 1, TypeNo, int_OutSideBook)

                    MyQueryString = " And (D004_Subpoena_Details.SubjectCode like  @SubjectCode ) "
                    ' Dates are spliced in as eight-digit yyyyMMdd numbers, so SubpoenaDate is
                    ' compared in that same form. The Order By groups lines by SubjectCode first,
                    ' which the header logic below relies on.
                    m1 = "Select D004_Subpoena_Details.Explain AS Explain1," _
                  & "D004_Subpoena_Main.*,D004_Subpoena_Details.* From D004_Subpoena_Main,D004_Subpoena_Details " _
                  & "Where  (D004_Subpoena_Main.SubpoenaDate >= " & Format(D1, "yyyyMMdd") & " ) And  (D004_Subpoena_Main.SubpoenaDate <=" & Format(D2, "yyyyMMdd") & " ) " _
                  & MyQueryString _
                  & " And (D004_Subpoena_Main.SubpoenaNo=D004_Subpoena_Details.SubpoenaNo)  Order By D004_Subpoena_Details.SubjectCode,SubpoenaDate,D004_Subpoena_Main.SubpoenaNo,ItemNo,D004_Subpoena_Details.Explain,Borrow"
                    '取得目前月份的金額
                    Using B1 As Object = New SqlConnection(PwsSourceString) '開啟資料庫的連結
                        '借 + 計算方式 貸 - 計算方式
                        B1.Open()
                        A2 = New SqlCommand(m1, B1)
                        A2.Parameters.AddWithValue("@SubjectCode", NoNull(A3("AccountCode")) & "%")
                        A2.ExecuteNonQuery()
                        Dim A30 As SqlDataReader = A2.ExecuteReader()

                        Dim WorkAccountCode As String = ""
                        Dim HasLines As Boolean = False
                        While A30.Read()
                            Application.DoEvents()
                            HasLines = True

                            ' A new 期初 row is written each time SubjectCode changes. Because the
                            ' LIKE prefix can match several sub-codes, one account may produce
                            ' several headers, and each shows the running SumAmount reached so far
                            ' rather than that sub-code's own opening.
                            If WorkAccountCode <> NoNull(A30("SubjectCode")) Then
                                WorkAccountCode = NoNull(A30("SubjectCode"))
                                Dim NewRow As DataRow = myTable.NewRow
                                ItemID = ItemID + 1
                                NewRow("ItemNo") = ItemID
                                NewRow("SubjectCode") = NoNull(A30("SubjectCode"))
                                NewRow("SubjectName") = NoNull(A30("SubjectName"))
                                NewRow("Explain1") = "期初"
                                NewRow("T餘額") = SumAmount

                                TotalAmount = TotalAmount + Borrow1Amount
                                TotalAmount2 = TotalAmount2 + Borrow2Amount
                                myTable.Rows.Add(NewRow)
                            End If

                            Dim NewRow1 As DataRow = myTable.NewRow
                            ItemID = ItemID + 1
                            '傳票 序號答字日期科目代號科目名稱摘要借出 借入餘額
                            'ItemNo,SubpoenaNo,SubpoenaDate,SubjectCode,SubjectName,
                            'Borrow1,Borrow2,Amount1,Amount2
                            NewRow1("ItemNo") = ItemID
                            NewRow1("SubpoenaDate") = NoNull(A30("SubpoenaDate"))
                            NewRow1("SubpoenaNo") = NoNull(A30("SubpoenaNo"))
                            NewRow1("SubjectCode") = NoNull(A30("SubjectCode"))
                            NewRow1("SubjectName") = NoNull(A30("SubjectName"))
                            ' The sign follows the account's side: with LendingType True, a 借
                            ' amount raises the balance and a 貸 amount lowers it, and the Else
                            ' branch reverses this. For example, an opening of 1000 followed by 借
                            ' 200 gives 1200, and then 貸 50 gives 1150.
                            If A3("LendingType") = True Then '借 + 計算方式 貸 - 計算方式
                                ' A Borrow value other than the listed spellings matches neither
                                ' case. The row then keeps empty amount and balance columns, and
                                ' the totals are unchanged.
                                Select Case A30("Borrow")
                                    Case "借", "借"
                                        NewRow1("Borrow1") = NoNull(A30("Borrow"))
                                        ' Val reads the leading numeric part of the text, so an
                                        ' empty or non-numeric amount counts as 0.
                                        NewRow1("Amount1") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount + Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow1Amount = Borrow1Amount + Val(NoNull(A30("Amount")))
                                    Case "貸", "贷"
                                        NewRow1("Borrow2") = NoNull(A30("Borrow"))
                                        NewRow1("Amount2") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount - Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow2Amount = Borrow2Amount + Val(NoNull(A30("Amount")))
                                End Select
                            Else
                                Select Case A30("Borrow") '借 - 計算方式 貸 + 計算方式
                                    Case "借", "借"
                                        NewRow1("Borrow1") = NoNull(A30("Borrow"))
                                        NewRow1("Amount1") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount - Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow1Amount = Borrow1Amount + Val(NoNull(A30("Amount")))
                                    Case "貸", "贷"
                                        NewRow1("Borrow2") = NoNull(A30("Borrow"))
                                        NewRow1("Amount2") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount + Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow2Amount = Borrow2Amount + Val(NoNull(A30("Amount")))
                                End Select
                            End If

                            NewRow1("Explain1") = NoNull(A30("Explain1"))

                            myTable.Rows.Add(NewRow1)
                            Application.DoEvents()

                        End While
                        ' An account with no lines in the range still gets a 期初 row, but only when
                        ' its opening balance is positive. A zero or negative opening produces no
                        ' header.
                        If HasLines = False AndAlso SumAmount > 0 Then

                            WorkAccountCode = NoNull(A3("AccountCode"))

                            Dim NewRow As DataRow = myTable.NewRow
                            ItemID = ItemID + 1
                            NewRow("ItemNo") = ItemID
                            NewRow("SubjectCode") = NoNull(A3("AccountCode"))
                            NewRow("SubjectName") = A3("AccountTitle")
                            NewRow("Explain1") = "期初"
                            NewRow("T餘額") = SumAmount
                            myTable.Rows.Add(NewRow)
                            Application.DoEvents()
                        End If
                        ' A 合計 row is added for every account read, even one with no lines. Its
                        ' T餘額 is the period's net movement on the account's own side, excluding
                        ' the opening: with 借 200 and 貸 50 on a 借-side account it shows 150.
                        Dim NewRow2 As DataRow = myTable.NewRow
                        ItemID = ItemID + 1
                        NewRow2("ItemNo") = ItemID
                        NewRow2("Amount1") = Borrow1Amount
                        NewRow2("Amount2") = Borrow2Amount
                        NewRow2("Explain1") = "合計"
                        If A3("LendingType") = True Then
                            NewRow2("T餘額") = Borrow1Amount - Borrow2Amount
                        Else
                            NewRow2("T餘額") = Borrow2Amount - Borrow1Amount
                        End If
                        myTable.Rows.Add(NewRow2)
                        '總計
                        TotalAmount = TotalAmount + Borrow1Amount
                        TotalAmount2 = TotalAmount2 + Borrow2Amount
                        Application.DoEvents()
                        Borrow1Amount = 0
                        Borrow2Amount = 0
                    End Using

                End While
                A3.Close() : A1.Close()
                ' i counts accounts read, not voucher lines. The message appears only when no
                ' account matched the filter, and the report is not opened in that case.
                If i = 0 Then
                    MsgBox("查無資料。")
                    Exit Sub
                End If

            Else
                ' The Jet branch mirrors the SQL Server branch step by step, with PwsSourceString
                ' used as the data source of the OLE DB connection string.
                Dim objBuilder As OleDbConnectionStringBuilder = New OleDbConnectionStringBuilder
                '使用資料庫連結建立器物件
                objBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                objBuilder.DataSource = PwsSourceString
                A1 = New OleDbConnection(objBuilder.ConnectionString) '開啟資料庫的連結
                A1.Open()
                A2 = New OleDbCommand(m1, A1)
                ' OLE DB binds parameters by position, so the single @A01 parameter lines up with
                ' the single placeholder in m1.
                If A01 <> "" Then A2.Parameters.AddWithValue("@A01", A01 & "%")
                A2.ExecuteNonQuery()
                Dim A3 As OleDbDataReader = A2.ExecuteReader()
                i = 0
                While A3.Read()
                    i = i + 1
                    ProgressBar1.Value = i '設定目前進度值
                    Label5.Text = A3("AccountCode") & " -- " & A3("AccountTitle")
                    '目前狀態顯示於 Lable5。
                    Application.DoEvents()
                    Borrow1Amount = 0
                    Borrow2Amount = 0
                    SumAmount = 取得科目合計(IIf(A3("LendingType") = True, "借", "貸"), NoNull(A3("AccountCode")), D3, D4, 起始年度 - 1, TypeNo, int_OutSideBook) - 取得科目合計(IIf(A3("LendingType") = True, "貸", "借"), NoNull(A3("AccountCode")), D3, D4, 起始年度 - 1, TypeNo, int_OutSideBook)

                    MyQueryString = " And (D004_Subpoena_Details.SubjectCode like  @SubjectCode ) "
                    m1 = "Select D004_Subpoena_Details.Explain AS Explain1," _
                  & "D004_Subpoena_Main.*,D004_Subpoena_Details.* From D004_Subpoena_Main,D004_Subpoena_Details " _
                  & "Where  (D004_Subpoena_Main.SubpoenaDate >= " & Format(D1, "yyyyMMdd") & " ) And  (D004_Subpoena_Main.SubpoenaDate <=" & Format(D2, "yyyyMMdd") & " ) " _
                  & MyQueryString _
                  & " And (D004_Subpoena_Main.SubpoenaNo=D004_Subpoena_Details.SubpoenaNo)  Order By D004_Subpoena_Details.SubjectCode,SubpoenaDate,D004_Subpoena_Main.SubpoenaNo,ItemNo,D004_Subpoena_Details.Explain,Borrow"
                    '取得目前月份的金額
                    objBuilder = New OleDbConnectionStringBuilder
                    '使用資料庫連結建立器物件
                    objBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
                    objBuilder.DataSource = PwsSourceString
                    ' A fresh connection for each account keeps the outer reader A3 on A1
                    ' undisturbed while the detail query runs.
                    Using B1 As Object = New OleDbConnection(objBuilder.ConnectionString) '開啟資料庫的連結
                        '借 + 計算方式 貸 - 計算方式
                        B1.Open()
                        A2 = New OleDbCommand(m1, B1)
                        A2.Parameters.AddWithValue("@SubjectCode", NoNull(A3("AccountCode")) & "%")
                        A2.ExecuteNonQuery()
                        Dim A30 As OleDbDataReader = A2.ExecuteReader()

                        Dim WorkAccountCode As String = ""
                        Dim HasLines As Boolean = False
                        While A30.Read()
                            Application.DoEvents()
                            HasLines = True

                            ' This uses the same header rule as the SQL Server branch: a header
                            ' appears at each change of sub-code and carries the running
                            ' SumAmount.
                            If WorkAccountCode <> NoNull(A30("SubjectCode")) Then
                                WorkAccountCode = NoNull(A30("SubjectCode"))
                                Dim NewRow As DataRow = myTable.NewRow
                                ItemID = ItemID + 1
                                NewRow("ItemNo") = ItemID
                                NewRow("SubjectCode") = NoNull(A30("SubjectCode"))
                                NewRow("SubjectName") = NoNull(A30("SubjectName"))
                                NewRow("Explain1") = "期初"
                                NewRow("T餘額") = SumAmount

                                TotalAmount = TotalAmount + Borrow1Amount
                                TotalAmount2 = TotalAmount2 + Borrow2Amount
                                myTable.Rows.Add(NewRow)
                            End If

                            Dim NewRow1 As DataRow = myTable.NewRow
                            ItemID = ItemID + 1
                            '傳票 序號答字日期科目代號科目名稱摘要借出 借入餘額
                            'ItemNo,SubpoenaNo,SubpoenaDate,SubjectCode,SubjectName,
                            'Borrow1,Borrow2,Amount1,Amount2
                            NewRow1("ItemNo") = ItemID
                            NewRow1("SubpoenaDate") = NoNull(A30("SubpoenaDate"))
                            NewRow1("SubpoenaNo") = NoNull(A30("SubpoenaNo"))
                            NewRow1("SubjectCode") = NoNull(A30("SubjectCode"))
                            NewRow1("SubjectName") = NoNull(A30("SubjectName"))
                            ' The sign rule is the same as in the SQL Server branch, with 借 and 貸
                            ' swapping roles when LendingType is False.
                            If A3("LendingType") = True Then '借 + 計算方式 貸 - 計算方式
                                Select Case A30("Borrow")
                                    Case "借", "借"
                                        NewRow1("Borrow1") = NoNull(A30("Borrow"))
                                        NewRow1("Amount1") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount + Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow1Amount = Borrow1Amount + Val(NoNull(A30("Amount")))
                                    Case "貸", "贷"
                                        NewRow1("Borrow2") = NoNull(A30("Borrow"))
                                        NewRow1("Amount2") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount - Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow2Amount = Borrow2Amount + Val(NoNull(A30("Amount")))
                                End Select
                            Else
                                Select Case A30("Borrow") '借 - 計算方式 貸 + 計算方式
                                    Case "借", "借"
                                        NewRow1("Borrow1") = NoNull(A30("Borrow"))
                                        NewRow1("Amount1") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount - Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow1Amount = Borrow1Amount + Val(NoNull(A30("Amount")))
                                    Case "貸", "贷"
                                        NewRow1("Borrow2") = NoNull(A30("Borrow"))
                                        NewRow1("Amount2") = Val(NoNull(A30("Amount")))
                                        SumAmount = SumAmount + Val(NoNull(A30("Amount")))
                                        NewRow1("T餘額") = SumAmount
                                        Borrow2Amount = Borrow2Amount + Val(NoNull(A30("Amount")))
                                End Select
                            End If

                            NewRow1("Explain1") = NoNull(A30("Explain1"))

                            myTable.Rows.Add(NewRow1)
                            Application.DoEvents()

                        End While
                        ' As in the SQL Server branch, an account with no lines gets an opening
                        ' row only when its balance is above zero.
                        If HasLines = False AndAlso SumAmount > 0 Then

                            WorkAccountCode = NoNull(A3("AccountCode"))

                            Dim NewRow As DataRow = myTable.NewRow
                            ItemID = ItemID + 1
                            NewRow("ItemNo") = ItemID
                            NewRow("SubjectCode") = NoNull(A3("AccountCode"))
                            NewRow("SubjectName") = A3("AccountTitle")
                            NewRow("Explain1") = "期初"
                            NewRow("T餘額") = SumAmount
                            myTable.Rows.Add(NewRow)
                            Application.DoEvents()
                        End If
                        Dim NewRow2 As DataRow = myTable.NewRow
                        ItemID = ItemID + 1
                        NewRow2("ItemNo") = ItemID
                        NewRow2("Amount1") = Borrow1Amount
                        NewRow2("Amount2") = Borrow2Amount
                        NewRow2("Explain1") = "合計"
                        ' The net period movement is taken on the account's own side, so a 貸-side
                        ' account reports 貸 minus 借.
                        If A3("LendingType") = True Then
                            NewRow2("T餘額") = Borrow1Amount - Borrow2Amount
                        Else
                            NewRow2("T餘額") = Borrow2Amount - Borrow1Amount
                        End If
                        myTable.Rows.Add(NewRow2)
                        '總計
                        TotalAmount = TotalAmount + Borrow1Amount
                        TotalAmount2 = TotalAmount2 + Borrow2Amount
                        Application.DoEvents()
                        Borrow1Amount = 0
                        Borrow2Amount = 0
                    End Using

                End While
                A3.Close() : A1.Close()
                ' Because the function returns here, the table built so far is discarded and no
                ' report is opened.
                If i = 0 Then
                    MsgBox("查無資料。")
                    Exit Sub
                End If

            End If

            ' These lines are reached only when at least one account was read; the status text
            ' changes just before the report form is called.
            Label6.Visible = False
            Label5.Text = "分析完畢: 正在啟動報表..."
            Application.DoEvents()

            ' The caption joins D1 and D2 with " ~ " using the default Date-to-String conversion.
            ' ComboBox2.Text is passed unchanged, even when it is blank.
            Frm_DeliveryReport2.列印分類帳1(myTable, D1 & " ~ " & D2, ComboBox2.Text)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Counts accounts whose ControlSubject is not -1, on its own connection, and returns 0 when no
    ''' row is read. That filter differs from the ControlSubject = 0 query in 列印分類帳, so the count
    ''' can differ from the number of accounts the report loop reads.
    ''' </summary>
    Public Function 取得總筆數() As Long

        '取得總比數。
        Dim MyStr As String = "Select count(*) from D001_AccountingSubject Where ControlSubject <> -1 "
        Dim MyRetun As Long
        If SqlVerFlag Then
            Using MyConn1 As Object = New SqlConnection(PwsSourceString)
                MyConn1.Open()
                Dim MyCmd As SqlCommand = New SqlCommand(MyStr, MyConn1)
                MyCmd.ExecuteNonQuery()
                Dim A3 As SqlDataReader = MyCmd.ExecuteReader()
                If A3.Read Then
                    ' Val(NoNull(...)) turns the single count value into a number. Returning
                    ' inside Using still disposes the connection.
                    MyRetun = Val(NoNull(A3(0)))
                End If
                MyCmd = Nothing
                A3.Close()
                Return MyRetun
            End Using
        Else
            ' The Jet path builds its connection string the same way as the report method.
            Dim objBuilder As OleDbConnectionStringBuilder = New OleDbConnectionStringBuilder
            '使用資料庫連結建立器物件
            objBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
            objBuilder.DataSource = PwsSourceString
            Using MyConn1 As Object = New OleDbConnection(objBuilder.ConnectionString)
                MyConn1.Open()
                Dim MyCmd As OleDbCommand = New OleDbCommand(MyStr, MyConn1)
                MyCmd.ExecuteNonQuery()
                Dim A3 As OleDbDataReader = MyCmd.ExecuteReader()
                If A3.Read Then
                    MyRetun = Val(NoNull(A3(0)))
                End If
                MyCmd = Nothing
                A3.Close()
                Return MyRetun
            End Using
        End If


    End Function
End Class
