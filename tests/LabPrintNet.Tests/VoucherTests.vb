Imports LabPrintNet

''' <summary>
''' Drives the voucher form F005A_會計傳票 through its buttons, account grids and position box against
''' DatabaseTest's database, then reads the D004 tables directly. EnterVoucher builds a two-line
''' voucher from the account tabs, and CloseDialog wraps each click that may raise a modal box.
''' Rights follow M001_StarModule.UserName, which the tests switch between clicks on a form that is
''' already open.
''' </summary>
Public Class VoucherTests
    Inherits DatabaseTest

    ''' <summary>
    ''' Read once per test instance; voucher numbers are expected as this yyyyMMdd text followed by
    ''' a three-digit sequence starting at 001.
    ''' </summary>
    Private ReadOnly Today As String = Format(Now, "yyyyMMdd")

    Private Shared Sub DoubleClickAccount(ByVal Grid As DataGridView, ByVal Code As String)
        ' First throws when no row carries Code. Making that row's first cell current puts the
        ' form's double-click on that row, and OnDoubleClick is raised through reflection because
        ' it is protected.
        Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) NoNull(r.Cells("AccountCode").Value) = Code).Cells(0)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Grid, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Adds a voucher with a debit line from 1.資產 and a credit line from 4.營業收入.
    ''' </summary>
    Private Shared Sub EnterVoucher(ByVal Frm As F005A_會計傳票, ByVal Debit As Integer, ByVal Credit As Integer)
        Frm.BindingNavigator1.Items("bnAddNew").PerformClick()
        ' Each double-click adds a line for the chosen account, so rows 0 and 1 below are the 1101
        ' and 4101 lines in that order.
        DoubleClickAccount(Frm.dgDeliveryList1, "1101")
        DoubleClickAccount(Frm.dgDeliveryList4, "4101")
        Frm.DGDetails.Rows(0).Cells("Amount").Value = Debit
        ' Only the second line is set to 貸. The balance label compares the two sides, so 500
        ' against 400 gives a difference of 100.
        Frm.DGDetails.Rows(1).Cells("Borrow").Value = "貸"
        Frm.DGDetails.Rows(1).Cells("Amount").Value = Credit
    End Sub

    Private Function LineCount(ByVal No As String) As Integer
        ' Counts the stored detail lines of one voucher, which shows what a save or a delete
        ' really wrote.
        Return SqlScalarFun("SELECT COUNT(*) FROM D004_Subpoena_Details WHERE SubpoenaNo=@p0", No)
    End Function

    ''' <summary>
    ''' A voucher entered from the account tabs with balanced lines is numbered by today's date,
    ''' saved with its lines, and listed; the next one gets the following number.
    ''' </summary>
    <Fact>
    Public Sub Voucher_AddedFromTheAccountTabsIsSavedAndListed()
        Using Frm As New F005A_會計傳票
            Frm.Show()
            EnterVoucher(Frm, 500, 500)
            Assert.Equal(Today & "001", Frm.txtID.Text)
            Assert.Equal("借貸平衡", Frm.Label2.Text)
            Frm.bnSave.PerformClick()
            Assert.Equal(2, LineCount(Today & "001"))
            Assert.Equal("admin", SqlScalarFun("SELECT CreateUser FROM D004_Subpoena_Main WHERE SubpoenaNo=@p0", Today & "001"))
            Assert.Equal(Today & "001", Frm.dgListGrid.Rows(0).Cells("SubpoenaNo").Value)
            Assert.True(Frm.BindingNavigator1.Items("bnAddNew").Enabled)

            EnterVoucher(Frm, 100, 100)
            ' Once the first voucher is saved, the next number for the same date ends in 002.
            Assert.Equal(Today & "002", Frm.txtID.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Voucher_UnbalancedCannotBeSaved()
        Using Frm As New F005A_會計傳票
            Frm.Show()
            EnterVoucher(Frm, 500, 400)
            Assert.Equal("借貸不平衡，誤差: 100", Frm.Label2.Text)
            Assert.False(Frm.bnSave.Enabled)
            ' The click goes through CloseDialog so that any message box it raises is closed
            ' instead of blocking the test; either way nothing reaches the table.
            CloseDialog(Sub() Frm.bnSave.PerformClick())
            Assert.Equal(0, LineCount(Today & "001"))
        End Using
    End Sub

    ''' <summary>
    ''' The list takes the date range; the detail search finds vouchers by their lines.
    ''' </summary>
    <Fact>
    Public Sub List_ByDateRangeAndByDetailSearch()
        AddVoucher("20261101001", 20261101, 0, "1101", "借", 10, "4101", "貸", 10)
        AddVoucher("20261201001", 20261201, 0, "6101", "借", 20, "1101", "貸", 20)
        Using Frm As New F005A_會計傳票
            Frm.Show()
            ' The voucher of 20261101 falls before the start date set here, so only the December
            ' voucher stays listed.
            Frm.DateTimePicker2.Value = #12/31/2026#
            Frm.DateTimePicker1.Value = #11/15/2026#
            Assert.Equal({"20261201001"}, Frm.dgListGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("SubpoenaNo").Value))

            Frm.TabControl1.SelectedTab = Frm.TabPage2
            Frm.ComboBox3.Text = "6101"
            ' The detail search matches a line's account code: only 20261201001 has a 6101 line.
            Frm.Button2.PerformClick()
            Assert.Equal({"20261201001"}, Frm.dgListGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("SubpoenaNo").Value))
            Frm.ComboBox3.Text = ""
            Frm.TextBox2.Text = "沒有這個科目"
            Frm.TabControl1.SelectedTab = Frm.TabPage2
            ' With no code and an account name that no line has, the search ends in the 查無資料 box.
            Assert.Equal("查無資料", CloseDialog(Sub() Frm.Button2.PerformClick()))
        End Using
    End Sub

    ''' <summary>
    ''' An approved voucher is edited only by a supervisor who confirms, a voucher of a closed year
    ''' by no clerk, and the rights to add and delete are checked.
    ''' </summary>
    <Fact>
    Public Sub EditAddAndDelete_FollowApprovalClosedYearAndRights()
        AddVoucher(Today & "001", CInt(Today), 0, "1101", "借", 10, "4101", "貸", 10)
        SqlCommandFun("UPDATE D004_Subpoena_Main SET ApproveFlag=-1")
        AddVoucher("20240301001", 20240301, 0, "1101", "借", 10, "4101", "貸", 10)
        ' A D005_YearClosing row for 2024 makes the second voucher's year count as closed.
        SqlCommandFun("INSERT INTO D005_YearClosing VALUES (2024, '1101', '借', 10)")
        ' Gives clerk a rights row for the voucher screen; the steps below show that with this row
        ' clerk may neither add nor delete.
        SqlCommandFun("INSERT INTO A000_UserAdmission VALUES ('clerk', '會計傳票', 0, -1, 0, 0)")
        Using Frm As New F005A_會計傳票
            Frm.Show()
            ' UserName is switched after the form is shown, so each click is judged by the user
            ' current at that moment.
            M001_StarModule.UserName = "clerk"
            Assert.Equal(Global.LabPrintNet.My.Resources.已核准之傳票不可修改請洽總監督, CloseDialog(Sub() Frm.bnEdit.PerformClick()))
            Assert.False(Frm.bnSave.Enabled)
            Assert.Contains("iAddNew", CStr(CloseDialog(Sub() Frm.BindingNavigator1.Items("bnAddNew").PerformClick())))
            Assert.Contains("iDelete", CStr(CloseDialog(Sub() Frm.bnDelete.PerformClick())))
            Assert.Equal(2, LineCount(Today & "001"))

            M001_StarModule.UserName = "總監督"
            ' The supervisor is asked to confirm; answering Yes opens editing, and Cancel returns
            ' the form to browsing for the next step.
            CloseDialog(Sub() Frm.bnEdit.PerformClick(), DialogResult.Yes)
            Assert.True(Frm.bnSave.Enabled)
            Frm.bnCancel.PerformClick()

            M001_StarModule.UserName = "clerk"
            Frm.bnPosition.Text = "20240301001"
            Frm.bnPosition.Focus()
            ' Typing a number and pressing Enter in the position box moves to that voucher; Enter
            ' is sent through reflection because OnKeyPress is protected.
            GetType(ToolStripTextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Frm.bnPosition, {New KeyPressEventArgs(ChrW(Keys.Enter))})
            Assert.Equal("20240301001", Frm.txtID.Text)
            Assert.StartsWith("本傳票之年度已經結轉", CStr(CloseDialog(Sub() Frm.bnEdit.PerformClick())))
            Assert.False(Frm.bnSave.Enabled)

            M001_StarModule.UserName = "admin"
            ' admin may delete even the closed-year voucher once Yes is answered.
            CloseDialog(Sub() Frm.bnDelete.PerformClick(), DialogResult.Yes)
            Assert.Equal(0, LineCount("20240301001"))
        End Using
    End Sub

    ''' <summary>
    ''' A supervisor approves and takes the approval back; a clerk may not. Applying for approval
    ''' stores its message and marks the voucher, not a purchase of the same number, 待核准.
    ''' </summary>
    <Fact>
    Public Sub ApproveAndApplyFor()
        AddVoucher(Today & "001", CInt(Today), 0, "1101", "借", 10, "4101", "貸", 10)
        ' A purchase with the same number lets the test show that applying for approval marks only
        ' the voucher.
        SqlCommandFun("INSERT INTO D010_PurchaseManagement_Main (PurchaseNo, PurchaseCondition) VALUES (@p0, '')", Today & "001")
        Using Frm As New F005A_會計傳票
            Frm.Show()
            ' The approval button toggles: admin's first click sets ApproveFlag to -1 and ticks
            ' CheckBox1, and the second click clears it back to 0.
            Frm.bnApprov.PerformClick()
            Assert.True(Frm.CheckBox1.Checked)
            Assert.Equal(-1, SqlScalarFun("SELECT ApproveFlag FROM D004_Subpoena_Main"))
            Frm.bnApprov.PerformClick()
            Assert.Equal(0, SqlScalarFun("SELECT ApproveFlag FROM D004_Subpoena_Main"))

            M001_StarModule.UserName = "clerk"
            Assert.Contains("總監督", CStr(CloseDialog(Sub() Frm.bnApprov.PerformClick())))
            Assert.Equal(0, SqlScalarFun("SELECT ApproveFlag FROM D004_Subpoena_Main"))

            ' Applying for approval stores an A002_Message from the current user and marks the
            ' voucher 待核准, while the purchase condition stays empty.
            Assert.Contains("等待您的核准", CStr(CloseDialog(Sub() Frm.bnApplyfor.PerformClick())))
            Assert.Equal("clerk", SqlScalarFun("SELECT Sender FROM A002_Message"))
            Assert.Equal(Global.LabPrintNet.My.Resources.待核准, SqlScalarFun("SELECT SubpoenaCondition FROM D004_Subpoena_Main"))
            Assert.Equal("", SqlScalarFun("SELECT PurchaseCondition FROM D010_PurchaseManagement_Main"))
        End Using
    End Sub
End Class
