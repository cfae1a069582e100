' Holds the designer side of a DevExpress XtraForm: it declares the form's labels, button edits
' and spin edits, and frees its component container when the form is disposed. The constructor
' builds the controls through InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPembayaranDetil
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), and only when the
        ' container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the form's own window resources are released too.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNoGiro As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFakturUM As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNominalUM As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSaldoPotNota As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFakturPotNota As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSaldoTipeBayar As DevExpress.XtraEditors.SpinEdit

    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Controls exist only after InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
