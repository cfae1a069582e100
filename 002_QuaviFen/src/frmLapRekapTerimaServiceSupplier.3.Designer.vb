Partial Class frmLapRekapTerimaServiceSupplier
    Inherits DevExpress.XtraEditors.XtraForm

End Class
