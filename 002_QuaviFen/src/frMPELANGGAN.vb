' Declares the controls and data-access fields of a partial DevExpress XtraForm class, so every
' other part of the class shares one set of them. The controls are held in Friend WithEvents
' fields, which lets methods in the class bind to their events with Handles clauses. The data
' fields hold a DataTable with a MySqlDataAdapter and a MySqlCommandBuilder, the ADO.NET pattern
' in which the adapter fills the table and writes its changes back.
Imports MySql.Data.MySqlClient
Imports bsLib.BSLIB
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field stays Nothing until a control is assigned to it. Reassigning one moves
    ''' every Handles subscription in the class over to the new control.
    ''' </summary>
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAktif As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A SpinEdit exposes its number through the Decimal Value property, so any arithmetic on this
    ''' amount works in Decimal rather than Double.
    ''' </summary>
    Friend WithEvents txtSaldoPiutang As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefreshPiutang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefreshAllPiutang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelHistorisHutang As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Each GridColumn below shows data only when its FieldName matches a column of the source
    ''' bound to this view. A column with an unmatched name stays empty and raises no error.
    ''' </summary>
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkPelangganUmum As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkIsiKTP As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cboTipePelanggan As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' A class-level Dim declares a Private field. These fields start as Nothing, so every method
    ''' that uses them needs them assigned first.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    ''' <summary>
    ''' A command builder derives insert, update and delete commands from its adapter's
    ''' SelectCommand. That query must return a primary key or unique column, or update and delete
    ''' commands cannot be generated.
    ''' </summary>
    Dim cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' A Boolean field starts as False until some method sets it.
    ''' </summary>
    Dim bEdit As Boolean

End Class
