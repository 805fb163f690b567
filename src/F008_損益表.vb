' Builds an income statement for the date range and ledger chosen on the form and hands the
' finished table to a report. 執行 reads the ledger code and the inside/outside flag and calls
' 損益計算2, which takes the revenue base from 取得科目合計, lets 計算營業收入 add the revenue rows, then walks
' account codes starting 5, 6, 7 and 8 in that order. Each section adds one row per account with a
' non-zero amount, then a summary row. All rows go into the table from GetWorkTable, numbered by
' one add_i counter that 計算營業收入 receives by reference so ItemNo keeps climbing. 取得總筆數 sizes the
' progress bar that the account loops advance.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient


''' <summary>
''' Dialog form whose inherited 執行 entry point runs the statement; DateTimePicker1/2 give the
''' period, ComboBox2 the ledger and ComboBox3 the inside/outside choice.
''' </summary>
Public Class F008_損益表
    Inherits A001_DialogFrmBase


    Private Sub F008_損益表_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 將日期區間設定為 "今年度1月1日" 至 "今天" 
        DateTimePicker1.Value = Format(Now, "yyyy") & "/01/01"
        DateTimePicker2.Value = Now
        Label1.Visible = False

        Label2.Text = "查詢區間"
        ' ComboBox1 is hidden, but its Text is still passed to 損益計算2 as SubNo.
        ComboBox1.Visible = False

        ' 顯示工具提示幫助訊息
        ToolTip1.SetToolTip(ComboBox1, "不指定科目代號的話，查詢全部科目。")
    End Sub


    Public Overrides Sub 執行()
        Dim AccNo As String = "001" ' 帳冊代號
        Dim aIS As Integer = 0     ' 內外帳

        ' Both the traditional and simplified spellings give 1; any other text, including an empty
        ' box, gives 0.
        If ComboBox3.Text.Trim = "外帳" Or ComboBox3.Text.Trim = "外帐" Then
            aIS = 1
        Else
            aIS = 0
        End If


        '取得帳號
        If ComboBox2.Text.Trim = "" Then
            ' A blank ledger box falls back to "001" for the queries.
            AccNo = "001"
        Else
            AccNo = ComboBox2.Text.Trim
        End If


        損益計算2(Format(DateTimePicker1.Value, "yyyy/MM/dd"), Format(DateTimePicker2.Value, "yyyy/MM/dd"), ComboBox1.Text, AccNo, aIS)


    End Sub


    ''' <summary>
    ''' Counts subjects with SubjectType 0 and ControlSubject 0 to become ProgressBar1.Maximum;
    ''' SqlVerFlag picks SqlClient or Jet OLE DB, and if no row is read the Long default of 0 is
    ''' returned.
    ''' </summary>
    Function 取得總筆數() As Long
        Dim SQL_String As String
        SQL_String = "Select Count(*) From D001_AccountingSubject Where (D001_AccountingSubject.SubjectType = 0 AND D001_AccountingSubject.ControlSubject = 0 )  "

        If SqlVerFlag Then 'SQL 版
            Using conn As Object = New SqlConnection(PwsSourceString)
                conn.Open()
                Dim cmd As SqlCommand = New SqlCommand(SQL_String, conn)
                ' The statement is executed here and again by ExecuteReader; only the reader's
                ' first column is used as the count.
                cmd.ExecuteNonQuery()
                Dim reader As SqlDataReader = cmd.ExecuteReader
                If reader.Read() Then
                    取得總筆數 = Val(NoNull(reader.Item(0)))
                    ' Leaving the function inside Using still disposes the connection.
                    Exit Function
                End If
                cmd = Nothing
                reader = Nothing
            End Using
        Else 'Access 版
            Dim Builder As New OleDb.OleDbConnectionStringBuilder
            Builder.Provider = "Microsoft.Jet.OLEDB.4.0"
            ' In Access mode PwsSourceString is used as the Jet data source rather than as a full
            ' connection string.
            Builder.DataSource = PwsSourceString
            Using conn As Object = New OleDb.OleDbConnection(Builder.ConnectionString)
                conn.Open()
                Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand(SQL_String, conn)
                cmd.ExecuteNonQuery()
                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
                If reader.Read() Then
                    取得總筆數 = Val(NoNull(reader.Item(0)))
                    Exit Function
                End If
                cmd = Nothing
                reader = Nothing
            End Using
        End If
    End Function

    ''' <summary>
    ''' Every row of the statement shares this schema: Amount1 holds debit-side amounts, Amount2
    ''' credit-side amounts, and TotalAmount2/TotalAmount3 the totals labelled by Title2/Title3.
    ''' </summary>
    Private Shared Function GetWorkTable() As DataTable
        Dim workTable As DataTable
        Dim workColumn As DataColumn
        ' Create new DataTable instance.
        workTable = New DataTable("損益表")
        ' Create Date column and add to Columns collection.
        workColumn = workTable.Columns.Add("ItemNo", Type.GetType("System.String"))

        workColumn.AllowDBNull = False
        ' Because ItemNo is unique and non-null, adding a row whose ItemNo repeats an earlier one
        ' raises a ConstraintException, so every row must take a fresh add_i value.
        workColumn.Unique = True
        ' Create Id column.
        workTable.Columns.Add("AccNo", Type.GetType("System.String"))
        workTable.Columns.Add("Title2", Type.GetType("System.String"))
        workTable.Columns.Add("Title3", Type.GetType("System.String"))
        workTable.Columns.Add("Title", Type.GetType("System.String"))
        workTable.Columns.Add("AccountNo", Type.GetType("System.String"))
        workTable.Columns.Add("AccountTitel", Type.GetType("System.String"))
        workTable.Columns.Add("Borrow1", Type.GetType("System.String"))
        workTable.Columns.Add("Borrow2", Type.GetType("System.String"))
        workTable.Columns.Add("Amount1", Type.GetType("System.Double"))
        workTable.Columns.Add("Amount2", Type.GetType("System.Double"))
        workTable.Columns.Add("T餘額", Type.GetType("System.Double"))
        workTable.Columns.Add("Per_Cent", Type.GetType("System.Double"))

        workTable.Columns.Add("TotalAmount", Type.GetType("System.Double"))
        workTable.Columns.Add("TotalAmount2", Type.GetType("System.Double"))
        workTable.Columns.Add("TotalAmount3", Type.GetType("System.Double"))

        workTable.Columns.Add("Explain", Type.GetType("System.String"))

        ' Return the new DataTable instance.
        Return workTable
    End Function

    ''' <summary>
    ''' D1 and D2 only feed the report caption; the queries read DateTimePicker1 and DateTimePicker2
    ''' directly.
    ''' </summary>
    Public Sub 損益計算2(ByVal D1 As Date, ByVal D2 As Date, ByVal SubNo As String, ByVal AccNo As String, ByVal InsAndOutAcc As Integer)
        Dim WhereSQL As String = ""
        Dim SQL_String As String
        Dim i As Integer

        ' yyyyMMdd as a Long keeps numeric order equal to calendar order; these are the bounds
        ' passed to 取得科目借貸加總.
        Dim longDataStar As Long = Val(Format(DateTimePicker1.Value, "yyyyMMdd"))
        Dim longDataEnd As Long = Val(Format(DateTimePicker2.Value, "yyyyMMdd"))
        ' Formatting to yyyy/MM/dd drops the time of day that DateTimePicker2 gets from Now, so
        ' DataEnd is midnight of that day.
        Dim DataStar As Date = Format(DateTimePicker1.Value, "yyyy/MM/dd")
        Dim DataEnd As Date = Format(DateTimePicker2.Value, "yyyy/MM/dd")

        Dim debit As Decimal '借方
        Dim Person銷貨收入 As Decimal       '銷貨收入
        Dim Person銷貨成本 As Decimal

        Dim WorkR As DataRow
        Dim workTable As DataTable = GetWorkTable()

        Dim reader As SqlDataReader
        Dim cmd, conn As Object
        Dim add_i As Integer 'dgv index 增加量

        WorkR = workTable.NewRow
        add_i = 0     '行號

        '一、營業收入
        Person銷貨收入 = 取得科目合計("貸", "4", DataStar, DataEnd, 0, WhereSQL, InsAndOutAcc) - 取得科目合計("借", "4", DataStar, DataEnd, 0, WhereSQL, InsAndOutAcc)

        ' Progress is counted per subject read, so the maximum comes from the subject count rather
        ' than from the rows the report ends up with.
        ProgressBar1.Maximum = 取得總筆數()
        ProgressBar1.Visible = True

        Select Case ComboBox1.Text
            Case ""
                SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where ControlSubject = 0 Order By D001_AccountingSubject.AccountCode"
            Case Else
                SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where ControlSubject = 0 AND (D001_AccountingSubject.AccountCode Like '" & ComboBox1.Text & "%' ) Order By D001_AccountingSubject.AccountCode"
        End Select

        '營業收入
        '一、營業收入項
        計算營業收入(workTable, longDataStar, longDataEnd, Person銷貨收入, add_i, AccNo, InsAndOutAcc)

        '餘額1
        Person銷貨成本 = 取得科目合計("借", "5", DataStar, DataEnd, 0, WhereSQL, InsAndOutAcc) - 取得科目合計("貸", "5", DataStar, DataEnd, 0, WhereSQL, InsAndOutAcc)

        '二、銷貨項
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '5%' ) AND (D001_AccountingSubject.LendingType=-1 ) And (D001_AccountingSubject.ControlSubject=0 )  Order By D001_AccountingSubject.AccountCode"

        Dim total3 As Decimal
        Dim total2 As Decimal
        Dim NonOperatingNet As Decimal
        Dim GrossProfit As Decimal

        Dim Totaldebit1 As Decimal = 0

        ' The account loops run only when SqlVerFlag is set; otherwise this section's totals stay
        ' zero and only its summary row is added.
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ' i keeps climbing through every loop in this method; 計算營業收入 counts with its own i
                ' from zero, so the bar starts over after the revenue section.
                ProgressBar1.Value = i
                ' DoEvents lets the form repaint during the long loop, which also lets other UI
                ' events run while the table is half built.
                Application.DoEvents()
                debit = 取得科目借貸加總("借", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)
                ' Every account's amount enters the total, but only non-zero amounts get their own
                ' row.
                Totaldebit1 = Totaldebit1 + debit
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "02 營業成本"             '  02 銷貨成本
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount1") = debit

                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Credit-type 5 accounts (LendingType 0) are summed on the credit side, and that sum is
        ' subtracted from cost below.
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '5%' ) AND (D001_AccountingSubject.LendingType=0 ) And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"

        Dim Totaldebit2 As Decimal = 0

        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("貸", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_銷貨成本
                Totaldebit2 = Totaldebit2 + debit
                ' 若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "02 營業成本" '  02 銷貨成本
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    ' The "  : " prefix sets credit-side cost rows apart from the debit rows in
                    ' the printed title.
                    WorkR("AccountTitel") = "  : " & NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount2") = debit
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Net cost is debit total minus credit total; e.g. debits 600 and credits 50 give total2 =
        ' 550.
        total2 = Totaldebit1 - Totaldebit2
        ' With revenue 1000 and total2 550, gross profit is 450 and the Per_Cent below becomes 45.
        GrossProfit = Person銷貨收入 - total2


        WorkR = workTable.NewRow
        add_i = add_i + 1
        WorkR("ItemNo") = add_i
        WorkR("Title") = "02 營業成本"
        WorkR("Title2") = "營業毛利"
        WorkR("TotalAmount2") = GrossProfit
        ' Skipping the division when revenue is zero leaves Per_Cent empty (DBNull) on this row.
        If Not Person銷貨收入 = 0 Then
            WorkR("Per_Cent") = RoundA((GrossProfit / Person銷貨收入) * 100, 2, 1)      '取百分比
        End If

        workTable.Rows.Add(WorkR)
        Application.DoEvents()


        '三、營業費用項
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '6%' ) AND (D001_AccountingSubject.LendingType=-1 ) And (D001_AccountingSubject.ControlSubject=0 )  Order By D001_AccountingSubject.AccountCode"
        '營業費用科目
        Totaldebit1 = 0
        ' Expense accounts mirror the cost section: debit-type 6 accounts go to Amount1,
        ' credit-type ones to Amount2.
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("借", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_營業費用
                Totaldebit1 = Totaldebit1 + debit
                '若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "03 營業費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount1") = debit
                    If Not Person銷貨收入 = 0 Then
                        WorkR("Per_Cent") = RoundA((debit / Person銷貨收入) * 100, 2, 1)      '取百分比
                    End If
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '6%' ) AND (D001_AccountingSubject.LendingType=0 ) And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"
        Totaldebit2 = 0
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("貸", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_營業費用
                Totaldebit2 = Totaldebit2 + debit
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "03 營業費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount2") = debit
                    '取百分比
                    If Not Person銷貨收入 = 0 Then
                        WorkR("Per_Cent") = RoundA((debit / Person銷貨收入) * 100, 2, 1)      '取百分比
                    End If
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Net operating expense; e.g. debits 220 and credits 20 give total3 = 200.
        total3 = Totaldebit1 - Totaldebit2      '營業費用

        WorkR = workTable.NewRow
        add_i = add_i + 1
        WorkR("ItemNo") = add_i
        WorkR("Title2") = "營業費用合計"
        WorkR("Title") = "03 營業費用"

        WorkR("Amount1") = Totaldebit1
        WorkR("Amount2") = Totaldebit2
        WorkR("TotalAmount2") = total3

        If Not Person銷貨收入 = 0 Then
            ' The absolute value keeps the expense ratio positive even when credits exceed debits.
            WorkR("Per_Cent") = Math.Abs(RoundA((total3 / Person銷貨收入) * 100, 2, 1))      '取百分比
        End If

        '營業純益
        Dim OperatingProfit As Decimal = Person銷貨收入 - total2 - total3
        ' This same row also carries operating profit; with revenue 1000, total2 550 and total3
        ' 200 it is 250.
        WorkR("Title3") = "營業純益"
        WorkR("TotalAmount3") = OperatingProfit
        ' When both gross profit and revenue are non-zero, the operating margin replaces the
        ' expense ratio in Per_Cent; otherwise the expense ratio set above stays.
        If (Not GrossProfit = 0) And (Not Person銷貨收入 = 0) Then
            WorkR("Per_Cent") = RoundA((OperatingProfit / Person銷貨收入) * 100, 2, 1)      '取百分比
        End If

        workTable.Rows.Add(WorkR)

        '四、營業外收入與費用項
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '7%' ) AND (D001_AccountingSubject.LendingType=0 ) And (D001_AccountingSubject.ControlSubject=0 )  Order By D001_AccountingSubject.AccountCode"
        ' The sign order is reversed from the expense sections: credit-type 7 accounts are income
        ' and go to Amount2, debit-type ones are expense and go to Amount1.
        Totaldebit1 = 0
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("貸", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_營業外收入
                Totaldebit1 = Totaldebit1 + debit
                ' 若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "04 營業外收入與費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount2") = debit
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '7%' ) AND (D001_AccountingSubject.LendingType=-1 ) And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"
        Totaldebit2 = 0
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("借", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_營業外費用
                Totaldebit2 = Totaldebit2 + debit
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "04 營業外收入與費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount1") = debit
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Net non-operating result is income minus expense; e.g. 40 income and 10 expense give 30.
        NonOperatingNet = Totaldebit1 - Totaldebit2      '營外收入與費用合計
        WorkR = workTable.NewRow
        add_i = add_i + 1
        WorkR("ItemNo") = add_i
        WorkR("Title") = "04 營業外收入與費用"
        WorkR("Title2") = "營業外收入費用合計"
        WorkR("TotalAmount2") = NonOperatingNet

        Dim PreTaxProfit As Decimal
        ' Continuing the example, 1000 - 550 - 200 + 30 gives pre-tax profit 280.
        PreTaxProfit = Person銷貨收入 - total2 - total3 + NonOperatingNet
        WorkR("Title3") = "稅前純益"
        ' As in section 03, Title2's total is in TotalAmount2 and Title3's in TotalAmount3, so this
        ' row carries both the non-operating net and pre-tax profit.
        WorkR("TotalAmount3") = PreTaxProfit


        If Not Person銷貨收入 = 0 Then
            WorkR("Per_Cent") = RoundA((PreTaxProfit / Person銷貨收入) * 100, 2, 1)      '取百分比
        End If

        workTable.Rows.Add(WorkR)

        '五、所得稅費用項
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '8%' ) AND (D001_AccountingSubject.LendingType=-1 ) And (D001_AccountingSubject.ControlSubject=0 )  Order By D001_AccountingSubject.AccountCode"
        ' Tax accounts follow the expense pattern: debit-type 8 accounts increase the tax total
        ' and credit-type ones reduce it.
        Totaldebit1 = 0
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("借", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_所得稅費用
                Totaldebit1 = Totaldebit1 + debit
                ' 若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow

                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "05 所得稅費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount1") = debit
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '8%' ) AND (D001_AccountingSubject.LendingType=0 ) And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"
        Totaldebit2 = 0
        If SqlVerFlag Then 'SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("貸", NoNull(reader.Item("AccountCode")), longDataStar, longDataEnd, AccNo, InsAndOutAcc)      '損益_所得稅費用
                Totaldebit2 = Totaldebit2 + debit
                If Not debit = 0 Then

                    WorkR = workTable.NewRow

                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "05 所得稅費用"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount2") = debit
                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Net tax is debit total minus credit total; e.g. 56 with no credits gives TotalCostM =
        ' 56.
        Dim TotalCostM As Decimal = Totaldebit1 - Totaldebit2      '所得稅費用合計
        WorkR = workTable.NewRow
        add_i = add_i + 1
        WorkR("ItemNo") = add_i
        WorkR("Title") = "05 所得稅費用"
        WorkR("Amount1") = Totaldebit1
        WorkR("Amount2") = Totaldebit2
        WorkR("Title2") = "所得稅費用合計"
        WorkR("TotalAmount2") = TotalCostM
        ' 取百分比
        If Not Person銷貨收入 = 0 Then
            WorkR("Per_Cent") = RoundA((TotalCostM / Person銷貨收入) * 100, 2, 1)      '取百分比
        End If

        '本期純益
        Dim Totalprofit As Decimal = Person銷貨收入 - total2 - total3 + NonOperatingNet - TotalCostM
        ' With the running example, 280 - 56 gives net profit 224, and Per_Cent becomes 22.4.
        WorkR("Title3") = "本期純益"
        WorkR("TotalAmount3") = Totalprofit
        ' 取百分比
        If Not Person銷貨收入 = 0 Then
            ' This uses the same guard as the tax ratio above, so whenever revenue is non-zero the
            ' row ends with the net-profit margin rather than the tax ratio.
            WorkR("Per_Cent") = RoundA((Totalprofit / Person銷貨收入) * 100, 2, 1)      '本期純益百分比
        End If

        workTable.Rows.Add(WorkR)


        ' Label6 is hidden so it does not overlap Label5's status text.
        Label6.Visible = False    '要不然會蓋到字
        Label5.Text = "分析完畢: 正在啟動報表..."
        ' The caption joins D1 and D2 in the current culture's date format, and ComboBox2.Text is
        ' passed as typed, so a blank box shows blank even though the queries used "001".
        Application.DoEvents()


        'Show
        Frm_DeliveryReport2.列印損益表1(workTable, D1 & " ~ " & D2, ComboBox2.Text)
    End Sub
    ''' <summary>
    ''' Adds the revenue detail rows and one net-revenue summary row to workTable, advancing add_i
    ''' by reference so the caller's later rows continue the numbering without repeating an ItemNo;
    ''' the net revenue it returns is total4 - total1.
    ''' </summary>
    Public Function 計算營業收入(ByRef workTable As DataTable, ByVal DataStar As Long, ByVal DataEnd As Long, ByVal Person銷貨收入 As Decimal, ByRef add_i As Integer, ByVal AccNo As String, ByVal InsAndOutAcc As Integer) As Decimal
        Dim WorkR As DataRow
        Dim reader As SqlDataReader
        Dim cmd, conn As Object
        Dim SQL_String As String
        Dim i As Integer
        Dim debit As Decimal, total4 As Decimal, total1 As Decimal

        '銷貨收入項
        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '4%' ) AND (D001_AccountingSubject.LendingType=0 )  And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"

        ' Credit-type 4 accounts (LendingType 0) are summed on the credit side as gross revenue.
        total4 = 0
        If SqlVerFlag Then   ' SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                debit = 取得科目借貸加總("貸", NoNull(reader.Item("AccountCode")), DataStar, DataEnd, AccNo, InsAndOutAcc)       '銷貨_收入
                total4 = total4 + debit
                ' 若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "01 營業收入"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount2") = debit
                    '取百分比
                    If Not Person銷貨收入 = 0 Then
                        WorkR("Per_Cent") = RoundA((debit / Person銷貨收入) * 100, 2, 1)
                    Else
                        ' Unlike the other sections, detail rows here get 0 rather than an empty
                        ' Per_Cent when the revenue base is zero.
                        WorkR("Per_Cent") = 0
                    End If

                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        SQL_String = "Select D001_AccountingSubject.* From D001_AccountingSubject Where  ((D001_AccountingSubject.AccountCode) Like '4%' ) AND (D001_AccountingSubject.LendingType=-1 ) And (D001_AccountingSubject.ControlSubject=0 ) Order By D001_AccountingSubject.AccountCode"
        total1 = 0
        If SqlVerFlag Then     ' SQL 版
            conn = New SqlConnection(PwsSourceString)
            conn.Open()
            cmd = New SqlCommand(SQL_String, conn)
            cmd.ExecuteNonQuery()
            reader = cmd.ExecuteReader
            While reader.Read
                i += 1
                ProgressBar1.Value = i
                Application.DoEvents()
                ' Debit-type 4 accounts are summed on the debit side as deductions from revenue
                ' and shown with a "減: " prefix.
                debit = 取得科目借貸加總("借", NoNull(reader.Item("AccountCode")), DataStar, DataEnd, AccNo, InsAndOutAcc)   '銷貨_收入減項
                total1 = total1 + debit
                ' 若有金額
                If Not debit = 0 Then

                    WorkR = workTable.NewRow
                    add_i = add_i + 1
                    WorkR("ItemNo") = add_i
                    WorkR("Title") = "01 營業收入"
                    WorkR("AccountNo") = NoNull(reader.Item("AccountCode"))
                    WorkR("AccountTitel") = "減: " & NoNull(reader.Item("AccountTitle"))
                    WorkR("Amount1") = debit
                    '取百分比
                    If Not Person銷貨收入 = 0 Then
                        WorkR("Per_Cent") = RoundA((debit / Person銷貨收入) * 100, 2, 1)
                    Else
                        WorkR("Per_Cent") = 0
                    End If

                    workTable.Rows.Add(WorkR)
                End If
            End While
            reader.Close() : conn.Close()
        End If

        ' Net revenue is gross minus deductions; e.g. 1050 credit and 50 debit give 1000.
        Dim NetRevenue As Decimal = total4 - total1
        WorkR = workTable.NewRow
        add_i = add_i + 1
        WorkR("ItemNo") = add_i
        WorkR("Amount1") = total1
        WorkR("Amount2") = total4
        WorkR("Title") = "01 營業收入"
        WorkR("Title2") = "收益淨額"
        WorkR("TotalAmount2") = NetRevenue
        '取百分比
        If Not Person銷貨收入 = 0 Then
            ' The ratio uses the caller's revenue base from 取得科目合計 rather than NetRevenue, and the
            ' summary row's Per_Cent stays empty when that base is zero.
            WorkR("Per_Cent") = RoundA((NetRevenue / Person銷貨收入) * 100, 2, 1)
        End If

        workTable.Rows.Add(WorkR)
        Application.DoEvents()
        Return NetRevenue

    End Function
End Class
