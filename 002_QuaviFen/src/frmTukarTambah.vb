' Declares the fields of a DevExpress form: grid columns, in-cell repository editors, numeric
' totals, payment button edits, panels, buttons and labels. It also declares two independent MySQL
' data sets, each a DataTable with its own adapter and command builder. Every control field is
' declared WithEvents, so any part of this partial class can attach handlers to it with Handles
' clauses.
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Repository items are editors that grid cells show while being edited. One item can be
    ''' assigned to several columns, so changing its settings affects every column that uses it.
    ''' </summary>
    Friend WithEvents reLookNama2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repLookGD2 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A spin edit repository item restricts the cell to numeric input. Its increment and limits
    ''' are set on the item, not on the column.
    ''' </summary>
    Friend WithEvents repHarga2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repSN2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Button edits used as cell editors raise ButtonClick when their embedded button is pressed.
    ''' That event is how an edit or delete action can be tied to a single row.
    ''' </summary>
    Friend WithEvents repEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repDelete2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' These SpinEdit controls hold decimal values and return them through EditValue or Value, so
    ''' totals stay numeric and never pass through text.
    ''' </summary>
    Friend WithEvents txtTotalKeluar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTotalMasuk As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A ButtonEdit is a text box with embedded buttons, so a click can trigger a lookup while the
    ''' text still shows the result.
    ''' </summary>
    Friend WithEvents txtBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtTerima As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNilaiBayar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNilaiTerima As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRecnum2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' A field declared with Dim at class level is Private. The adapter fills the table. A command
    ''' builder attached to the adapter generates insert, update and delete commands from the
    ''' adapter's select, and update and delete need a primary key in that select.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    ''' <summary>
    ''' This second table, adapter and builder follow the same pattern but share no state with the
    ''' first set. Saving one set does not write the other.
    ''' </summary>
    Dim dtTrading2 As DataTable
    Dim daTrading2 As MySqlDataAdapter
    Dim cbTrading2 As MySqlCommandBuilder

End Class
