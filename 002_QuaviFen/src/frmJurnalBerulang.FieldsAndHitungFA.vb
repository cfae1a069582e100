' Drives data entry for a recurring fixed-asset journal form and builds its month-by-month
' schedule in TFIXEDULANGB. Pressing Enter moves focus through the fields in order: asset code,
' description, debit account, optional debit sub-account, credit account, optional credit
' sub-account, date, acquisition value, months, start date, then monthly value. Enter on that last
' field saves and regenerates the schedule. Lookup prompts return the chosen row through the
' shared sValues array, which handlers read only after ShowPrompt returns True. Every SQL string
' is built by concatenation, so text values go through SqlText first.
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports BELREVEX
Partial Public Class frmJurnalBerulang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter checks the debit account and F1 always opens the account picker. VB's Or evaluates
    ''' both sides, so bValidFieldValue still runs when the box is empty. An empty or unknown code
    ''' opens the picker; a valid code decides where focus goes next.
    ''' </summary>
    Private Sub txtACCBiaya_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACC_DB.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtACC_DB.Text = "" Or Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'") Then
                ' The CASE on I_LEVEL indents KET by three spaces per level below 1, so levels 1
                ' to 6 show as a tree. Levels outside 1 to 6 give a NULL description.
                If ShowPrompt _
                ("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                                       "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                                       "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                                       "END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                                       "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                                       "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                                       "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                                       "FROM MPERKIRAAN ", "MPERKIRAAN", _
                                                       {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                                                       True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, _
                                                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    ' The picked code, taken from sValues(1) to match KODE as the second selected
                    ' column, is written only if CekAccountJurnal accepts it; otherwise the box
                    ' keeps its old text.
                    If CekAccountJurnal(sValues(1)) Then
                        txtACC_DB.Text = sValues(1)
                    End If
                End If
            Else
                ' SUB_PERKIRAAN '0' is the value the prompt shows as 'Ya'. For such accounts the
                ' debit sub-account box is unlocked and focused; otherwise focus skips straight to
                ' the credit account.
                If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'", "SUB_PERKIRAAN", "").ToString() = "0" Then
                    txtBagianDB.Properties.ReadOnly = False
                    txtBagianDB.Focus()
                Else
                    txtACC_CR.Focus()
                End If

            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt _
                ("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                                        "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                                        "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                                        "END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                                        "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                                        "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                                        "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                                        "FROM MPERKIRAAN ", "MPERKIRAAN", _
                                                        {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                                                        True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, _
                                                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACC_DB.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the debit handler for the credit account, except that a valid account without
    ''' sub-accounts sends focus on to dtTgl.
    ''' </summary>
    Private Sub txtACCAkum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtACC_CR.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtACC_CR.Text = "" Or Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'") Then
                If ShowPrompt _
                ("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                                       "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                                       "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                                       "END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                                       "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                                       "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                                       "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                                       "FROM MPERKIRAAN ", "MPERKIRAAN", _
                                                       {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                                                       True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, _
                                                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACC_CR.Text = sValues(1)
                    End If
                End If
            Else
                If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'", "SUB_PERKIRAAN", "").ToString() = "0" Then
                    txtBagianCR.Properties.ReadOnly = False
                    txtBagianCR.Focus()
                Else
                    dtTgl.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt _
                ("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                                        "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                                        "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                                        "END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                                        "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                                        "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                                        "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                                        "FROM MPERKIRAAN ", "MPERKIRAAN", _
                                                        {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, _
                                                        True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, _
                                                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACC_CR.Text = sValues(1)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picks a debit sub-account from MSUBPERKIRAAN and takes sValues(1), the KODE column. No
    ''' CekAccountJurnal check applies here.
    ''' </summary>
    Private Sub txtBagianBiaya_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBagianDB.ButtonClick
        If ShowPrompt _
                ("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, _
                 {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtBagianDB.Text = sValues(1)
        End If
    End Sub

    Private Sub txtBagianAkum_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBagianCR.ButtonClick
        If ShowPrompt _
                ("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, _
                 {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtBagianCR.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Derives the monthly value as acquisition value divided by months, for example 12,000,000 /
    ''' 12 = 1,000,000. The zero test on months avoids dividing by zero, and a zero acquisition
    ''' value leaves any existing monthly value untouched.
    ''' </summary>
    Private Sub txtNilaiPerolehan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNilaiPerolehan.LostFocus
        If txtNilaiPerolehan.Value <> 0 And txtBulan.Value <> 0 Then
            txtNilaiBuku.Value = txtNilaiPerolehan.Value / txtBulan.Value
        End If

    End Sub

    ''' <summary>
    ''' Sets the end date to the start date plus months minus one, so a 12-month run that starts in
    ''' month 1 ends in month 12 on the same day. Any exception, such as an out-of-range result, is
    ''' swallowed and dtSampai is left unchanged.
    ''' </summary>
    Private Sub dtDari_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDari.EditValueChanged
        Try
            dtSampai.DateTime = dtDari.DateTime.AddMonths(txtBulan.Value - 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtNilaiBuku_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNilaiBuku.EditValueChanged

    End Sub

    ''' <summary>
    ''' The save runs first, and the schedule is rebuilt only when SimpanData reports success, so
    ''' schedule rows are never generated for an asset whose save failed.
    ''' </summary>
    Private Sub txtNilaiBuku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNilaiBuku.KeyDown
        If e.KeyCode = Keys.Enter Then
            If SimpanData() Then
                HitungFA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the schedule for txtKodeAktiva from scratch. It deletes the existing rows, inserts
    ''' one row per month, trims rows past the sale date, and then reloads the grid.
    ''' </summary>
    Private Sub HitungFA()
        Try
            ' Deleting first keeps repeated runs from duplicating periods for the same asset code.
            ExecuteSQL("DELETE FROM TFIXEDULANGB WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "'")

            Dim nAkum As Double = 0
            Dim nStandlineBulan As Decimal = txtBulan.Value

            ' Worked example with acquisition value 12,000,000, 12 months and a monthly value of
            ' 1,000,000. Month 1 stores AKUM 1,000,000 and NILAI_BUKU 11,000,000. Month 11 stores
            ' AKUM 11,000,000 and NILAI_BUKU 1,000,000. Month 12 stores AKUM 12,000,000 and
            ' NILAI_BUKU 0.
            For I As Decimal = 1 To nStandlineBulan
                Dim nNilai As Double = 0
                nAkum += txtNilaiBuku.Value
                ' The final month is forced to a book value of 0 instead of using the formula, so
                ' an uneven division such as 10,000,000 / 3 leaves no small remainder in the last
                ' period.
                If I = txtBulan.Value Then
                    nNilai = 0
                Else
                    nNilai = txtNilaiPerolehan.Value - (txtNilaiBuku.Value * I)

                End If
                sSQL = "INSERT INTO TFIXEDULANGB(KODE,PERIOD,BIAYA,AKUM,NILAI_BUKU,PERSEN) VALUES ("
                ' PERIOD is the start date plus I - 1 months, written as yyyy/MM/dd. Numbers use
                ' the invariant culture, so the decimal separator is '.' whatever the user's
                ' regional settings are.
                sSQL = sSQL & "'" & SqlText(txtKodeAktiva.Text) & "','" & dtDari.DateTime.AddMonths(I - 1).ToString("yyyy/MM/dd") & "','" & _
                    txtNilaiBuku.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & _
                    nAkum.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & _
                    nNilai.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','"
                ' PERSEN is the remaining book value as a percentage of acquisition value; month 1
                ' of the example above gives 11,000,000 / 12,000,000 * 100 = 91.67 (rounded). It
                ' is 0 whenever the book value is 0.
                sSQL = sSQL & Convert.ToString(IIf(nNilai = 0, 0, nNilai / txtNilaiPerolehan.Value * 100), System.Globalization.CultureInfo.InvariantCulture) & "')"
                ExecuteSQL(sSQL)
            Next

            ' When the sale date falls after the start date, rows dated more than one month past
            ' the sale date are removed. With a start on day 1 and a sale on day 10 of month 5,
            ' rows for months 1 to 6 remain. Otherwise nothing is trimmed.
            If dtTglJual.DateTime > dtDari.DateTime Then
                sSQL = "DELETE FROM TFIXEDULANGB WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "' AND DATE(PERIOD)>'"
                sSQL = sSQL & dtTglJual.DateTime.AddMonths(1).ToString("yyyy/MM/dd") & "' "
                ExecuteSQL(sSQL)
            End If

            ' Rows already inserted stay in place even if a later statement throws, because errors
            ' only reach the message box below.
            RefreshGrid(txtKodeAktiva.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the schedule from the current field values without calling SimpanData first.
    ''' </summary>
    Private Sub cmdHitung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHitung.Click
        HitungFA()
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a 1-based number and a trailing dot, so list row 0 shows "1.".
    ''' A negative ListSourceRowIndex, which marks a non-data row, shows the total row count
    ''' instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enabled guard means programmatic checks made while the box is disabled leave the sale
    ''' date alone. Checking it enables the date and defaults it to the start date; unchecking it
    ''' disables and clears the date.
    ''' </summary>
    Private Sub chkTglJual_CheckedChanged(sender As Object, e As EventArgs) Handles chkTglJual.CheckedChanged
        If Not chkTglJual.Enabled Then Exit Sub
        If chkTglJual.Checked Then
            dtTglJual.Enabled = True
            dtTglJual.DateTime = dtDari.DateTime
        Else
            dtTglJual.Enabled = False
            dtTglJual.Text = ""
        End If
    End Sub

    Private Sub txtKodeAktiva_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeAktiva.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter on the asset code moves focus to the description, the first step of the entry chain.
    ''' </summary>
    Private Sub txtKodeAktiva_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeAktiva.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        End If
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter on the description moves focus to the debit account, whose Enter handler does the
    ''' validation.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtACC_DB.Focus()
        End If
    End Sub

    Private Sub txtBagianDB_EditValueChanged(sender As Object, e As EventArgs) Handles txtBagianDB.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves on to the credit account without validating the sub-account; F1 opens the same
    ''' sub-account picker as the button.
    ''' </summary>
    Private Sub txtBagianDB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBagianDB.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtACC_CR.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt _
                ("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, _
                 {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtBagianDB.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtBagianCR_EditValueChanged(sender As Object, e As EventArgs) Handles txtBagianCR.EditValueChanged

    End Sub

    ''' <summary>
    ''' Same as the debit sub-account handler, with Enter moving on to dtTgl.
    ''' </summary>
    Private Sub txtBagianCR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBagianCR.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt _
                ("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, _
                 {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtBagianCR.Text = sValues(1)
            End If
        End If

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter on the date moves focus to the acquisition value.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilaiPerolehan.Focus()
        End If
    End Sub

    Private Sub txtNilaiPerolehan_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiPerolehan.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves to months. The monthly value is recomputed by the LostFocus handler on the
    ''' acquisition value, not here.
    ''' </summary>
    Private Sub txtNilaiPerolehan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiPerolehan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBulan.Focus()
        End If
    End Sub

    Private Sub txtBulan_EditValueChanged(sender As Object, e As EventArgs) Handles txtBulan.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter on months moves focus to the start date; dtSampai is recomputed only when the start
    ''' date changes.
    ''' </summary>
    Private Sub txtBulan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBulan.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtDari.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the start date moves focus to the monthly value, where the next Enter saves and
    ''' calculates.
    ''' </summary>
    Private Sub dtDari_KeyDown(sender As Object, e As KeyEventArgs) Handles dtDari.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilaiBuku.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the debit account unlocks the sub-account box and shows its picker button when the
    ''' account has sub-accounts. This handler only unlocks and does not lock the box again.
    ''' </summary>
    Private Sub txtACC_DB_LostFocus(sender As Object, e As EventArgs) Handles txtACC_DB.LostFocus
        If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'", "SUB_PERKIRAAN", "").ToString() = "0" Then
            txtBagianDB.Properties.ReadOnly = False
            txtBagianDB.Properties.Buttons(0).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Same as the debit LostFocus handler, applied to the credit sub-account box.
    ''' </summary>
    Private Sub txtACC_CR_LostFocus(sender As Object, e As EventArgs) Handles txtACC_CR.LostFocus
        If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'", "SUB_PERKIRAAN", "").ToString() = "0" Then
            txtBagianCR.Properties.ReadOnly = False
            txtBagianCR.Properties.Buttons(0).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Branch 001 always appears under the company name. Branches 002 and 003 are added with UNION
    ''' ALL only when the MSYSTEM flags CABANG2 or CABANG3 are '1'. The selected branch code is read
    ''' from sValues(0), the CABANG column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbNewLine
        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString() = "1" Then
            sSQL = sSQL & "UNION ALL " & vbNewLine
            sSQL = sSQL & "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbNewLine
        End If
        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString() = "1" Then
            sSQL = sSQL & "UNION ALL " & vbNewLine
            sSQL = sSQL & "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbNewLine
        End If
        If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", {"Kode", "Nama Cabang"}, False, {"NCABANG"}, {100, 400}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a '...' SQL literal, turning
    ''' a\b's into a\\b''s. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
