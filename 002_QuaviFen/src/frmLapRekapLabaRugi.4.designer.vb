Partial Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

End Class
