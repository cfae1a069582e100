' Declares form-level fields for a DevExpress form: grid editor templates and two separate sets of
' MySQL DataTable, adapter and command builder.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Repository items are editor templates that grid columns can share; WithEvents lets their
    ''' button and value events be handled.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    ''' <summary>
    ''' A command builder generates update commands only for its own adapter, whose select must
    ''' return a primary key.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder

    ''' <summary>
    ''' A second, independent set, so each adapter writes back only its own DataTable.
    ''' </summary>
    Private dt2Trading As DataTable
    Private da2Trading As MySqlDataAdapter
    Private cb2Trading As MySqlCommandBuilder

End Class
