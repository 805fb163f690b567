' Declares the controls and private state of a data-entry form, as one part of a partial form
' class. The text boxes, labels, combo box, group boxes and picture boxes are held as WithEvents
' fields so that Handles clauses in the class can respond to their events. The private fields hold
' the form's working state: a table and key-field name, a SQL connection, data adapters, a data
' set, browse and edit tables, and edit, add-new and permission flags. Dispose releases the
' components container before the base form.
Option Explicit On
Imports System.Data.SqlClient
Imports rendalor.PublicClass.DbAccess
Imports rendalor.ctlExpressProcess
Imports rendalor.ctlExpressProcess.ExpressSort
Imports System.Security.Cryptography


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F034_刀模管理
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's Dispose run even if disposing the components
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents picDst2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSrc2 As System.Windows.Forms.PictureBox
    Friend WithEvents imgView2 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' None of these fields has an initializer, so the strings start as Nothing and the Booleans
    ''' start as False until other code sets them.
    ''' </summary>
    Private fFristNoTxt As String
    Private FStatus As String
    Private FID As String
    Private OID As String
    Private NID As String
    Private IsChangeFlg As Boolean
    Private beEditFlag As Boolean
    Private beAddNewFlag As Boolean
    Private FTableName As String
    Private FIDFieldName As String
    Private FConnection As SqlClient.SqlConnection
    Private FAllowAddNew As Boolean
    Private FAllowEdit As Boolean
    Private FAllowPrint As Boolean
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class attach to the binding source's events, such as
    ''' position or list changes.
    ''' </summary>
    Private WithEvents FBindingSource As BindingSource


    Private fIsShowFindId As Boolean
    Private FdtBrowse As DataTable
    Private FdtAddNewBrowse As DataTable
    Private FStartFlage As Boolean

    ''' <summary>
    ''' Both a SqlClient adapter and an OleDb adapter are declared, so the data can come through
    ''' either provider.
    ''' </summary>
    Private WithEvents FMainDa As SqlDataAdapter
    Private WithEvents FMainoledbDa As OleDb.OleDbDataAdapter
    Private WithEvents FDs As DataSet

    Private FVisibButton As Boolean
    Private FDtEdit As DataTable

    Private FListSqlSTR As String
    ''' <summary>
    ''' A class-level Dim is Private by default, the same as the fields declared above it.
    ''' </summary>
    Dim NowTextBox As TextBox

    ''' <summary>
    ''' As an Integer, this starts at 0 until it is assigned.
    ''' </summary>
    Dim IdType As Integer
    Private mblnPhotoExist As Boolean

End Class
