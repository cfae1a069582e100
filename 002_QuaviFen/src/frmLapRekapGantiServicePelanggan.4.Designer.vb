Partial Class frmLapRekapGantiServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

End Class
