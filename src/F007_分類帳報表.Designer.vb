<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class F007_分類帳報表
    ''' <summary>
    ''' 設計工具所需的變數。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 清除任何使用中的資源。
    ''' </summary>
    ''' <param name="disposing">如果應該處置 Managed 資源則為 true，否則為 false。</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具修改它。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F007_分類帳報表))
        Me.SuspendLayout()
        '
        'F007_分類帳報表
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(435, 300)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F007_分類帳報表"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "分類帳"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
