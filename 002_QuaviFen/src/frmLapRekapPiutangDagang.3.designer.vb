Partial Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

End Class
