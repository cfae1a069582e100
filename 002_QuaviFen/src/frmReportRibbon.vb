''' <summary>
''' The preview of a report: ModulGlobal.ShowReportRibbon hands PrintControl1 the report's printing
''' system, fills it and shows the form. Print prints the document shown and, for a transaction,
''' counts its print as the direct print does; Escape closes the preview.
''' </summary>
Public Class frmReportRibbon

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        PrintControl1.PrintingSystem.Print()
        If Not JTransReportRibbon = eJTrans.Master Then UpdateCetakFaktur(JTransReportRibbon, BuktiReportRibbon)
    End Sub

    Private Sub frmReportRibbon_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
