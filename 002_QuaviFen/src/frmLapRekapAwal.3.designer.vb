Partial Class frmLapRekapAwal
    Inherits DevExpress.XtraEditors.XtraForm

End Class
