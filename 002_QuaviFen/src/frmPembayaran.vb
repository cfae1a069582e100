' Partial designer class of a DevExpress XtraForm that declares the form's controls and the
' private state shared with its other partial parts. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form cleans
' up. The data fields pair a MySQL adapter and command builder with a DataTable.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPembayaran
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses elsewhere bind to these controls, and reassigning a
    ''' field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn

    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' These three are not created here, so they stay Nothing until other code assigns them. A
    ''' MySqlCommandBuilder derives insert, update and delete commands from its adapter's select
    ''' command.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so every control field is set before any other code
    ''' touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so managed components are
        ' left alone; components is Nothing if no designer component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call still runs in both cases so the form's own handle and child controls are
        ' released.
        MyBase.Dispose(disposing)
    End Sub
End Class
