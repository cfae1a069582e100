Partial Class frmLapRekapGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

End Class
