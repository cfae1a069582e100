' Declares part of an XtraForm: grid columns, banded grid columns and a band, in-place repository
' editors, buttons, labels, a radio group, a picture editor, button and text editors, and two
' separate sets of DataTable, MySqlDataAdapter and MySqlCommandBuilder. Every field here is either
' Friend or declared with Dim, which makes it private to this class, so only code in this assembly
' can reach the controls, and only this class can reach the data fields.
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods handle these objects' events through Handles clauses. Assigning a
    ''' new object to such a field detaches those handlers from the old object and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template, not a live control. Grid columns use it through
    ''' ColumnEdit, and the grid builds cell editors from it, so one item can serve several columns
    ''' and a change to its settings reaches all of them.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemSearchLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    ''' <summary>
    ''' A banded view shows a column only when that column belongs to a band, so a BandedGridColumn
    ''' without an OwnerBand stays hidden even when its Visible property is set.
    ''' </summary>
    Friend WithEvents BandedGridView2 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents BandedGridColumn9 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn10 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn11 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn12 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn13 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn14 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn15 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents BandedGridColumn16 As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelTambah As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A RadioGroup returns the chosen item's Value through EditValue, and its SelectedIndex is -1
    ''' while no item is chosen.
    ''' </summary>
    Friend WithEvents rgTipe As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents PictureEdit7 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaSalesman As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A ButtonEdit raises ButtonClick for its buttons separately from edits to its text, so
    ''' clicking a button and typing a value reach the code by different paths.
    ''' </summary>
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl115 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPelangganUmum As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaPelangganUmum As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Once a MySqlCommandBuilder is tied to an adapter, it generates the INSERT, UPDATE and DELETE
    ''' commands the adapter uses when Update writes table changes back. It needs the adapter's
    ''' SELECT to return a primary key or unique column, otherwise it cannot build the UPDATE and
    ''' DELETE commands.
    ''' </summary>
    Dim dtRetail As DataTable
    ''' <summary>
    ''' Fill opens the connection if it is closed and leaves it as it found it. Update sends each
    ''' row according to its RowState and accepts the row's changes on success, so a second Update
    ''' with no new edits sends nothing.
    ''' </summary>
    Dim daRetail As MySqlDataAdapter
    ''' <summary>
    ''' If a generated UPDATE or DELETE affects zero rows, Update throws DBConcurrencyException
    ''' unless ContinueUpdateOnError is set.
    ''' </summary>
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' This second table, adapter and builder are independent of the first set. Calling Update on
    ''' one adapter never writes rows held in the other table.
    ''' </summary>
    Dim dtRetail2 As DataTable
    ''' <summary>
    ''' Calling Fill on a table that already holds rows merges them by primary key, or appends them
    ''' when the table has no key, so reloading needs Clear first to avoid duplicate rows.
    ''' </summary>
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder

End Class
