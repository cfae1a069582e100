' Declares the controls and per-instance state of a DevExpress XtraForm as one part of a partial,
' designer-marked class. The WithEvents controls and timers can be wired to handlers through
' Handles clauses. Data access is held in a MySQL adapter, command builder and DataTable,
' alongside several Boolean flags.
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class that has a Handles clause on one of these fields
    ''' receive its events. Assigning a new object to the field moves those handlers to it
    ''' automatically.
    ''' </summary>
    Friend WithEvents txtSalesman As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents dtJTGL As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtTerm As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelTipeCetak As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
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
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch these controls
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' Dim at class level makes this field Private, just like the fields declared explicitly below.
    ''' </summary>
    Dim eTipeCetak As tipeCetak

    ''' <summary>
    ''' VB initialises Boolean fields to False, so every flag here starts cleared until code sets
    ''' it.
    ''' </summary>
    Private bEdit As Boolean
    Private dtTrading As DataTable
    ''' <summary>
    ''' The adapter is the bridge between dtTrading and the database: Fill loads rows into the table
    ''' and Update writes its changes back.
    ''' </summary>
    Private daTrading As MySql.Data.MySqlClient.MySqlDataAdapter
    ''' <summary>
    ''' A command builder tied to the adapter generates insert, update and delete commands from the
    ''' adapter's select command. This only works when that query returns key columns.
    ''' </summary>
    Private cbTrading As MySql.Data.MySqlClient.MySqlCommandBuilder
    Private bPromptGrid As Boolean
    Private bEscGrid As Boolean
    Private bPrint As Boolean

    Private bStruct As Boolean
End Class
