' Declares the controls of a DevExpress form: labels, navigation buttons, a numeric spin editor, a
' grid view with its columns, and text and button editors. It also declares MySQL data-access
' fields and a Boolean flag. The constructor builds the controls through InitializeComponent.
' Dispose releases the designer's component container and then defers to the base form.
Imports MySql.Data.MySqlClient
Imports BELREVEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frMSUPPLIER
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets class members attach to these controls' events with Handles clauses,
    ''' and reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl39 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl38 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSaldoHutang As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cmdRefreshHutang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelHistorisHutang As DevExpress.XtraEditors.GroupControl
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
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A ButtonEdit is a text editor with embedded buttons, and clicking one raises the editor's
    ''' ButtonClick event.
    ''' </summary>
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit

    ''' <summary>
    ''' A MySqlCommandBuilder supplies insert, update and delete commands to an adapter only after
    ''' being attached to it, and it derives them from that adapter's select command.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' InitializeComponent has to run first, because every control field stays Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, where managed objects must not be
        ' touched, and components can be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always gets to release its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
