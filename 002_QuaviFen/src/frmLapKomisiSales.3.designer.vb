Partial Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

End Class
