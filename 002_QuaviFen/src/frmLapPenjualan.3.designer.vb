Partial Class frmLapPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

End Class
