' Handles data entry for a fixed-asset form and builds the asset's monthly depreciation schedule.
' Pressing Enter moves focus along a fixed chain of fields. Account fields are checked against
' MPERKIRAAN and open a lookup prompt when the code is empty or unknown. The acquisition value
' divided by the month count gives the monthly amount, and the start date sets the end date.
' HitungFA replaces the asset's TFIXEDULANGB rows with one row per month, removes rows after the
' sale date and refreshes the grid, while Enter on the monthly amount saves through SimpanData
' before calculating.
Imports BELREVEX.CELLULAR

Partial Public Class frmFixedAsset
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value keeps its text when placed inside a quoted
    ''' SQL literal, for example O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtACCBiaya_KeyDown(sender As Object, e As KeyEventArgs) Handles txtACCBiaya.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The prompt opens when the code is empty or has no KODE match in MPERKIRAAN. A valid
            ' code skips the prompt and moves focus on instead.
            If txtACCBiaya.Text = "" Or Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'") Then
                ' The CASE on I_LEVEL indents KET by three spaces for each level below 1, up to
                ' level 6, so the list shows the account tree. Level 3, for example, gets six
                ' leading spaces.
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                               "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                               "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                               "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                               "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                               "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                               "END AS KET,KODE,I_LEVEL," & _
                               "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                               "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                               "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                               "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                               "FROM MPERKIRAAN ", "MPERKIRAAN", _
                               New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                               New String() {"KODE"}, _
                               New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                               New Boolean() {True, True, True, True, True, True, True}, _
                               ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    ' sValues(1) is the picked row's second column, KODE in this query. The pick
                    ' is written only when CekAccountJurnal returns True. Focus stays here, so a
                    ' second Enter checks the new code.
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCBiaya.Text = sValues(1)
                    End If
                End If

            Else
                ' SUB_PERKIRAAN '0' is the value the prompt shows as 'Ya'. Such accounts unlock
                ' the sub-account field and send focus to it. Any other account skips ahead to the
                ' accumulation account.
                If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCBiaya.Text) & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                    txtBagianBiaya.Properties.ReadOnly = False
                    txtBagianBiaya.Focus()
                Else
                    txtACCAkum.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the same account prompt, even when the current code is valid.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCBiaya.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtACCAkum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtACCAkum.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same flow as the expense account, applied to the accumulation account.
            If txtACCAkum.Text = "" Or Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'") Then
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                               "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                               "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                               "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                               "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                               "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                               "END AS KET,KODE,I_LEVEL," & _
                               "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                               "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                               "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                               "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                               "FROM MPERKIRAAN ", "MPERKIRAAN", _
                               New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                               New String() {"KODE"}, _
                               New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                               New Boolean() {True, True, True, True, True, True, True}, _
                               ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtACCAkum.Text = sValues(1)
                    End If
                End If

            Else
                ' A sub-account account unlocks txtBagianAkum. Any other account jumps to the date
                ' field.
                If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACCAkum.Text) & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                    txtBagianAkum.Properties.ReadOnly = False
                    txtBagianAkum.Focus()
                Else
                    dtTgl.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                          "END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", "MPERKIRAAN", _
                          New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                          New String() {"KODE"}, _
                          New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                          New Boolean() {True, True, True, True, True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then
                    txtACCAkum.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtBagianBiaya_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBagianBiaya.ButtonClick
        ' The lookup lists MSUBPERKIRAAN names and codes, and sValues(1) holds the KODE column.
        ' The code is written without checking it, and the name is then filled in by the
        ' EditValueChanged handler.
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", _
                      New String() {"Nama", "Kode"}, False, New String() {},
                      New Integer() {150, 60},
                      New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtBagianBiaya.Text = sValues(1)
        End If
    End Sub


    Private Sub txtBagianAkum_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBagianAkum.ButtonClick
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", _
                      New String() {"Nama", "Kode"}, False, New String() {},
                      New Integer() {150, 60},
                      New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtBagianAkum.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Gives the monthly amount as acquisition value divided by months, for example 12000 / 12 =
    ''' 1000. It is skipped when either value is zero so no division by zero happens. It runs only
    ''' when this field loses focus, so changing txtBulan alone does not recompute it.
    ''' </summary>
    Private Sub txtNilaiPerolehan_LostFocus(sender As Object, e As EventArgs) Handles txtNilaiPerolehan.LostFocus
        If txtNilaiPerolehan.Value <> 0 And txtBulan.Value <> 0 Then
            txtNilaiBuku.Value = txtNilaiPerolehan.Value / txtBulan.Value
        End If
    End Sub

    ''' <summary>
    ''' Sets the end date to the month of the last schedule row. With 12 months, the end date is 11
    ''' months after the start. Any exception from AddMonths is swallowed and the end date is left
    ''' unchanged.
    ''' </summary>
    Private Sub dtDari_EditValueChanged(sender As Object, e As EventArgs) Handles dtDari.EditValueChanged
        Try
            dtSampai.DateTime = dtDari.DateTime.AddMonths(txtBulan.Value - 1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtNilaiBuku_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiBuku.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter saves the asset first, and the schedule is rebuilt only when SimpanData reports
    ''' success.
    ''' </summary>
    Private Sub txtNilaiBuku_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiBuku.KeyDown
        If e.KeyCode = Keys.Enter Then
            If SimpanData() Then
                HitungFA()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the schedule in TFIXEDULANGB for the code in txtKodeAktiva. It uses txtBulan,
    ''' txtNilaiBuku, txtNilaiPerolehan, dtDari and dtTglJual, all read from the form.
    ''' </summary>
    Private Sub HitungFA()
        Dim iPeriod As Decimal
        Dim dAkum As Double
        Dim dNilBuku As Double
        Try
            ' Old rows are deleted first so that each run replaces the schedule instead of adding
            ' duplicate periods.
            ExecuteSQL("DELETE FROM TFIXEDULANGB WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "'")
            dAkum = 0
            ' There is one row per month. A month count of zero or less means the loop never runs,
            ' which leaves the asset with no rows.
            For iPeriod = 1 To txtBulan.Value
                dNilBuku = 0
                ' AKUM adds up the monthly amount. With 12000 over 12 months, period 1 gives AKUM
                ' 1000 and period 12 gives AKUM 12000.
                dAkum += txtNilaiBuku.Value
                ' The last period is forced to a book value of 0, so rounding in the monthly
                ' amount cannot leave a remainder there.
                If iPeriod = txtBulan.Value Then
                    dNilBuku = 0
                Else
                    ' Book value after iPeriod months. With 12000 and 1000 per month, period 1
                    ' gives 12000 − 1000 = 11000.
                    dNilBuku = txtNilaiPerolehan.Value - (txtNilaiBuku.Value * iPeriod)
                End If
                ' sSQL is a form-level string that other handlers also use to hold the query.
                sSQL = "INSERT INTO TFIXEDULANGB(KODE,PERIOD,BIAYA,AKUM,NILAI_BUKU,PERSEN) VALUES ("
                ' PERIOD is the start date plus iPeriod − 1 months, so row 1 falls on the start
                ' date. Numbers use the invariant culture so the SQL always has '.' as the decimal
                ' point.
                sSQL += "'" & SqlText(txtKodeAktiva.Text) & "','" & dtDari.DateTime.AddMonths(iPeriod - 1).ToString("yyyy/MM/dd") & "'," _
                    & "'" & txtNilaiBuku.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & dAkum.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," _
                    & "'" & dNilBuku.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" _
                    & Convert.ToString(IIf(dNilBuku = 0, 0, dNilBuku / txtNilaiPerolehan.Value * 100), System.Globalization.CultureInfo.InvariantCulture) & "')"
                ExecuteSQL(sSQL)
            Next
            ' Runs only when the sale date is after the start date. The cutoff is one month past
            ' the sale date. With a start on day 1, 12 months and a sale on day 10 of month 5, the
            ' cutoff is day 10 of month 6, so months 1–6 are kept and 7–12 are deleted.
            If dtTglJual.DateTime > dtDari.DateTime Then
                sSQL = "DELETE FROM TFIXEDULANGB WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "' AND DATE(PERIOD)>'" & dtTglJual.DateTime.AddMonths(1).ToString("yyyy/MM/dd") & "' "
                ExecuteSQL(sSQL)
            End If
            ' The grid is reloaded only when every statement ran. On an exception the message is
            ' shown and the grid is left as it was.
            RefreshGrid(Me.txtKodeAktiva.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recalculates without saving the asset first.
    ''' </summary>
    Private Sub cmdHitung_Click(sender As Object, e As EventArgs) Handles cmdHitung.Click
        HitungFA()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim columnView As DevExpress.XtraGrid.Columns.GridColumn
        columnView = e.Column
        Select Case columnView.Name
            Case "ROW_NO"
                ' A data row shows its source position starting from one, so index 0 displays
                ' "1.". A negative index shows the view's row count instead.
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString() & "."
                End If

        End Select
    End Sub

    Private Sub chkTglJual_CheckedChanged(sender As Object, e As EventArgs) Handles chkTglJual.CheckedChanged
        ' Does nothing while the checkbox is disabled, so changing its state from code in that
        ' state leaves the sale date untouched.
        If Not chkTglJual.Enabled Then Exit Sub
        If chkTglJual.Checked Then
            dtTglJual.Enabled = True
            ' A newly enabled sale date starts at the depreciation start date. That date is not
            ' later than the start, so no rows are trimmed until it is moved forward.
            dtTglJual.DateTime = dtDari.DateTime
        Else
            dtTglJual.Enabled = False
            dtTglJual.Text = ""
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Codes 001–003 map to the company name and the second and third branch name columns of
        ' MSYSTEM. Any other code clears the name.
        Select Case txtToko.Text
            Case "001"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            Case "002"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NCABANG2", "").ToString
            Case "003"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NCABANG3", "").ToString
            Case Else
                txtNamaToko.Text = ""
        End Select
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Branch 001 is always listed. Branches 002 and 003 are joined with UNION ALL only when
        ' their MSYSTEM flag CABANG2 or CABANG3 equals "1".
        sSQL = "SELECT '001' AS CABANG,NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf
        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '002' AS CABANG,NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT '003' AS CABANG,NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If
        If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", _
                  New String() {"Kode", "Nama Cabang"}, False, New String() {"NCABANG"}, _
                  New Integer() {100, 400}, _
                  New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(0) is the CABANG code. Setting it fires txtToko_EditValueChanged, which
            ' fills in the branch name.
            txtToko.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeAktiva_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeAktiva.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus down a fixed chain: code, description, expense account, accumulation
    ''' account, date, acquisition value, months, start date, monthly amount.
    ''' </summary>
    Private Sub txtKodeAktiva_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeAktiva.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        End If
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtACCBiaya.Focus()
        End If
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilaiPerolehan.Focus()
        End If
    End Sub

    Private Sub txtNilaiPerolehan_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiPerolehan.EditValueChanged

    End Sub

    Private Sub txtNilaiPerolehan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiPerolehan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtBulan.Focus()
        End If
    End Sub

    Private Sub txtBulan_EditValueChanged(sender As Object, e As EventArgs) Handles txtBulan.EditValueChanged

    End Sub

    Private Sub txtBulan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBulan.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtDari.Focus()
        End If
    End Sub

    Private Sub dtDari_KeyDown(sender As Object, e As KeyEventArgs) Handles dtDari.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilaiBuku.Focus()
        End If
    End Sub

    Private Sub txtBagianBiaya_EditValueChanged(sender As Object, e As EventArgs) Handles txtBagianBiaya.EditValueChanged
        ' Shows the MSUBPERKIRAAN name for the typed code in TextEdit2. An unknown code shows the
        ' empty default.
        TextEdit2.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtBagianBiaya.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtBagianBiaya_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBagianBiaya.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtACCAkum.Focus()
        End If
    End Sub

    Private Sub txtBagianAkum_EditValueChanged(sender As Object, e As EventArgs) Handles txtBagianAkum.EditValueChanged
        ' Same lookup for the accumulation sub-account, shown in TextEdit1.
        TextEdit1.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtBagianAkum.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtBagianAkum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBagianAkum.KeyDown
        ' Enter moves from the accumulation sub-account to the date field, the same stop reached
        ' when the account has no sub-accounts.
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        End If
    End Sub

    Private Sub txtACCBiaya_LostFocus(sender As Object, e As EventArgs) Handles txtACCBiaya.LostFocus

    End Sub

    Private Sub txtACCAkum_LostFocus(sender As Object, e As EventArgs) Handles txtACCAkum.LostFocus

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

    End Sub
End Class
