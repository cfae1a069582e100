' Declares the controls and shared state of a DevExpress XtraForm, together with its constructor
' and disposal. Each WithEvents control field lets methods with Handles clauses bind to that
' control's events, and it stays Nothing until something assigns it. The Boolean flags, the
' DataTable, the MySqlDataAdapter and the MySqlCommandBuilder are private fields, so any method of
' the class can share them across calls. Disposal releases the components container only when
' disposing is True, and then always passes control to the base XtraForm.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. WithEvents moves any
    ''' Handles-bound event handlers to the new object whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents txtNota As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rbTipe As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSupp As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSupp As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dTBELI_s As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dTBELI_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents AutoRefresh As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cmdPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLocked As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FAKTUR As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' A single declaration gives four Boolean fields, and each starts as False until it is set.
    ''' </summary>
    Private bDariForm, bDariFormKey, bDariNavigasi, bEdit As Boolean
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    ''' <summary>
    ''' Once cbTrading is built over daTrading, the adapter can derive its insert, update and delete
    ''' commands from its select query.
    ''' </summary>
    Private cbTrading As MySqlCommandBuilder

    Private bPromptGrid, bEscGrid As Boolean
    Private bPrint As Boolean

    Private iLastRow As Long = 0

    ''' <summary>
    ''' InitializeComponent runs first, so the control fields are set before the constructor
    ''' returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, where disposing is True, and
        ' never during finalization. The Nothing check covers a form that has no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on every path, so the base XtraForm always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
