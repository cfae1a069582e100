Partial Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

End Class
