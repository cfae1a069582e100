' Edits the ledger account columns of payment-type rows in MTIPEBAYAR. Five button editors each
' open a lookup prompt, and a picked code is placed in that editor. Each editor's change handler
' then fetches the matching description into its paired name box. Saving builds one UPDATE from
' all five editors, keyed by txtKode or applied to every row when the code is "#ALL", then
' refreshes the list on frmSettingAkunMaster, clears the inputs and closes. Closing by any route
' blanks the five account editors.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient


Public Class setingAkunTipeBayar
    Private Sub setingAkunTipeBayar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Escape closes the form the same way as the cancel button, so FormClosing still runs and
    ''' blanks the account editors.
    ''' </summary>
    Private Sub setingAkunTipeBayar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cancel leaves txtKode and txtNama as they are; only the account editors are cleared, by
    ''' FormClosing.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every text value spliced into SQL in this form passes through here, so
    ''' MySqlHelper.EscapeString escapes any quote or backslash typed in an editor instead of
    ''' letting it end the string literal.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Writes all five account columns at once; an empty editor stores an empty string rather than
    ''' leaving that column unchanged.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The sentinel "#ALL" drops the WHERE clause, so every row in MTIPEBAYAR receives the same
        ' five accounts. Any other code, such as "K01", limits the update to WHERE KODE='K01', and
        ' a code with no matching row changes nothing.
        If txtKode.Text = "#ALL" Then
            sSQL = "UPDATE MTIPEBAYAR SET AC_KAS='" & SqlText(txtAccount1.Text) & "',SUB_PERKIRAAN='" & SqlText(txtAccount2.Text) & "',AC_BIAYA_PLUS='" & SqlText(txtAccount3.Text) & "',AC_BIAYA_MIN='" & SqlText(txtAccount4.Text) & "',SUB_PERKIRAAN2='" & SqlText(txtAccount5.Text) & "'"
            ExecuteSQL(sSQL)
        Else
            sSQL = "UPDATE MTIPEBAYAR SET AC_KAS='" & SqlText(txtAccount1.Text) & "',SUB_PERKIRAAN='" & SqlText(txtAccount2.Text) & "',AC_BIAYA_PLUS='" & SqlText(txtAccount3.Text) & "',AC_BIAYA_MIN='" & SqlText(txtAccount4.Text) & "',SUB_PERKIRAAN2='" & SqlText(txtAccount5.Text) & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
        End If
        ' The list refresh comes after the update so the master form shows the new values; the
        ' fields are then emptied before closing.
        frmSettingAkunMaster.RefreshTipeBayar()
        txtKode.Text = ""
        txtNama.Text = ""
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""

        Me.Close()
    End Sub

    Private Sub txtAccount1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        ' The query indents KET by three spaces per level beyond the first, so a level-4 account
        ' shows nine leading spaces and a level-6 account shows fifteen. An I_LEVEL outside 1 to 6
        ' matches no WHEN and yields NULL. The other CASE columns turn '0' flags into labels, for
        ' example SALDO_NORMAL '0' reads Debet and anything else reads Kredit.
        If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then
            ' sValues(1) is read as the picked code, KODE being the second selected column. The
            ' editor only changes when CekAccountJurnal accepts that code; otherwise it keeps its
            ' previous value.
            If CekAccountJurnal(sValues(1)) = True Then txtAccount1.Text = sValues(1)
        End If
    End Sub

    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        ' Looks up the description of whatever code is now in the editor, typed or picked, so the
        ' name box follows every edit.
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "KET", "")
    End Sub

    Private Sub txtAccount2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        ' Sub-account picks from MSUBPERKIRAAN go straight into the editor with no
        ' CekAccountJurnal check, unlike accounts 1, 3 and 4; KODE is again the second selected
        ' column.
        If (ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then txtAccount2.Text = sValues(1)
    End Sub

    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        ' Reads NAMA from MSUBPERKIRAAN rather than KET from MPERKIRAAN, because this editor holds
        ' a sub-account code.
        txtNamaAccount2.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtAccount2.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtAccount3_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount3.ButtonClick
        ' Same chart-of-accounts prompt and CekAccountJurnal check as account 1, writing to the
        ' third editor.
        If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then
            If CekAccountJurnal(sValues(1)) = True Then txtAccount3.Text = sValues(1)

        End If
    End Sub

    Private Sub txtAccount3_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount3.EditValueChanged
        txtNamaAccount3.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount3.Text) & "'", "KET", "")
    End Sub

    Private Sub txtAccount4_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount4.ButtonClick
        ' Same prompt and check as account 1, for the fourth editor.
        If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then
            If CekAccountJurnal(sValues(1)) = True Then txtAccount4.Text = sValues(1)

        End If
    End Sub

    Private Sub txtAccount4_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount4.EditValueChanged
        txtNamaAccount4.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount4.Text) & "'", "KET", "")
    End Sub

    Private Sub txtAccount5_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount5.ButtonClick
        ' Same sub-account prompt as account 2, for the fifth editor, also without a
        ' CekAccountJurnal check.
        If (ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", {"Nama", "Kode"}, False, {}, {150, 60}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then txtAccount5.Text = sValues(1)
    End Sub

    Private Sub txtAccount5_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount5.EditValueChanged
        txtNamaAccount5.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtAccount5.Text) & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Presets the first account to a fixed code and blanks the other four; nothing is written to
    ''' the database until SimpleButton1 is pressed.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        txtAccount1.Text = "12999700"
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""
    End Sub

    ''' <summary>
    ''' Clears only the five account editors; txtKode and txtNama are cleared only by a save.
    ''' </summary>
    Private Sub setingAkunTipeBayar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtAccount3.Text = ""
        txtAccount4.Text = ""
        txtAccount5.Text = ""
    End Sub
End Class
