' Builds a barcode label report path from the paper-type and price choices, hands it to
' ShowReportRibbon, then closes the form. Two buttons build the same file name and differ only in
' ShowReportRibbon's sixth argument.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Public Class FormPopUpCetakBarcode
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        Dim ReportFile As String = ""
        Dim Hrg As String = ""

        ' Only the first price option adds "_HARGA"; any other index, including -1, leaves the
        ' suffix empty.
        If cboDenganHarga.SelectedIndex = 0 Then Hrg = "_HARGA"
        ' Paper index 1 with price index 0 gives "LBARCODE_108_HARGA.repx"; an index outside 0 to
        ' 2 leaves ReportFile empty, so the path ends at the Report folder.
        Select Case cboTipeKertas.SelectedIndex
            Case 0
                ReportFile = "LBARCODE_107" & Hrg & ".repx"
            Case 1
                ReportFile = "LBARCODE_108" & Hrg & ".repx"
            Case 2
                ReportFile = "LBARCODE_123" & Hrg & ".repx"
        End Select

        ' Bounds of -1 give zero-length arrays, so no report parameters or values are passed.
        Dim cparam(-1) As String
        Dim cnilai(-1) As String
        Call ShowReportRibbon(Application.StartupPath & "\Report\" & ReportFile, "", cparam, cnilai, "Print Barcode", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Dim ReportFile As String = ""
        Dim Hrg As String = ""

        If cboDenganHarga.SelectedIndex = 0 Then Hrg = "_HARGA"
        Select Case cboTipeKertas.SelectedIndex
            Case 0
                ReportFile = "LBARCODE_107" & Hrg & ".repx"
            Case 1
                ReportFile = "LBARCODE_108" & Hrg & ".repx"
            Case 2
                ReportFile = "LBARCODE_123" & Hrg & ".repx"
        End Select

        Dim cparam(-1) As String
        Dim cnilai(-1) As String
        ' Identical to the call in SimpleButton3_Click except that the sixth argument is True.
        Call ShowReportRibbon(Application.StartupPath & "\Report\" & ReportFile, "", cparam, cnilai, "Print Barcode", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Me.Close()
    End Sub
End Class
