''' <summary>
''' 新增留言：確定時將留言 (留言者、時間、內容) 存入 A002_Message。
''' </summary>
Public Class F004_新增留言
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As New TextBox
    Friend WithEvents OK_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    Public Sub New()
        TextBox1.Multiline = True
        TextBox1.SetBounds(12, 12, 360, 120)
        OK_Button.SetBounds(216, 142, 75, 26)
        OK_Button.Text = "確定"
        Cancel_Button.SetBounds(297, 142, 75, 26)
        Cancel_Button.Text = "取消"
        ' With DialogResult set here, a modal dialog closes as Cancel without any Click handler,
        ' and CancelButton below also maps Esc to it.
        Cancel_Button.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {TextBox1, OK_Button, Cancel_Button})
        Me.CancelButton = Cancel_Button
        Me.ClientSize = New System.Drawing.Size(384, 180)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "新增留言"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each click inserts one row with the current user and local time; an empty text box still
        ' inserts a row.
        SqlCommandFun("INSERT INTO A002_Message (Sender, SendTime, Message) VALUES (@p0, @p1, @p2)", UserName, Now, TextBox1.Text)
        ' This closes the modal dialog and returns OK to the ShowDialog caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
