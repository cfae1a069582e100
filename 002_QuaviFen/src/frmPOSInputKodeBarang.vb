' Adds goods to the sale on frmPOS by code and quantity. Enter moves from the code to the quantity
' and then confirms, and Escape closes the dialog. On confirm, the code is checked against active
' MBARANG rows by KLP.KODE, by KODE alone, or by a non-empty barcode. Tracked goods and quantities
' of zero or less are refused. Otherwise KLP, KODE and the quantity go to frmPOS.TambahBarang.
Imports BELREVEX.CELLULAR

''' <summary>
''' F1 of frmPOS: goods are added to the sale on screen by their code (KLP.KODE, the code alone or
''' the barcode) and a quantity; the button beside the code lists the goods. Goods with serial
''' numbers are sold by their serial (F2) instead.
''' </summary>
Public Class frmPOSInputKodeBarang

    Private Sub frmPOSInputKodeBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtKode.Text = ""
        ' Each load clears the code and sets the quantity to 1, so two Enters after typing a code
        ' add one unit.
        txtQty.Value = 1
    End Sub

    Private Sub frmPOSInputKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtKode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKode.ButtonClick
        ' Tracked goods are left out of the list, because the confirm step refuses them anyway.
        ' KLP and KODE are fetched but shown with zero width.
        If ShowPromptBarang("Prompt Barang", "SELECT * FROM (SELECT A.NAMA,A.PN,A.HJUAL,A.KLP,A.KODE FROM MBARANG A WHERE A.AKTIF=1 AND A.TRACKING<>'1') TBA ", "MBARANG",
                            New String() {"Nama Barang", "P/N", "Harga", " ", " "}, False, New String() {"NAMA"}, New Integer() {300, 100, 100, 0, 0},
                            New Boolean() {True, True, True, False, False}) Then
            ' Indexes 3 and 4 follow the query's column order, KLP and KODE, which builds a code
            ' the CONCAT match accepts.
            txtKode.Text = sValues(3) & "." & sValues(4)
            txtQty.Focus()
        End If
    End Sub

    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then txtQty.Focus()
    End Sub

    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' With LIMIT 1, a text that matches several goods takes whichever row the database returns
        ' first.
        Dim ds As DataSet = GetDataSetParam("MBARANG", "SELECT KLP,KODE,TRACKING FROM MBARANG WHERE AKTIF=1 AND (CONCAT(KLP,'.',KODE)=@p0 OR KODE=@p0 OR " &
                                            "(BARCODE<>'' AND BARCODE=@p0)) LIMIT 1", txtKode.Text.Trim)
        If ds Is Nothing OrElse ds.Tables("MBARANG").Rows.Count = 0 Then
            MsgBox("Kode barang tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
            txtKode.Focus()
        ElseIf ds.Tables("MBARANG").Rows(0)("TRACKING").ToString = "1" Then
            MsgBox("Barang dengan serial number diinput lewat Imei (F2).", MsgBoxStyle.Information, "Pesan")
            txtKode.Focus()
        ElseIf txtQty.Value <= 0 Then
            MsgBox("Qty harus diisi.", MsgBoxStyle.Information, "Pesan")
            txtQty.Focus()
        Else
            ' This runs only when every check passes. A failed check instead focuses the field at
            ' fault.
            frmPOS.TambahBarang(ds.Tables("MBARANG").Rows(0)("KLP").ToString, ds.Tables("MBARANG").Rows(0)("KODE").ToString, "", CDbl(txtQty.Value))
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
