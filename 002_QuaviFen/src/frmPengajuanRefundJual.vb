' Declares the designer-managed half of a DevExpress form: its state flags, a MySQL table with its
' data adapter and command builder, disposal of its component container, and the editors, buttons,
' labels, panels and grid column it lays out. The flags and data objects only get default values
' here and are not read in this code. The constructor must run InitializeComponent before any
' control field is used.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports BELREVEX.DBUtils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

    Dim bDariForm As Boolean = False                    'Boolean apakah user masuk dr menu, search, transaksi
    Dim bDariFormKey As Boolean = False                 'Boolean apakah user masuk dari linklabel search y/n
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' These three start as Nothing. A MySqlCommandBuilder derives the insert, update and delete
    ''' commands for its adapter from the adapter's select command, so that select command must be
    ''' set before changes are saved through the adapter.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    Dim bPromptGrid As Boolean = False                 'Boolean TRUE bila sedang prompting
    Dim bEscGrid As Boolean = False                    'Boolean TRUE bila tdk mau lanjut entry data di grid
    Dim bPrint As Boolean = False
    ''' <summary>
    ''' Declared as Long rather than Integer and starts at 0.
    ''' </summary>
    Dim iLastRow As Long = 0

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents control field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added nothing that needs disposing, so the
        ' check avoids a null call. When disposing is False the call comes from finalization,
        ' where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whatever the branch above decided, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new object to one of
    ''' these fields moves the handlers to that object.
    ''' </summary>
    Friend WithEvents rbTipe As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblCetak As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaPelanggan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dTBELI_d As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dTBELI_s As DevExpress.XtraEditors.DateEdit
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
    ''' <summary>
    ''' Declared as a form field so code can reach this grid column directly by name.
    ''' </summary>
    Friend WithEvents FAKTUR As DevExpress.XtraGrid.Columns.GridColumn
End Class
