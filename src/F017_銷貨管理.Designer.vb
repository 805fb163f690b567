<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F017_銷貨管理
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DGDetails As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtExplain As System.Windows.Forms.TextBox
    Friend WithEvents txtPayMonth As System.Windows.Forms.TextBox
    Friend WithEvents txtSalseName As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceTotalSum As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxRatio As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxType As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceType As System.Windows.Forms.TextBox
    Friend WithEvents dgListGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LabSumTotal As System.Windows.Forms.Label
    Friend WithEvents LabReturnSum As System.Windows.Forms.Label
    Friend WithEvents LabSubpoenaNo As System.Windows.Forms.Label
    Friend WithEvents LabStockNo As System.Windows.Forms.Label
    Friend WithEvents txtModifyDate As System.Windows.Forms.TextBox
    Friend WithEvents TxtCreateUser As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCreateDate As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtModiftUser As System.Windows.Forms.TextBox
    Friend WithEvents bnList As System.Windows.Forms.ToolStripButton
    Friend WithEvents bnAddNew As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents txtInvoiceTypeStr As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dgDeliveryList As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtReturnDate As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtApplyWay As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label

    Dim Ds As DataSet
    Dim dDs As DataSet

    ''建立暫存的datatable來存放暫存資料 
    Dim dtBrowse As DataTable   ''主檔表
    Dim dtDetails As DataTable  ''明細表
    Dim dtDeliveryBrowse As DataTable ''交貨管理之主表

    ''資料庫中,真實datatable 用來update 的不同點
    Dim DtEdit As DataTable 'ds.table
    Dim StartFlage As Boolean

    Dim MyId As String
    Dim OldID As String

    ''建立dataAdapter
    Dim MainDataAdapter As SqlClient.SqlDataAdapter
    Dim DetilAdapter As SqlClient.SqlDataAdapter

    ''建立各datatable 所用的 sqlcommandbuilder
    Dim MainBuilder As SqlClient.SqlCommandBuilder
    Dim DetilBuilder As SqlClient.SqlCommandBuilder

    Dim rel As DataRelation

    Dim beAddnew, beEdit, beChange As Boolean

    Dim NowTextBox As TextBox

    Dim FristNoTxt As String
    Dim MyIDFieldName As String ''MmainDataSet 中的ID欄位欄位名稱
    Dim MyTableName As String

    Dim DetialTableName As String
    Dim DetialIDFieldName As String

    ''是否秀出單價
    Dim ShowUnitPriceFlag As Integer
End Class
