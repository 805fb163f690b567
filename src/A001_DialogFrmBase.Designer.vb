<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A001_DialogFrmBase
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(20, 12)
        Me.Label7.Size = New System.Drawing.Size(395, 24)
        Me.Label7.Name = "Label7"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "日期區間"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(105, 47)
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(255, 47)
        Me.DateTimePicker2.Size = New System.Drawing.Size(140, 22)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 85)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "科目代號"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(105, 82)
        Me.ComboBox1.Size = New System.Drawing.Size(290, 20)
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 120)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "帳冊"
        '
        'ComboBox2
        '
        Me.ComboBox2.Location = New System.Drawing.Point(105, 117)
        Me.ComboBox2.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 155)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "內外帳"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Items.AddRange(New Object() {"內帳", "外帳"})
        Me.ComboBox3.SelectedIndex = 0
        Me.ComboBox3.Location = New System.Drawing.Point(105, 152)
        Me.ComboBox3.Size = New System.Drawing.Size(140, 20)
        Me.ComboBox3.Name = "ComboBox3"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 190)
        Me.Label5.Size = New System.Drawing.Size(395, 20)
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(20, 212)
        Me.Label6.Size = New System.Drawing.Size(395, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "資料處理中，請稍候…"
        Me.Label6.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 235)
        Me.ProgressBar1.Size = New System.Drawing.Size(395, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Visible = False
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(255, 262)
        Me.OK_Button.Size = New System.Drawing.Size(75, 26)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Text = "確定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(340, 262)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 26)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Text = "關閉"
        '
        'A001_DialogFrmBase
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 300)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Label2, Me.DateTimePicker1, Me.DateTimePicker2, Me.Label1, Me.ComboBox1, Me.Label3, Me.ComboBox2, Me.Label4, Me.ComboBox3, Me.Label5, Me.Label6, Me.ProgressBar1, Me.OK_Button, Me.Cancel_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "A001_DialogFrmBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
