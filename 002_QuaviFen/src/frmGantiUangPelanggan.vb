' Declares the controls and data fields of a DevExpress form, split across a Partial class marked
' as designer generated. The Imports bring members of the project modules and of the DevExpress
' and MySQL client namespaces into scope without qualification. The controls are declared
' WithEvents, so handlers elsewhere in the class can bind to them with Handles clauses. A
' MySqlDataAdapter fills a DataTable. Once a MySqlCommandBuilder is tied to that adapter, the
' builder derives insert, update and delete commands from the adapter's select, so the adapter can
' write the table's row changes back.
#Region "Imports"

Imports BELREVEX.fungsi
Imports BELREVEX.config
Imports BELREVEX.windowsFunc
Imports BELREVEX.inputFunc
Imports BELREVEX.kodeOutput

Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGantiUangPelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from other code in the assembly, and lets any
    ''' Handles clause in the class subscribe to its events.
    ''' </summary>
    Friend WithEvents rbTipe As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A ButtonEdit is a text box with embedded buttons whose clicks raise ButtonClick, which
    ''' handlers can react to separately from typing.
    ''' </summary>
    Friend WithEvents txtPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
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
    ''' <summary>
    ''' These buttons raise Click events, which handlers attach to through the WithEvents
    ''' declarations.
    ''' </summary>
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
    ''' Repository items are in-place editors that grid columns can reuse for their cells, so one
    ''' definition can serve several columns.
    ''' </summary>
    Friend WithEvents repEditHarga As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repSP As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

#Region "Deklarasi"

    ''' <summary>
    ''' The table, adapter and builder share one data source. Rows changed in the table reach the
    ''' database only through the adapter.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder

#End Region

End Class
