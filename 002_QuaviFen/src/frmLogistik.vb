' Declares the controls and data fields of a DevExpress form: grid columns, numeric spin editors,
' text and memo editors, buttons, labels and panels, plus a DataTable, a MySQL data adapter and a
' command builder. The Imports lets MySqlDataAdapter and MySqlCommandBuilder appear unqualified
' below. Every control field is Friend, so code elsewhere in the assembly can reach it. The three
' data fields start as Nothing and are state shared by the whole form.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLogistik
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, a procedure with a Handles clause is bound to whatever
    ''' control the field currently holds. Assigning a new control to the field detaches the handler
    ''' from the old one and attaches it to the new one.
    ''' </summary>
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A SpinEdit exposes its number as a Decimal through Value, so sums of these amounts avoid
    ''' binary floating-point rounding.
    ''' </summary>
    Friend WithEvents txtForklift As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAdm As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAngkutan As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPacking As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtJumlah As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl8 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboTipeKertas As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelTipeCetak As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTerbilang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn

#Region "Variable"
    ''' <summary>
    ''' A DataTable keeps a RowState of Added, Modified or Deleted for each row. An adapter's Update
    ''' reads that state to choose the insert, update or delete command for each row. AcceptChanges
    ''' resets every row to Unchanged, after which Update sends nothing.
    ''' </summary>
    Private dtTrading As DataTable
    ''' <summary>
    ''' The adapter holds the select used to fill a DataTable and, after edits, the commands that
    ''' write rows back to MySQL.
    ''' </summary>
    Private daTrading As MySqlDataAdapter
    ''' <summary>
    ''' A MySqlCommandBuilder derives insert, update and delete commands only for the adapter it is
    ''' bound to. It needs that adapter's select to return a primary or unique key column, or Update
    ''' cannot generate them.
    ''' </summary>
    Private cbTrading As MySqlCommandBuilder

#End Region
End Class
