' Declares a DevExpress XtraForm that holds buttons, labels, a grid view with its columns,
' button-edit repository items and check and text editors, along with fields for a MySQL data
' adapter, a command builder, a DataTable and several Boolean flags. The constructor builds the
' controls through InitializeComponent, and Dispose releases the designer's component container
' before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmJurnalBerulang
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls, and assigning a new
    ''' object to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents lblLocked As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PERIODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BIAYA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AKUMULASI As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NILAI_BUKU As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PERSEN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reLookFaktur As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repLookSupp As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repLookTipe As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents chkTglJual As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdHitung As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Every flag starts False for each new form instance.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False
    Dim dtTrading As DataTable
    ''' <summary>
    ''' A MySqlCommandBuilder only generates insert, update and delete commands for the adapter it
    ''' is tied to.
    ''' </summary>
    Dim daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' Each control field stays Nothing until InitializeComponent runs, so no control may be used
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the null check on the finalizer path, and components stays Nothing when
        ' the designer adds no disposable components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call still runs after the null check, which lets the form release its handle
        ' and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
