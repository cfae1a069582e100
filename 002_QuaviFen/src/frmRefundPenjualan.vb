' Declares the form's fields: grid editor repository items and two separate trios of DataTable,
' MySQL data adapter and command builder, all Nothing until assigned.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit

    'tabel1

    Dim dtTrading As DataTable
    Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' A command builder attached to an adapter derives insert, update and delete commands from the
    ''' adapter's select, so changes in the table can be saved through the adapter.
    ''' </summary>
    Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder

    'tabel2
    Dim dt2Trading As DataTable
    Dim da2Trading As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' The second table uses the same pairing, kept apart from the first.
    ''' </summary>
    Dim cb2Trading As MySql.Data.MySqlClient.MySqlCommandBuilder


End Class
