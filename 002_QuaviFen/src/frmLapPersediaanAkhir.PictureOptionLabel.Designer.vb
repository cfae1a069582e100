Partial Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
End Class
