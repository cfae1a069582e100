' Declares the controls of a DevExpress form along with two sets of MySQL data objects, each a
' DataTable, a MySqlDataAdapter and a MySqlCommandBuilder. A command builder generates insert,
' update and delete commands from its adapter's select command, so rows changed in each table can
' be written back through that adapter's Update call.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtImei As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoKerusakan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRecnumC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RECNUM_C As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>The print choices of panelTipeCetak: its Faktur, Struct and Tanda Terima buttons.</summary>
    Private Enum etipeCetak
        Faktur
        Struct
        TandaTerima
    End Enum

    ''' <summary>
    ''' An enum field starts at zero, so this holds Faktur until it is assigned.
    ''' </summary>
    Private TipeCetak As etipeCetak
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    ''' <summary>
    ''' Building update or delete commands requires a select command that returns a primary key or
    ''' unique column.
    ''' </summary>
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' This second table is paired with its own adapter and builder, so it is saved separately from
    ''' the first.
    ''' </summary>
    Private dt2Trading As DataTable
    Private da2Trading As MySqlDataAdapter
    Private cb2Trading As MySqlCommandBuilder
End Class
