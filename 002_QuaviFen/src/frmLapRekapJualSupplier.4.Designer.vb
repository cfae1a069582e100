Partial Class frmLapRekapJualSupplier
    Inherits DevExpress.XtraEditors.XtraForm

End Class
