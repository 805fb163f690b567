Partial Class F005A_會計傳票
    Inherits System.Windows.Forms.Form

    'NOTE: 下列程序為 Windows Form 設計工具所需的
    '      加入、移除或修改均可。
    '      請使用 Windows Form 設計工具進行
    '      修改。請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F005A_會計傳票))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Me.bnApplyfor = New System.Windows.Forms.ToolStripButton
        Me.bnApprov = New System.Windows.Forms.ToolStripButton
        Me.bnExit = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtModifyDate = New System.Windows.Forms.TextBox
        Me.txtCreateDate = New System.Windows.Forms.TextBox
        Me.txtModiftUser = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtModifyUser = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtCreateUser = New System.Windows.Forms.TextBox
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgListGrid = New System.Windows.Forms.DataGridView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList1 = New System.Windows.Forms.DataGridView
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList2 = New System.Windows.Forms.DataGridView
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList3 = New System.Windows.Forms.DataGridView
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList4 = New System.Windows.Forms.DataGridView
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList5 = New System.Windows.Forms.DataGridView
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList6 = New System.Windows.Forms.DataGridView
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList7 = New System.Windows.Forms.DataGridView
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList8 = New System.Windows.Forms.DataGridView
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList9 = New System.Windows.Forms.DataGridView
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.DGDetails = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabReturnSum = New System.Windows.Forms.Label
        Me.LabSumTotal = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.txtBOX5 = New System.Windows.Forms.TextBox
        Me.txtBOX4 = New System.Windows.Forms.TextBox
        Me.txtBOX2 = New System.Windows.Forms.TextBox
        Me.txtBOX1 = New System.Windows.Forms.TextBox
        Me.txtID = New System.Windows.Forms.TextBox
        Me.lbTxt5 = New System.Windows.Forms.Label
        Me.lbTxt4 = New System.Windows.Forms.Label
        Me.lbTxt2 = New System.Windows.Forms.Label
        Me.lbTxt3 = New System.Windows.Forms.Label
        Me.lbTxt1 = New System.Windows.Forms.Label
        Me.Label0 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgDeliveryList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgDeliveryList2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgDeliveryList3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgDeliveryList4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.dgDeliveryList5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.dgDeliveryList6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.dgDeliveryList7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage11.SuspendLayout()
        CType(Me.dgDeliveryList8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.dgDeliveryList9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.DGDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnList, Me.bnAddNew, Me.bnEdit, Me.bnDelete, Me.bnPrint, Me.bnSave, Me.bnCancel, Me.bnSeparator1, Me.bnMoveFirst, Me.bnMovePrevious, Me.ToolStripLabel1, Me.bnSeparator2, Me.bnPosition, Me.bnSeparator3, Me.bnMoveNext, Me.bnMoveLast, Me.bnSeparator4, Me.bnApplyfor, Me.bnApprov, Me.bnExit, Me.toolStripSeparator})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 527)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.ShowItemToolTips = False
        Me.BindingNavigator1.Size = New System.Drawing.Size(1069, 39)
        Me.BindingNavigator1.TabIndex = 9
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'bnList
        '
        Me.bnList.Image = My.Resources.Resources.copy_32
        Me.bnList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnList.Name = "bnList"
        Me.bnList.Size = New System.Drawing.Size(65, 36)
        Me.bnList.Text = "清單"
        '
        'bnAddNew
        '
        Me.bnAddNew.Image = My.Resources.Resources.add_321
        Me.bnAddNew.ImageTransparentColor = System.Drawing.Color.Maroon
        Me.bnAddNew.Name = "bnAddNew"
        Me.bnAddNew.Size = New System.Drawing.Size(65, 36)
        Me.bnAddNew.Text = "新增"
        '
        'bnEdit
        '
        Me.bnEdit.Image = My.Resources.Resources.Applications
        Me.bnEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnEdit.Name = "bnEdit"
        Me.bnEdit.Size = New System.Drawing.Size(65, 36)
        Me.bnEdit.Text = "編輯"
        '
        'bnDelete
        '
        Me.bnDelete.Image = My.Resources.Resources.trash_321
        Me.bnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnDelete.Name = "bnDelete"
        Me.bnDelete.Size = New System.Drawing.Size(65, 36)
        Me.bnDelete.Text = "刪除"
        '
        'bnPrint
        '
        Me.bnPrint.Image = My.Resources.Resources.print_32
        Me.bnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnPrint.Name = "bnPrint"
        Me.bnPrint.Size = New System.Drawing.Size(65, 36)
        Me.bnPrint.Text = "列印"
        '
        'bnSave
        '
        Me.bnSave.Image = My.Resources.Resources.save_32
        Me.bnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnSave.Name = "bnSave"
        Me.bnSave.Size = New System.Drawing.Size(65, 36)
        Me.bnSave.Text = "存檔"
        Me.bnSave.Visible = False
        '
        'bnCancel
        '
        Me.bnCancel.Image = My.Resources.Resources.undo_321
        Me.bnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.Size = New System.Drawing.Size(65, 36)
        Me.bnCancel.Text = "放棄"
        Me.bnCancel.Visible = False
        '
        'bnSeparator1
        '
        Me.bnSeparator1.Name = "bnSeparator1"
        Me.bnSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'bnMoveFirst
        '
        Me.bnMoveFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveFirst.Image = My.Resources.Resources.arrow_backc_323
        Me.bnMoveFirst.Name = "bnMoveFirst"
        Me.bnMoveFirst.RightToLeftAutoMirrorImage = True
        Me.bnMoveFirst.Size = New System.Drawing.Size(36, 36)
        Me.bnMoveFirst.Text = "移到最前面"
        '
        'bnMovePrevious
        '
        Me.bnMovePrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMovePrevious.Image = My.Resources.Resources.arrow_back_322b
        Me.bnMovePrevious.Name = "bnMovePrevious"
        Me.bnMovePrevious.RightToLeftAutoMirrorImage = True
        Me.bnMovePrevious.Size = New System.Drawing.Size(36, 36)
        Me.bnMovePrevious.Text = "移到上一個"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(53, 36)
        Me.ToolStripLabel1.Text = "傳票編號"
        '
        'bnSeparator2
        '
        Me.bnSeparator2.Name = "bnSeparator2"
        Me.bnSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'bnPosition
        '
        Me.bnPosition.AccessibleName = "位置"
        Me.bnPosition.AutoSize = False
        Me.bnPosition.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.bnPosition.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bnPosition.Name = "bnPosition"
        Me.bnPosition.Size = New System.Drawing.Size(110, 22)
        Me.bnPosition.TextBox.MinimumSize = New System.Drawing.Size(110, 22)     'Mono 依文字計算寬度，不理 AutoSize = False
        Me.bnPosition.Text = "0"
        Me.bnPosition.ToolTipText = "目前的位置"
        '
        'bnSeparator3
        '
        Me.bnSeparator3.Name = "bnSeparator3"
        Me.bnSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'bnMoveNext
        '
        Me.bnMoveNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveNext.Image = CType(resources.GetObject("bnMoveNext.Image"), System.Drawing.Image)
        Me.bnMoveNext.Name = "bnMoveNext"
        Me.bnMoveNext.RightToLeftAutoMirrorImage = True
        Me.bnMoveNext.Size = New System.Drawing.Size(36, 36)
        Me.bnMoveNext.Text = "移到下一個"
        '
        'bnMoveLast
        '
        Me.bnMoveLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bnMoveLast.Image = CType(resources.GetObject("bnMoveLast.Image"), System.Drawing.Image)
        Me.bnMoveLast.Name = "bnMoveLast"
        Me.bnMoveLast.RightToLeftAutoMirrorImage = True
        Me.bnMoveLast.Size = New System.Drawing.Size(36, 36)
        Me.bnMoveLast.Text = "移到最後面"
        '
        'bnSeparator4
        '
        Me.bnSeparator4.Name = "bnSeparator4"
        Me.bnSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'bnApplyfor
        '
        Me.bnApplyfor.Image = My.Resources.Resources.folder_mail
        Me.bnApplyfor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnApplyfor.Name = "bnApplyfor"
        Me.bnApplyfor.Size = New System.Drawing.Size(65, 36)
        Me.bnApplyfor.Text = "申請"
        '
        'bnApprov
        '
        Me.bnApprov.Image = My.Resources.Resources.applications_321
        Me.bnApprov.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnApprov.Name = "bnApprov"
        Me.bnApprov.Size = New System.Drawing.Size(65, 36)
        Me.bnApprov.Text = "核准"
        '
        'bnExit
        '
        Me.bnExit.Image = My.Resources.Resources.home_32
        Me.bnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bnExit.Name = "bnExit"
        Me.bnExit.Size = New System.Drawing.Size(65, 36)
        Me.bnExit.Text = "離開"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 39)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtModifyDate)
        Me.Panel3.Controls.Add(Me.txtCreateDate)
        Me.Panel3.Controls.Add(Me.txtModiftUser)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtModifyUser)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.TxtCreateUser)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 501)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1069, 26)
        Me.Panel3.TabIndex = 10
        '
        'txtModifyDate
        '
        Me.txtModifyDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtModifyDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtModifyDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtModifyDate.Location = New System.Drawing.Point(627, 5)
        Me.txtModifyDate.Name = "txtModifyDate"
        Me.txtModifyDate.ReadOnly = True
        Me.txtModifyDate.Size = New System.Drawing.Size(114, 15)
        Me.txtModifyDate.TabIndex = 16
        Me.txtModifyDate.TabStop = False
        '
        'txtCreateDate
        '
        Me.txtCreateDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtCreateDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCreateDate.ForeColor = System.Drawing.Color.Gray
        Me.txtCreateDate.Location = New System.Drawing.Point(261, 5)
        Me.txtCreateDate.Name = "txtCreateDate"
        Me.txtCreateDate.ReadOnly = True
        Me.txtCreateDate.Size = New System.Drawing.Size(114, 15)
        Me.txtCreateDate.TabIndex = 13
        Me.txtCreateDate.TabStop = False
        Me.txtCreateDate.Text = "1234"
        '
        'txtModiftUser
        '
        Me.txtModiftUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtModiftUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtModiftUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtModiftUser.Location = New System.Drawing.Point(434, 3)
        Me.txtModiftUser.Name = "txtModiftUser"
        Me.txtModiftUser.ReadOnly = True
        Me.txtModiftUser.Size = New System.Drawing.Size(114, 15)
        Me.txtModiftUser.TabIndex = 15
        Me.txtModiftUser.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(569, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 12)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "修改日期:"
        '
        'txtModifyUser
        '
        Me.txtModifyUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtModifyUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtModifyUser.Location = New System.Drawing.Point(434, 9)
        Me.txtModifyUser.Name = "txtModifyUser"
        Me.txtModifyUser.Size = New System.Drawing.Size(114, 15)
        Me.txtModifyUser.TabIndex = 15
        Me.txtModifyUser.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Gray
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(384, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 12)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "修改者:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(199, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 12)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "建檔日期:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(17, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 12)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "建檔者:"
        '
        'TxtCreateUser
        '
        Me.TxtCreateUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtCreateUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtCreateUser.ForeColor = System.Drawing.Color.Gray
        Me.TxtCreateUser.Location = New System.Drawing.Point(67, 5)
        Me.TxtCreateUser.Name = "TxtCreateUser"
        Me.TxtCreateUser.ReadOnly = True
        Me.TxtCreateUser.Size = New System.Drawing.Size(114, 15)
        Me.TxtCreateUser.TabIndex = 14
        Me.TxtCreateUser.TabStop = False
        Me.TxtCreateUser.Text = "林"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DGDetails)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1069, 501)
        Me.SplitContainer1.SplitterDistance = 292
        Me.SplitContainer1.TabIndex = 11
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(292, 501)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgListGrid)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(284, 476)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "清單"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgListGrid
        '
        Me.dgListGrid.AllowUserToAddRows = False
        Me.dgListGrid.AllowUserToDeleteRows = False
        Me.dgListGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.dgListGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgListGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgListGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgListGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgListGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgListGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgListGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgListGrid.Location = New System.Drawing.Point(3, 112)
        Me.dgListGrid.MultiSelect = False
        Me.dgListGrid.Name = "dgListGrid"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgListGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgListGrid.RowHeadersWidth = 25
        Me.dgListGrid.RowTemplate.Height = 24
        Me.dgListGrid.Size = New System.Drawing.Size(278, 361)
        Me.dgListGrid.TabIndex = 15
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Controls.Add(Me.DateTimePicker2)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.ComboBox1)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(278, 109)
        Me.Panel4.TabIndex = 16
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(190, 75)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(53, 22)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "重整"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(76, 75)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(108, 22)
        Me.DateTimePicker2.TabIndex = 27
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(53, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "~"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(77, 46)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(108, 22)
        Me.DateTimePicker1.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(15, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 12)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "查詢區間:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"單據編號", "客戶", "退貨日期"})
        Me.ComboBox1.Location = New System.Drawing.Point(77, 17)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(107, 20)
        Me.ComboBox1.TabIndex = 22
        Me.ComboBox1.Text = "單據編號"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(16, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 12)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "排序:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ComboBox3)
        Me.TabPage2.Controls.Add(Me.TextBox5)
        Me.TabPage2.Controls.Add(Me.TextBox4)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(284, 476)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "明細查詢"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(95, 97)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(139, 20)
        Me.ComboBox3.TabIndex = 11
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(95, 222)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(139, 22)
        Me.TextBox5.TabIndex = 10
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(95, 191)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(139, 22)
        Me.TextBox4.TabIndex = 9
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(95, 160)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(139, 22)
        Me.TextBox3.TabIndex = 8
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(95, 128)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(139, 22)
        Me.TextBox2.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(165, 423)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(88, 31)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "查詢(&F)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "摘要"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "金額"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(36, 163)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "借貸"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "科目名稱"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "科目代號"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(284, 476)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "會計科目"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Controls.Add(Me.TabPage11)
        Me.TabControl2.Controls.Add(Me.TabPage12)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.HotTrack = True
        Me.TabControl2.Location = New System.Drawing.Point(0, 55)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(284, 421)
        Me.TabControl2.TabIndex = 23
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgDeliveryList1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(276, 396)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "1.資產"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgDeliveryList1
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgDeliveryList1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgDeliveryList1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList1.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgDeliveryList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList1.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList1.Name = "dgDeliveryList1"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList1.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgDeliveryList1.RowHeadersWidth = 25
        Me.dgDeliveryList1.RowTemplate.Height = 24
        Me.dgDeliveryList1.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList1.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.dgDeliveryList1, "編輯模式下，雙擊可帶入傳票明細。")
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.dgDeliveryList2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 21)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(276, 396)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "2.負債"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgDeliveryList2
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgDeliveryList2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgDeliveryList2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList2.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgDeliveryList2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList2.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList2.Name = "dgDeliveryList2"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList2.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgDeliveryList2.RowHeadersWidth = 25
        Me.dgDeliveryList2.RowTemplate.Height = 24
        Me.dgDeliveryList2.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList2.TabIndex = 20
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dgDeliveryList3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 21)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(276, 396)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "3.業主權益"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgDeliveryList3
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgDeliveryList3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgDeliveryList3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList3.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgDeliveryList3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList3.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList3.Name = "dgDeliveryList3"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList3.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgDeliveryList3.RowHeadersWidth = 25
        Me.dgDeliveryList3.RowTemplate.Height = 24
        Me.dgDeliveryList3.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList3.TabIndex = 20
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dgDeliveryList4)
        Me.TabPage7.Location = New System.Drawing.Point(4, 21)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(276, 396)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "4.營業收入"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'dgDeliveryList4
        '
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList4.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgDeliveryList4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList4.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgDeliveryList4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList4.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgDeliveryList4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList4.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList4.Name = "dgDeliveryList4"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList4.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgDeliveryList4.RowHeadersWidth = 25
        Me.dgDeliveryList4.RowTemplate.Height = 24
        Me.dgDeliveryList4.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList4.TabIndex = 20
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.dgDeliveryList5)
        Me.TabPage8.Location = New System.Drawing.Point(4, 21)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(276, 396)
        Me.TabPage8.TabIndex = 4
        Me.TabPage8.Text = "5.營業成本"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'dgDeliveryList5
        '
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList5.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgDeliveryList5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList5.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgDeliveryList5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList5.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgDeliveryList5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList5.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList5.Name = "dgDeliveryList5"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList5.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgDeliveryList5.RowHeadersWidth = 25
        Me.dgDeliveryList5.RowTemplate.Height = 24
        Me.dgDeliveryList5.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList5.TabIndex = 20
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.dgDeliveryList6)
        Me.TabPage9.Location = New System.Drawing.Point(4, 21)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(276, 396)
        Me.TabPage9.TabIndex = 5
        Me.TabPage9.Text = "6.營業費用"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'dgDeliveryList6
        '
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList6.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgDeliveryList6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList6.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgDeliveryList6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList6.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgDeliveryList6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList6.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList6.Name = "dgDeliveryList6"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList6.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgDeliveryList6.RowHeadersWidth = 25
        Me.dgDeliveryList6.RowTemplate.Height = 24
        Me.dgDeliveryList6.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList6.TabIndex = 20
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.dgDeliveryList7)
        Me.TabPage10.Location = New System.Drawing.Point(4, 21)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(276, 396)
        Me.TabPage10.TabIndex = 6
        Me.TabPage10.Text = "7.業外收入費用"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'dgDeliveryList7
        '
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList7.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgDeliveryList7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList7.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.dgDeliveryList7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle31.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList7.DefaultCellStyle = DataGridViewCellStyle31
        Me.dgDeliveryList7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList7.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList7.Name = "dgDeliveryList7"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList7.RowHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.dgDeliveryList7.RowHeadersWidth = 25
        Me.dgDeliveryList7.RowTemplate.Height = 24
        Me.dgDeliveryList7.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList7.TabIndex = 20
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.dgDeliveryList8)
        Me.TabPage11.Location = New System.Drawing.Point(4, 21)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(276, 396)
        Me.TabPage11.TabIndex = 7
        Me.TabPage11.Text = "8.所得稅費用利益"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'dgDeliveryList8
        '
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList8.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.dgDeliveryList8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList8.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList8.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dgDeliveryList8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList8.DefaultCellStyle = DataGridViewCellStyle35
        Me.dgDeliveryList8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList8.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList8.Name = "dgDeliveryList8"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList8.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.dgDeliveryList8.RowHeadersWidth = 25
        Me.dgDeliveryList8.RowTemplate.Height = 24
        Me.dgDeliveryList8.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList8.TabIndex = 20
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.dgDeliveryList9)
        Me.TabPage12.Location = New System.Drawing.Point(4, 21)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(276, 396)
        Me.TabPage12.TabIndex = 8
        Me.TabPage12.Text = "9.非經常營業損益"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'dgDeliveryList9
        '
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.dgDeliveryList9.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle37
        Me.dgDeliveryList9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgDeliveryList9.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList9.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgDeliveryList9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeliveryList9.DefaultCellStyle = DataGridViewCellStyle39
        Me.dgDeliveryList9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList9.Location = New System.Drawing.Point(0, 0)
        Me.dgDeliveryList9.Name = "dgDeliveryList9"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeliveryList9.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.dgDeliveryList9.RowHeadersWidth = 25
        Me.dgDeliveryList9.RowTemplate.Height = 24
        Me.dgDeliveryList9.Size = New System.Drawing.Size(276, 396)
        Me.dgDeliveryList9.TabIndex = 20
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(284, 55)
        Me.Panel5.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(20, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(233, 12)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "編輯模式，雙及科目清單可帶入傳票明細。"
        '
        'DGDetails
        '
        Me.DGDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.DGDetails.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.DGDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGDetails.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.DGDetails.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle43.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGDetails.DefaultCellStyle = DataGridViewCellStyle43
        Me.DGDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGDetails.Location = New System.Drawing.Point(0, 193)
        Me.DGDetails.MultiSelect = False
        Me.DGDetails.Name = "DGDetails"
        Me.DGDetails.ReadOnly = True
        Me.DGDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.DGDetails.RowHeadersWidth = 23
        Me.DGDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGDetails.RowTemplate.Height = 24
        Me.DGDetails.Size = New System.Drawing.Size(773, 308)
        Me.DGDetails.TabIndex = 6
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(83, 4)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.LabReturnSum)
        Me.Panel2.Controls.Add(Me.LabSumTotal)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 161)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(773, 32)
        Me.Panel2.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(409, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(10, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "借方金額:"
        '
        'LabReturnSum
        '
        Me.LabReturnSum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabReturnSum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabReturnSum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabReturnSum.Location = New System.Drawing.Point(279, 6)
        Me.LabReturnSum.Name = "LabReturnSum"
        Me.LabReturnSum.Size = New System.Drawing.Size(99, 16)
        Me.LabReturnSum.TabIndex = 8
        '
        'LabSumTotal
        '
        Me.LabSumTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LabSumTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabSumTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabSumTotal.Location = New System.Drawing.Point(78, 6)
        Me.LabSumTotal.Name = "LabSumTotal"
        Me.LabSumTotal.Size = New System.Drawing.Size(99, 16)
        Me.LabSumTotal.TabIndex = 7
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(208, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "貸方金額:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ComboBox4)
        Me.Panel1.Controls.Add(Me.MaskedTextBox1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.ComboBox2)
        Me.Panel1.Controls.Add(Me.txtBOX5)
        Me.Panel1.Controls.Add(Me.txtBOX4)
        Me.Panel1.Controls.Add(Me.txtBOX2)
        Me.Panel1.Controls.Add(Me.txtBOX1)
        Me.Panel1.Controls.Add(Me.txtID)
        Me.Panel1.Controls.Add(Me.lbTxt5)
        Me.Panel1.Controls.Add(Me.lbTxt4)
        Me.Panel1.Controls.Add(Me.lbTxt2)
        Me.Panel1.Controls.Add(Me.lbTxt3)
        Me.Panel1.Controls.Add(Me.lbTxt1)
        Me.Panel1.Controls.Add(Me.Label0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(773, 161)
        Me.Panel1.TabIndex = 7
        '
        'ComboBox4
        '
        Me.ComboBox4.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"內帳", "外帳", "內外帳"})
        Me.ComboBox4.Location = New System.Drawing.Point(460, 44)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(114, 20)
        Me.ComboBox4.TabIndex = 28
        Me.ComboBox4.Text = "內帳"
        Me.ToolTip1.SetToolTip(Me.ComboBox4, "選擇本張傳票是內帳或外帳或是包含兩者。")
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBox1.Location = New System.Drawing.Point(273, 66)
        Me.MaskedTextBox1.Mask = "0000/00/00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(113, 22)
        Me.MaskedTextBox1.TabIndex = 27
        Me.MaskedTextBox1.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(393, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "內外帳"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox1.Location = New System.Drawing.Point(589, 72)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox1.TabIndex = 24
        Me.CheckBox1.Text = "核准"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(281, 3)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox2.TabIndex = 13
        Me.ComboBox2.Visible = False
        '
        'txtBOX5
        '
        Me.txtBOX5.Location = New System.Drawing.Point(81, 94)
        Me.txtBOX5.Multiline = True
        Me.txtBOX5.Name = "txtBOX5"
        Me.txtBOX5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBOX5.Size = New System.Drawing.Size(493, 59)
        Me.txtBOX5.TabIndex = 12
        '
        'txtBOX4
        '
        Me.txtBOX4.Location = New System.Drawing.Point(460, 68)
        Me.txtBOX4.Name = "txtBOX4"
        Me.txtBOX4.Size = New System.Drawing.Size(114, 22)
        Me.txtBOX4.TabIndex = 11
        '
        'txtBOX2
        '
        Me.txtBOX2.Location = New System.Drawing.Point(81, 68)
        Me.txtBOX2.Name = "txtBOX2"
        Me.txtBOX2.Size = New System.Drawing.Size(114, 22)
        Me.txtBOX2.TabIndex = 10
        '
        'txtBOX1
        '
        Me.txtBOX1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBOX1.Location = New System.Drawing.Point(81, 42)
        Me.txtBOX1.Name = "txtBOX1"
        Me.txtBOX1.Size = New System.Drawing.Size(114, 22)
        Me.txtBOX1.TabIndex = 8
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.txtID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.ForeColor = System.Drawing.Color.Blue
        Me.txtID.Location = New System.Drawing.Point(81, 16)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(145, 18)
        Me.txtID.TabIndex = 7
        '
        'lbTxt5
        '
        Me.lbTxt5.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.lbTxt5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbTxt5.Location = New System.Drawing.Point(14, 97)
        Me.lbTxt5.Name = "lbTxt5"
        Me.lbTxt5.Size = New System.Drawing.Size(66, 13)
        Me.lbTxt5.TabIndex = 6
        Me.lbTxt5.Text = "備註"
        Me.lbTxt5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTxt4
        '
        Me.lbTxt4.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.lbTxt4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbTxt4.Location = New System.Drawing.Point(393, 73)
        Me.lbTxt4.Name = "lbTxt4"
        Me.lbTxt4.Size = New System.Drawing.Size(66, 13)
        Me.lbTxt4.TabIndex = 4
        Me.lbTxt4.Text = "製表"
        Me.lbTxt4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTxt2
        '
        Me.lbTxt2.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.lbTxt2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbTxt2.Location = New System.Drawing.Point(14, 71)
        Me.lbTxt2.Name = "lbTxt2"
        Me.lbTxt2.Size = New System.Drawing.Size(66, 13)
        Me.lbTxt2.TabIndex = 3
        Me.lbTxt2.Text = "傳票種類"
        Me.lbTxt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTxt3
        '
        Me.lbTxt3.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.lbTxt3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbTxt3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbTxt3.Location = New System.Drawing.Point(201, 72)
        Me.lbTxt3.Name = "lbTxt3"
        Me.lbTxt3.Size = New System.Drawing.Size(66, 13)
        Me.lbTxt3.TabIndex = 2
        Me.lbTxt3.Text = "傳票日期"
        Me.lbTxt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbTxt1
        '
        Me.lbTxt1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbTxt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbTxt1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbTxt1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbTxt1.Location = New System.Drawing.Point(14, 48)
        Me.lbTxt1.Name = "lbTxt1"
        Me.lbTxt1.Size = New System.Drawing.Size(66, 13)
        Me.lbTxt1.TabIndex = 1
        Me.lbTxt1.Text = "帳務別"
        Me.lbTxt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbTxt1, "選擇不同的公司或部門。")
        '
        'Label0
        '
        Me.Label0.AutoSize = True
        Me.Label0.Font = New System.Drawing.Font("新細明體", 9.75!)
        Me.Label0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label0.Location = New System.Drawing.Point(20, 19)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(59, 13)
        Me.Label0.TabIndex = 0
        Me.Label0.Text = "傳票編號"
        '
        'F005A_會計傳票
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1069, 566)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F005A_會計傳票"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "會計傳票"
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
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgDeliveryList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgDeliveryList2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgDeliveryList3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.dgDeliveryList4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.dgDeliveryList5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.dgDeliveryList6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        CType(Me.dgDeliveryList7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage11.ResumeLayout(False)
        CType(Me.dgDeliveryList8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        CType(Me.dgDeliveryList9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DGDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
