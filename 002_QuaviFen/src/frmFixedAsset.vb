' Declares part of a DevExpress form: the editor and label controls it exposes, private flags,
' MySQL data-access fields, a constructor that builds the designer layout, and a Dispose override
' that releases the designer's component container before the base form cleans up.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFixedAsset
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles bind to these controls, and Friend lets code
    ''' in the same assembly reach them.
    ''' </summary>
    Friend WithEvents txtBulan As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNilaiPerolehan As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtSampai As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtDari As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNilaiBuku As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtBagianAkum As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtBagianBiaya As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTglJual As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdHitung As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkTglJual As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Each flag starts False, so a new form begins with every mode off until other code sets it.
    ''' </summary>
    Private bDariNavigasi As Boolean = False
    Private bEdit As Boolean = False
    ''' <summary>
    ''' The table, adapter and command builder start as Nothing, and the constructor creates none of
    ''' them, so they must be assigned before use.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    Private bPromptGrid As Boolean = False
    Private bPrint As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first so the control fields are filled before any caller touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, and disposing is False
        ' on a finalizer call, when managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
