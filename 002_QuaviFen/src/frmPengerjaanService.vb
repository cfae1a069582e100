' Defines part of a DevExpress XtraForm: its designer-declared controls, a few flags and MySQL
' data-access fields that the form's other members share, and its construction and disposal. The
' constructor calls InitializeComponent, which assigns the control fields; they hold Nothing until
' it runs. Dispose releases the designer component container before the base form releases its own
' resources.
Imports MySql.Data.MySqlClient

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPengerjaanService
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, so assigning a new control to a
    ''' field moves its handlers to the new one.
    ''' </summary>
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKerusakan2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKerusakan1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSN As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNoKerja As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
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
    ''' Every flag starts False, and the DataTable, adapter and command builder fields hold Nothing
    ''' until some other member assigns them.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    ''' <summary>
    ''' A MySqlCommandBuilder derives insert, update and delete commands from the select command of
    ''' the adapter it is bound to.
    ''' </summary>
    Dim cbTrading As MySqlCommandBuilder
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, as on an explicit Dispose call
        ' rather than from a finalizer. AndAlso skips the container if InitializeComponent never
        ' created one.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' The base call runs in every case, so the form's own resources are released even when
        ' there is no container.
        MyBase.Dispose(disposing)
    End Sub
End Class
