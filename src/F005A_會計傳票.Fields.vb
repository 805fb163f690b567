' Declares the Windows Forms designer half of a voucher-editing form: its controls, its disposal,
' and the state fields the rest of the partial class works with. The SqlClient adapters for the
' master and detail tables fill the typed DataSet FDs, and FBindingSource carries the current
' record to the controls. FStatus, FID and the table and key names hold the current edit mode and
' target. A block of constants gives zero-based column positions for moving rows between Excel and
' the detail table.
Imports System.Data.SqlClient
Imports System.ComponentModel.Design

Imports DBPrgFun.cDBFun
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Timers
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F005A_會計傳票
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws,
        ' so the form's own window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed components
            ' must not be touched then, so only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls through Handles clauses; assigning a
    ''' new instance to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtBOX5 As System.Windows.Forms.TextBox
    Friend WithEvents txtBOX4 As System.Windows.Forms.TextBox
    Friend WithEvents txtBOX2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBOX1 As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lbTxt5 As System.Windows.Forms.Label
    Friend WithEvents lbTxt4 As System.Windows.Forms.Label
    Friend WithEvents lbTxt2 As System.Windows.Forms.Label
    Friend WithEvents lbTxt3 As System.Windows.Forms.Label
    Friend WithEvents lbTxt1 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents dgDeliveryList1 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList2 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList3 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList4 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList5 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList6 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList7 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList8 As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeliveryList9 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox

    Dim fFristNoTxt As String
    Dim FStatus As String   '建立狀態값 Add、Edit、Del(瀏覽模式)
    Dim FID As String 'ID
    Dim OID As String    '原ID
    Dim NID As String    '新ID
    Dim FTableName As String '主表表名
    Dim FIDFieldName As String '主表唯一ID
    Dim FDetialTableName As String '明細表表面
    Dim FDetialIDFieldName As String '明細表唯一ID
    ''' <summary>
    ''' This connection is shared by both SqlDataAdapter fields below, so all master and detail
    ''' reads and updates go through the same connection.
    ''' </summary>
    Private FConnection As SqlConnection
    ''' <summary>
    ''' Declared WithEvents so position and list-change events on the bound record can be handled.
    ''' </summary>
    Private WithEvents FBindingSource As BindingSource  '最下面那根控制*****

    Dim FdtBrowse As DataTable  '瀏覽表 
    Dim FdtAddNewBrowse As DataTable    'AddNew時 使哦年 
    ''' <summary>
    ''' Acts as a guard that starts False, so row-update handlers can tell whether the tables were
    ''' opened successfully before they react.
    ''' </summary>
    Dim FStartFlage As Boolean 'OpenTabls 成功打開 ;放在每行 FMainDa_RowUpdated・
    ''' <summary>
    ''' The SqlClient pair and the OleDb pair are separate adapter families, so a change to a
    ''' table's columns has to be made in each adapter that touches that table.
    ''' </summary>
    Private WithEvents FMainDa As SqlDataAdapter    '主檔
    Private WithEvents FDetilAd As SqlDataAdapter   '明細
    Private WithEvents FMainoledbDa As OleDbDataAdapter  '用于查詢
    Private WithEvents FDetilOledbAd As OleDbDataAdapter     '明細檔
    ''' <summary>
    ''' WithEvents lets DataSet events, such as merge failures, be handled in the form.
    ''' </summary>
    Dim WithEvents FDs As DataSet  '結構set
    Dim FVisibButton As Boolean  '是否可見
    Dim FDtEdit As DataTable
    ''' <summary>
    ''' Long rather than Integer, so a year value stored here has no Integer overflow limit.
    ''' </summary>
    Dim 傳票年度T As Long
    Dim FListSqlSTR As String  '傳票查詢語法

    Dim fNowTextBox As TextBox

#Region "Excel 搬移欄位常數 "

    ' Excel
    Const D_項次 As Integer = 0
    ''' <summary>
    ''' The column indexes are zero-based and run 0 to 5 in sheet order. For example, D_金額 = 4
    ''' refers to the fifth Excel column.
    ''' </summary>
    Const D_科目代號 As Integer = 1
    Const D_科目名稱 As Integer = 2
    Const D_借貸 As Integer = 3
    Const D_金額 As Integer = 4
    Const D_摘要 As Integer = 5
#End Region


End Class
