Partial Class frmLapRekapBeli
    Inherits DevExpress.XtraEditors.XtraForm

End Class
