' Holds the form's state in public fields for a mode, two form references and a date, plus two
' separate MySQL table, adapter and command-builder sets.
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraTab
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


#Region "Variable"
    Public eTukarTambah As enumTukarTambah

    Public sn_Form As sForm
    Public sn_FormB As sFormB

    Public SN_Date As Date

    ''' <summary>
    ''' A MySqlCommandBuilder generates insert, update and delete commands from its adapter's select
    ''' command, so these three fields work as one set.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder

    ''' <summary>
    ''' A second set, kept apart so its changes save independently of the first.
    ''' </summary>
    Private dtTrading2 As DataTable
    Private daTrading2 As MySqlDataAdapter
    Private cbTrading2 As MySqlCommandBuilder

#End Region


End Class
