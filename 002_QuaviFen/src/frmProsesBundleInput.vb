' Adds bundle rows for one item to the invoice number shown in txtFaktur by inserting into
' TBUNDLEB. The user picks an item by code or through the item prompt, then enters gross qty, net
' qty, buy price, sell price and a copy count. Pressing Enter moves focus down that chain and ends
' by clicking save. Save checks the item against MBARANG, then inserts one row per copy, each with
' a fresh barcode from createBarcode. It then tells frmProsesBundle to refresh its grid and clears
' the entry fields. The SQL text (sSQL) and prompt results (sValues) live in the imported modules.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports QuaviFen.ModulGlobal
Imports QuaviFen.ModuleProject

Public Class frmProsesBundleInput

    ''' <summary>
    ''' Escapes a value so it can sit inside a single-quoted SQL literal, turning Nothing into an
    ''' empty string. Backslashes are doubled first, then quotes, so O'Ha\x becomes O''Ha\\x.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the entry, writes the copies, then resets the form for the next item on the same
    ''' invoice.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If txtKodeBarang.Text = "" Then
            MsgBox("Pilih Barang dahulu.", MsgBoxStyle.Information, "Validasi")
            txtKodeBarang.Focus()
            Exit Sub
        End If

        ' The item must match on both group (KLP) and code (KODE), so a code typed with a stale or
        ' empty group is rejected.
        If bValidFieldValue("MBARANG", "KLP='" + SqlText(txtKlpBarang.Text) + "' AND KODE='" + SqlText(txtKodeBarang.Text) + "'") = False Then
            MsgBox("Salah pengisian di kolom Barang.", MsgBoxStyle.Information, "Validasi")
            txtKodeBarang.Focus()
            Exit Sub
        End If

        ' Only an exact zero is rejected; negative quantities pass.
        If txtQty.Value = 0 Then
            MsgBox("Qty tidak boleh kosong...", MsgBoxStyle.Information, "Validasi")
            txtQty.Focus()
            Exit Sub
        End If
        ' A copy count below 1 is raised to 1, so a save always inserts at least one row. The loop
        ' counter is Decimal, so a count of 2.5 runs for copies 1 and 2 only.
        If txtTotalCopy.Value < 1 Then txtTotalCopy.Value = 1
        For copy As Decimal = 1 To txtTotalCopy.Value
            ' Must run before the INSERT text is built, because it sets the barcode and total that
            ' the statement reads. Each earlier insert raises the stored maximum, so every copy
            ' gets the next sequence number.
            createBarcode()
            ' Numbers are written with invariant culture so the decimal separator is always a
            ' period whatever the machine locale. QTY takes the gross qty and QTY2 the net qty.
            sSQL = "INSERT INTO TBUNDLEB(NO_FAKTUR,KLP,KODE,NAMA,BARCODE,QTY,QTY2,SATUAN,HARGA_BELI,HARGA,TOTAL,INPOS) VALUES (" + vbCrLf
            sSQL = sSQL & "'" & SqlText(txtFaktur.Text) & "'," & "'" & SqlText(txtKlpBarang.Text) & "','" & SqlText(txtKodeBarang.Text) & "','" & SqlText(lblNamaBarang.Text) & "','" & SqlText(BarCodeControl1.Text) & "','" & txtQty.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & txtQtyBersih.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & SqlText(lblSatuan.Text) & "','" & txtHargaBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & GetINPOS(txtKlpBarang.Text + txtKodeBarang.Text) & "')" & vbCrLf
            ExecuteSQL(sSQL)
        Next

        ' txtFaktur is not cleared below, so the next entries go to the same invoice.
        frmProsesBundle.RefreshGrid(txtFaktur.Text)
        txtKlpBarang.Text = ""
        txtKodeBarang.Text = ""
        txtQty.Value = 0
        txtQtyBersih.Value = 0
        txtHargaBeli.Value = 0
        txtHarga.Value = 0
        txtTotal.Value = 0
        ' Puts the barcode display back to a fixed placeholder until the next save generates a
        ' real one.
        BarCodeControl1.Text = "0010000100001"
        ' txtNamaBarang is not cleared, so after a reset this label still shows the previous item
        ' name with a price of 0.
        lblNamaBarang.Text = txtNamaBarang.Text + ", Rp. " + txtHarga.Value.ToString("#,##0") + ",-/" + lblSatuan.Text
        lblBeratBersih.Text = "Kotor : " & txtQty.Value & " " & lblSatuan.Text & "    |    Bersih : " & txtQtyBersih.Value & " " & lblSatuan.Text
        lblTotal.Text = "Rp. 0 ,-"
        txtTotalCopy.Value = 1
        txtKodeBarang.Focus()
    End Sub

    ''' <summary>
    ''' Builds the barcode as group + code + a five-digit sequence. The query takes the highest
    ''' numeric last-five part among barcodes whose first eight characters equal group+code, then
    ''' adds 1; with no match IFNULL gives 0+1. For example, prefix 01000123 with a highest suffix
    ''' of 00007 yields 0100012300008.
    ''' </summary>
    Private Sub createBarcode()
        ' The total is recomputed here so the saved row uses the current qty × price even if no
        ' edit event fired.
        txtTotal.Value = txtQty.Value * txtHarga.Value
        Dim jml As Integer = GetFieldValue("TBUNDLEB", "LEFT(BARCODE,8)='" + SqlText(txtKlpBarang.Text + txtKodeBarang.Text) + "' AND RIGHT(BARCODE,5) REGEXP '^-?[0-9]+$'", "IFNULL(MAX(RIGHT(BARCODE,5)),0)+1", "")
        BarCodeControl1.Text = txtKlpBarang.Text + txtKodeBarang.Text + jml.ToString("00000")
        lblNamaBarang.Text = txtNamaBarang.Text + ", Rp. " + txtHarga.Value.ToString("#,##0") + ",-/" + lblSatuan.Text
        lblBeratBersih.Text = "Kotor : " & txtQty.Value & " " & lblSatuan.Text & "    |    Bersih : " & txtQtyBersih.Value & " " & lblSatuan.Text
        lblTotal.Text = "Rp. " + txtTotal.Value.ToString("#,##0") + " ,-"
    End Sub

    ''' <summary>
    ''' The total is gross qty × sell price; this handler and the two below rebuild the same three
    ''' labels.
    ''' </summary>
    Private Sub txtQty_EditValueChanged(sender As Object, e As EventArgs) Handles txtQty.EditValueChanged
        txtTotal.Value = txtQty.Value * txtHarga.Value
        lblNamaBarang.Text = txtNamaBarang.Text + ", Rp. " + txtHarga.Value.ToString("#,##0") + ",-/" + lblSatuan.Text
        lblBeratBersih.Text = "Kotor : " & txtQty.Value & " " & lblSatuan.Text & "    |    Bersih : " & txtQtyBersih.Value & " " & lblSatuan.Text
        lblTotal.Text = "Rp. " + txtTotal.Value.ToString("#,##0") + " ,-"
    End Sub

    Private Sub txtQtyBersih_EditValueChanged(sender As Object, e As EventArgs) Handles txtQtyBersih.EditValueChanged
        ' Net qty does not enter the total; changing it only refreshes the weight label.
        txtTotal.Value = txtQty.Value * txtHarga.Value
        lblNamaBarang.Text = txtNamaBarang.Text + ", Rp. " + txtHarga.Value.ToString("#,##0") + ",-/" + lblSatuan.Text
        lblBeratBersih.Text = "Kotor : " & txtQty.Value & " " & lblSatuan.Text & "    |    Bersih : " & txtQtyBersih.Value & " " & lblSatuan.Text
        lblTotal.Text = "Rp. " + txtTotal.Value.ToString("#,##0") + " ,-"
    End Sub

    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        txtTotal.Value = txtQty.Value * txtHarga.Value
        lblNamaBarang.Text = txtNamaBarang.Text + ", Rp. " + txtHarga.Value.ToString("#,##0") + ",-/" + lblSatuan.Text
        lblBeratBersih.Text = "Kotor : " & txtQty.Value & " " & lblSatuan.Text & "    |    Bersih : " & txtQtyBersih.Value & " " & lblSatuan.Text
        lblTotal.Text = "Rp. " + txtTotal.Value.ToString("#,##0") + " ,-"
    End Sub

    ''' <summary>
    ''' Enter moves focus along gross qty → net qty → buy price → sell price → copy count, and Enter
    ''' on the copy count saves.
    ''' </summary>
    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtQtyBersih.Focus()
        End If
    End Sub

    Private Sub txtQtyBersih_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQtyBersih.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHargaBeli.Focus()
        End If
    End Sub

    Private Sub txtHargaBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHargaBeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga.Focus()
        End If
    End Sub

    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTotalCopy.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Keys.Return is the same key code as Keys.Enter.
    ''' </summary>
    Private Sub txtTotalCopy_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTotalCopy.KeyDown
        If e.KeyCode = Keys.Return Then
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub frmProsesBundleInput_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Escape closes the form without saving.
    ''' </summary>
    Private Sub frmProsesBundleInput_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Looks the name up on every change of the code, using whatever group is in txtKlpBarang at
    ''' that moment. With no match, the name becomes the empty default.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" + SqlText(txtKlpBarang.Text) + "' AND KODE='" + SqlText(txtKodeBarang.Text) + "'", "NAMA", "")
    End Sub

    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, False, True, True, False, False, False}, False) = True Then
            ' sValues follows the prompt's column order: 0 NAMA, 6 KODE, 7 KLP, 8 SATUAN. The
            ' group is set before the code so the name lookup fired by the code change sees the
            ' new group.
            txtKlpBarang.Text = sValues(7)
            txtKodeBarang.Text = sValues(6)
            txtNamaBarang.Text = sValues(0)
            lblSatuan.Text = sValues(8)
            lblSatuan2.Text = sValues(8)

        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or does not short-circuit, so the MBARANG check runs even on an empty code. An empty
            ' or unknown code opens the prompt, and a valid one moves on to qty.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" + SqlText(txtKlpBarang.Text) + "' AND KODE='" + SqlText(txtKodeBarang.Text) + "'") = False Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, False, True, True, False, False, False}, False) = True Then
                    txtKlpBarang.Text = sValues(7)
                    txtKodeBarang.Text = sValues(6)
                    txtNamaBarang.Text = sValues(0)
                    lblSatuan.Text = sValues(8)
                    lblSatuan2.Text = sValues(8)
                End If
            Else
                txtQty.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, even when the current code is already valid.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, False, True, True, False, False, False}, False) = True Then
                txtKlpBarang.Text = sValues(7)
                txtKodeBarang.Text = sValues(6)
                txtNamaBarang.Text = sValues(0)
                lblSatuan.Text = sValues(8)
                lblSatuan2.Text = sValues(8)
            End If
        End If
    End Sub

    Private Sub txtTotalCopy_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTotalCopy.EditValueChanged

    End Sub
End Class
