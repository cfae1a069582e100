Partial Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The main window's components. Its ribbon, status bar and docking panels are laid out in a
    ''' later issue.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IsMdiContainer = True
        Me.Name = "frmUtama"
    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents txtKonfirmPass As System.Windows.Forms.TextBox
    Friend WithEvents txtPassBaru As System.Windows.Forms.TextBox
    Friend WithEvents txtPassLama As System.Windows.Forms.TextBox
    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents groupTPersediaan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolbarImageList2 As DevExpress.Utils.ImageCollection
    Friend WithEvents ApplicationMenu1 As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents T2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents MENU7 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MenuHelp As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents picMain As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents picDummy As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents UUser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ULevel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents UDesignReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents T3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T6 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupTPembelian As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents groupTPenjualan As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents T7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupTRetur As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents groupTRefund As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel2 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel2_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents gcThemes As DevExpress.XtraBars.Ribbon.GalleryControl
    Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents picSetting As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents panelContainer1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkHideMenu As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdApplyPassword As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTanggal As DevExpress.XtraBars.BarStaticItem
End Class
