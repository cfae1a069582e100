''' <summary>
''' Report of the service rejects (TREJECTSERVICE) of a date range, from the main window's menu.
''' </summary>
Public Class frmLapRejectService

    Private Sub frmLapRejectService_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub frmLapRejectService_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    ''' <summary>
    ''' Previews the rejects dated from the first day to the end of the last day of the range.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = "[TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"
        ShowReportRibbon(Application.StartupPath & "\Report\LRejectService.repx", sFilter, New String() {"RangeTgl", "NamaPerusahaan"},
                         New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString},
                         "Print Laporan Reject Service", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
