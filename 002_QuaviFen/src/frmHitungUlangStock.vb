''' <summary>
''' Rebuilds the warehouse stock (MGUDANGDETIL) of one item, or of every item, from its
''' transactions through sp_HitungStock, the same call that each transaction form makes for the
''' item it saves.
''' </summary>
Public Class frmHitungUlangStock

    Private Sub cmdCari_Click(sender As Object, e As EventArgs) Handles cmdCari.Click
        ' sValues follows the SELECT column order: 0 is NAMA, 2 is KLP and 3 is KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtNamaBarang.Text = sValues(0)
            txtKLP.Text = sValues(2)
            txtKODE.Text = sValues(3)
        End If
    End Sub

    Private Sub cmdProses_Click(sender As Object, e As EventArgs) Handles cmdProses.Click
        ' Both KLP and KODE must be filled to process a single item, and only the item prompt in
        ' cmdCari fills them together. When chkSemua is checked, these boxes are ignored.
        If Not chkSemua.Checked AndAlso (txtKLP.Text = "" Or txtKODE.Text = "") Then
            MsgBox("Pilih barang dahulu.", vbExclamation + vbOKOnly, "Error")
            Exit Sub
        End If
        Dim dtBarang As DataTable
        If chkSemua.Checked Then
            dtBarang = GetDataSet("MBARANG", "SELECT KLP,KODE,NAMA FROM MBARANG ORDER BY KLP,KODE").Tables("MBARANG")
        Else
            ' A one-row table with the same three columns lets the single-item case share the loop
            ' below with the all-items case.
            dtBarang = New DataTable
            dtBarang.Columns.Add("KLP") : dtBarang.Columns.Add("KODE") : dtBarang.Columns.Add("NAMA")
            dtBarang.Rows.Add(txtKLP.Text, txtKODE.Text, txtNamaBarang.Text)
        End If
        ' An empty item table ends here, before the progress form is shown, so no message appears.
        If dtBarang Is Nothing OrElse dtBarang.Rows.Count = 0 Then Exit Sub

        frmProgress.Show(Me)
        frmProgress.Text = "Hitung Ulang Stock :"
        frmProgress.PB.Properties.Minimum = 0
        frmProgress.PB.Properties.Maximum = dtBarang.Rows.Count
        frmProgress.PB.Properties.Step = 1
        ' Position is reset so a repeated run starts the bar at zero. Maximum equals the item
        ' count, so each item is one step.
        frmProgress.PB.Position = 0
        For Each row As DataRow In dtBarang.Rows
            ' The stock procedure runs once per item for the store in sToko. When all items are
            ' chosen, they run in KLP then KODE order.
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, row("KLP").ToString, row("KODE").ToString)
            frmProgress.lblInfo.Text = row("NAMA").ToString
            frmProgress.lblInfo.Update()
            frmProgress.PB.PerformStep()
            frmProgress.PB.Update()
        Next
        frmProgress.Close()
        MsgBox("Proses selesai.", vbOKOnly + vbInformation)
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub frmHitungUlangStock_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
