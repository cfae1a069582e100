Partial Class frmLapRekapJual
    Inherits DevExpress.XtraEditors.XtraForm

End Class
