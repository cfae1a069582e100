Namespace DevExpress.XtraEditors
End Namespace
