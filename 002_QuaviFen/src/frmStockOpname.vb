' Holds the declared controls and form-level state of frmStockOpname, a DevExpress XtraForm. The
' controls include text and button editors, an upload group with a file dialog and memo, a print
' group, a timer and two grid columns. Two separate MySQL table, adapter and command-builder sets
' sit beside boolean flags and a row counter, all starting unset or at zero. The constructor
' builds the controls through InitializeComponent, and Dispose releases the components container
' before the base cleanup runs.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockOpname
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdUploadExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents panelUploadExcel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtUpload As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoInfo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' The upper bound of 1 gives two elements, indices 0 and 1, both False until set.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim bEdit As Boolean = False
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    ''' <summary>
    ''' A MySqlCommandBuilder builds insert, update and delete commands from its adapter's select
    ''' command, so each builder pairs with the adapter declared just above it.
    ''' </summary>
    Dim cbTrading As MySqlCommandBuilder
    Dim dtTrading2 As DataTable
    Dim daTrading2 As MySqlDataAdapter
    Dim cbTrading2 As MySqlCommandBuilder
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, where managed components must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
