Partial Class frmLapPenjualanSupplier
    Inherits DevExpress.XtraEditors.XtraForm

End Class
