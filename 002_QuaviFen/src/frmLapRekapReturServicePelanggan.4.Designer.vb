Partial Class frmLapRekapReturServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

End Class
