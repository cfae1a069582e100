' Declares the control fields of a DevExpress form as a designer-generated partial class, plus
' three state fields. Each control is declared WithEvents, so its event handlers can be bound with
' Handles clauses anywhere in the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls directly, not just the
    ''' form itself.
    ''' </summary>
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl41 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInisial As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an editor template that a grid column uses for its in-cell editors, so
    ''' it is not placed on the form the way the other controls are.
    ''' </summary>
    Friend WithEvents repDeletePecahan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents cmdRefreshStock As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' A GroupControl is a container with a caption; controls placed inside it are shown or hidden
    ''' along with it.
    ''' </summary>
    Friend WithEvents PanelRefreshStock As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ImageComboBoxEdit1 As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaKelBrg As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A ButtonEdit is a text box with embedded buttons, and clicks on those buttons raise its
    ''' ButtonClick event.
    ''' </summary>
    Friend WithEvents txtKelBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaKodeBrg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKodeBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' SpinEdit holds a numeric value with up and down buttons.
    ''' </summary>
    Friend WithEvents txtPoin As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents panelHargaJual As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelHGrosirEcer As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl52 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHEceran As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHGrosir As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents lblPersenDisc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtDisc As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl55 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A RadioGroup allows only one of its items to be selected at a time.
    ''' </summary>
    Friend WithEvents rbDisc As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Public, so code outside the form can set or read it.
    ''' </summary>
    Public bEdit As Boolean
    ''' <summary>
    ''' Dim at class level gives Private access, so only this class's members can use these two
    ''' strings.
    ''' </summary>
    Dim sLastKLP As String
    Dim sLastKode As String

End Class
