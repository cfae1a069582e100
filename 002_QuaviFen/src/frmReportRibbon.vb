''' <summary>
''' The preview of a report: ModulGlobal.ShowReportRibbon hands PrintControl1 the report's printing
''' system, fills it and shows the form.
''' </summary>
Public Class frmReportRibbon
End Class
