' A partial DevExpress XtraForm class that declares the form's editor, button, panel and
' grid-column fields, its private state flags and its MySQL data fields. It also provides the
' constructor and the Dispose override. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container.
Imports BELREVEX.MyConection
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTerimaUangSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events. Every field
    ''' here stays Nothing until InitializeComponent creates and assigns the control.
    ''' </summary>
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaSupp As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' repEditHarga and repSP are repository items, the in-place editors that grid columns use when
    ''' a cell is edited. Being WithEvents, their button clicks can be handled like any other
    ''' control's events.
    ''' </summary>
    Friend WithEvents repEditHarga As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repSP As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    ''' <summary>
    ''' Class-level Dim fields are Private, so these flags can only be set from within this class.
    ''' Each new instance starts with all of them False.
    ''' </summary>
    Dim bDariForm As Boolean = False 'ini digunakan untuk memeriksa kondisi dari form mana , ketika dari form Belanja
    Dim bDariFormKey As Boolean = False 'ini digunakan untuk memeriksa kondisi dari form mana , ketika dari form Belanja
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False

    ' Seluruh property buat form
    Dim dtTrading As DataTable
    ''' <summary>
    ''' daTrading and cbTrading are declared but not created here, so they stay Nothing until
    ''' assigned. A MySqlCommandBuilder attached to an adapter generates that adapter's insert,
    ''' update and delete commands from its select command.
    ''' </summary>
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' Declared as Long and starting at 0 for each new form.
    ''' </summary>
    Dim iLastRow As Long = 0

    ''' <summary>
    ''' InitializeComponent has to run first, because any use of a control field before it runs
    ''' would hit a Nothing reference.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True. On the finalizer path, where
        ' disposing is False, managed objects are skipped, but the base Dispose still runs on both
        ' paths.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
