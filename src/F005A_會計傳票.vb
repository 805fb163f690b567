' Maintains accounting vouchers: a header row in D004_Subpoena_Main with its detail lines in
' D004_Subpoena_Details. Vouchers are browsed through a filtered list, edited in a detail grid and
' saved only when debits equal credits. 顯示傳票 loads each shown voucher into a fresh DataSet with
' one adapter per table. The toolbar handlers switch FStatus between browse ("0"), add ("1") and
' edit ("2"), and SetButtons and the grid handlers depend on that state. A blank detail row is
' kept at the grid's tail for input; it is removed before saving or deleting and then restored.
' Nine read-only account grids, one per leading code digit, add detail lines on double-click, and
' a date-picker column, cell and editing control for DataGridView close the file.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading
Partial Public Class F005A_會計傳票
    Inherits System.Windows.Forms.Form

    Dim IsChangeFlg As Boolean = False
    Dim beEditFlag As Boolean = False
    Dim beAddNewFlag As Boolean = False
    ''' <summary>
    ''' These three flags are passed to 設定工具列 by SetButtons to decide which toolbar actions are
    ''' offered.
    ''' </summary>
    Dim FAllowAddNew As Boolean = True
    Dim FAllowEdit As Boolean = True
    Dim FAllowPrint As Boolean = False
    Dim fIsShowFindId As Boolean = False
    '下列是本表單一定要設定的
    Property ListSqlSTR As String
    Property Ds As DataSet
    Property MyID As String
    Property beEdit As Boolean
    Property beAddNew As Boolean
    Property MyTableName As String
    Property MyIDFieldName As String
    ''' <summary>
    ''' While True, 重新整理 and 明細查詢 return at once, so list queries do not run before the form's
    ''' controls are set up.
    ''' </summary>
    Property StartFlage As Boolean
    '函數
    Function BeforeEdit() As Boolean
        傳票年度T = Val(Strings.Left(MaskedTextBox1.Text.Trim(), 4))
        ' Approved vouchers may only be edited by the supervisor or admin accounts, and only after
        ' they confirm. The permission check further down is not reached on this branch.
        If CheckBox1.Checked = True Then
            If M001_StarModule.UserName = "總監督" Or M001_StarModule.UserName = "总监督" Or M001_StarModule.UserName = "admin" Then
                If MsgBox(My.Resources.通常已經核准之傳票不可修改您確定仍然要修改嗎, vbYesNo) = vbNo Then
                    Return False
                End If
                Return True
            Else
                MsgBox(My.Resources.已核准之傳票不可修改請洽總監督, MsgBoxStyle.OkOnly)
                Return False
            End If
        Else
            ' For an unapproved voucher in a year that has been carried forward, only the
            ' traditional-Chinese supervisor name may go on after confirming. That user then still
            ' falls through to the iWrite permission check.
            If M001_StarModule.是否轉結(傳票年度T) = True Then
                If M001_StarModule.UserName = "總監督" Then
                    If MsgBox("本傳票之年度已經結轉，若修改已結轉之傳票該年度以及該年度以後的年度都需要重新結轉。" & vbCrLf &
                              "您確定仍要修改嗎 ? ", vbYesNo) = vbNo Then
                        Return False
                    End If
                Else
                    MsgBox("本傳票之年度已經結轉，不可修改，若需修改請洽總監督。", MsgBoxStyle.OkOnly)
                    Return False
                End If
            End If
            If M001_StarModule.GetUserAdmission("會計傳票", "会计传票", "iWrite", True) = False Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
    Function BeforeAddNew() As Boolean
        If M001_StarModule.GetUserAdmission("會計傳票", "会计传票", "iAddNew", True) = False Then
            Return False
        Else
            Return True
        End If
    End Function
    Function BeforeDelete() As Boolean
        If M001_StarModule.GetUserAdmission("會計傳票", "会计传票", "iDelete", True) = False Then
        Else
            Return True
        End If
    End Function
    Function BeforePrint() As Boolean
        If M001_StarModule.GetUserAdmission("會計傳票", "会计传票", "iPrint", True) = False Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' If the voucher is approved, this opens a message dialog that asks for the approval to be
    ''' withdrawn. Otherwise it opens a dialog that requests approval and marks the voucher's
    ''' SubpoenaCondition as pending.
    ''' </summary>
    Sub 申請()
        If CheckBox1.Checked = True Then
            If MsgBox(My.Resources.本筆傳票已經核准了是否再申請取消核准, vbYesNo) = vbNo Then
                Exit Sub
            End If
            Dim mF004 As New F004_新增留言
            mF004.TextBox1.Text = My.Resources.會計傳票 & ": " & MyID & "需要修改，請取消核准。"
            mF004.ShowDialog()
        Else
            Dim mF004 As New F004_新增留言
            mF004.TextBox1.Text = My.Resources.會計傳票 & ": " & MyID & "已經建立， 等待您的核准?"
            mF004.ShowDialog()
            SqlCommandFun("Update D004_Subpoena_Main SET SubpoenaCondition=@p0 WHERE SubpoenaNo=@p1", My.Resources.待核准, MyID)
        End If
    End Sub

#Region "Key Press"

#End Region
    ''' <summary>
    ''' Rebuilds the voucher list from the two date pickers and the sort choice in ComboBox1. Each
    ''' sort label has both a traditional and a simplified spelling, and any other text sorts by
    ''' voucher number.
    ''' </summary>
    Function 重新整理() As Boolean
        If StartFlage = True Then : Exit Function : End If
        Dim SqlStr As String = ""
        Dim SortStr As String
        Dim DateStart As String
        Dim DateEnd As String
        ' The dates are formatted as yyyyMMdd and concatenated without quotes, so SubpoenaDate is
        ' compared as a number. This matches the numeric value bnAddNew stores.
        DateStart = Format(DateTimePicker1.Value, "yyyyMMdd")
        DateEnd = Format(DateTimePicker2.Value, "yyyyMMdd")
        SqlStr = ""
        Select Case ComboBox1.Text
            Case "傳票編號", "传票编号"
                SortStr = " ORDER BY SubpoenaNo"
            Case "傳票日期", "传票日期"
                SortStr = " ORDER BY SubpoenaDate"
            Case "備註", "备注"
                SortStr = " ORDER BY Explain"
            Case Else
                SortStr = " ORDER BY SubpoenaNo"
        End Select
        ListSqlSTR = "select D004_Subpoena_Main.* from D004_Subpoena_Main WHERE  (SubpoenaDate>=" & DateStart & " AND SubpoenaDate <=" & DateEnd & ") " & SqlStr & SortStr
        S001_Load載入清單(ListSqlSTR)
        Return True
    End Function
    ''' <summary>
    ''' Fills dgListGrid and keeps the resulting table in FdtBrowse. It reports whether any row came
    ''' back, and 明細查詢 uses that to choose between showing the list and a "no data" message.
    ''' </summary>
    Function S001_Load載入清單(ByVal SqlStr As String) As Boolean
        FdtBrowse = 載入清單(dgListGrid, SqlStr)
        Return FdtBrowse.Rows.Count > 0
    End Function
    ''' <summary>
    ''' Searches vouchers by their detail lines. Each non-empty box adds a LIKE '%text%' condition,
    ''' and the conditions are ANDed together. The two tables are joined on SubpoenaNo, and DISTINCT
    ''' gives one list row per voucher even when several lines match.
    ''' </summary>
    Function 明細查詢() As Boolean
        If StartFlage = True Then : Exit Function : End If
        Dim SqlStr1 As String = ""
        Dim SqlStr2 As String = ""
        Dim SortStr As String
        If ComboBox3.Text.Trim = "" Then '會計科目
            SqlStr2 = ""
        Else
            SqlStr2 = "  SubjectCode Like '%" & SqlQuote(ComboBox3.Text.Trim()) & "%' "
        End If
        If TextBox2.Text.Trim <> "" Then    '借方科目子項
            If SqlStr2 = "" Then
                SqlStr2 = "( SubjectName Like '%" & SqlQuote(TextBox2.Text.Trim()) & "%') "
            Else
                SqlStr2 = SqlStr2 & " AND ( SubjectName Like '%" & SqlQuote(TextBox2.Text.Trim()) & "%') "
            End If
        End If
        If TextBox3.Text.Trim <> "" Then    '借方
            If SqlStr2 = "" Then
                SqlStr2 = "( Borrow Like '%" & SqlQuote(TextBox3.Text.Trim()) & "%') "
            Else
                SqlStr2 = SqlStr2 & " AND ( Borrow Like '%" & SqlQuote(TextBox3.Text.Trim()) & "%') "
            End If
        End If
        If TextBox4.Text.Trim <> "" Then    '金額
            If SqlStr2 = "" Then
                SqlStr2 = "( Amount Like '%" & SqlQuote(TextBox4.Text.Trim()) & "%') "
            Else
                SqlStr2 = SqlStr2 & " AND ( Amount Like '%" & SqlQuote(TextBox4.Text.Trim()) & "%') "
            End If
        End If
        If TextBox5.Text.Trim <> "" Then    '說明
            If SqlStr2 = "" Then
                SqlStr2 = "( Explain Like '%" & SqlQuote(TextBox5.Text.Trim()) & "%') "
            Else
                SqlStr2 = SqlStr2 & " AND ( Explain Like '%" & SqlQuote(TextBox5.Text.Trim()) & "%') "
            End If
        End If
        ' A leading AND is added only when at least one filter exists, because it follows the join
        ' condition in the WHERE clause.
        If SqlStr2 <> "" Then SqlStr2 = " AND  " & SqlStr2
        SqlStr1 = ""

        Select Case ComboBox1.Text    '排列順序
            Case "傳票編號", "传票编号"
                SortStr = " ORDER BY SubpoenaNo"
            Case "傳票日期", "传票日期"
                SortStr = " ORDER BY SubpoenaDate"
            Case "備註", "备注"
                SortStr = " ORDER BY Explain"
            Case Else
                SortStr = " ORDER BY SubpoenaNo"
        End Select
        ListSqlSTR = "SELECT DISTINCT D004_Subpoena_Main.SubpoenaNo AS SubpoenaNo, SubpoenaDate,D004_Subpoena_Main.Explain AS Explain " &
                     " from  D004_Subpoena_Main,D004_Subpoena_Details  WHERE  (D004_Subpoena_Details.SubpoenaNo = D004_Subpoena_Main.SubpoenaNo) " &
                     SqlStr2 & SqlStr1 & SortStr
        If S001_Load載入清單(ListSqlSTR) Then
            TabControl1.SelectedIndex = 0
        Else
            MsgBox("查無資料")
        End If

        Return True
    End Function
    ''' <summary>
    ''' Doubles each single quote so typed text stays inside the SQL string literal; for example,
    ''' a'b becomes a''b.
    ''' </summary>
    Private Function SqlQuote(ByVal Text As String) As String
        Return Replace(Text, "'", "''")
    End Function
    Public Sub New()
        ' The UI culture is set before InitializeComponent so that localized resources load in the
        ' chosen language.
        If LanguageID <> "" Then
            System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(M001_StarModule.LanguageID)
        End If
        InitializeComponent()
    End Sub

#Region "自定函數"
    ''' <summary>
    ''' Sums the debit and credit amounts of every detail row except the last, which is the blank
    ''' input row. It colours each label and enables Save only when both sides are non-zero and
    ''' equal. Example: debits 100 and 50 against a credit of 150 give "借貸平衡". Debit 100 against
    ''' credit 90 gives an imbalance of 10, and Save is disabled.
    ''' </summary>
    Function 借貸平衡檢查() As String
        Dim Total As Decimal
        Dim Return_Total As Decimal
        Dim i As Integer
        ' i is still 0 here, so this tests only the first row. An empty debit/credit cell there
        ' returns an empty message and leaves the totals as they were.
        If DGDetails.Rows(i).Cells(D_借貸).Value Is Nothing Then
            Return ""
        End If
        Total = 0
        Return_Total = 0
        For i = 0 To DGDetails.Rows.Count - 2
            Select Case DGDetails.Rows(i).Cells(D_借貸).Value.ToString
                ' Amounts are read with Val, so text that is not numeric counts as 0. Debit rows
                ' are aligned left and credit rows right so the two sides can be told apart.
                Case "借", "借", "借", "借"
                    Total += Val(DGDetails.Rows(i).Cells(D_金額).Value.ToString)
                    DGDetails.Rows(i).Cells(D_借貸).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case "貸", "_貸", "贷", "_贷"
                    Return_Total += Val(DGDetails.Rows(i).Cells(D_金額).Value.ToString)
                    DGDetails.Rows(i).Cells(D_借貸).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Case Else
            End Select
        Next
        LabSumTotal.Text = Total
        LabReturnSum.Text = Return_Total
        If Total = 0 Or Return_Total = 0 Then
            Me.bnSave.Enabled = False
            Label2.ForeColor = Color.Red
            Return "金額為零"
        End If
        If Total = Return_Total Then
            Me.bnSave.Enabled = True
            Label2.ForeColor = Color.Green
            Return "借貸平衡"
        Else
            Me.bnSave.Enabled = False
            Label2.ForeColor = Color.Red
            Return "借貸不平衡，誤差: " & Math.Abs(Total - Return_Total)
        End If
    End Function
    Sub AfterOpenMdb()
        Me.Label2.Text = 借貸平衡檢查()
    End Sub
    Public Function GetNewId() As String
        ' The number is produced from the table, its key field and the date now shown in
        ' MaskedTextBox1. bnAddNew therefore calls this only after the new row's date is bound to
        ' that box.
        Return 取得依日期單據編號(MyTableName, MyIDFieldName, Val(MaskedTextBox1.Text))
    End Function
    ''' <summary>
    ''' Attached to the detail grid's editing control by DGDetails_EditingControlShowing. In the
    ''' account-code column, typing a leading digit from 1 to 9 opens the matching account page; for
    ''' example, "5" opens page index 4. In the debit/credit column, Space flips the cell between
    ''' debit and credit instead of typing a space.
    ''' </summary>
    Sub DGDetails_EditingControl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim ColumnName As String
        Dim QQ As Integer
        ColumnName = DGDetails.Columns(DGDetails.CurrentCell.ColumnIndex).Name
        Select Case ColumnName
            Case "SubjectCode"
                QQ = Val(Strings.Left(sender.TEXT, 1))
                If QQ >= 1 And QQ <= 9 Then
                    If TabControl2.SelectedIndex <> QQ - 1 Then
                        ' The page control is disabled while its page changes and then re-enabled.
                        TabControl2.Enabled = False     'Mono 的 TabControl 換頁時取得焦點，停用時輸入的科目代號才不會離開明細
                        TabControl2.SelectedIndex = QQ - 1
                        TabControl2.Enabled = True
                    End If
                End If
            Case "Borrow"
                QQ = Asc(e.KeyChar)
                If QQ = Keys.Space Then
                    e.KeyChar = ""
                    If sender.text = "借" Or sender.text = "借" Then
                        sender.text = My.Resources.貸
                    Else
                        sender.text = My.Resources.借
                    End If
                    ' Lets the new debit/credit text be processed before the keystroke finishes.
                    Application.DoEvents()
                End If
            Case Else
        End Select
    End Sub
#End Region
    '明細
    Private Sub 填入明細(ByVal sender As Object)
        Dim i As Integer
        ' Double-clicks are ignored while browsing, so only a voucher being added or edited gets
        ' new lines.
        If beAddNew = False And beEdit = False Then
            Exit Sub
        End If
        Ds.Tables("Details").Rows.Add()
        i = Ds.Tables("Details").Rows.Count - 1
        With Ds.Tables("Details")
            ' ItemNo is the row's 1-based position in the details table at the moment it is added.
            .Rows(i).Item("ItemNo") = i + 1
            '借方科目
            .Rows(i).Item("SubjectCode") = sender.Rows(sender.CurrentRow.Index).Cells("AccountCode").Value
            '借方科目子項
            .Rows(i).Item("SubjectName") = sender.Rows(sender.CurrentRow.Index).Cells("AccountTitle").Value
        End With
        AfterOpenMdb()
        ' The new line defaults to the debit side. The balance is recomputed before and after, so
        ' the totals and Save state include the new row.
        DGDetails.Rows(i).Cells(D_借貸).Selected = True
        DGDetails.Rows(i).Cells(D_借貸).Value = "借"
        AfterOpenMdb()
    End Sub
    '從檢調表雙擊叫出
    Private Sub dgDeliveryList1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDeliveryList1.DoubleClick, dgDeliveryList2.DoubleClick, dgDeliveryList3.DoubleClick, dgDeliveryList4.DoubleClick, dgDeliveryList5.DoubleClick, dgDeliveryList6.DoubleClick, dgDeliveryList7.DoubleClick, dgDeliveryList8.DoubleClick, dgDeliveryList9.DoubleClick
        移除空白明細(Ds.Tables("Details"))     '填入明細 將科目加在表尾，空白明細再補在其後
        填入明細(sender)
        補空白明細(Ds.Tables("Details"))
    End Sub
    '會計科目明細分頁 查詢
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        明細查詢()
    End Sub
    ''' <summary>
    ''' This handler has no body.
    ''' </summary>
    Private Sub DGDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGDetails.CellContentClick

    End Sub

#Region "記錄畫面"
    Private Sub F005A_會計傳票_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' StartFlage 為 True 時 重新整理、明細查詢 不動作，畫面設定完成後才載入清單。
        StartFlage = True
        MyTableName = "D004_Subpoena_Main"
        MyIDFieldName = "SubpoenaNo"
        FDetialTableName = "D004_Subpoena_Details"
        FDetialIDFieldName = "SubpoenaNo"
        FConnection = TelverelConn
        FStatus = "0"
        '會計科目 1.資產 … 9.非經常營業損益，依科目代號第一碼
        Dim Grids() As DataGridView = {dgDeliveryList1, dgDeliveryList2, dgDeliveryList3, dgDeliveryList4, dgDeliveryList5, dgDeliveryList6, dgDeliveryList7, dgDeliveryList8, dgDeliveryList9}
        ' Grid i lists the account codes whose first digit is i + 1; for example, i = 0 uses the
        ' pattern "1%".
        For i As Integer = 0 To 8
            Grids(i).AllowUserToAddRows = False
            Grids(i).ReadOnly = True
            載入清單(Grids(i), "SELECT AccountCode, AccountTitle FROM D001_AccountingSubject WHERE AccountCode LIKE @p0 ORDER BY AccountCode", (i + 1) & "%")
        Next
        Me.ComboBox1.Items.Clear()
        With Me.ComboBox1.Items
            .Add("傳票編號") : .Add("傳票日期") : .Add("備註")
        End With
        Me.ComboBox1.Text = "傳票編號"
        設定明細表格(DGDetails)
        ' Cleared only after the grids, sort choice and detail layout are ready, so the list load
        ' that follows runs.
        StartFlage = False
        重新整理()
        顯示傳票(清單移動(dgListGrid, 2, MyIDFieldName))
    End Sub

    ''' <summary>
    ''' 載入該編號的傳票與明細 (無此編號時為空白)，繫結輸入欄位，回到瀏覽狀態的按鈕。
    ''' </summary>
    Sub 顯示傳票(ByVal ID As String)
        ' Every call builds a new DataSet and new adapters, so unsaved changes in the previous one
        ' are dropped. An ID with no voucher yields empty tables that still carry the schema.
        MyID = ID
        FDs = New DataSet
        FMainDa = 建立Adapter("SELECT * FROM " & MyTableName & " WHERE " & MyIDFieldName & "=@p0", FConnection, ID)
        FDetilAd = 建立Adapter("SELECT * FROM " & FDetialTableName & " WHERE " & FDetialIDFieldName & "=@p0 ORDER BY ItemNo", FConnection, ID)
        FMainDa.Fill(FDs, "Main")
        FDetilAd.Fill(FDs, "Details")
        Ds = FDs
        FBindingSource = New BindingSource(FDs, "Main")
        繫結欄位(FBindingSource, txtID, "SubpoenaNo", txtBOX1, "AccNo", txtBOX2, "SubpoenaType", MaskedTextBox1, "SubpoenaDate",
                 txtBOX4, "AccountandUser", txtBOX5, "Explain",
                 TxtCreateUser, "CreateUser", txtCreateDate, "CreateDate", txtModifyUser, "ModifyUser", txtModifyDate, "ModifyDate")
        ComboBox4.DataBindings.Clear()
        ' OnPropertyChanged writes the combo's index to InsAndOutAcc as soon as the selection
        ' changes.
        ComboBox4.DataBindings.Add("SelectedIndex", FBindingSource, "InsAndOutAcc", True, DataSourceUpdateMode.OnPropertyChanged)
        CheckBox1.DataBindings.Clear()
        ' DataSourceUpdateMode.Never stops the checkbox from writing ApproveFlag. Approval changes
        ' only through bnApprov_Click, which updates the database directly.
        CheckBox1.DataBindings.Add("Checked", FBindingSource, "ApproveFlag", True, DataSourceUpdateMode.Never)
        ' 表尾保留一行空白明細供輸入 (見 設定明細表格)，借貸平衡檢查 不計這最後一列
        補空白明細(FDs.Tables("Details"))
        DGDetails.DataSource = FDs.Tables("Details")
        bnPosition.Text = MyID
        重算借貸()
        SetButtons()
    End Sub

    ''' <summary>
    ''' 借貸平衡檢查 讀明細表格的列 (最後一列為空白明細)；尚無明細時不可存檔。
    ''' </summary>
    Sub 重算借貸()
        ' A count of one or less means only the blank input row exists. In that case the totals
        ' are cleared and Save stays disabled.
        If Me.DGDetails.Rows.Count <= 1 Then
            Me.Label2.Text = "" : Me.LabSumTotal.Text = "" : Me.LabReturnSum.Text = ""
            Me.bnSave.Enabled = False
            Exit Sub
        End If
        AfterOpenMdb()
    End Sub

    Public Sub SetButtons()
        設定工具列(Me.BindingNavigator1, FStatus, MyID <> "", FAllowAddNew, FAllowEdit, FAllowPrint)
        ' Save and Cancel are shown, and the detail grid accepts input, only while adding or
        ' editing.
        Me.bnSave.Visible = FStatus <> "0"
        Me.bnCancel.Visible = FStatus <> "0"
        Me.DGDetails.ReadOnly = FStatus = "0"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, ComboBox1.Click, DateTimePicker1.ValueChanged
        重新整理()
    End Sub

    '清單點選 顯示該傳票
    Private Sub dgListGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgListGrid.DoubleClick, dgListGrid.CellContentClick
        ' Ignored while adding or editing, because loading another voucher would discard the
        ' pending changes.
        If FStatus <> "0" Or dgListGrid.CurrentRow Is Nothing Then Exit Sub
        顯示傳票(NoNull(dgListGrid.CurrentRow.Cells(MyIDFieldName).Value))
    End Sub

    '明細輸入時 借貸切換與科目分頁
    Private Sub DGDetails_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DGDetails.EditingControlShowing
        ' The editing control is reused between cells, so removing the handler before adding it
        ' keeps a single subscription.
        RemoveHandler e.Control.KeyPress, AddressOf DGDetails_EditingControl_KeyPress
        AddHandler e.Control.KeyPress, AddressOf DGDetails_EditingControl_KeyPress
    End Sub

    '明細異動後補空白明細、重算借貸
    Private Sub DGDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGDetails.CellValueChanged, DGDetails.UserDeletedRow
        ' Skipped while browsing, which also covers the value changes raised when 顯示傳票 binds a
        ' freshly loaded table.
        If FStatus = "0" Then Exit Sub
        補空白明細(FDs.Tables("Details"))
        重算借貸()
    End Sub

    Private Sub bnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnAddNew.Click
        If BeforeAddNew() = False Then Exit Sub
        ' OID remembers the voucher on screen so that Cancel can return to it.
        OID = MyID
        顯示傳票("")
        Dim Row As DataRow = FDs.Tables("Main").NewRow
        ' Today's date is stored as a yyyyMMdd number, the same form the list query compares
        ' against.
        Row("SubpoenaDate") = Val(Format(Now, "yyyyMMdd"))
        Row("InsAndOutAcc") = 0
        Row("ApproveFlag") = 0
        ' The row is added before the number is generated, so the date box is bound to it when
        ' GetNewId reads that box.
        FDs.Tables("Main").Rows.Add(Row)
        ' GetNewId 依畫面上的傳票日期編號
        Row("SubpoenaNo") = GetNewId()
        ' Refreshes the bound controls so they show the number just assigned.
        FBindingSource.ResetBindings(False)
        MyID = Row("SubpoenaNo")
        FStatus = "1" : beAddNew = True
        SetButtons()
        重算借貸()
        Me.TabControl1.SelectedTab = Me.TabPage3
    End Sub

    Private Sub bnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnEdit.Click
        ' Edit mode keeps the DataSet already loaded, and OID lets Cancel reload the voucher.
        If BeforeEdit() = False Then Exit Sub
        OID = MyID
        FStatus = "2" : beEdit = True
        SetButtons()
        重算借貸()
        Me.TabControl1.SelectedTab = Me.TabPage3
    End Sub

    Private Sub bnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnDelete.Click
        If BeforeDelete() = False Then Exit Sub
        If MsgBox("確定要刪除傳票 " & MyID & " 及其明細嗎?", vbYesNo) = vbNo Then Exit Sub
        移除空白明細(FDs.Tables("Details"))
        ' The blank row is removed first because it is a newly added row. Deleting an added row
        ' takes it out of the collection, which would break this enumeration; the other rows are
        ' only marked as deleted.
        For Each Row As DataRow In FDs.Tables("Details").Rows
            Row.Delete()
        Next
        FDs.Tables("Main").Rows(0).Delete()
        ' Details are written before the header so that child rows are gone before their parent
        ' row is removed. If the update fails, the form stays on the voucher.
        If Not 更新資料(FDetilAd, FDs.Tables("Details"), FMainDa, FDs.Tables("Main")) Then Exit Sub
        重新整理()
        顯示傳票(清單移動(dgListGrid, 2, MyIDFieldName))
    End Sub

    ''' <summary>
    ''' Pending edits from the bound fields, the grid and the binding source are committed first.
    ''' Otherwise the balance check and the save would miss the latest typed values.
    ''' </summary>
    Private Sub bnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnSave.Click
        寫回欄位(FBindingSource)
        結束明細編輯(DGDetails)
        FBindingSource.EndEdit()
        ' 借貸不平衡時 借貸平衡檢查 已停用存檔
        重算借貸()
        If Me.bnSave.Enabled = False Then
            MsgBox("不可存檔: " & Me.Label2.Text)
            Exit Sub
        End If
        移除空白明細(FDs.Tables("Details"))
        Dim Row As DataRow = FDs.Tables("Main").Rows(0)
        記錄異動(Row, FStatus = "1")
        For Each D As DataRow In FDs.Tables("Details").Rows
            If D.RowState <> DataRowState.Deleted Then
                ' Every remaining line takes the header's number, which covers vouchers whose
                ' number was just assigned. A line with no ItemNo gets the current maximum plus
                ' one; for example, items 1, 2 and 3 give 4.
                D("SubpoenaNo") = Row("SubpoenaNo")
                If IsDBNull(D("ItemNo")) Then D("ItemNo") = Val(NoNull(FDs.Tables("Details").Compute("MAX(ItemNo)", ""))) + 1
            End If
        Next
        ' The header is written before the details, the reverse of the delete order. On failure
        ' the blank row is restored and the form stays in add or edit mode.
        If Not 更新資料(FMainDa, FDs.Tables("Main"), FDetilAd, FDs.Tables("Details")) Then 補空白明細(FDs.Tables("Details")) : Exit Sub
        FStatus = "0" : beAddNew = False : beEdit = False
        重新整理()
        顯示傳票(Row("SubpoenaNo"))
    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        ' Reloading OID replaces the DataSet, which discards every unsaved change to the header
        ' and the details.
        DGDetails.CancelEdit()
        FStatus = "0" : beAddNew = False : beEdit = False
        顯示傳票(OID)
    End Sub

    Private Sub bnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnMoveFirst.Click, bnMovePrevious.Click, bnMoveNext.Click, bnMoveLast.Click
        顯示傳票(清單移動(dgListGrid, 移動方向(sender), MyIDFieldName))
    End Sub

    '輸入傳票編號後按 Enter 查詢
    Private Sub bnPosition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bnPosition.KeyPress
        ' Only Enter is handled, and only while browsing. Marking it handled keeps the key from
        ' being processed further.
        If e.KeyChar <> ChrW(Keys.Enter) Or FStatus <> "0" Then Exit Sub
        e.Handled = True
        ' A DBNull result from the lookup is treated as "no voucher with that number".
        If IsDBNull(SqlScalarFun("SELECT " & MyIDFieldName & " FROM " & MyTableName & " WHERE " & MyIDFieldName & "=@p0", bnPosition.Text.Trim)) Then
            MsgBox("查無資料")
        Else
            顯示傳票(bnPosition.Text.Trim)
        End If
    End Sub

    '顯示/隱藏清單
    Private Sub bnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnList.Click
        切換清單(Me.SplitContainer1)
    End Sub

    Private Sub bnApplyfor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnApplyfor.Click
        申請()
    End Sub

    '核准或取消核准，只有總監督可以
    Private Sub bnApprov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnApprov.Click
        If M001_StarModule.UserName = "總監督" Or M001_StarModule.UserName = "总监督" Or M001_StarModule.UserName = "admin" Then
            ' Toggles approval directly in the database: a checked box writes 0, and an unchecked
            ' one writes -1, the numeric value of True. The voucher is then reloaded so the
            ' checkbox shows the stored flag.
            SqlCommandFun("UPDATE " & MyTableName & " SET ApproveFlag=@p0 WHERE " & MyIDFieldName & "=@p1", If(CheckBox1.Checked, 0, -1), MyID)
            顯示傳票(MyID)
        Else
            MsgBox("您不可核准傳票，請洽總監督。", MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub bnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExit.Click
        Me.Close()
    End Sub
#End Region
End Class
#Region "     日曆欄       "
''' <summary>
''' A DataGridView column whose cells edit dates with a date picker.
''' </summary>
Public Class CalendarColumn    '//用來顯示行事曆
    Inherits DataGridViewColumn
    Public Sub New()
        MyBase.New(New CalendarCell)
    End Sub
    Public Overrides Property CellTemplate() As System.Windows.Forms.DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        ' The CalendarColumn only operates with CalendarCell cells.
        Set(ByVal value As DataGridViewCell)
            If value IsNot Nothing AndAlso _
                value.GetType().IsAssignableFrom(GetType(CalendarCell)) = False Then
                Throw New InvalidCastException("必須是一個 CalendarCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property
End Class
Public Class CalendarCell  '//用來顯示行事曆
    Inherits DataGridViewTextBoxCell
    Public Sub New()
        ' "d" shows the value as a short date.
        Me.Style.Format = "d"
    End Sub
    Public Overloads Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal _
            dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle)
        ' Takes the grid's editing control as the picker that EditType names, and sets the
        ' picker's value from the cell.
        Dim ctl As CalendarEditingControl = DirectCast(Me.DataGridView.EditingControl, CalendarEditingControl)
        ' The text box cell's own setup is not called, as under Mono it puts its text box in place of the
        ' date picker; the picker is joined to the grid here, before its value is set.
        ctl.EditingControlDataGridView = Me.DataGridView

        ' An empty value leaves the picker's date unchanged. Text that is not already a date is
        ' read as yyyyMMdd and rearranged to yyyy/MM/dd before conversion.
        If NoNull(Me.Value) <> "" Then

            Dim DateText As String
            If IsDate(Me.Value) Then
                DateText = Me.Value
            Else
                DateText = Left(Me.Value, 4) & "/" & Mid(Me.Value, 5, 2) & "/" & Right(Me.Value, 2)   '右邊2位數 正確  
            End If
            ctl.Value = CDate(DateText)
        End If
    End Sub
    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            Return GetType(CalendarEditingControl)
        End Get
    End Property
    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            Return GetType(DateTime)
        End Get
    End Property
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' New grid rows start with the current date and time.
            Return DateTime.Now
        End Get
    End Property
End Class
Class CalendarEditingControl   '//用來顯示行事曆
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl
    Dim dataGridViewControl As DataGridView
    Dim valueIsChanged As Boolean = False
    Dim rowIndexNum As Integer

    Public Sub New()
        Me.Format = DateTimePickerFormat.Short
    End Sub
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' Hands the date to the grid as short-date text, matching the cell's "d" format.
            Return Me.Value.ToShortDateString()
        End Get
        Set(ByVal value As Object)
            ' Only string values are parsed; any other type leaves the picker's date as it is.
            If TypeOf value Is String Then
                Me.Value = DateTime.Parse(CStr(value))
            End If
        End Set
    End Property
    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object _
                Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return Value.ToShortDateString()
    End Function
    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
        Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
    End Sub
    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return Me.rowIndexNum
        End Get
        Set(ByVal value As Integer)
            Me.rowIndexNum = value
        End Set
    End Property
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean _
                    Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Let the DateTimePicker handle the keys listed.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, _
                Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp

                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            Me.valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    ''' <summary>
    ''' Marks the control changed and the current cell dirty, so the grid commits the new date when
    ''' editing ends.
    ''' </summary>
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        ' Notify the DataGridView that the contents of the cell
        ' have changed.
        Me.valueIsChanged = True
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)
    End Sub
End Class
#End Region
