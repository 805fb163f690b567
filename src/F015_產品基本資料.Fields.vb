' Declares the designer-managed half of a product data form. A Dispose override releases the
' designer's component container before the base form cleans up. WithEvents fields hold the text
' boxes, labels, picture boxes, buttons and font dialog. Private state fields cover a table and
' its ID column, a SQL connection, SqlClient and OLE DB adapters, data tables and edit/add-new
' flags.
Option Explicit On

Imports LabPrintNet.clsMain
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F015_產品基本資料
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not during
            ' finalization, and only when a container was created.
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
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new control to a field
    ''' moves its handlers to that control.
    ''' </summary>
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txt總序 As System.Windows.Forms.TextBox
    Friend WithEvents picDst2 As System.Windows.Forms.PictureBox
    Friend WithEvents imgView2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSrc2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog

    Private fFristNoTxt As String
    Private FStatus As String
    Private FID As String
    Private OID As String
    Private NID As String
    Private IsChangeFlg As Boolean
    Private beEditFlag As Boolean '是否處於編輯狀態
    Private beAddNewFlag As Boolean '是否處於新增狀態
    Private FTableName As String
    Private FIDFieldName As String
    Private FConnection As SqlConnection
    Private FAllowAddNew As Boolean
    Private FAllowEdit As Boolean
    Private FAllowPrint As Boolean

    ''' <summary>
    ''' WithEvents on the binding source, both adapters and the dataset lets Handles clauses
    ''' subscribe to their events.
    ''' </summary>
    Private WithEvents FBindingSource As BindingSource
    Private fIsShowFindId As Boolean
    Private FdtBrowse As DataTable
    Private FdtAddNewBrowse As DataTable
    Private FStartFlage As Boolean
    Private WithEvents FMainDa As SqlDataAdapter
    Private WithEvents FMainoledbDa As OleDb.OleDbDataAdapter
    Private WithEvents FDs As DataSet
    Private FVisibButton As Boolean
    Private FDtEdit As DataTable
    Private FListSqlSTR As String

    Private NowTextBox As TextBox
    ''' <summary>
    ''' At class level, Dim declares a Private field, like the fields above.
    ''' </summary>
    Dim IdType As Integer
    Private mblnPhotoExist As Boolean

End Class
