Partial Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

End Class
