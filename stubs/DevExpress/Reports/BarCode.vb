' Stand-in for DevExpress.XtraPrinting.BarCode: the symbology that a bar code control is set to.
' It only names the symbology; the bar code control (group "editors") shows the code's text.
Namespace DevExpress.XtraPrinting.BarCode

    Partial Public Class BarCodeGeneratorBase
    End Class

    Partial Public Class Code128Generator
        Inherits BarCodeGeneratorBase
    End Class

End Namespace
