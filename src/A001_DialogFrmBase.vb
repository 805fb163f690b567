''' <summary>
''' 報表查詢對話框的基底：日期區間、科目代號、帳冊與內外帳，按確定執行子類別的 執行。
''' </summary>
Public Class A001_DialogFrmBase

    ''' <summary>
    ''' Empty here, so OK runs nothing unless a subclass overrides it; the override runs while the
    ''' wait cursor is shown.
    ''' </summary>
    Public Overridable Sub 執行()

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Cursor = Cursors.WaitCursor
        執行()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

End Class
