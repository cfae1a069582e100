' Lets the user assign eight ledger account codes to one supplier, or to every supplier at once,
' and writes them into MSUPPLIER. Each account box has two handlers. A button handler opens a
' lookup prompt over MPERKIRAAN (or MSUBPERKIRAAN for the second box) and copies the chosen code
' in. An EditValueChanged handler shows the matching name, so typed, picked and defaulted codes
' all get a name. The save button builds one UPDATE from the eight boxes through SqlText, asks
' frmSettingAkunMaster to refresh, and closes. txtKode is only read and cleared here, so whatever
' opens the form must supply it.
Imports BELREVEX.CELLULAR
Public Class setingAkunSupplier

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal. It doubles each backslash, then
    ''' doubles each single quote, so O'Brien\x becomes O''Brien\\x. The quote stays inside the
    ''' literal, and where the server treats backslash as an escape character, it reads a literal
    ''' backslash. Every value concatenated into SQL in this form goes through it.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub setingAkunSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Form-level KeyDown sees keys sent to the form itself. Keys typed into a focused control
    ''' reach it only when KeyPreview is set.
    ''' </summary>
    Private Sub setingAkunSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cancel path: closes without writing anything. FormClosing still clears the account boxes.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' "#ALL" is a sentinel code, not a supplier. It selects the branch that updates every
        ' supplier row.
        If txtKode.Text = "#ALL" Then
            ' No WHERE clause here, so all MSUPPLIER rows get the same eight accounts. The
            ' trailing space is harmless. Box 2 feeds SUB_PERKIRAAN and the others feed the AC_
            ' columns in order 1, 3, 4, 5, 6, 7, 8.
            sSQL = "UPDATE MSUPPLIER SET AC_HUTANG='" + SqlText(txtAccount1.Text) + "',SUB_PERKIRAAN='" + SqlText(txtAccount2.Text) + "',AC_UANGMUKA='" + SqlText(txtAccount3.Text) + "',AC_DISCOUNT='" + SqlText(txtAccount4.Text) + "',AC_SERVICE='" + SqlText(txtAccount5.Text) + "',AC_HUTANGAWAL='" + SqlText(txtAccount6.Text) + "',AC_ONGKOS='" + SqlText(txtAccount7.Text) + "',AC_LAIN2='" + SqlText(txtAccount8.Text) + "' "
            ExecuteSQL(sSQL)
        Else
            ' Same SET list as the #ALL branch, limited to the row whose KODE equals txtKode. If
            ' no row matches, nothing changes.
            sSQL = "UPDATE MSUPPLIER SET AC_HUTANG='" + SqlText(txtAccount1.Text) + "',SUB_PERKIRAAN='" + SqlText(txtAccount2.Text) + "',AC_UANGMUKA='" + SqlText(txtAccount3.Text) + "',AC_DISCOUNT='" + SqlText(txtAccount4.Text) + "',AC_SERVICE='" + SqlText(txtAccount5.Text) + "',AC_HUTANGAWAL='" + SqlText(txtAccount6.Text) + "',AC_ONGKOS='" + SqlText(txtAccount7.Text) + "',AC_LAIN2='" + SqlText(txtAccount8.Text) + "' WHERE KODE='" + SqlText(txtKode.Text) + "'"
            ExecuteSQL(sSQL)
        End If
        ' Calls RefreshSupplier on the default instance of frmSettingAkunMaster after the write,
        ' so that form can reload the values just saved.
        frmSettingAkunMaster.RefreshSupplier()
        ' Clears the supplier and every account box before closing. Each account clear also fires
        ' its EditValueChanged lookup with an empty code.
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

    Private Sub txtAccount1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        ' The lookup query indents KET by three spaces per level above 1; level 3 gets six spaces.
        ' A level outside 1 to 6 gives a NULL KET. It also turns the 0/other flags into readable
        ' labels. KODE is the second selected column, and sValues(1) is read as the picked code.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The picked code is copied only when CekAccountJurnal accepts it. Otherwise the box
            ' keeps its previous value.
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount1.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        ' Runs on every change, whether typed, picked, defaulted or cleared. It shows the KET of
        ' the matching MPERKIRAAN row, with an empty string passed as the last argument to
        ' GetFieldValue.
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount1.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        ' Unlike the other boxes, this one looks up MSUBPERKIRAAN (name, code) with no
        ' CekAccountJurnal check. sValues(1) is again the KODE column.
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, New String() {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtAccount2.Text = sValues(1)
        End If

    End Sub

    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        ' Shows the NAMA of the matching MSUBPERKIRAAN row, not a KET from MPERKIRAAN.
        txtNamaAccount2.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" + SqlText(txtAccount2.Text) + "'", "NAMA", "")
    End Sub

    Private Sub txtAccount3_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount3.ButtonClick
        ' Same prompt and CekAccountJurnal gate as txtAccount1; the result goes to txtAccount3.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount3.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount3_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount3.EditValueChanged
        txtNamaAccount3.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount3.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount4_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount4.ButtonClick
        ' Same prompt and gate as txtAccount1, for txtAccount4.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount4.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount4_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount4.EditValueChanged
        txtNamaAccount4.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount4.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount5_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount5.ButtonClick
        ' Same prompt and gate as txtAccount1, for txtAccount5.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount5.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount5_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount5.EditValueChanged
        txtNamaAccount5.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount5.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount6_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount6.ButtonClick
        ' Same prompt and gate as txtAccount1, for txtAccount6.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount6.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount6_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount6.EditValueChanged
        txtNamaAccount6.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount6.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount7_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount7.ButtonClick
        ' Same prompt and gate as txtAccount1, for txtAccount7.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount7.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount7_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount7.EditValueChanged
        txtNamaAccount7.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount7.Text) + "'", "KET", "")
    End Sub

    Private Sub txtAccount8_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount8.ButtonClick
        ' Same prompt and gate as txtAccount1, for txtAccount8.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then
                txtAccount8.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount8_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount8.EditValueChanged
        txtNamaAccount8.Text = GetFieldValue("MPERKIRAAN", "KODE='" + SqlText(txtAccount8.Text) + "'", "KET", "")
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Fills fixed default codes into boxes 1, 3, 4 and 5 and blanks the other four. Each
        ' assignment fires the matching EditValueChanged, so the name boxes follow. Nothing is
        ' saved until SimpleButton1 is clicked.
        txtAccount1.Text = "32010000"
        txtAccount2.Text = ""
        txtAccount3.Text = "16010000"
        txtAccount4.Text = "63000000"
        txtAccount5.Text = "62000000"
        txtAccount6.Text = ""
        txtAccount7.Text = ""
        txtAccount8.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the eight account boxes on every close path (Esc, cancel, window close, or after
    ''' saving), so a later showing of the same instance starts with no accounts. txtKode and
    ''' txtNama are not cleared here.
    ''' </summary>
    Private Sub setingAkunSupplier_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""
        txtAccount6.Text = ""
        txtAccount7.Text = ""
        txtAccount8.Text = ""
    End Sub
End Class
