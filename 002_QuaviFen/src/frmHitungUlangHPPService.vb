''' <summary>
''' Works out again the cost (HPP) of the spare parts handed back with serviced devices
''' (TPENGEMBALIANSERVICEC), which the service profit reports read, for the returns of a date range.
''' </summary>
Public Class frmHitungUlangHPPService

    Private Sub frmHitungUlangHPPService_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub frmHitungUlangHPPService_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each part line gets QTY times its unit cost: the cost per unit that the same item had on the
    ''' device's latest work order (TKERJASERVICEB.HPP over QTY) dated up to the return, else the
    ''' item's last purchase price before the line's INPOS.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        Dim dtBaris As DataTable = GetDataSetParam("T", "SELECT C.RECNUM,C.KLP,C.KODE,C.QTY,C.INPOS,B.SN,A.NO_FAKTUR,A.TGL FROM TPENGEMBALIANSERVICEA A " &
            "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN " &
            "WHERE DATE(A.TGL) BETWEEN @p0 AND @p1 ORDER BY A.TGL", dtTgl_d.DateTime.Date, dtTgl_s.DateTime.Date).Tables(0)
        If dtBaris.Rows.Count = 0 Then Exit Sub
        frmProgress.Show(frmUtama)
        frmProgress.Text = "Hitung Ulang HPP Service :"
        frmProgress.PB.Properties.Minimum = 0
        frmProgress.PB.Properties.Maximum = dtBaris.Rows.Count
        frmProgress.PB.Properties.Step = 1
        For Each r As DataRow In dtBaris.Rows
            frmProgress.lblInfo.Text = r("NO_FAKTUR").ToString
            frmProgress.lblInfo.Update()
            Dim dtKerja As DataTable = GetDataSetParam("T", "SELECT B.HPP/B.QTY FROM TKERJASERVICEA A INNER JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA " &
                "WHERE A.SN=@p0 AND B.KLP=@p1 AND B.KODE=@p2 AND B.QTY<>0 AND A.TGL<=@p3 ORDER BY A.INPOS DESC LIMIT 1", r("SN"), r("KLP"), r("KODE"), r("TGL")).Tables(0)
            Dim dHarga As Double = 0
            If dtKerja.Rows.Count > 0 AndAlso Not IsDBNull(dtKerja.Rows(0)(0)) Then dHarga = CDbl(dtKerja.Rows(0)(0))
            If dHarga = 0 Then dHarga = GetHargaBeliTerakhir(r("KLP").ToString, r("KODE").ToString, r("INPOS").ToString)
            ExecuteSQLParam("UPDATE TPENGEMBALIANSERVICEC SET HPP=QTY*@p1 WHERE RECNUM=@p0", r("RECNUM"), dHarga)
            frmProgress.PB.PerformStep()
            frmProgress.PB.Update()
        Next
        frmProgress.Close()
        MsgBox("Proses Selesai...", MsgBoxStyle.Information, "Pesan :")
    End Sub
End Class
