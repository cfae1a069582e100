Partial Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

End Class
