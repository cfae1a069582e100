' Declares part of a DevExpress form: label, text-edit, panel and button controls, plus two
' separate DataTable, MySqlDataAdapter and MySqlCommandBuilder sets, none of them created here.
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNUserBuat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserTerima As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserBuat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents panelUser As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Once attached to an adapter, a MySqlCommandBuilder generates that adapter's insert, update
    ''' and delete commands from its select command, and it serves only the adapter it is given.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    Dim dt2Trading As DataTable
    Dim da2Trading As MySqlDataAdapter
    Dim cb2Trading As MySqlCommandBuilder

End Class
