' Declares the fields and lifetime code for a DevExpress form that holds a store code lookup box
' beside a name box, an invoice text box, a date picker, a numeric price editor, a print button
' and two button panels. The constructor builds the controls, and Dispose releases the form's
' component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSwapStockService
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this partial class bind to these controls' events.
    ''' </summary>
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtHargaJual As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' A private field that starts False for every new form instance.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' The constructor calls InitializeComponent first so the control fields are set before
    ''' anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization and the managed container is
        ' left alone. The Nothing check covers a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This call runs in both cases, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
