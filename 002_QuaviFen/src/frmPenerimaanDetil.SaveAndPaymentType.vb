' Records one customer payment line against a sales invoice for the receipt voucher shown on
' frmPenerimaan. SimpanData runs its checks in a fixed order and stops at the first failure,
' showing a message and moving focus to the field at fault. If every check passes, it inserts a
' TPENERIMAANB row, or, when bEdit is set, rewrites only that row's KET column. The payment-type
' editor controls which of the giro and offset-invoice lookups is enabled, and the type's TIPE
' value later decides which extra checks SimpanData runs. The voucher number, header date and
' reference are read straight from the frmPenerimaan default instance.
Imports BELREVEX.CELLULAR
Imports System.Data.Odbc
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.IO.Ports
Imports System.Drawing.Printing
Partial Public Class frmPenerimaanDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes text safe to embed between single quotes in the SQL built here. It doubles each quote
    ''' and escapes each backslash, and turns Nothing into an empty string; for example O'Ne\x
    ''' becomes O''Ne\\x.
    ''' </summary>
    Private Shared Function SqlStr(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The checks also run in edit mode, even though an edit saves nothing but the remark.
    ''' </summary>
    Private Sub SimpanData()
        If txtPelanggan.Text = "" Then
            MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtPelanggan.Focus()
            Exit Sub
        End If
        If txtFaktur.Text = "" Then
            MsgBox("Faktur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtFaktur.Focus()
            Exit Sub
        End If
        ' Only one of the three amounts has to be non-zero, so a line made of just a discount or
        ' just a fee passes this check.
        If txtDisc.Value + txtBayar.Value + txtBiaya.Value = 0 Then
            MsgBox("Jumlah pembayaran harus di isi.", MsgBoxStyle.Information, "Pesan")
            txtBayar.Focus()
            Exit Sub
        End If
        ' An empty payment type is allowed only when an advance-payment invoice is given. In that
        ' case the type used for INPOS_TB comes from the advance record further down.
        If txtTipeBayar.Text = "" Then
            If txtFakturUM.Text = "" Then
                MsgBox("Tipe Bayar tidak boleh kosong", MsgBoxStyle.Information)
                txtTipeBayar.Focus()
                Exit Sub
            End If
        Else
            ' A matching MLOGIN_TIPEBAYAR row for the user stops the save. This is the same rule
            ' the type prompt applies with its LEFT JOIN and B.KODE IS NULL filter, which lists
            ' only codes with no such row.
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlStr(sUserName) & "' AND KODE='" & SqlStr(txtTipeBayar.Text) & "'") = True Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Exit Sub
            End If
        End If
        ' The fee is left out of the comparison with the balance. With saldo 1000, disc 100 and
        ' bayar 950, the sum is 1050, so the save is rejected.
        If txtDisc.Value + txtBayar.Value > txtSaldo.Value Then
            MsgBox("Pembayaran tidak bisa lebih besar dari saldo piutang", MsgBoxStyle.Information)
            txtBayar.Focus()
            Exit Sub
        End If
        ' Rejects a detail date later than the voucher date set on frmPenerimaan.
        If dtTgl.DateTime.Date > frmPenerimaan.dtTgl.DateTime.Date Then
            MsgBox("Tanggal Penerimaan harus lebih besar dari tanggal faktur...", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' For a TIPE of 3, a giro number is required, it must exist in TGIRO, and the payment may
        ' not exceed txtNominalGiro.
        If GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "3" Then
            If txtNoGiro.Text = "" Then
                MsgBox("No Giro harus diisi", MsgBoxStyle.Information)
                txtNoGiro.Focus()
                Exit Sub
            Else
                If bValidFieldValue("TGIRO", "NO_GIRO='" & SqlStr(txtNoGiro.Text) & "'") = False Then
                    MsgBox("No Giro tidak ditemukan", MsgBoxStyle.Information)
                    txtNoGiro.Focus()
                    Exit Sub
                Else
                    If txtBayar.Value > txtNominalGiro.Value Then
                        MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Giro", MsgBoxStyle.Information)
                        txtBayar.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' For a TIPE of 5, the offset invoice must exist in TPOTONGNOTA2A, and the payment is
        ' capped by txtSaldoPotNota.
        If GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "5" Then
            If txtFakturPotNota.Text = "" Then
                MsgBox("Faktur Potong Nota harus diisi", MsgBoxStyle.Information)
                txtFakturPotNota.Focus()
                Exit Sub
            Else
                If bValidFieldValue("TPOTONGNOTA2A", "NO_FAKTUR='" & SqlStr(txtFakturPotNota.Text) & "'") = False Then
                    MsgBox("Faktur Potong Nota tidak ditemukan", MsgBoxStyle.Information)
                    txtFakturPotNota.Focus()
                    Exit Sub
                Else
                    If txtBayar.Value > txtSaldoPotNota.Value Then
                        MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Saldo Potong Nota", MsgBoxStyle.Information)
                        txtBayar.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Any advance-payment invoice must exist in TUMJUAL, and the payment is capped by
        ' txtNominalUM.
        If txtFakturUM.Text <> "" Then
            If bValidFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlStr(txtFakturUM.Text) & "'") = False Then
                MsgBox("Faktur Uang Muka tidak ditemukan", MsgBoxStyle.Information)
                txtFakturUM.Focus()
                Exit Sub
            Else
                If txtBayar.Value > txtNominalUM.Value Then
                    MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Uang Muka", MsgBoxStyle.Information)
                    txtBayar.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The giro and the advance payment are mutually exclusive. This check runs only after both
        ' have been checked on their own.
        If txtNoGiro.Text <> "" And txtFakturUM.Text <> "" Then
            MsgBox("Hanya bisa salah satu dari Giro atau Uang Muka saja yang digunakan", MsgBoxStyle.Information)
            txtNoGiro.Focus()
            Exit Sub
        End If
        ' For a TIPE of 4, the sales invoice's REF must be exactly AMBIL POIN, and the payment may
        ' not exceed txtTotalPoin.
        If GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "4" Then
            Dim SO As Object = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "REF", "")
            Dim sREF As String = SO.ToString
            If Not sREF = "AMBIL POIN" Then
                MsgBox("Faktur Penjualan bukan untuk AMBIL POIN", MsgBoxStyle.Information)
                txtFaktur.Focus()
                Exit Sub
            End If
            If txtBayar.Value > txtTotalPoin.Value Then
                MsgBox("Nilai Bayar tidak boleh lebih besar dari Total Poin.", MsgBoxStyle.Information)
                txtBayar.Focus()
                Exit Sub
            End If
        End If
        ' When an advance invoice is given, INPOS_TB comes from that advance's own TIPE_BAYAR.
        ' This replaces any value worked out from the typed payment type.
        Dim inpos_tb As String = ""
        If txtTipeBayar.Text <> "" Then inpos_tb = GetInposTB(txtTipeBayar.Text, dtTgl.DateTime)
        If txtFakturUM.Text <> "" Then
            inpos_tb = GetInposTB(GetFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlStr(txtFakturUM.Text) & "'", "TIPE_BAYAR", "").ToString, dtTgl.DateTime)
        End If
        ' An edit changes only the remark of the row matched by voucher and invoice; the amounts
        ' and references stay as first inserted.
        If bEdit = True Then
            sSQL = "UPDATE TPENERIMAANB SET KET='" & SqlStr(txtKet.Text) & "' WHERE VOUCHER='" & SqlStr(frmPenerimaan.txtVoucher.Text) & "' AND NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
        Else
            sSQL = "INSERT INTO TPENERIMAANB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,NO_GIRO,UANG_MUKA,SALDO_PIUTANG,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,FAKTUR_POT_NOTA,SALDO_POT_NOTA,TGL_A,REF_A,TGL_INPUT,INPOS_TB) VALUES ("
            ' The voucher, TGL_A, REF_A and TGL_INPUT come from the header form, so TGL_A and
            ' TGL_INPUT both store the header date rather than the detail date.
            sSQL = sSQL + "'" & SqlStr(frmPenerimaan.txtVoucher.Text) & "','" & SqlStr(txtPelanggan.Text) & "','" & SqlStr(txtNamaPelanggan.Text) & "','" & SqlStr(txtFaktur.Text) & "','" & Format(dtTgl.DateTime, "yyyy/MM/dd HH:mm:ss") & "',"
            sSQL = sSQL + "'" & SqlStr(txtTipeBayar.Text) & "','" & SqlStr(txtNoGiro.Text) & "','" & SqlStr(txtFakturUM.Text) & "'," & txtSaldo.Value & "," & txtDisc.Value & "," & txtBayar.Value & "," & txtBiaya.Value & ",'" & SqlStr(txtKet.Text) & "'," & txtPotHarga.Value & "," & txtPotRetur.Value & "," & txtPotRefund.Value & "," & txtPotBB.Value & "," & txtPotOngKirim.Value & ",'" & SqlStr(txtFakturPotNota.Text) & "'," & txtSaldoPotNota.Value & ",'" & frmPenerimaan.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlStr(frmPenerimaan.txtRef.Text) & "','" & frmPenerimaan.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlStr(inpos_tb) & "')"
            ExecuteSQL(sSQL)
        End If
        ' These steps run only after a successful insert or update; any failed check above exits
        ' before reaching them.
        UpdateBatasKreditPelanggan(txtPelanggan.Text)
        Call ControlLocked(False)
        Me.Close()
    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtBayar.EditValueChanged

    End Sub

    ''' <summary>
    ''' Prefills the payment each time the field gets focus, overwriting whatever was typed before.
    ''' With no giro and no advance, saldo 500 and disc 50 give 450. When both a giro and an advance
    ''' are filled in, the giro amount wins because it is tested first.
    ''' </summary>
    Private Sub txtBayar_GotFocus(sender As Object, e As EventArgs) Handles txtBayar.GotFocus
        If txtNoGiro.Text = "" And txtFakturUM.Text = "" Then
            txtBayar.Value = txtSaldo.Value - txtDisc.Value
        ElseIf txtNoGiro.Text <> "" Then
            txtBayar.Value = txtNominalGiro.Value
        ElseIf txtFakturUM.Text <> "" Then
            txtBayar.Value = txtNominalUM.Value
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' A read-only editor ignores the button, so a locked line cannot change its type.
        If txtTipeBayar.Properties.ReadOnly = True Then Exit Sub
        Dim STR As String
        ' Offers only the types that have no MLOGIN_TIPEBAYAR row for the current user.
        STR = "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL"
        If ShowPrompt("Prompt Tipe Bayar", STR, "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 1 is KODE, the second column of the query.
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Each change reloads the name and TIPE. Every branch clears both the giro and offset-invoice
    ''' fields and zeroes txtTotalPoin; the branches differ only in which lookup, if any, is
    ''' unlocked.
    ''' </summary>
    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
        If GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "3" Then
            txtFakturPotNota.Properties.ReadOnly = True
            txtFakturPotNota.Properties.Buttons(0).Visible = False
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = False
            txtNoGiro.Properties.Buttons(0).Visible = True
            txtNoGiro.Text = ""
            txtTotalPoin.Value = 0
        ElseIf GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "5" Then
            txtFakturPotNota.Properties.ReadOnly = False
            txtFakturPotNota.Properties.Buttons(0).Visible = True
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = True
            txtNoGiro.Properties.Buttons(0).Visible = False
            txtNoGiro.Text = ""
            txtTotalPoin.Value = 0
        Else
            txtFakturPotNota.Properties.ReadOnly = True
            txtFakturPotNota.Properties.Buttons(0).Visible = False
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = True
            txtNoGiro.Properties.Buttons(0).Visible = False
            txtNoGiro.Text = ""
            txtTotalPoin.Value = 0
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        ' On Enter, an empty or unknown code opens the customer prompt, while a known code moves
        ' on to the invoice field. F1 always opens the prompt.
        If txtPelanggan.Properties.ReadOnly = True Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") = False Then
                Dim STR As String
                STR = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"
                If ShowPrompt("Prompt Pelanggan", STR, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    ' Index 1 is KODE. Focus stays on the customer field after a choice from the
                    ' prompt.
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                txtFaktur.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim STR As String
            STR = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN"
            If ShowPrompt("Prompt Pelanggan", STR, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

End Class
