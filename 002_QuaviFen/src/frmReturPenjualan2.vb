' Declares the designer-made controls of a sales-return form (buttons, a grid view with its
' columns, and text and memo editors) together with its private print-mode and MySQL data-access
' fields. The buttons, grid objects and editors are declared WithEvents, so the class's methods
' can attach handlers to them with Handles clauses. Two separate table, adapter and
' command-builder sets hold state shared across the class.
Imports BasicFrame_TrSro12.FungsiKoneksi
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Threading
Imports DevExpress.XtraBars
Imports BasicFrame_TrSro12.FungsiTambahan
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraReports.UI


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' The grid columns and repEdit2 belong to the DevExpress grid; a repository button editor is
    ''' an in-place editor object that a column can use for its cells.
    ''' </summary>
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtRecnumC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents memoKerusakan As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtImei As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RECNUM_C As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    ''' <summary>The print choices of panelTipeCetak: its Faktur, Struct and Tanda Terima buttons.</summary>
    Private Enum etipeCetak
        Faktur
        Struct
        TandaTerima
    End Enum

    ''' <summary>
    ''' TipeCetak is never initialised here, so it starts as Faktur, the enum member with value 0.
    ''' </summary>
    Private TipeCetak As etipeCetak
    ''' <summary>
    ''' The command builder generates insert, update and delete commands for its adapter from the
    ''' adapter's select command, so Update can write edits in the DataTable back to MySQL.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder

    ''' <summary>
    ''' This second set is separate from the first, so each result set can be filled and saved on
    ''' its own.
    ''' </summary>
    Private dt2Trading As DataTable
    Private da2Trading As MySqlDataAdapter
    Private cb2Trading As MySqlCommandBuilder


End Class
