' Declares the designer-managed controls of a Windows Forms form and the state its other methods
' share, plus the form's Dispose override. The controls are WithEvents fields, so Handles clauses
' can bind to their events. The plain Dim fields hold data sets, tables, SQL adapters with command
' builders, edit-mode flags and deletion buffers.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F016_進貨管理
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even when releasing the components container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not during
            ' finalization; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgDeliveryList As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents txtTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents txtPayingUpMonth As System.Windows.Forms.TextBox
    Friend WithEvents TxtFactoryName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceGrandTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxCategory As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoiceCondition As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents labReversesRemainingSum As System.Windows.Forms.Label
    Friend WithEvents labSubpoenaNo As System.Windows.Forms.Label
    Friend WithEvents labSumPayable As System.Windows.Forms.Label
    Friend WithEvents labSumTtotal As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label

    Dim Ds As DataSet, dDs As DataSet
    Dim dtBrowse As DataTable, dtDetails As DataTable, dtDeliveryBrowse As DataTable
    Dim DtEdit As DataTable
    Dim StartFlage As Boolean
    Dim MyId As String
    Dim OldID As String
    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands for the SqlDataAdapter it
    ''' is attached to, so each adapter below is declared next to its own builder.
    ''' </summary>
    Dim MainDataAdapter As SqlDataAdapter
    Dim DetilAdapter As SqlDataAdapter
    Dim MainBuilder As SqlCommandBuilder
    Dim DetilBuilder As SqlCommandBuilder
    ''' <summary>
    ''' A DataRelation links a parent table to a child table within one DataSet.
    ''' </summary>
    Dim rel As DataRelation
    ''' <summary>
    ''' Booleans start False, so the form begins in neither add nor edit mode.
    ''' </summary>
    Dim beAddnew As Boolean, beEdit As Boolean, beChange As Boolean
    Dim NowTextBox As TextBox
    Dim FristNoTxt As String
    Dim MyIDFieldName As String
    Dim MyTableName As String
    Dim DetialTableName As String
    Dim DetialIDFieldName As String
    ''' <summary>
    ''' The counter starts at 0. Both arrays below stay Nothing until ReDim gives them bounds, so
    ''' they must be sized before any element is read or written.
    ''' </summary>
    Dim addDeleteRec As Integer
    Dim DeleteRecDATA() As Long
    Dim DeleteProductNo() As String

End Class
