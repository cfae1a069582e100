' Defines a DevExpress form as a partial class that declares editor and label fields for amounts,
' references and points, plus an edit flag. The constructor builds the controls, and Dispose
' releases them when the form is closed.
Imports BELREVEX.ClsConn

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these with WithEvents lets handlers bound through Handles attach once the fields
    ''' are assigned.
    ''' </summary>
    Friend WithEvents txtFakturUM As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNominalGiro As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNoGiro As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtTotalPoin As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSaldoPotNota As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFakturPotNota As DevExpress.XtraEditors.ButtonEdit

    Dim bEdit As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so that every control field exists before it is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose, and only if one was created; the
        ' base call always runs.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
