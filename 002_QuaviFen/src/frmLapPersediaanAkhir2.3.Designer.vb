Partial Class frmLapPersediaanAkhir2
    Inherits DevExpress.XtraEditors.XtraForm

End Class
