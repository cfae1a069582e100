' Declares the form's buttons, grid columns, total editor and panels, plus the fields that hold
' its data. Rows are kept in a DataTable, with a MySQL data adapter and a command builder declared
' alongside it for reading and writing that table.
Imports BELREVEX.EncDec
Imports BELREVEX.clsFunction
Imports BELREVEX.clsTrading
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmGantiRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class attach to these controls, and
    ''' assigning a new instance moves those handlers over automatically.
    ''' </summary>
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' A SpinEdit stores a numeric Decimal value, so code reads the total as a number rather than
    ''' as parsed text.
    ''' </summary>
    Friend WithEvents txtTotal As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl9 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template shared by the grid cells that use it, so its button
    ''' events fire for whichever cell is being edited.
    ''' </summary>
    Friend WithEvents repEditHarga As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    Dim eTipeCetak As tipeCetak

    ''' <summary>
    ''' When a command builder is attached to the adapter, the adapter's Update can write the
    ''' table's added, changed and deleted rows back to MySQL. This only works if the adapter's
    ''' select returns a primary or unique key.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

End Class
