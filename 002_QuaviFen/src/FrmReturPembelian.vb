' Declares part of an XtraForm: WithEvents fields for its buttons, text box, label, grid view,
' columns and repository editors, a print-choice enum with a field for the current choice, and two
' parallel sets of MySQL table, adapter and command-builder fields.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Imports BELREVEX.clsDBOP
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.BandedGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls through Handles clauses, and assigning a new
    ''' instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtRecnum As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton16 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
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
  ''' Until assigned, this holds zero, which is Faktur as the enum's first member.
  ''' </summary>
  Private TipeCetak As etipeCetak

  'Trading
  Dim dtTrading As DataTable
  Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
  ''' <summary>
  ''' A MySqlCommandBuilder builds insert, update and delete commands from its adapter's select
  ''' query, so that query must be set before updates run.
  ''' </summary>
  Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder

  ''' <summary>
  ''' This second table, adapter and builder set is kept apart from the first.
  ''' </summary>
  Dim dt2Trading As DataTable
  Dim da2Trading As MySql.Data.MySqlClient.MySqlDataAdapter
  Dim cb2Trading As MySql.Data.MySqlClient.MySqlCommandBuilder

End Class
