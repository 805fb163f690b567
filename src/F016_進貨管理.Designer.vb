Partial Class F016_進貨管理
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: 下列程序為 Windows Form 設計工具所需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.bnList = New System.Windows.Forms.ToolStripButton
        Me.bnAddNew = New System.Windows.Forms.ToolStripButton
        Me.bnEdit = New System.Windows.Forms.ToolStripButton
        Me.bnDelete = New System.Windows.Forms.ToolStripButton
        Me.bnPrint = New System.Windows.Forms.ToolStripButton
        Me.bnSave = New System.Windows.Forms.ToolStripButton
        Me.bnCancel = New System.Windows.Forms.ToolStripButton
        Me.bnSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.bnMoveFirst = New System.Windows.Forms.ToolStripButton
        Me.bnMovePrevious = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.bnSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.bnPosition = New System.Windows.Forms.ToolStripTextBox
        Me.bnSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.bnMoveNext = New System.Windows.Forms.ToolStripButton
        Me.bnMoveLast = New System.Windows.Forms.ToolStripButton
        Me.bnSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.bnExit = New System.Windows.Forms.ToolStripButton
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtCreateUser = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtCreateDate = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtModifyUser = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtModifyDate = New System.Windows.Forms.TextBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgListGrid = New System.Windows.Forms.DataGridView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DGDetails = New System.Windows.Forms.DataGridView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.labSumTtotal = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPurchaseControlDate = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPurchaseType = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtFactoryName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPayingUpMonth = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTaxRate = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtExplain = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtInvoiceCondition = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtInvoiceNo = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtTaxCategory = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtInvoiceAmount = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtTaxAmount = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtInvoiceGrandTotal = New System.Windows.Forms.TextBox
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgListGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.DGDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnList, Me.bnAddNew, Me.bnEdit, Me.bnDelete, Me.bnPrint, Me.bnSave, Me.bnCancel, Me.bnSeparator1, Me.bnMoveFirst, Me.bnMovePrevious, Me.ToolStripLabel1, Me.bnSeparator2, Me.bnPosition, Me.bnSeparator3, Me.bnMoveNext, Me.bnMoveLast, Me.bnSeparator4, Me.bnExit})
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.TabIndex = 2
        '
        'bnList
        '
        Me.bnList.Image = My.Resources.Resources.copy_32
        Me.bnList.Name = "bnList"
        Me.bnList.Text = "清單"
        '
        'bnAddNew
        '
        Me.bnAddNew.Image = My.Resources.Resources.add_321
        Me.bnAddNew.Name = "bnAddNew"
        Me.bnAddNew.Text = "新增"
        '
        'bnEdit
        '
        Me.bnEdit.Image = My.Resources.Resources.Applications
        Me.bnEdit.Name = "bnEdit"
        Me.bnEdit.Text = "編輯"
        '
        'bnDelete
        '
        Me.bnDelete.Image = My.Resources.Resources.trash_321
        Me.bnDelete.Name = "bnDelete"
        Me.bnDelete.Text = "刪除"
        '
        'bnPrint
        '
        Me.bnPrint.Image = My.Resources.Resources.print_32
        Me.bnPrint.Name = "bnPrint"
        Me.bnPrint.Text = "列印"
        Me.bnPrint.Visible = False
        '
        'bnSave
        '
        Me.bnSave.Image = My.Resources.Resources.save_32
        Me.bnSave.Name = "bnSave"
        Me.bnSave.Text = "存檔"
        '
        'bnCancel
        '
        Me.bnCancel.Image = My.Resources.Resources.undo_321
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Text = "放棄"
        '
        'bnSeparator1
        '
        Me.bnSeparator1.Name = "bnSeparator1"
        '
        'bnMoveFirst
        '
        Me.bnMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveFirst.Image = My.Resources.Resources.arrow_backc_323
        Me.bnMoveFirst.Name = "bnMoveFirst"
        Me.bnMoveFirst.Text = "移到最前面"
        '
        'bnMovePrevious
        '
        Me.bnMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMovePrevious.Image = My.Resources.Resources.arrow_back_322b
        Me.bnMovePrevious.Name = "bnMovePrevious"
        Me.bnMovePrevious.Text = "移到上一個"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "進貨單號"
        '
        'bnSeparator2
        '
        Me.bnSeparator2.Name = "bnSeparator2"
        '
        'bnPosition
        '
        Me.bnPosition.AutoSize = False
        Me.bnPosition.Name = "bnPosition"
        Me.bnPosition.Size = New System.Drawing.Size(110, 25)
        Me.bnPosition.TextBox.MinimumSize = New System.Drawing.Size(110, 25)     'Mono 依文字計算寬度，不理 AutoSize = False
        Me.bnPosition.Text = "0"
        '
        'bnSeparator3
        '
        Me.bnSeparator3.Name = "bnSeparator3"
        '
        'bnMoveNext
        '
        Me.bnMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.bnMoveNext.Name = "bnMoveNext"
        Me.bnMoveNext.Text = "下一筆"
        '
        'bnMoveLast
        '
        Me.bnMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.bnMoveLast.Name = "bnMoveLast"
        Me.bnMoveLast.Text = "最後一筆"
        '
        'bnSeparator4
        '
        Me.bnSeparator4.Name = "bnSeparator4"
        '
        'bnExit
        '
        Me.bnExit.Image = My.Resources.Resources.home_32
        Me.bnExit.Name = "bnExit"
        Me.bnExit.Text = "離開"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.TxtCreateUser)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.txtCreateDate)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.txtModifyUser)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtModifyDate)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(900, 26)
        Me.Panel3.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 7)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "建檔者:"
        '
        'TxtCreateUser
        '
        Me.TxtCreateUser.Location = New System.Drawing.Point(70, 3)
        Me.TxtCreateUser.Name = "TxtCreateUser"
        Me.TxtCreateUser.ReadOnly = True
        Me.TxtCreateUser.Size = New System.Drawing.Size(110, 22)
        Me.TxtCreateUser.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(190, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "建檔日期:"
        '
        'txtCreateDate
        '
        Me.txtCreateDate.Location = New System.Drawing.Point(260, 3)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.ReadOnly = True
        Me.txtCreateDate.Size = New System.Drawing.Size(150, 22)
        Me.txtCreateDate.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(420, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "修改者:"
        '
        'txtModifyUser
        '
        Me.txtModifyUser.Location = New System.Drawing.Point(480, 3)
        Me.txtModifyUser.Name = "txtModifyUser"
        Me.txtModifyUser.ReadOnly = True
        Me.txtModifyUser.Size = New System.Drawing.Size(110, 22)
        Me.txtModifyUser.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(600, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "修改日期:"
        '
        'txtModifyDate
        '
        Me.txtModifyDate.Location = New System.Drawing.Point(670, 3)
        Me.txtModifyDate.Name = "txtModifyDate"
        Me.txtModifyDate.ReadOnly = True
        Me.txtModifyDate.Size = New System.Drawing.Size(150, 22)
        Me.txtModifyDate.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGDetails)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(960, 495)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgListGrid)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "清單"
        '
        'dgListGrid
        '
        Me.dgListGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgListGrid.Name = "dgListGrid"
        Me.dgListGrid.RowHeadersWidth = 25
        Me.dgListGrid.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.DateTimePicker2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(292, 88)
        Me.Panel4.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "排序:"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(75, 7)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(130, 20)
        Me.ComboBox1.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "查詢區間:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(75, 33)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(130, 22)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(55, 63)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "~"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(75, 59)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(130, 22)
        Me.DateTimePicker2.TabIndex = 2
        '
        'DGDetails
        '
        Me.DGDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGDetails.Name = "DGDetails"
        Me.DGDetails.RowHeadersWidth = 25
        Me.DGDetails.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.labSumTtotal)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(596, 26)
        Me.Panel2.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(380, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "金額合計:"
        '
        'labSumTtotal
        '
        Me.labSumTtotal.Location = New System.Drawing.Point(450, 7)
        Me.labSumTtotal.Name = "labSumTtotal"
        Me.labSumTtotal.Size = New System.Drawing.Size(120, 15)
        Me.labSumTtotal.Text = "0"
        Me.labSumTtotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtID)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtPurchaseControlDate)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtPurchaseType)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxtFactoryName)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtPayingUpMonth)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtTaxRate)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.txtExplain)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 208)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "進貨單號:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(80, 10)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(150, 22)
        Me.txtID.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "進貨日期:"
        '
        'txtPurchaseControlDate
        '
        Me.txtPurchaseControlDate.Location = New System.Drawing.Point(80, 38)
        Me.txtPurchaseControlDate.Name = "txtPurchaseControlDate"
        Me.txtPurchaseControlDate.Size = New System.Drawing.Size(150, 22)
        Me.txtPurchaseControlDate.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "進貨類別:"
        '
        'txtPurchaseType
        '
        Me.txtPurchaseType.Location = New System.Drawing.Point(80, 66)
        Me.txtPurchaseType.Name = "txtPurchaseType"
        Me.txtPurchaseType.Size = New System.Drawing.Size(150, 22)
        Me.txtPurchaseType.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "廠商:"
        '
        'TxtFactoryName
        '
        Me.TxtFactoryName.Location = New System.Drawing.Point(80, 94)
        Me.TxtFactoryName.Name = "TxtFactoryName"
        Me.TxtFactoryName.Size = New System.Drawing.Size(150, 22)
        Me.TxtFactoryName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 125)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "付款月份:"
        '
        'txtPayingUpMonth
        '
        Me.txtPayingUpMonth.Location = New System.Drawing.Point(80, 122)
        Me.txtPayingUpMonth.Name = "txtPayingUpMonth"
        Me.txtPayingUpMonth.Size = New System.Drawing.Size(150, 22)
        Me.txtPayingUpMonth.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "稅率:"
        '
        'txtTaxRate
        '
        Me.txtTaxRate.Location = New System.Drawing.Point(80, 150)
        Me.txtTaxRate.Name = "txtTaxRate"
        Me.txtTaxRate.Size = New System.Drawing.Size(150, 22)
        Me.txtTaxRate.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 181)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "說明:"
        '
        'txtExplain
        '
        Me.txtExplain.Location = New System.Drawing.Point(80, 178)
        Me.txtExplain.Name = "txtExplain"
        Me.txtExplain.Size = New System.Drawing.Size(500, 22)
        Me.txtExplain.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtInvoiceCondition)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtTaxCategory)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtInvoiceAmount)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtTaxAmount)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtInvoiceGrandTotal)
        Me.GroupBox1.Location = New System.Drawing.Point(250, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 170)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "發票"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "發票狀況:"
        '
        'txtInvoiceCondition
        '
        Me.txtInvoiceCondition.Location = New System.Drawing.Point(80, 20)
        Me.txtInvoiceCondition.Name = "txtInvoiceCondition"
        Me.txtInvoiceCondition.Size = New System.Drawing.Size(150, 22)
        Me.txtInvoiceCondition.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "發票號碼:"
        '
        'txtInvoiceNo
        '
        Me.txtInvoiceNo.Location = New System.Drawing.Point(80, 44)
        Me.txtInvoiceNo.Name = "txtInvoiceNo"
        Me.txtInvoiceNo.Size = New System.Drawing.Size(150, 22)
        Me.txtInvoiceNo.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "稅別:"
        '
        'txtTaxCategory
        '
        Me.txtTaxCategory.Location = New System.Drawing.Point(80, 68)
        Me.txtTaxCategory.Name = "txtTaxCategory"
        Me.txtTaxCategory.Size = New System.Drawing.Size(150, 22)
        Me.txtTaxCategory.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "發票金額:"
        '
        'txtInvoiceAmount
        '
        Me.txtInvoiceAmount.Location = New System.Drawing.Point(80, 92)
        Me.txtInvoiceAmount.Name = "txtInvoiceAmount"
        Me.txtInvoiceAmount.Size = New System.Drawing.Size(150, 22)
        Me.txtInvoiceAmount.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 119)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "稅額:"
        '
        'txtTaxAmount
        '
        Me.txtTaxAmount.Location = New System.Drawing.Point(80, 116)
        Me.txtTaxAmount.Name = "txtTaxAmount"
        Me.txtTaxAmount.Size = New System.Drawing.Size(150, 22)
        Me.txtTaxAmount.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 143)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "發票總額:"
        '
        'txtInvoiceGrandTotal
        '
        Me.txtInvoiceGrandTotal.Location = New System.Drawing.Point(80, 140)
        Me.txtInvoiceGrandTotal.Name = "txtInvoiceGrandTotal"
        Me.txtInvoiceGrandTotal.Size = New System.Drawing.Size(150, 22)
        Me.txtInvoiceGrandTotal.TabIndex = 5
        '
        'F016_進貨管理
        '
        Me.ClientSize = New System.Drawing.Size(960, 560)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Name = "F016_進貨管理"
        Me.Text = "進貨管理"
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgListGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DGDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DGDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExplain As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchaseType As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchaseControlDate As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dgListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents txtModifyDate As System.Windows.Forms.TextBox
    Friend WithEvents txtModifyUser As System.Windows.Forms.TextBox
    Friend WithEvents TxtCreateUser As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Private WithEvents txtCreateDate As System.Windows.Forms.TextBox
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtModiftUser As System.Windows.Forms.TextBox
    Friend WithEvents bnList As System.Windows.Forms.ToolStripButton
    Private WithEvents bnAddNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bnMoveFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnMovePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents bnSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bnPosition As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents bnSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bnMoveNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnMoveLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
End Class
