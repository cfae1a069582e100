' Declares the DevExpress editor, label, panel and button fields of an XtraForm, plus flags and a
' MySQL DataTable, data adapter and command builder that the rest of the class shares. The
' constructor only calls InitializeComponent. Dispose releases the components container and then
' hands off to the base form.
Imports MySql.Data
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPengembalianService
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses in the class attach to their events;
    ''' each field stays Nothing until something assigns it.
    ''' </summary>
    Friend WithEvents txtUser As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDiscPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtOngkos As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPpnPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPpn As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLain2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNetto As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents AutoRefresh As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents cmdPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLocked As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' These flags all start as False when the form is constructed, and nothing shown here changes
    ''' them.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' A MySqlCommandBuilder generates insert, update and delete commands for its adapter from that
    ''' adapter's select command.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    Dim bPromptGrid As Boolean = False
    Dim bPrint As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True and it was created. When disposing
        ' is False, as on a finalizer call, other managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
