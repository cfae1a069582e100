' Wires the report's filter fields to lookup prompts and name lookups, and recounts refunds into
' the LTRLABARUGI rows. Item, branch and PN fields open a ShowPrompt list on F1, Enter or their
' button, then copy chosen columns from sValues into the boxes. Each code field's EditValueChanged
' handler fills its name label from the matching master table. Enter moves focus along a fixed
' chain: txtPN_d, txtPN_s, txtKlpBarang. From the item box, a valid entry moves on to txtToko or
' fires SimpleButton1. ProsesHitungUlangRefund runs on its own and changes stored HPP_SN, HARGA_SN
' and LABA_RUGI values.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil and a\b becomes a\\b. A Nothing value gives an
    ''' empty string, so callers can pass unset text without a check.
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both sides, so the MBARANG check runs even when the code is empty. The
            ' prompt opens when the code is blank or when no item matches both the current group
            ' and the code.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'") Then
                ' When a group is typed, the list is limited to that KLP; otherwise every item is
                ' listed. The sValues indexes below follow this SELECT's column order: 0 is NAMA,
                ' 2 is KLP and 3 is KODE.
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' A valid item code either hands focus to the branch box or starts the report
                ' straight away, depending on bAdaToko.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    SimpleButton1.PerformClick()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Column 1 of the branch query is KODE, so the box receives the code and the name
            ' label is filled by txtToko_EditValueChanged.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Unlike the item box, a non-empty branch code is not checked against MCABANG before
            ' the report button is clicked.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' Runs a database lookup on every edit, so the name label follows each keystroke. The
        ' displayed name is whatever GetFieldValue returns for the current text.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only column 0 (PN) is copied back; KLP and KODE are shown in the list but are not used.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the first PN box moves to the second PN box without validating what was
            ' typed.
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the second PN box continues the chain to the item group box.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each SN flagged TRACKING='1', subtracts purchase refunds from HPP_SN and sales refunds
    ''' from HARGA_SN, then recomputes LABA_RUGI. Each run subtracts the totals again from the
    ''' values already stored. The updates are not wrapped in a transaction, so SNs processed before
    ''' an exception keep their changes.
    ''' </summary>
    Private Sub ProsesHitungUlangRefund()
        Try

            ' The progress form is shown even when no SN qualifies; it is closed on both the
            ' normal and the error path.
            frmProgress.Show()

            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim dSN As New DataSet
            dSN = GetDataSet("SN", sSQL)

            If dSN.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' One step per SN, so the bar is full after the last SN.
                frmProgress.PB.Properties.Maximum = dSN.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1


                For i As Integer = 0 To dSN.Tables("SN").Rows.Count - 1
                    Dim Tgl1 As String = ""

                    ' Finds the latest purchase INPOS for this SN. Only refunds recorded after
                    ' that moment are counted below.
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dTgl As New DataSet
                    dTgl = GetDataSet("TGL", sSQL)
                    ' With no purchase row, Tgl1 stays empty and is still used as the lower bound
                    ' in the refund query.
                    If dTgl.Tables("TGL").Rows.Count > 0 Then
                        Tgl1 = dTgl.Tables("TGL").Rows(0)("INPOS").ToString
                    End If

                    Dim TotalRefund As Double = 0
                    Dim dBeli As New DataSet
                    ' An aggregate without GROUP BY returns one row, and IFNULL turns an empty sum
                    ' into 0. The loop therefore adds a single total. For example, HARGA_LAMA
                    ' 1,000,000 and HARGA 950,000 give a refund of 50,000.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' AND C.INPOS>'" & SqlStr(Tgl1) & "' "
                    dBeli = GetDataSet("BELI", sSQL)
                    For j As Integer = 0 To dBeli.Tables("BELI").Rows.Count - 1
                        TotalRefund += CDbl(dBeli.Tables("BELI").Rows(j)("TOTAL"))
                    Next


                    ' Invariant culture keeps the decimal point as '.' in the SQL text whatever
                    ' the machine locale. For example, HPP_SN 900,000 minus 50,000 leaves 850,000.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & TotalRefund.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    Dim Tgl1_1 As String = ""
                    ' Same pattern as the purchase side, using the sales tables to find the last
                    ' sale INPOS for the SN.
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dTgl_1 As New DataSet
                    dTgl_1 = GetDataSet("TGL", sSQL)
                    If dTgl_1.Tables("TGL").Rows.Count > 0 Then
                        Tgl1_1 = dTgl_1.Tables("TGL").Rows(0)("INPOS").ToString
                    End If

                    Dim TotalRefund_1 As Double = 0
                    Dim dBeli_1 As New DataSet
                    ' Sums sales refunds made after that sale date, using the same one-row
                    ' aggregate as the purchase side.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' AND C.INPOS>'" & SqlStr(Tgl1_1) & "' "
                    dBeli_1 = GetDataSet("JUAL", sSQL)
                    For j As Integer = 0 To dBeli_1.Tables("JUAL").Rows.Count - 1
                        TotalRefund_1 += CDbl(dBeli_1.Tables("JUAL").Rows(j)("TOTAL"))
                    Next

                    ' For example, HARGA_SN 1,200,000 minus a 20,000 sales refund leaves
                    ' 1,180,000.
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & TotalRefund_1.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    ' Must run after both subtractions so it reads the adjusted values. With the
                    ' figures above, 1,180,000 - 850,000 gives a LABA_RUGI of 330,000.
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & SqlStr(dSN.Tables("SN").Rows(i)("SN").ToString) & "' "
                    ExecuteSQL(sSQL)


                    frmProgress.PB.PerformStep()
                    ' Update repaints the bar immediately, because the loop keeps the UI thread
                    ' busy between steps.
                    frmProgress.PB.Update()
                Next

            End If

            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            ' Only the exception message is shown. The loop stops at the failing SN and no later
            ' SNs are processed.
            MsgBox(ex.Message)

        End Try
    End Sub
End Class
