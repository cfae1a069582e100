' Declares the grid-column and data-access fields of a DevExpress form whose class is split across
' partial files. The grid columns are declared WithEvents. Five numbered sets each pair a
' DataTable with a MySQL data adapter and a command builder. A command builder tied to an adapter
' derives insert, update and delete commands from that adapter's select query, so edits made to a
' table filled by the adapter can be written back through the adapter's Update call. Every field
' starts as Nothing, so each set must be created before its table or adapter is used.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSettingAkunMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets code elsewhere in the partial class attach handlers to these columns with
    ''' Handles clauses, and Friend makes them reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents GridColumn66 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn67 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn68 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn69 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn70 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn71 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn72 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn73 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn74 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn75 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn76 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn80 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn79 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn78 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn77 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn82 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn81 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn83 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn85 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn84 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn86 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn87 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn92 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn91 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn90 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn89 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn88 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn94 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn93 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form. A table, its adapter and its
    ''' builder are matched by the same trailing number.
    ''' </summary>
    Dim dtRetail1 As DataTable
    Dim daRetail1 As MySqlDataAdapter
    ''' <summary>
    ''' A command builder can produce update and delete commands only when the adapter's select
    ''' query returns a primary key or unique column. Without one, Update fails for changed or
    ''' deleted rows.
    ''' </summary>
    Dim cbRetail1 As MySqlCommandBuilder
    Dim dtRetail2 As DataTable
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder
    Dim dtRetail3 As DataTable
    Dim daRetail3 As MySqlDataAdapter
    Dim cbRetail3 As MySqlCommandBuilder
    Dim dtRetail4 As DataTable
    Dim daRetail4 As MySqlDataAdapter
    Dim cbRetail4 As MySqlCommandBuilder
    Dim dtRetail5 As DataTable
    Dim daRetail5 As MySqlDataAdapter
    ''' <summary>
    ''' Only the adapters and builders reach the database. Each DataTable keeps its rows in memory
    ''' until its adapter writes them back.
    ''' </summary>
    Dim cbRetail5 As MySqlCommandBuilder
End Class
