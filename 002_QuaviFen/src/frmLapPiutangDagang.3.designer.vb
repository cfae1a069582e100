Partial Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

End Class
