' Edits the eight ledger account codes stored on customer rows in MPELANGGAN, either for one
' customer code or, with the code "#ALL", for every row. Each account box has a prompt handler
' that opens a lookup over MPERKIRAAN or MSUBPERKIRAAN and writes back the chosen code. Each box
' also has a change handler that shows the matching name beside it. The save button builds one
' UPDATE from all eight boxes through SqlText, asks the master form to refresh its customer list,
' then clears the fields and closes.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports System.Math

Public Class setingAkunPelanggan
    ''' <summary>
    ''' Prepares text for embedding between single quotes in SQL. Null becomes empty, each backslash
    ''' is doubled and each single quote is doubled, in that order, so a\b'c becomes a\\b''c. Every
    ''' value built into SQL in this form passes through here, both the UPDATE values and the name
    ''' lookup filters.
    ''' </summary>
    Private Shared Function SqlText(value As String) As String
        Return If(value, "").Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub setingAkunPelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Escape closes the form; closing goes through FormClosing, which empties the eight account
    ''' boxes.
    ''' </summary>
    Private Sub setingAkunPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes all eight boxes in one statement; an empty box is stored as an empty string rather
    ''' than leaving the column untouched. The column order in the SET list pairs txtAccount1
    ''' through txtAccount8 with AC_PIUTANG, SUB_PERKIRAAN, AC_UANGMUKA, AC_DISCOUNT, AC_SERVICE,
    ''' AC_PIUTANGAWAL, AC_ONGKOS and AC_LAIN2.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The literal "#ALL" in the code box selects the branch without a WHERE clause, so the
        ' same eight values are written to every customer row.
        If txtKode.Text = "#ALL" Then
            sSQL = $"UPDATE MPELANGGAN SET AC_PIUTANG='{SqlText(txtAccount1.Text)}',SUB_PERKIRAAN='{SqlText(txtAccount2.Text)}',AC_UANGMUKA='{SqlText(txtAccount3.Text)}',AC_DISCOUNT='{SqlText(txtAccount4.Text)}',AC_SERVICE='{SqlText(txtAccount5.Text)}',AC_PIUTANGAWAL='{SqlText(txtAccount6.Text)}',AC_ONGKOS='{SqlText(txtAccount7.Text)}',AC_LAIN2='{SqlText(txtAccount8.Text)}' "
            ExecuteSQL(sSQL)
        Else
            ' Any other code, including an empty one, updates only the rows whose KODE equals the
            ' escaped text.
            sSQL = $"UPDATE MPELANGGAN SET AC_PIUTANG='{SqlText(txtAccount1.Text)}',SUB_PERKIRAAN='{SqlText(txtAccount2.Text)}',AC_UANGMUKA='{SqlText(txtAccount3.Text)}',AC_DISCOUNT='{SqlText(txtAccount4.Text)}',AC_SERVICE='{SqlText(txtAccount5.Text)}',AC_PIUTANGAWAL='{SqlText(txtAccount6.Text)}',AC_ONGKOS='{SqlText(txtAccount7.Text)}',AC_LAIN2='{SqlText(txtAccount8.Text)}' WHERE KODE='{SqlText(txtKode.Text)}'"
            ExecuteSQL(sSQL)
        End If
        ' The refresh runs after the update so the master list reads the new values, and before
        ' the fields are cleared and the form closes.
        frmSettingAkunMaster.RefreshPelanggan()
        ' Code and name are cleared only here; FormClosing, which runs next through Me.Close,
        ' clears just the account boxes.
        txtKode.Text = ""
        txtNama.Text = ""
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""
        txtAccount6.Text = ""
        txtAccount7.Text = ""
        txtAccount8.Text = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the chart of accounts prompt for the first account box; boxes 3 to 8 use an identical
    ''' query and layout. The CASE on I_LEVEL indents KET by three spaces per level above 1, so
    ''' level 3 gets six leading spaces; a level outside 1 to 6 yields NULL. TIPE, KEUANGAN,
    ''' SALDO_NORMAL and SUB_PERKIRAAN codes of '0' are shown as the first label and any other value
    ''' as the second. The seven headers, widths and visibility flags line up with the seven
    ''' selected columns.
    ''' </summary>
    Private Sub txtAccount1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is taken as the chosen code, matching KODE as the second selected column.
            ' The box is filled only when CekAccountJurnal returns True; otherwise the previous
            ' code stays.
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount1.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Shows the account name for whatever code is in the box, whether typed, picked or set in
    ''' code. When no MPERKIRAAN row matches, the last argument "" is passed as the fallback value.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' The sub-account prompt lists only NAMA and KODE from MSUBPERKIRAAN and passes no key column.
    ''' </summary>
    Private Sub txtAccount2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Unlike the other account boxes, the chosen code is written without a
            ' CekAccountJurnal check.
            txtAccount2.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Looks the name up in MSUBPERKIRAAN by KODE and takes the NAMA column, not KET as the other
    ''' boxes do.
    ''' </summary>
    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        txtNamaAccount2.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtAccount2.Text) & "'", "NAMA", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount3.
    ''' </summary>
    Private Sub txtAccount3_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount3.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The same CekAccountJurnal rule decides whether txtAccount3 takes the chosen code.
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount3.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount3, as for the first box.
    ''' </summary>
    Private Sub txtAccount3_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount3.EditValueChanged
        txtNamaAccount3.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount3.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount4.
    ''' </summary>
    Private Sub txtAccount4_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount4.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount4.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount4, as for the first box.
    ''' </summary>
    Private Sub txtAccount4_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount4.EditValueChanged
        txtNamaAccount4.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount4.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount5.
    ''' </summary>
    Private Sub txtAccount5_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount5.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount5.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount5, as for the first box.
    ''' </summary>
    Private Sub txtAccount5_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount5.EditValueChanged
        txtNamaAccount5.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount5.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount6.
    ''' </summary>
    Private Sub txtAccount6_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount6.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount6.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount6, as for the first box.
    ''' </summary>
    Private Sub txtAccount6_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount6.EditValueChanged
        txtNamaAccount6.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount6.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount7.
    ''' </summary>
    Private Sub txtAccount7_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount7.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount7.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount7, as for the first box.
    ''' </summary>
    Private Sub txtAccount7_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount7.EditValueChanged
        txtNamaAccount7.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount7.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Same prompt as the first box, applied to txtAccount8.
    ''' </summary>
    Private Sub txtAccount8_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount8.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) = True Then txtAccount8.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Name lookup for txtAccount8, as for the first box.
    ''' </summary>
    Private Sub txtAccount8_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount8.EditValueChanged
        txtNamaAccount8.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount8.Text) & "'", "KET", "")
    End Sub
    ''' <summary>
    ''' Fills the boxes with a fixed set of codes and blanks boxes 2 and 8. These assignments do not
    ''' pass through CekAccountJurnal as prompt picks do. Each change still runs the box's name
    ''' lookup. Nothing is saved until the save button is pressed.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        txtAccount1.Text = "13010000"
        txtAccount2.Text = ""
        txtAccount3.Text = "34000000"
        txtAccount4.Text = "57040000"
        txtAccount5.Text = "52000000"
        txtAccount6.Text = "59000000"
        txtAccount7.Text = "57050000"
        txtAccount8.Text = ""
    End Sub
    ''' <summary>
    ''' Clears the account boxes whenever the form closes, whether by the save button, the close
    ''' button or Escape. As a result a reused instance opens with empty boxes. Each cleared box
    ''' also reruns its name lookup.
    ''' </summary>
    Private Sub setingAkunPelanggan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""
        txtAccount6.Text = ""
        txtAccount7.Text = ""
        txtAccount8.Text = ""
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains activation, not only on first show, so focus
    ''' returns to txtAccount6 every time.
    ''' </summary>
    Private Sub setingAkunPelanggan_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        txtAccount6.Focus()
    End Sub
End Class
