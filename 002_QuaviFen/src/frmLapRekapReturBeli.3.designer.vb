Partial Class frmLapRekapReturBeli
    Inherits DevExpress.XtraEditors.XtraForm

End Class
