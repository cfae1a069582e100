' Declares fields of a DevExpress form: designer controls with events, plus private state
' including flags, a MySQL adapter, a command builder and a DataTable.
Imports BasicFrame.WindowsApps.XtraBasic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX
Imports DevExpress.XtraReports.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTerimaRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repEditHarga As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    Dim eTipeCetak As tipeCetak
    Dim bDariForm As Boolean
    Dim bDariFormKey As Boolean
    Dim bDariNavigasi As Boolean
    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until it is sized with ReDim.
    ''' </summary>
    Dim bTAB() As Boolean
    Dim bEdit As Boolean
    Dim dtTrading As DataTable
    Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' A MySqlCommandBuilder can generate insert, update and delete commands for an adapter from
    ''' its select command.
    ''' </summary>
    Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder
    Dim bPromptGrid As Boolean
    Dim bEscGrid As Boolean
    Dim bPrint As Boolean
    Dim iLastRow As Long

End Class
