' Declares the fields of a partial form class derived from the DevExpress XtraForm: its buttons,
' labels, panels, editors, image collections, timers and grid columns. Each control field is
' declared WithEvents, so any method whose Handles clause names it is wired to its events whenever
' the field is assigned. The Imports line lets XtraEditors types be written unqualified, though
' these declarations spell out the full namespace.
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdStock As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdReprint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ToolbarImageList As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' Both timers are WithEvents fields, so their Tick events reach any method that names them in
    ''' a Handles clause.
    ''' </summary>
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer2 As Timer
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents memoFaktur As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelTipeBayar As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdHistorisHutang As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl10 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' txtPelanggan is a ButtonEdit, so besides taking text it shows embedded buttons whose presses
    ''' raise ButtonClick; txtNamaPelanggan beside it is a plain TextEdit with no such buttons.
    ''' </summary>
    Friend WithEvents txtPelanggan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaPelanggan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtBarcode As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' repDel is a repository item like repEdit, so it only appears in cells of a column that uses
    ''' it as its ColumnEdit.
    ''' </summary>
    Friend WithEvents repDel As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' As with every WithEvents field, assigning a new control to SimpleButton7 or SimpleButton6
    ''' detaches the handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton

#Region "CONFIG HAPUS DATA VIA ASCII"
#End Region

End Class
