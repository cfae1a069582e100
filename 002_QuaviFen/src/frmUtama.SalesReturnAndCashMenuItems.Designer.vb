Partial Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents BarButtonItem70 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem71 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem73 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem74 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem30 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem83 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem84 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem85 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem31 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem86 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem87 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem88 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents T24 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents groupKasBank As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents L12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L13 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem93 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem94 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L16A As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L16B As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L17A As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem92 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L17B As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem38 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem39 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem40 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents L19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem41 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem67 As DevExpress.XtraBars.BarButtonItem
End Class
