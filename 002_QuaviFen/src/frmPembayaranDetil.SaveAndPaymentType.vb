' Partial form class for one supplier-payment detail line: it looks up invoice dates, checks the
' entered amounts against balances, giro, note-deduction and down-payment rules, and then writes
' the line to TPEMBAYARANB. SimpanData runs every check in order and stops at the first failure,
' focusing the offending field. Several checks and the insert read the parent frmPembayaran
' (voucher, date, reference) and shared state such as sUserName, bEdit and sSQL, so the parent
' form must be filled in first. Editor events keep the payment-type fields consistent and prefill
' the pay amount before SimpanData runs.
Imports BELREVEX


Partial Public Class frmPembayaranDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes text safe to embed between single quotes in the concatenated SQL used throughout:
    ''' Nothing becomes an empty string, each backslash is doubled, then each quote is doubled, so
    ''' A'B\C becomes A''B\\C.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills the invoice date and due date by searching four tables in a fixed order (TBELIA,
    ''' THUTANGDAGANGAWAL, TTerimaReturA, TTerimaRetur2A), and the first table containing the
    ''' invoice wins. If none match, both dates keep their previous values.
    ''' </summary>
    Private Sub txtFaktur_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur.EditValueChanged
        If txtFaktur.Text <> "" Then
            If bValidFieldValue("TBELIA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TBELIA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = GetFieldValue("TBELIA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "JTGL", "").ToString
            ElseIf bValidFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = GetFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "JTGL", "").ToString
            ElseIf bValidFieldValue("TTerimaReturA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TTerimaReturA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = GetFieldValue("TTerimaReturA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "JTGL", "").ToString
            ElseIf bValidFieldValue("TTerimaRetur2A", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                ' TTerimaRetur2A is read only for TGL, so its due date is set to the same day as
                ' the invoice date.
                dtTgl.DateTime = GetFieldValue("TTerimaRetur2A", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = dtTgl.DateTime
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving is delegated so all validation lives in SimpanData.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Validates in a fixed order and exits at the first failed rule, leaving the form open; only a
    ''' fully valid entry reaches the insert or update, the credit-limit refresh and the close.
    ''' </summary>
    Private Sub SimpanData()
        Dim sINPOS_TB As String
        If txtSupp.Text = "" Then
            MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtSupp.Focus()
            Exit Sub
        End If
        If txtFaktur.Text = "" Then
            MsgBox("Faktur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtFaktur.Focus()
            Exit Sub
        End If
        ' Discount, payment and cost together must be non-zero; any one of them alone is enough to
        ' pass.
        If txtDisc.Value + txtBayar.Value + txtBiaya.Value = 0 Then
            MsgBox("Jumlah pembayaran harus di isi.", MsgBoxStyle.Information, "Pesan")
            txtBayar.Focus()
            Exit Sub
        End If
        ' An empty payment type is accepted only when a down-payment invoice supplies the money
        ' instead.
        If txtTipeBayar.Text = "" Then
            If txtFakturUM.Text = "" Then
                MsgBox("Tipe Bayar tidak boleh kosong", MsgBoxStyle.Information)
                txtTipeBayar.Focus()
                Exit Sub
            End If
        Else
            ' A matching row in MLOGIN_TIPEBAYAR means the type is excluded for this user, the
            ' same rule the prompt in cboTipeBayar_ButtonClick applies with its LEFT JOIN ... IS
            ' NULL filter.
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & EscapeSql(sUserName) & "' AND KODE='" & EscapeSql(txtTipeBayar.Text) & "'") Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Exit Sub
            End If
        End If
        ' Only calendar dates are compared: the detail date may not fall after the header date on
        ' frmPembayaran.
        If dtTgl.DateTime.Date > frmPembayaran.dtTgl.DateTime.Date Then
            MsgBox("Tanggal Pembayaran harus lebih besar dari tanggal faktur...", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cost is left out of this limit. With a balance of 1,000,000, a discount of 50,000 and a
        ' payment of 960,000, the total is 1,010,000, so the line is rejected.
        If txtDisc.Value + txtBayar.Value > txtSaldo.Value Then
            MsgBox("Pembayaran tidak bisa lebih besar dari saldo hutang", MsgBoxStyle.Information)
            txtBayar.Focus()
            Exit Sub
        End If
        ' Type "3" (giro) requires a giro number that exists in TGIRO, and the payment must not
        ' exceed the remaining giro amount.
        If GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "3" Then ' Giro
            If txtNoGiro.Text = "" Then
                MsgBox("No Giro harus diisi", MsgBoxStyle.Information)
                txtNoGiro.Focus()
                Exit Sub
            Else
                If Not bValidFieldValue("TGIRO", "NO_GIRO='" & EscapeSql(txtNoGiro.Text) & "'") Then
                    MsgBox("No Giro tidak ditemukan", MsgBoxStyle.Information)
                    txtNoGiro.Focus()
                    Exit Sub
                End If
                If txtBayar.Value > txtNominalGiro.Value Then
                    MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Giro", MsgBoxStyle.Information)
                    txtBayar.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Type "5" (note deduction) works the same way against TPOTONGNOTA1A and its remaining
        ' balance.
        If GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "5" Then ' Potong Nota
            If txtFakturPotNota.Text = "" Then
                MsgBox("Faktur Potong Nota harus diisi", MsgBoxStyle.Information)
                txtFakturPotNota.Focus()
                Exit Sub
            Else
                If Not bValidFieldValue("TPOTONGNOTA1A", "NO_FAKTUR='" & EscapeSql(txtFakturPotNota.Text) & "'") Then
                    MsgBox("Faktur Potong Nota tidak ditemukan", MsgBoxStyle.Information)
                    txtFakturPotNota.Focus()
                    Exit Sub
                End If
                If txtBayar.Value > txtSaldoPotNota.Value Then
                    MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Saldo Potong Nota", MsgBoxStyle.Information)
                    txtBayar.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' A down-payment invoice must exist in TUMBELI, and the payment is capped by its remaining
        ' amount.
        If txtFakturUM.Text <> "" Then
            If Not bValidFieldValue("TUMBELI", "NO_FAKTUR='" & EscapeSql(txtFakturUM.Text) & "'") Then
                MsgBox("Faktur Uang Muka tidak ditemukan", MsgBoxStyle.Information)
                txtFakturUM.Focus()
                Exit Sub
            End If
            If txtBayar.Value > txtNominalUM.Value Then
                MsgBox("Nilai Bayar tidak boleh lebih besar dari Sisa Uang Muka", MsgBoxStyle.Information)
                txtBayar.Focus()
                Exit Sub
            End If
        End If
        ' Giro and down payment are mutually exclusive on one line.
        If txtNoGiro.Text <> "" And txtFakturUM.Text <> "" Then
            MsgBox("Hanya bisa salah satu dari Giro atau Uang Muka saja yang digunakan", MsgBoxStyle.Information)
            txtNoGiro.Focus()
            Exit Sub
        End If
        ' Cek Saldo Tipe Bayar 
        If txtTipeBayar.Text <> "" Then
            ' The cash/bank balance check runs only when MSYSTEM.LIMIT_TIPEBAYAR is "0". For type
            ' 1 or 2 with a balance of 500,000 and a payment of 600,000, the result is -100,000,
            ' so the line is rejected.
            If GetFieldValue("MSYSTEM", "", "LIMIT_TIPEBAYAR", "").ToString = "0" Then
                Select Case GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "TIPE", "").ToString
                    Case "1", "2" ' Kas dan Bank
                        If txtSaldoTipeBayar.Value - txtBayar.Value < 0 Then
                            MsgBox("Saldo " & txtNamaTipeBayar.Text & " tidak mencukupi." & vbCrLf & "Saldo Tersisa = " & txtSaldoTipeBayar.Value.ToString("#,##0"), MsgBoxStyle.Information, "Pesan")
                            txtTipeBayar.Focus()
                            Exit Sub
                        End If
                End Select
            End If
        End If
        '===========================================================================
        sINPOS_TB = "" ' cek jika ada Inpos tipe bayar
        If txtTipeBayar.Text <> "" Then
            sINPOS_TB = GetInposTB(txtTipeBayar.Text, dtTgl.DateTime)
        End If
        ' When a down payment is used, its own TIPE_BAYAR overrides the value derived from
        ' txtTipeBayar, because this assignment runs second.
        If txtFakturUM.Text <> "" Then
            sINPOS_TB = GetInposTB(GetFieldValue("TUMBELI", "NO_FAKTUR='" & EscapeSql(txtFakturUM.Text) & "'", "TIPE_BAYAR", "").ToString, dtTgl.DateTime)
        End If

        ' Editing only rewrites the remark, keyed by voucher and invoice; amounts, type and dates
        ' of an existing line stay as first inserted.
        If bEdit = True Then
            sSQL = "UPDATE TPEMBAYARANB SET " & _
               "KET='" & EscapeSql(txtKet.Text) & "'" & _
               " WHERE VOUCHER='" & EscapeSql(frmPembayaran.txtVoucher.Text) & "' AND NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
        Else
            sSQL = "INSERT INTO TPEMBAYARANB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,NO_GIRO,UANG_MUKA,SALDO_HUTANG," & _
                "DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5,FAKTUR_POT_NOTA,SALDO_POT_NOTA,TGL_A,REF_A,TGL_INPUT,INPOS_TB) VALUES ("
            ' TGL keeps the detail date with its time. TGL_A and TGL_INPUT further on both store
            ' only the header date.
            sSQL = sSQL & "'" & EscapeSql(frmPembayaran.txtVoucher.Text) & "','" & EscapeSql(txtSupp.Text) & "','" & EscapeSql(txtNamaSupp.Text) & "','" & EscapeSql(txtFaktur.Text) & "','" & Format(dtTgl.DateTime, "yyyy/MM/dd HH:mm:ss") & "',"
            sSQL = sSQL & "'" & EscapeSql(txtTipeBayar.Text) & "','" & EscapeSql(txtNoGiro.Text) & "','" & EscapeSql(txtFakturUM.Text) & "'," & txtSaldo.Value & "," & txtDisc.Value & "," & txtBayar.Value & "," & txtBiaya.Value & ",'" & EscapeSql(txtKet.Text) & "'," & _
                txtPotHarga.Value & "," & txtPotRetur.Value & "," & txtPotRefund.Value & "," & txtPotBB.Value & "," & txtPotOngKirim.Value & ",'" & EscapeSql(txtFakturPotNota.Text) & "'," & txtSaldoPotNota.Value & ",'" & frmPembayaran.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & EscapeSql(frmPembayaran.txtRef.Text) & "','" & frmPembayaran.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & EscapeSql(sINPOS_TB) & "')"
            ExecuteSQL(sSQL)
        End If

        ' Cek credit limit supplier
        UpdateBatasKreditSupplier(txtSupp.Text)

        ' Unlocks controls before closing; this runs after either the update or the insert.
        ControlLocked(False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving or validating.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtBayar.EditValueChanged
    End Sub

    ''' <summary>
    ''' Prefills the payment on focus: with no giro and no down payment it uses balance minus
    ''' discount (1,000,000 - 50,000 = 950,000). Otherwise it uses the remaining giro amount, and
    ''' giro is chosen first when both are filled.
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
        ' The type lookup is blocked while the payment field is read-only.
        If txtBayar.Properties.ReadOnly Then Exit Sub
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The query lists NAMA before KODE, so sValues(1) holds the code.
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Changing the type always clears both the giro number and the note-deduction invoice. Only
    ''' the field matching type 3 or 5 is left editable with its lookup button visible.
    ''' </summary>
    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "NAMA", "").ToString
        If GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "3" Then ' Giro
            txtFakturPotNota.Properties.ReadOnly = True
            txtFakturPotNota.Properties.Buttons(0).Visible = False
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = False
            txtNoGiro.Properties.Buttons(0).Visible = True
            txtNoGiro.Text = ""
        ElseIf GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "TIPE", "").ToString = "5" Then ' Potong Nota
            txtFakturPotNota.Properties.ReadOnly = False
            txtFakturPotNota.Properties.Buttons(0).Visible = True
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = True
            txtNoGiro.Properties.Buttons(0).Visible = False
            txtNoGiro.Text = ""
        Else
            txtFakturPotNota.Properties.ReadOnly = True
            txtFakturPotNota.Properties.Buttons(0).Visible = False
            txtFakturPotNota.Text = ""
            txtNoGiro.Properties.ReadOnly = True
            txtNoGiro.Properties.Buttons(0).Visible = False
            txtNoGiro.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty or unknown supplier code opens the lookup, while a valid code moves focus
    ''' to the invoice. F1 always opens the lookup.
    ''' </summary>
    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If txtSupp.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                txtFaktur.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        End If
    End Sub


    Private Sub txtFaktur_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtFaktur.InvalidValue

    End Sub

End Class
