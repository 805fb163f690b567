Partial Class F034_刀模管理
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
        Me.bnApplyfor = New System.Windows.Forms.ToolStripButton
        Me.bnApprov = New System.Windows.Forms.ToolStripButton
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
        Me.CombSort = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dgDeliveryList = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtID = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.imgView2 = New System.Windows.Forms.PictureBox
        Me.picDst2 = New System.Windows.Forms.PictureBox
        Me.picSrc2 = New System.Windows.Forms.PictureBox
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
        Me.TabPage3.SuspendLayout()
        CType(Me.dgDeliveryList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.imgView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDst2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSrc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BindingNavigator1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bnList, Me.bnAddNew, Me.bnEdit, Me.bnDelete, Me.bnPrint, Me.bnSave, Me.bnCancel, Me.bnSeparator1, Me.bnMoveFirst, Me.bnMovePrevious, Me.ToolStripLabel1, Me.bnSeparator2, Me.bnPosition, Me.bnSeparator3, Me.bnMoveNext, Me.bnMoveLast, Me.bnSeparator4, Me.bnApplyfor, Me.bnApprov, Me.bnExit})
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
        Me.ToolStripLabel1.Text = "刀模號"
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
        'bnApplyfor
        '
        Me.bnApplyfor.Name = "bnApplyfor"
        Me.bnApplyfor.Text = "申請"
        Me.bnApplyfor.Visible = False
        '
        'bnApprov
        '
        Me.bnApprov.Name = "bnApprov"
        Me.bnApprov.Text = "核准"
        Me.bnApprov.Visible = False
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
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(900, 495)
        Me.SplitContainer1.SplitterDistance = 350
        Me.SplitContainer1.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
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
        Me.Panel4.Controls.Add(Me.CombSort)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.ComboBox4)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.ComboBox5)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(342, 88)
        Me.Panel4.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "排序:"
        '
        'CombSort
        '
        Me.CombSort.Location = New System.Drawing.Point(60, 7)
        Me.CombSort.Name = "CombSort"
        Me.CombSort.Size = New System.Drawing.Size(130, 20)
        Me.CombSort.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "欄位:"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(60, 33)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(130, 20)
        Me.ComboBox4.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "內容:"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(60, 59)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(130, 20)
        Me.ComboBox5.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(200, 58)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "重整"
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgDeliveryList)
        Me.TabPage3.Name = "TabPage3"
        '
        'dgDeliveryList
        '
        Me.dgDeliveryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDeliveryList.Name = "dgDeliveryList"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtID)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TextBox3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.TextBox4)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBox5)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TextBox6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TextBox7)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TextBox8)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TextBox9)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TextBox10)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "刀模號:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(90, 20)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(200, 22)
        Me.txtID.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "樣式:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(90, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(200, 22)
        Me.TextBox2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "產品代號:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(90, 80)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(200, 22)
        Me.TextBox3.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "產品名稱:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(90, 110)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(200, 22)
        Me.TextBox4.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "廠商:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(90, 140)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(200, 22)
        Me.TextBox5.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "存放處:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(90, 170)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(200, 22)
        Me.TextBox6.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "備註:"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(90, 200)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(200, 22)
        Me.TextBox7.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "照片檔:"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(90, 250)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(430, 22)
        Me.TextBox8.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "尺寸:"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(90, 280)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(200, 22)
        Me.TextBox9.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 313)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "材質:"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(90, 310)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(200, 22)
        Me.TextBox10.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.imgView2)
        Me.GroupBox2.Controls.Add(Me.picDst2)
        Me.GroupBox2.Controls.Add(Me.picSrc2)
        Me.GroupBox2.Location = New System.Drawing.Point(305, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 225)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "照片"
        '
        'imgView2
        '
        Me.imgView2.Location = New System.Drawing.Point(10, 20)
        Me.imgView2.Name = "imgView2"
        Me.imgView2.Size = New System.Drawing.Size(200, 195)
        Me.imgView2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgView2.Visible = False
        '
        'picDst2
        '
        Me.picDst2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDst2.Location = New System.Drawing.Point(10, 20)
        Me.picDst2.Name = "picDst2"
        Me.picDst2.Size = New System.Drawing.Size(200, 195)
        '
        'picSrc2
        '
        Me.picSrc2.Name = "picSrc2"
        Me.picSrc2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSrc2.Visible = False
        '
        'F034_刀模管理
        '
        Me.ClientSize = New System.Drawing.Size(960, 560)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Name = "F034_刀模管理"
        Me.Text = "刀模管理"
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
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgDeliveryList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.imgView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDst2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSrc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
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
    Friend WithEvents bnApplyfor As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnApprov As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtModifyDate As System.Windows.Forms.TextBox
    Friend WithEvents txtCreateDate As System.Windows.Forms.TextBox
    Friend WithEvents txtModiftUser As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtModifyUser As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtCreateUser As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CombSort As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgDeliveryList As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
