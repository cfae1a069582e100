Partial Class frmLapRekapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

End Class
