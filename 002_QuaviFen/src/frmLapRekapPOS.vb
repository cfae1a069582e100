Imports BELREVEX

''' <summary>
''' Laporan Rekap POS (frmUtama's L21): the POS sales of a date range, one line per invoice, for one
''' cashier or all and one status or all, previewed from the LRekapPOS layout as frmLapPOS does
''' with its detail report.
''' </summary>
Public Class frmLapRekapPOS

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim StrHeader As String = " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        If txtKasir.Text <> "" Then StrHeader &= " AND [KASIR]='" & Replace(txtKasir.Text, "'", "''") & "' "
        If cboStatus.Text.ToUpper <> "SEMUA" Then StrHeader &= " AND [STATUS]='" & Replace(cboStatus.Text, "'", "''") & "' "
        Dim StrFieldName() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim StrFieldValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                                         CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPOS.repx", StrHeader, StrFieldName, StrFieldValue, "Print Laporan Rekap POS", False, True, "", "", Nothing,
                         Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapRekapPOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapPOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
