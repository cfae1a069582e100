' Declares the designer-held parts of a DevExpress form: a spin editor, a button, a grid view with
' its columns and repository editors, and form-level MySQL table, adapter and command-builder
' fields. The constructor sets up the controls, and Dispose frees the component container before
' the base form cleans up.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtHarga As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents chkAktif As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' These are kept at form level so they outlive any one method, and a command builder derives
    ''' insert, update and delete commands from the adapter it is bound to.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose and only when one exists.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
