' Declares the DevExpress editor, label and panel controls and the form-level state fields of
' frmPenjualan2, a designer-generated partial of an XtraForm; nothing here runs logic. Because the
' controls are WithEvents, any Handles clause in the class can bind to their events. The Boolean
' flags, the tipeCetak value and the MySQL table, adapter and command builder are shared across
' the class's methods.
Imports DevExpress.XtraReports
Imports DevExpress.XtraPrinting
Imports BELREVEX
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly. WithEvents means that
    ''' assigning a new instance to a field moves its Handles bindings to that new instance.
    ''' </summary>
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSearch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' SpinEdit holds a numeric EditValue, so the amount and percentage fields in this block expose
    ''' numbers rather than free text.
    ''' </summary>
    Friend WithEvents txtDiscPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPpnPersen As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtOngkos As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtNetto As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPpn As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtLain2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' ButtonEdit adds embedded buttons to a text box and raises ButtonClick when one is pressed,
    ''' separately from the text editing itself.
    ''' </summary>
    Friend WithEvents txtPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' DateEdit exposes its value as DateTime through DateTime and as an object through EditValue,
    ''' which can be Nothing when the date is cleared.
    ''' </summary>
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaSalesman As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaPelanggan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl2 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtJTGL As DevExpress.XtraEditors.DateEdit

    Dim eTipeCetak As tipeCetak
    ''' <summary>
    ''' All six names take the single trailing As Boolean, so each is Boolean and starts as False.
    ''' </summary>
    Dim bJatuhTempo,
        bJatuhTempo2,
        bClosePopup,
        bDariForm,
        bDariFormKey,
        bDariNavigasi As Boolean
    Dim dtTrading As DataTable
    ''' <summary>
    ''' A MySqlCommandBuilder attached to an adapter builds the insert, update and delete commands
    ''' from the adapter's SelectCommand. This requires the select to return a primary or unique key
    ''' column.
    ''' </summary>
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' As in the earlier list, all four names are Boolean and default to False.
    ''' </summary>
    Dim bPromptGrid,
        bEscGrid,
        bPrint,
        bStruct As Boolean

End Class
