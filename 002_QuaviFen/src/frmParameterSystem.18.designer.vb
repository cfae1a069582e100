Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

End Class
