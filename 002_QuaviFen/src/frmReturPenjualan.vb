' Declares the state of a DevExpress form: WithEvents fields for buttons, a text editor, labels,
' grid columns, a grid view and in-place editors. It also holds a choice among three print kinds
' and two separate sets of MySQL table, adapter and command-builder fields. No logic runs here;
' the declarations only fix the types and names the rest of the class works through.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events.
    ''' </summary>
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are DevExpress in-place editor settings that grid columns use for cell
    ''' editing, not stand-alone controls.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    ''' <summary>The print choices of panelTipeCetak: its Faktur, Struct and Tanda Terima buttons.</summary>
    Private Enum etipeCetak
        Faktur
        Struct
        TandaTerima
    End Enum

    ''' <summary>
    ''' Holds the chosen print kind; until assigned it is Faktur, because an Enum field starts at
    ''' zero and Faktur is the first member.
    ''' </summary>
    Dim TipeCetak As etipeCetak

    ''' <summary>
    ''' First table, adapter and command-builder set; a MySqlCommandBuilder tied to an adapter
    ''' derives insert, update and delete commands from the adapter's select, which needs a key
    ''' column to work.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    ''' <summary>
    ''' A second set of the same three types, so a second result set can be loaded and saved apart
    ''' from the first.
    ''' </summary>
    Dim dt2Trading As DataTable
    Dim da2Trading As MySqlDataAdapter
    Dim cb2Trading As MySqlCommandBuilder

End Class
