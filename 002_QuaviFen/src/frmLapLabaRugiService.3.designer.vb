Partial Class frmLapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

End Class
