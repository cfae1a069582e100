' Holds the designer-declared controls of a DevExpress form together with the form's private data
' state. The controls include name and code edits, date and spin editors, navigation and action
' buttons, two timers, a paper-type combo, and a grid view with its columns and in-cell repository
' editors. The private state is a selected print type plus two independent groups, each made of a
' DataTable, a MySqlDataAdapter and a MySqlCommandBuilder.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in the other parts of this partial class attach to these
    ''' controls through Handles clauses.
    ''' </summary>
    Friend WithEvents txtNamaSalesman As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaPelanggan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtJTGL As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtTerm As DevExpress.XtraEditors.SpinEdit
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
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cboTipeKertas As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor templates that grid columns use for in-cell editing, so one item
    ''' can serve several columns.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    ''' <summary>The print choices, as in frmGantiRetur2.</summary>
    Private Enum tipeCetak
        ''' <summary>
        ''' No values are given, so they number from zero: FakturStandard is 0, FakturDenganHarga is
        ''' 1, FakturDenganSparepart is 2.
        ''' </summary>
        FakturStandard
        FakturDenganHarga
        FakturDenganSparepart
    End Enum

    ''' <summary>
    ''' Until it is assigned, this field holds the enum default of 0, which is FakturStandard.
    ''' </summary>
    Private eTipeCetak As tipeCetak
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    ''' <summary>
    ''' The command builder derives the adapter's insert, update and delete commands from its
    ''' SELECT, which must return a primary key or unique column for updates and deletes to be
    ''' generated.
    ''' </summary>
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' This is a second adapter group that works independently of the first, and the same key rule
    ''' applies to its SELECT.
    ''' </summary>
    Private dt2Trading As DataTable
    Private da2Trading As MySqlDataAdapter
    Private cb2Trading As MySqlCommandBuilder
End Class
