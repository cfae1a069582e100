Partial Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButtonItem113 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem114 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem115 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem116 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem117 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem118 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem119 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem120 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem121 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem122 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem123 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L24 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem76 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem103 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem104 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem105 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem106 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem107 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup12 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem108 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem109 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup14 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem110 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem111 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem124 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem125 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem126 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem127 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageKoleksi2 As DevExpress.Utils.ImageCollection
    Friend WithEvents ImageKoleksi3 As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem128 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem129 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BarButtonItem130 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupTStockOpname As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem131 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem132 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem133 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem134 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem135 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem136 As DevExpress.XtraBars.BarButtonItem
End Class
