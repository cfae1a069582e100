' Payment dialog for the point-of-sale screen: it computes invoice discount, tax, total and change
' from the total shown on frmPOS, then records the payment. Each edit to an amount control reruns
' HitungPembayaran, which rewrites every derived label and the change field. Bayar is the commit
' path. It checks the change, writes the sale header, updates cost and stock per line through
' SetQtyBarang, and marks serial-tracked items through SimpanImei. It then opens the cash drawer,
' clears frmPOS, closes this form and optionally prints a receipt. frmPOS's invoice label links
' all these queries to one sale.
Imports BELREVEX.CELLULAR

Public Class frmBayarPOS

    ' TOTAL FAKTUR 
    Dim dTotalFaktur As Double = 0

    ' STATUS LUNAS TRANSAKSI 
    Dim bLunas As Boolean = False

    ' CLOSE
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Close()
    End Sub


    ' ENABLE FLOATING KOMA 
    Private Sub txtBayarKartu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    Private Sub txtBayarTunai_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    Private Sub txtPPnFaktur_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    Private Sub txtDiskonFaktur_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    Private Sub txtNilaiDiskonFaktur_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    ' FOKUS KE BAYAR TUNAI 
    Private Sub frmBayarPOS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtBayarTunai.Focus()
    End Sub

    ' CLOSE FORM POLEDISPLAY
    Private Sub frmBayarPOS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the close inside Bayar, and puts the configured idle
        ' lines back on the pole display.
        PoleDisplay(GetFieldValue("MSYSTEM", , "PD_LINE1").ToString, GetFieldValue("MSYSTEM", , "PD_LINE2").ToString)
    End Sub

    ' EVENT KEYDOWN 
    Private Sub frmBayarPOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2, F3 and F4 jump straight to discount, tax and cash fields. Escape first hides the
        ' print panel if it is showing, and only closes the form when the panel is already hidden.
        Select Case e.KeyCode
            Case Keys.F2 : txtDiskonFaktur.Focus()
            Case Keys.F3 : txtPPnFaktur.Focus()
            Case Keys.F4 : txtBayarTunai.Focus()
            Case Keys.Escape
                If PanelCetak.Visible Then
                    PanelCetak.Visible = False
                Else
                    Me.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The amount controls are reset before the total is read, so the first HitungPembayaran pass
    ''' starts from no discount, no tax and nothing paid, giving change equal to minus the total.
    ''' </summary>
    Private Sub frmBayarPOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DEFAULT NILAI PEMBAYARAN 
        txtDiskonFaktur.Value = 0
        txtPPnFaktur.Value = 0
        txtBayarTunai.Value = 0
        txtBayarKartu.Value = 0
        txtKembali.Value = 0
        txtPPnFaktur.Value = 0

        ' AMBIL TOTAL FAKTUR 
        dTotalFaktur = Str(frmPOS.lblTotalFaktur.Text)
        ' HITUNG RINCIAN PEMBAYARAN 
        HitungPembayaran()
        PanelCetak.Visible = False
    End Sub

    ''' <summary>
    ''' Recomputes the whole breakdown from dTotalFaktur and the current control values; nothing is
    ''' accumulated between calls. Example: total 100000, discount 10% gives 10000 off and 90000
    ''' after discount; tax 11% gives 9900 and a final total of 99900; cash 50000 plus card 60000 is
    ''' 110000 paid, so change is 10100. Any conversion error is shown in a message box and the
    ''' remaining labels keep their previous text.
    ''' </summary>
    Sub HitungPembayaran()
        Try
            ' INPUT TOTAL FAKTUR 
            lblTotalFaktur.Text = dTotalFaktur
            ' HITUNG NILAI DISKON 
            txtNilaiDiskonFaktur.Value = dTotalFaktur * (txtDiskonFaktur.Value / 100)
            ' HITUNG TOTAL SETELAH DISKON 
            lblTotalAfterDiskon.Text = dTotalFaktur - txtNilaiDiskonFaktur.Value

            ' HITUNG PPn
            txtNilaiPPnFaktur.Text = (dTotalFaktur - txtNilaiDiskonFaktur.Value) * (txtPPnFaktur.Value / 100)
            ' HITUNG NILAI TOTAL PPN + TOTAL SETELAH DISKON 
            lblTotalAferPPn.Text = (dTotalFaktur - txtNilaiDiskonFaktur.Value) + txtNilaiPPnFaktur.Value
            ' INPUT TOTAL SETELAH PPN 
            lblTotalFaktur.Text = lblTotalAferPPn.Text

            ' TERBILANG TOTAL FAKTUR  
            lblTerbilang.Text = TERBILANG(Str(lblTotalFaktur.Text))

            ' HITUNG NILAI KEMBALI 
            lblBayarTunai.Text = txtBayarTunai.Value + txtBayarKartu.Value
            ' Change is paid minus the after-tax total, so a negative value means the invoice is
            ' not fully paid, which Bayar checks.
            txtKembali.Value = (txtBayarTunai.Value + txtBayarKartu.Value) - Str(lblTotalFaktur.Text)
            Dim S As String
            S = "#,##0.00"
            ' Formatting happens last because the earlier steps read these labels back as numbers;
            ' the final texts use thousands separators and two decimals.
            lblTotalAfterDiskon.Text = Format(CDbl(Str(lblTotalAfterDiskon.Text)), S)
            lblTotalAferPPn.Text = Format(CDbl(Str(lblTotalAferPPn.Text)), S)
            lblTotalFaktur.Text = Format(CDbl(Str(lblTotalFaktur.Text)), S)
            lblBayarTunai.Text = Format(CDbl(Str(lblBayarTunai.Text)), S)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' EVENT BAYAR TUNAI 
    Private Sub txtBayarTunai_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBayarTunai.EditValueChanged
        HitungPembayaran()
    End Sub

    ' EVENT BAYAR KARTU 
    Private Sub txtBayarKartu_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBayarKartu.EditValueChanged
        HitungPembayaran()

    End Sub

    ' EVENT DISKON FAKTUR 
    Private Sub txtDiskonFaktur_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiskonFaktur.EditValueChanged
        HitungPembayaran()
    End Sub

    Private Sub txtPPnFaktur_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPPnFaktur.EditValueChanged
        HitungPembayaran()
    End Sub

    ''' <summary>
    ''' The discount amount is recomputed from the percentage on every pass, so a value typed here
    ''' is replaced by total times percentage.
    ''' </summary>
    Private Sub txtNilaiDiskonFaktur_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNilaiDiskonFaktur.EditValueChanged
        HitungPembayaran()
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        ' Records the sale without a receipt; the third argument is not read by Bayar.
        Bayar(, False, True)
    End Sub
    Private Sub Bayar(Optional ByVal bPrintDirect As Boolean = False, Optional bStruct As Boolean = True, Optional bF11 As Boolean = False)
        ' A shortfall is only allowed when a customer name is filled in on frmPOS; without one the
        ' sale is refused and focus returns to the cash field.
        If txtKembali.Value < 0 Then
            If frmPOS.txtPelanggan.Text = "" Then
                MsgBox("Pembayaran belum lunas.", vbInformation, "Message")
                PanelCetak.Visible = False
                txtBayarTunai.Focus()
                Exit Sub
            End If
        End If
        Dim dQTY As Double = 0
        Dim ds As DataSet = New DataSet
        ' IFNULL makes the sum 0 instead of NULL when the invoice has no detail rows, so TOTAL_QTY
        ' is always numeric.
        sSQL = "SELECT IFNULL(SUM(QTY),0) AS TOTAL_QTY FROM TPOSB WHERE INV='" & SqlStr(frmPOS.LabelControl6.Text) & "'"
        ds = GetDataSet("TPOSB", sSQL)
        If ds.Tables("TPOSB").Rows.Count > 0 Then
            dQTY = ds.Tables("TPOSB").Rows(0)("TOTAL_QTY")
        End If

        ' The header row for this invoice gets the grid's row count, the summed quantity, amount
        ' paid, final total, change, amount in words, discount and tax figures, and the customer
        ' name. It is also set to status BAYAR.
        sSQL = "UPDATE TPOSA SET TOTAL_ITEM=" & frmPOS.GridView1.RowCount & ",TOTAL_QTY=" & dQTY & ",TOTAL_BAYAR=" & txtBayarTunai.Value + txtBayarKartu.Value & ","
        sSQL = sSQL & "TOTAL_HARGA=" & CDbl(Str(lblTotalFaktur.Text)) & ",TOTAL_KEMBALI=" & txtKembali.Value & ",TERBILANG='" & SqlStr(lblTerbilang.Text) & "',"
        sSQL = sSQL & "DISC=" & txtDiskonFaktur.Value & ",NILAI_DISC=" & txtNilaiDiskonFaktur.Value & ",PPN=" & txtPPnFaktur.Value & ","
        sSQL = sSQL & "NILAI_PPN=" & txtNilaiPPnFaktur.Value & ",STATUS='BAYAR',PELANGGAN='" & SqlStr(frmPOS.txtPelanggan.Text) & "' WHERE INV='" & SqlStr(Trim(frmPOS.LabelControl6.Text)) & "'"

        ' If the header update reports failure nothing else runs: no stock or serial updates, no
        ' drawer, and the form stays open.
        If ExecuteSQLParam(sSQL) < 0 Then Exit Sub

        SetQtyBarang()
        SimpanImei()

        Dim sOpenCD As String = GetFieldValue("MSYSTEM", , "CD_PORTNAME").ToString
        Dim ePort As ModulGlobal.ePort

        ' CD_PORTNAME holds "0", "1" or "2" for COM1, LPT1 or USB.
        Select Case sOpenCD
            Case "0"
                ePort = ModulGlobal.ePort.COM1
            Case "1"
                ePort = ModulGlobal.ePort.LPT1
            Case "2"
                ePort = ModulGlobal.ePort.USB
        End Select
        open_cashdrawer(ePort)
        ' The invoice number and copy count are read before frmPOS.ClearForm runs, so they reflect
        ' this sale rather than whatever frmPOS holds afterwards.
        Dim sInv As String = Trim(frmPOS.LabelControl6.Text)
        ' Adds grid rows to half the count of serial-tracked detail rows. Example: 3 grid rows and
        ' 2 tracked rows give 3 + 1 = 4; 3 tracked rows give 4.5.
        Dim dULang As Double = frmPOS.GridView1.RowCount + (CInt(GetFieldCount("TPOSB", "INV='" & SqlStr(frmPOS.LabelControl6.Text) & "' AND TRACKING='1'", "SN")) / 2)
        frmPOS.ClearForm()
        ' Closing here raises FormClosing, which restores the pole display before any receipt is
        ' shown.
        Me.Close()

        If bStruct Then
            ' Without bPOSHutang the standard receipt layout gets company name, two address lines,
            ' phone and footer. With it, a second layout is used that also takes the customer
            ' name, as a labelled field and as recipient.
            If bPOSHutang = False Then
                Dim asSP As String() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "sFooter"}
                Dim asVal As String() = {GetFieldValue("MSYSTEM", , "NAMA_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "ALAMAT_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "ALAMAT_PERUSAHAAN2").ToString, GetFieldValue("MSYSTEM", , "TELP_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "FOOTER_POS").ToString}
                ShowReportRibbon(Application.StartupPath & "\Report\FPos.repx", "[INV] = '" & sInv & "'", asSP, asVal, "Print Struct Penjualan", bPrintDirect, True, , , , , eJTrans.TransPOS, sInv, True, dULang, eTipeKertas.HalfContinousForm)
            Else
                Dim asSP As String() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "sFooter", "sPelanggan", "sHutang", "sPenerima"}
                Dim asVal As String() = {GetFieldValue("MSYSTEM", , "NAMA_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "ALAMAT_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "ALAMAT_PERUSAHAAN2").ToString, GetFieldValue("MSYSTEM", , "TELP_PERUSAHAAN").ToString, GetFieldValue("MSYSTEM", , "FOOTER_POS").ToString, ": " & frmPOS.txtNamaPelanggan.Text, "", frmPOS.txtNamaPelanggan.Text}
                ShowReportRibbon(Application.StartupPath & "\Report\FPos2.repx", "[INV] = '" & sInv & "'", asSP, asVal, "Print Struct Penjualan", bPrintDirect, True, , , , , eJTrans.TransPOS, sInv, True, dULang, eTipeKertas.HalfContinousForm)
            End If
            ' The flag is cleared only when a receipt was requested; calls with bStruct False
            ' leave it as it was.
            bPOSHutang = False
        End If
    End Sub
    ''' <summary>
    ''' For each detail row of the current invoice, a cost value is computed from quantity, KLP and
    ''' KODE and stored on that row by ID. Then sp_HitungStock is called for the store in sToko with
    ''' the same KLP and KODE. An exception stops the loop after a message box. Rows already handled
    ''' keep their updates.
    ''' </summary>
    Private Sub SetQtyBarang()
        Try
            Dim dsBarang As DataSet = New DataSet

            sSQL = "SELECT * FROM TPOSB WHERE INV='" & SqlStr(frmPOS.LabelControl6.Text) & "'"
            dsBarang = GetDataSet("TPOSB", sSQL)

            If dsBarang.Tables("TPOSB").Rows.Count > 0 Then
                For i As Integer = 0 To dsBarang.Tables("TPOSB").Rows.Count - 1
                    Dim dHPP As Double = ProsesHPP_T2(CDbl(dsBarang.Tables("TPOSB").Rows(i)("QTY")), dsBarang.Tables("TPOSB").Rows(i)("KLP").ToString, dsBarang.Tables("TPOSB").Rows(i)("KODE").ToString)

                    ' HPP_T2
                    sSQL = "UPDATE TPOSB SET HPP_T2=" & dHPP & " WHERE ID='" & SqlStr(dsBarang.Tables("TPOSB").Rows(i)("ID").ToString) & "' "
                    ExecuteSQL(sSQL)

                    ' UPDATE SISA AKHIR
                    ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(dsBarang.Tables("TPOSB").Rows(i)("KLP").ToString) & "','" & SqlStr(dsBarang.Tables("TPOSB").Rows(i)("KODE").ToString) & "')")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a quoted SQL literal; for
    ''' example O'Ne\x becomes O''Ne\\x.
    ''' </summary>
    Private Function SqlStr(ByVal s As String) As String
        Return Replace(Replace(s, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Only detail rows with TRACKING='1' are visited. Each one updates the STATUS_SN row with the
    ''' same SN, setting MK to K and recording the invoice, sale date, the warehouse configured as
    ''' GD9 with its name, and the line price.
    ''' </summary>
    Private Sub SimpanImei()
        Try
            Dim dsBarang As DataSet = New DataSet
            sSQL = "SELECT * FROM TPOSB WHERE INV='" & SqlStr(frmPOS.LabelControl6.Text) & "' AND TRACKING='1'"
            dsBarang = GetDataSet("TPOSB", sSQL)
            If dsBarang.Tables("TPOSB").Rows.Count > 0 Then
                For i As Integer = 0 To dsBarang.Tables("TPOSB").Rows.Count - 1
                    Dim sImei As String = dsBarang.Tables("TPOSB").Rows(i)("SN").ToString
                    ' GetINPOS is looked up per serial before the update, and its result is
                    ' written into INPOS.
                    Dim sInPos As String = GetINPOS(sImei)
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlStr(sInPos) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & SqlStr(frmPOS.LabelControl6.Text) & "',REF='',"
                    ' The sale date is read in the dd/MM/yyyy form that frmPOS shows it in, then
                    ' written in a fixed yyyy/MM/dd HH:mm:ss form.
                    sSQL = sSQL & "TGL='" & Date.ParseExact(frmPOS.LabelControl5.Text, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture).ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='',NRELASI='Point Of Sales',GD='" & SqlStr(GetFieldValue("MSYSTEM", , "GD9").ToString) & "',NGD='" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(GetFieldValue("MSYSTEM", , "GD9").ToString) & "'", "NAMA").ToString) & "',"
                    ' The WHERE clause matches by serial alone, so every STATUS_SN row carrying
                    ' that SN is overwritten.
                    sSQL = sSQL & "GD2='',NGD2='',HARGA=" & CDbl(dsBarang.Tables("TPOSB").Rows(i)("HARGA")) & ",KET='' WHERE SN='" & SqlStr(sImei) & "'"
                    ExecuteSQL(sSQL)
                Next
            End If
        Catch ex As Exception
            ' A date in the wrong format or any query error ends the loop here, leaving earlier
            ' serials updated and later ones untouched.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the print-choice panel and puts focus on the button that pays and prints directly.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        PanelCetak.Visible = True
        SimpleButton4.Focus()
    End Sub

    ''' <summary>
    ''' Enter walks the fields in order: discount, tax, cash, card.
    ''' </summary>
    Private Sub txtBayarTunai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBayarTunai.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBayarKartu.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After the card amount, a positive value moves on to bank name and card number; zero skips
    ''' them and goes straight to the print panel.
    ''' </summary>
    Private Sub txtBayarKartu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBayarKartu.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtBayarKartu.Value > 0 Then
                txtNamaBank.Focus()
            Else
                PanelCetak.Visible = True
                SimpleButton4.Focus()
            End If
        End If
    End Sub

    Private Sub txtDiskonFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDiskonFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPPnFaktur.Focus()
        End If
    End Sub

    Private Sub txtPPnFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPPnFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBayarTunai.Focus()
        End If
    End Sub

    Private Sub txtNamaBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNamaBank.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNoKartu.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The card number is the last field before the print panel.
    ''' </summary>
    Private Sub txtNoKartu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoKartu.KeyDown
        If e.KeyCode = Keys.Enter Then
            PanelCetak.Visible = True
            SimpleButton4.Focus()
        End If
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        ' Pays, prints the receipt directly, and uses the default of producing a receipt.
        Bayar(True)
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        ' Same path as SimpleButton3: the sale is recorded without printing a receipt.
        Bayar(, False, True)
    End Sub

    Private Sub SimpleButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton9.Click
        PanelCetak.Visible = True
        SimpleButton4.Focus()
    End Sub
End Class
