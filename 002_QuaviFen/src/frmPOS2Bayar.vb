' Settles an invoice that is open on frmPOS2. On load it reads the invoice's subtotal, invoice
' discount, PPn and customer details from TPOS2A and TPOS2B, then HitungTotal works out the total
' and the change. While the total is above zero, editing the discount or PPn percentage recomputes
' that amount and the total, and every payment edit recomputes the change. Pressing Enter moves
' focus through the fields to the payment box and then clicks cmdBayar, which runs Bayar. Bayar
' rejects a payment below the total, writes the figures back to TPOS2A, prints the invoice report
' and resets frmPOS2 before closing.
Imports BELREVEX.CELLULAR
Public Class frmPOS2Bayar

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPOS2Bayar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs each time the form gains focus, and selecting the whole amount lets the first
        ' keystrokes replace it instead of being added to it.
        txtTotalBayar.Focus()
        txtTotalBayar.SelectionStart = 0 : txtTotalBayar.SelectionLength = txtTotalBayar.Text.Length
    End Sub

    Private Sub frmPOS2Bayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPOS2Bayar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DEFAULT_PPN chooses the PPn mode: 1 or 2 lock the percentage against edits here, and 2
        ' also changes how the PPn amount is computed below, while any other value leaves it
        ' editable.
        Dim nPPn As Integer = GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", ""), Tipe As String
        Select Case nPPn
            Case 1, 2
                txtPPnPersen.Properties.ReadOnly = True
        End Select

        ' This name, taken from the KODE_UMUM customer, is overwritten below by the stored
        ' NAMA_UMUM and comes back only when that is empty.
        txtNama.Text = GetFieldValue("MPELANGGAN", "KODE='" & GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString & "'", "NAMA", "").ToString

        txtInv.Text = frmPOS2.lblInvoice.Text
        ' The subtotal sums TOTAL over the invoice's lines, and IFNULL gives 0 when the invoice
        ' has no lines.
        txtSubTotal.Value = CDbl(GetFieldValue("TPOS2B", "INV='" & txtInv.Text & "'", "IFNULL(SUM(TOTAL),0)", ""))
        txtDiscPersen.Value = CDbl(GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "DISC_PERSEN_FAKTUR", ""))
        txtDiscNilai.Value = CDbl(GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "DISC_NILAI_FAKTUR", ""))
        txtPPnPersen.Value = CDbl(GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "PPN", ""))
        ' In mode 2 the PPn is taken on the line amounts HARGA*QTY rather than on the subtotal, so
        ' 10% of lines summing to 120,000 gives 12,000 even where the subtotal is 100,000.
        If nPPn = 2 Then
            txtPPnNilai.Value = (txtPPnPersen.Value / 100) * CDbl(GetFieldValue("TPOS2B", "INV='" & txtInv.Text & "'", "IFNULL(SUM(HARGA*QTY),0)", ""))
        Else
            txtPPnNilai.Value = (txtPPnPersen.Value / 100) * txtSubTotal.Value
        End If
        Tipe = GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "TIPE", "").ToString
        ' Only TIPE "1" lets the cashier type the customer's name, addresses and phone; any other
        ' type locks these fields.
        If Tipe = "1" Then          'Tanpa Member
            txtNama.Properties.ReadOnly = False
            txtAL1.Properties.ReadOnly = False
            txtAL2.Properties.ReadOnly = False
            txtTelp.Properties.ReadOnly = False
        Else
            txtNama.Properties.ReadOnly = True
            txtAL1.Properties.ReadOnly = True
            txtAL2.Properties.ReadOnly = True
            txtTelp.Properties.ReadOnly = True
        End If

        txtNama.Text = GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "NAMA_UMUM", "").ToString
        txtAL1.Text = GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "AL1_UMUM", "").ToString
        txtAL2.Text = GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "AL2_UMUM", "").ToString
        txtTelp.Text = GetFieldValue("TPOS2A", "INV='" & txtInv.Text & "'", "TELP_UMUM", "").ToString
        ' Falls back to the KODE_UMUM customer's name when the invoice holds none.
        If txtNama.Text = "" Then
            txtNama.Text = GetFieldValue("MPELANGGAN", "KODE='" & GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString & "'", "NAMA", "").ToString
        End If

        ' Computes the total and change from the values loaded above.
        HitungTotal()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBayar.Click
        Bayar()
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling backslashes and single quotes, so
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub Bayar()
        ' A payment equal to the total is enough: with a total of 99,000, paying 99,000 passes,
        ' while paying 95,000 stops here and nothing is written.
        If txtTotalBayar.Value < txtTotalInv.Value Then
            MsgBox("Nilai pembayaran kurang...", MsgBoxStyle.Information, "Perhatian") : txtTotalBayar.Focus()
            Exit Sub
        End If

        Try
            ' Numbers use the invariant culture so the decimal separator is a period whatever the
            ' machine's regional settings are, and the text values go through SqlText.
            sSQL = "UPDATE TPOS2A SET STATUS='BAYAR',DISC_PERSEN_FAKTUR='" & txtDiscPersen.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',DISC_NILAI_FAKTUR='" & txtDiscNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & vbCrLf
            sSQL = sSQL & "PPN='" & txtPPnPersen.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',NILAI_PPN='" & txtPPnNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',TOTAL='" & txtTotalInv.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & vbCrLf
            sSQL = sSQL & "NAMA_UMUM='" & SqlText(txtNama.Text) & "',AL1_UMUM='" & SqlText(txtAL1.Text) & "',AL2_UMUM='" & SqlText(txtAL2.Text) & "',TELP_UMUM='" & SqlText(txtTelp.Text) & "',BAYAR='" & txtTotalBayar.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',KEMBALI='" & txtKembalian.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE INV='" & SqlText(frmPOS2.lblInvoice.Text) & "'"
            ' A negative result ends here before printing and leaves both forms as they were; an
            ' exception does the same after showing its message.
            If ExecuteSQLParam(sSQL) < 0 Then Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
            Exit Sub
        End Try

        'Print Report
        Dim v_field() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "sFooter", "lblBayar", "lblKembali"}
        ' The two arrays pair up by position, so field names and values must stay in the same
        ' order, and the paid and change amounts appear as whole numbers with thousand separators.
        Dim v_Value() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString, GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "FOOTER_POS", "").ToString, txtTotalBayar.Value.ToString("#,##0"), txtKembalian.Value.ToString("#,##0")}
        ' The report is filtered to this invoice, and the count of SN values on its TPOS2B lines
        ' is passed along with it.
        ShowReportRibbon(Application.StartupPath & "\Report\FPOS2.repx", "[INV] = '" & txtInv.Text & "'", v_field, v_Value, "Print Struct Penjualan", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", True, GetFieldCount("TPOS2B", "INV='" & frmPOS2.lblInvoice.Text & "'", "SN"), eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' After saving and printing, frmPOS2 returns to its new-transaction state with only Tambah
        ' and Table enabled, and then ClearForm and LockedControl(False) are called on it.
        frmPOS2.cmdTambah.Enabled = True : frmPOS2.cmdUbah.Enabled = False : frmPOS2.cmdHapus.Enabled = False : frmPOS2.cmdTable.Enabled = True : frmPOS2.cmdPrint.Enabled = False : frmPOS2.cmdBatal.Enabled = False : frmPOS2.cmdBayar.Enabled = False : frmPOS2.cmdTambah.Focus()
        frmPOS2.ClearForm() : frmPOS2.LockedControl(False)
        Me.Close()
    End Sub

    Private Sub txtTotalBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTotalBayar.EditValueChanged
        ' The change can go negative while the payment is still short, so 95,000 against 99,000
        ' shows -4,000.
        txtKembalian.Value = txtTotalBayar.Value - txtTotalInv.Value
    End Sub

    Private Sub txtDiscPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtDiscPersen.EditValueChanged
        ' The recompute is skipped while the total is zero or less.
        If txtTotalInv.Value > 0 Then
            ' The discount is a percentage of the subtotal, not of the total that already holds
            ' the old discount and PPn. For example, 10% of 100,000 gives 10,000.
            txtDiscNilai.Value = txtSubTotal.Value * (txtDiscPersen.Value / 100)
            HitungTotal()
        End If
    End Sub

    Private Sub txtPPnPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtPPnPersen.EditValueChanged
        If txtTotalInv.Value > 0 Then
            ' PPn here is a percentage of the subtotal, as in the load step when the line amounts
            ' are not used.
            txtPPnNilai.Value = txtSubTotal.Value * (txtPPnPersen.Value / 100)
            HitungTotal()
        End If
    End Sub

    ''' <summary>
    ''' The total is the subtotal less the discount plus PPn, so 100,000 - 10,000 + 9,000 = 99,000,
    ''' and the change is recomputed so it follows the new total.
    ''' </summary>
    Private Sub HitungTotal()
        txtTotalInv.Value = (txtSubTotal.Value - txtDiscNilai.Value) + txtPPnNilai.Value
        txtKembalian.Value = txtTotalBayar.Value - txtTotalInv.Value
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        ' Enter moves focus through name, addresses, phone, discount, PPn and payment in that
        ' order.
        If e.KeyCode = Keys.Enter Then txtAL1.Focus()
    End Sub

    Private Sub txtAL1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL2.Focus()
    End Sub

    Private Sub txtAL2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then txtTelp.Focus()
    End Sub

    Private Sub txtTelp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelp.KeyDown
        ' In a single-line If every statement after Then is conditional, so the text is selected
        ' only when Enter is pressed.
        If e.KeyCode = Keys.Enter Then txtDiscPersen.Focus() : txtDiscPersen.SelectionStart = 0 : txtDiscPersen.SelectionLength = txtDiscPersen.Text.Length
    End Sub

    Private Sub txtDiscPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscPersen.KeyDown
        If e.KeyCode = Keys.Enter Then txtDiscNilai.Focus() : txtDiscNilai.SelectionStart = 0 : txtDiscNilai.SelectionLength = txtDiscNilai.Text.Length
    End Sub

    Private Sub txtDiscNilai_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscNilai.KeyDown
        If e.KeyCode = Keys.Enter Then txtPPnPersen.Focus() : txtPPnPersen.SelectionStart = 0 : txtPPnPersen.SelectionLength = txtPPnPersen.Text.Length
    End Sub

    Private Sub txtPPnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPPnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then txtPPnNilai.Focus() : txtPPnNilai.SelectionStart = 0 : txtPPnNilai.SelectionLength = txtPPnNilai.Text.Length
    End Sub

    Private Sub txtPPnNilai_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPPnNilai.KeyDown
        If e.KeyCode = Keys.Enter Then txtTotalBayar.Focus() : txtTotalBayar.SelectionStart = 0 : txtTotalBayar.SelectionLength = txtTotalBayar.Text.Length
    End Sub

    Private Sub txtTotalBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTotalBayar.KeyDown
        ' Enter in the payment box takes the same path as clicking cmdBayar.
        If e.KeyCode = Keys.Enter Then cmdBayar.PerformClick()
    End Sub
End Class
