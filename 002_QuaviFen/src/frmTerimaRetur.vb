' Declares the fields of a DevExpress XtraForm. These are grid columns and views, panels, command
' buttons, a paper-type combo box, two timers and in-grid repository editors. It also holds two
' parallel sets of MySQL data table, data adapter and command builder.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods can subscribe to these objects' events through Handles
    ''' clauses, and reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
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
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch the form's
    ''' controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboTipeKertas As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items hold in-place editor settings, and a grid column uses one through its
    ''' ColumnEdit property.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    ''' <summary>
    ''' A MySqlCommandBuilder derives INSERT, UPDATE and DELETE commands from its adapter's SELECT.
    ''' That SELECT must return a primary or unique key column for updates and deletes to be
    ''' generated.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder
    ''' <summary>
    ''' A second, independent set, because a command builder serves only the single adapter it is
    ''' attached to.
    ''' </summary>
    Dim dt2Trading As DataTable
    Dim da2Trading As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cb2Trading As MySql.Data.MySqlClient.MySqlCommandBuilder

End Class
