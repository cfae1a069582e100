' Edits one sales line, looked up by RECNUM, on the TPOS2B table. Changing the quantity
' recalculates the discount and total from the item's MBARANG settings and the system PPN setting.
' Saving writes quantity, discount and total, reworks HPP for TRACKING 2 rows, recalculates stock
' and refreshes the grid on frmPOS2. Closing the form by Escape, by SimpleButton1 or after a save
' always clears every input.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmPOS2EditBarang
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub frmPOS2EditBarang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        txtInv.Text = ""
        txtNamaBarang.Text = ""
        txtKLP.Text = ""
        txtKode.Text = ""
        txtGD.Text = ""
        txtQty.Value = 0
        txtSatuan.Text = ""
        txtHarga.Value = 0
        txtNilaiDisc.Value = 0
        txtTotal.Value = 0
        txtRecnum.Text = ""
    End Sub

    Private Sub frmPOS2EditBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPOS2EditBarang_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Doubles backslashes and quotes so text can sit inside a MySQL string literal. A Nothing
    ''' value becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return If(value, "").Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            ' An emptied quantity box falls back to the quantity already stored for this row.
            If txtQty.Text = "" Then txtQty.Value = CDbl(GetFieldValue("TPOS2B", "RECNUM='" & SqlText(txtRecnum.Text) & "'", "QTY", ""))
            If txtQty.Value = 0 Then
                MsgBox("Qty harus diisi.", MsgBoxStyle.Information, "Pesan")
                txtQty.Focus()
                Exit Sub
            End If

            ' The old quantity and TRACKING are read before QTY is overwritten below, because the
            ' old quantity is otherwise lost.
            Dim rLama As DataRow = GetDataSetParam("TPOS2B", "SELECT QTY,TRACKING FROM TPOS2B WHERE RECNUM=@p0", txtRecnum.Text).Tables(0).Rows(0)
            If rLama("TRACKING").ToString = "2" Then
                ProsesHPP_T2Edit(CDbl(rLama("QTY")), txtKLP.Text, txtKode.Text)
                ExecuteSQLParam("UPDATE TPOS2B SET HPP=@p0 WHERE RECNUM=@p1", ProsesHPP_T2(txtQty.Value, txtKLP.Text, txtKode.Text), txtRecnum.Text)
            End If
            sSQL = "UPDATE TPOS2B SET QTY=" & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC=" & txtNilaiDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            ' The stock procedure runs after the row update, for the current shop and item.
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, txtKLP.Text, txtKode.Text)

            frmPOS2.RefreshGrid()

            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every Integer assignment here rounds its value, so the discount and any PPN are whole
    ''' numbers.
    ''' </summary>
    Private Sub HitungTotal()
        ' Any failure here, such as qty 0 on a fixed discount making CInt(NaN) throw, is shown and
        ' leaves the previous discount and total on screen.
        Try
            Dim harga As Double = Convert.ToDouble(txtHarga.Value * txtQty.Value)
            Dim klp As String = txtKLP.Text
            Dim kode As String = txtKode.Text
            Dim Qty As Double = Convert.ToDouble(txtQty.Value)

            Dim isFxDisc As Integer = GetFieldValue("MBARANG", "KLP='" & SqlText(klp) & "' AND KODE='" & SqlText(kode) & "'", "JDISC", "")
            Dim Disc As Integer = GetFieldValue("MBARANG", "KLP='" & SqlText(klp) & "' AND KODE='" & SqlText(kode) & "'", "DISC", "")

            Dim DiscValue As Integer = 0
            If isFxDisc = 0 Then
                ' Percentage discount: with price 10000, qty 3 and DISC 10, harga is 30000 and
                ' DiscValue is 3000.
                DiscValue = Disc / 100 * harga
            Else
                ' With a nonzero JDISC, using price 10000, qty 3 and DISC 2000, DiscValue is 30000
                ' - 6000 = 24000. Disc is then shown as 80.
                DiscValue = harga - (Disc * Qty)
                Disc = (DiscValue / harga) * 100
            End If

            txtDisc.Value = Disc
            txtNilaiDisc.Value = DiscValue

            Dim Total As Double = harga - Convert.ToDouble(txtNilaiDisc.Value)
            If GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", "").ToString = "2" Then
                ' CInt happens before the division, so PPN_JUAL2 11 gives 0.11. Applied to a Total
                ' of 27000, that takes off 2970.
                Dim PPN As Integer = (CInt(GetFieldValue("MSYSTEM", "", "PPN_JUAL2", "")) / 100) * Total
                Total -= PPN
            End If
            txtTotal.Value = Total
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtQty_EditValueChanged(sender As Object, e As EventArgs) Handles txtQty.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        ' Enter in the quantity box saves the row, just like pressing SimpleButton2.
        If e.KeyCode = Keys.Enter Then SimpleButton2.PerformClick()
    End Sub
End Class
