' Stand-in for DevExpress.XtraSplashScreen (DevExpress WinForms): a splash screen is a form.

Namespace DevExpress.XtraSplashScreen

    Partial Public Class SplashScreen
        Inherits DevExpress.XtraEditors.XtraForm
    End Class

End Namespace
