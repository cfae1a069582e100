' Provides a dialog for adding or editing one line of a cash-in or cash-out voucher, with JenisKas
' choosing which parent voucher form it works with. On load, RefreshData reads the TKasB row named
' by the shared sRecordNumber. If there is no such row, the form opens blank in add mode;
' otherwise it fills the fields and switches to edit mode. Account and sub-account codes are typed
' or picked from prompts, and their names are looked up on every change. SimpanData validates the
' entry, writes the TKasB line and, when the sub-account field is visible, a matching
' TSUBPERKIRAAN row, then refreshes the parent form's grid.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Imports MySql.Data.MySqlClient

Public Class frmKasInput
    Public Enum eKas
        KasMasuk
        KasKeluar
    End Enum
    ''' <summary>
    ''' Must be set before the form loads; it picks the title and whether frmKasMasukGL or
    ''' frmKasKeluarGL supplies the voucher number, branch, date and reference on save.
    ''' </summary>
    Public JenisKas As eKas
    ''' <summary>
    ''' True only when RefreshData found an existing row; SimpanData uses it to choose UPDATE over
    ''' INSERT and to close the form after saving.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Holds the sub-account code as loaded, so the sub-ledger update can still find its row after
    ''' the user changes txtAccount2.
    ''' </summary>
    Private sOldBagian As String = ""
    ''' <summary>
    ''' Activated fires whenever the window regains focus, so the cursor returns to the account code
    ''' each time.
    ''' </summary>
    Private Sub frmKasInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtAccount1.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes without saving; nothing is written unless SimpanData has run.
    ''' </summary>
    Private Sub frmKasInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmKasInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = IIf(JenisKas = eKas.KasMasuk, "Kas Masuk Input :", "Kas Keluar Input :")
        'set image toolbar
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        ' Indices 6 and 7 refer to the main form's shared toolbar image list.
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        RefreshData()
    End Sub
    Private Sub RefreshData()
        Try
            ' An empty sRecordNumber means a new line: WHERE 1=0 returns an empty table, so the
            ' row-count test takes the clearing branch. Otherwise the number is spliced in
            ' unquoted, e.g. "15" gives WHERE(RECNUM = 15), so it must be a bare number.
            sSQL = "SELECT * FROM TKasB "
            If sRecordNumber = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecordNumber & ")"
            End If
            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("TKasB", sSQL)
            If dsTemp.Tables("TKasB").Rows.Count > 0 Then
                txtAccount1.Text = dsTemp.Tables("TKasB").Rows(0).Item("PERKIRAAN").ToString
                txtAccount2.Text = dsTemp.Tables("TKasB").Rows(0).Item("BAGIAN").ToString
                sOldBagian = txtAccount2.Text
                txtKet.Text = dsTemp.Tables("TKasB").Rows(0).Item("KET").ToString
                txtJumlah.Value = CDbl(dsTemp.Tables("TKasB").Rows(0).Item("JUMLAH"))
                ControlLocked(False)
                bEdit = True
            Else 'Clear Form
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
            ' In edit mode the account code cannot change and its picker button is hidden, because
            ' the TKASB update never writes PERKIRAAN and the sub-ledger update matches on it.
            If bEdit Then
                txtAccount1.Properties.ReadOnly = True
                txtAccount1.Properties.Buttons(0).Visible = False 'account 1
            Else
                txtAccount1.Properties.ReadOnly = False
                txtAccount1.Properties.Buttons(0).Visible = True 'account 1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "Error")
        End Try
    End Sub
    Private Sub ClearForm()
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtKet.Text = ""
        txtJumlah.Value = 0
    End Sub
    Private Sub ControlLocked(ByVal blocked As Boolean)

    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes the value so it can sit inside the single
    ''' quotes of the hand-built SQL.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtAccount1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        ' The prompt indents each account name by three spaces per level above 1, so level 3 gets
        ' six spaces, and turns the flag columns into labels. On success the chosen code is read
        ' from sValues(1), and CekAccountJurnal must accept it before it is written to the field.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) Then
                txtAccount1.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        ' Runs on every change, including the fill done by RefreshData; an unknown code gives the
        ' default empty name.
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(txtAccount1.Text) & "'", "KET", "")
    End Sub

    Private Sub txtAccount1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' On Enter, a blank or unknown code opens the picker and a known code moves on to
            ' txtKet. Or does not short-circuit, so the lookup also runs when the field is blank.
            If txtAccount1.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(txtAccount1.Text) & "'") = False Then
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtAccount1.Text = sValues(1)
                    End If
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the picker, even when the current code is valid.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                If CekAccountJurnal(sValues(1)) Then
                    txtAccount1.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtAccount2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        ' The sub-account prompt lists NAMA then KODE, so sValues(1) is the chosen code.
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtAccount2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged
        txtNamaAccount2.Text = GetFieldValue("MSUBPERKIRAAN", "KODE='" & EscapeSql(txtAccount2.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtAccount2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount2.KeyDown
        ' Enter goes straight to the amount; only F1 or the button opens the picker here.
        If e.KeyCode = Keys.Enter Then
            txtJumlah.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtAccount2.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub SimpanData()
        Try
            ' Checks run in order: non-blank, present in MPERKIRAAN, then CekAccountJurnal, which
            ' shows no message of its own here before focus returns.
            If Me.txtAccount1.Text = "" Then
                MsgBox("Perkiraan tidak boleh kosong", MsgBoxStyle.Exclamation)
                txtAccount1.Focus()
                Exit Sub
            End If
            If bValidFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(Me.txtAccount1.Text) & "'") = False Then
                MsgBox("Salah pengisian dikolom Perkiraan", MsgBoxStyle.Exclamation)
                txtAccount1.Focus()
                Exit Sub
            End If
            If Not CekAccountJurnal(txtAccount1.Text) Then
                txtAccount1.Focus()
                Exit Sub
            End If
            ' The sub-account is optional: a blank code passes, and only a non-blank one must
            ' exist in MSUBPERKIRAAN.
            If txtAccount2.Visible = True Then
                If txtAccount2.Text = "" Then
                Else
                    If bValidFieldValue("MSUBPERKIRAAN", "KODE='" & EscapeSql(Me.txtAccount2.Text) & "'") = False Then
                        MsgBox("Salah pengisian dikolom Bagian", MsgBoxStyle.Exclamation)
                        txtAccount2.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If bEdit = False Then
                sSQL = "INSERT INTO TKASB(NO_FAKTUR,PERKIRAAN,KET,BAGIAN,NAMA_BAGIAN,JUMLAH) VALUES ("
                ' The amount is formatted with the invariant culture so the decimal separator is
                ' always a dot, e.g. 1500.5 becomes 1500.5 and never 1500,5.
                sSQL = sSQL & "'" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtFaktur.Text, frmKasKeluarGL.txtFaktur.Text))) & "','" & EscapeSql(txtAccount1.Text) & "','" & EscapeSql(txtKet.Text) & "','" & EscapeSql(txtAccount2.Text) & "','" & EscapeSql(txtNamaAccount2.Text) & "'," & Convert.ToString(txtJumlah.Value, System.Globalization.CultureInfo.InvariantCulture) & ")"
                ExecuteSQL(sSQL)
                If txtAccount2.Visible = True Then
                    ' SALDO_NORMAL "0" (shown as Debet in the prompt) gives D and any other value
                    ' gives C. The amount goes to DEBET for D and to KREDIT for C, with 0 in the
                    ' other column. For example, normal "1" and amount 250000 give DC 'C', DEBET
                    ' 0, KREDIT 250000.
                    Dim snormal As String = GetFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(txtAccount1.Text) & "'", "SALDO_NORMAL", "").ToString
                    If snormal = 0 Then
                        snormal = "D"
                    Else
                        snormal = "C"
                    End If
                    sSQL = "INSERT INTO TSUBPERKIRAAN(CABANG,NCABANG,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                    ' Branch code and name, date as yyyy/MM/dd, voucher number and reference all
                    ' come from the parent form that matches JenisKas.
                    sSQL = sSQL & "'" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtToko.Text, frmKasKeluarGL.txtToko.Text))) & "','" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtNamaToko.Text, frmKasKeluarGL.txtNamaToko.Text))) & "','" & IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.dtTgl.DateTime.ToString("yyyy/MM/dd"), frmKasKeluarGL.dtTgl.DateTime.ToString("yyyy/MM/dd")) & "','" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtFaktur.Text, frmKasKeluarGL.txtFaktur.Text))) & "','" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtRef.Text, frmKasKeluarGL.txtRef.Text))) & "'," & "" & vbCrLf
                    sSQL = sSQL & "'" & EscapeSql(txtAccount1.Text) & "','" & EscapeSql(txtNamaAccount1.Text) & "','" & EscapeSql(txtKet.Text) & "','" & EscapeSql(txtAccount2.Text) & "','" & EscapeSql(txtNamaAccount2.Text) & "','" & snormal & "'," & Convert.ToString(IIf(snormal = "D", txtJumlah.Value, 0), System.Globalization.CultureInfo.InvariantCulture) & "," & Convert.ToString(IIf(snormal = "C", txtJumlah.Value, 0), System.Globalization.CultureInfo.InvariantCulture) & ")"
                    ExecuteSQL(sSQL)
                End If
            Else
                ' Only KET, BAGIAN, NAMA_BAGIAN and JUMLAH change; the voucher number and account
                ' stay as first inserted.
                sSQL = "UPDATE TKASB SET KET='" & EscapeSql(txtKet.Text) & "',BAGIAN='" & EscapeSql(txtAccount2.Text) & "',NAMA_BAGIAN='" & EscapeSql(txtNamaAccount2.Text) & "',JUMLAH=" & Convert.ToString(txtJumlah.Value, System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM=" & sRecordNumber & ""
                ExecuteSQL(sSQL)
                If txtAccount2.Visible = True Then
                    Dim snormal As String = GetFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(txtAccount1.Text) & "'", "SALDO_NORMAL", "").ToString
                    If snormal = 0 Then
                        snormal = "D"
                    Else
                        snormal = "C"
                    End If
                    ' The sub-ledger row has no record number of the line, so it is found by voucher
                    ' number, account and the sub-account the line had before this edit.
                    sSQL = "UPDATE TSUBPERKIRAAN SET KET_BB='" & EscapeSql(txtKet.Text) & "',SUB_PERKIRAAN='" & EscapeSql(txtAccount2.Text) & "',KET2='" & EscapeSql(txtNamaAccount2.Text) & "',DEBET=" & Convert.ToString(IIf(snormal = "D", txtJumlah.Value, 0), System.Globalization.CultureInfo.InvariantCulture) & ",KREDIT=" & Convert.ToString(IIf(snormal = "C", txtJumlah.Value, 0), System.Globalization.CultureInfo.InvariantCulture) & " WHERE NOBUK='" & EscapeSql(CStr(IIf(JenisKas = eKas.KasMasuk, frmKasMasukGL.txtFaktur.Text, frmKasKeluarGL.txtFaktur.Text))) & "' AND PERKIRAAN='" & EscapeSql(txtAccount1.Text) & "' AND SUB_PERKIRAAN=@p0"
                    ' Only the old sub-account goes in as the @p0 parameter; the other values are
                    ' escaped inline.
                    ExecuteSQLParam(sSQL, sOldBagian)
                End If
            End If
            If JenisKas = eKas.KasMasuk Then
                ' Each parent form refreshes with its own voucher number, so the saved line
                ' appears in its grid.
                frmKasMasukGL.RefreshGrid(frmKasMasukGL.txtFaktur.Text)
            Else
                frmKasKeluarGL.RefreshGrid(frmKasKeluarGL.txtFaktur.Text)
            End If
            'selain edit tidak close window , trs kosongkan form z
            ClearForm()
            txtAccount1.Focus()
            If bEdit = True Then 'jika form edit langsung close
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure in validation or in either write is shown here, and the form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub txtAccount1_LostFocus(sender As Object, e As EventArgs) Handles txtAccount1.LostFocus
        ' SUB_PERKIRAAN "0" (shown as Ya in the prompt) enables the sub-account field and its
        ' picker. This sets ReadOnly only, while SimpanData tests Visible.
        If GetFieldValue("MPERKIRAAN", "KODE='" & EscapeSql(txtAccount1.Text) & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
            txtAccount2.Properties.ReadOnly = False
            txtAccount2.Properties.Buttons(0).Visible = True
        Else
            txtAccount2.Properties.ReadOnly = True
            txtAccount2.Properties.Buttons(0).Visible = False
        End If
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter skips the sub-account when it is read-only for the chosen account.
            If txtAccount2.Properties.ReadOnly = True Then
                txtJumlah.Focus()
            Else
                txtAccount2.Focus()
            End If
        End If
    End Sub

    Private Sub txtJumlah_EditValueChanged(sender As Object, e As EventArgs) Handles txtJumlah.EditValueChanged

    End Sub

    Private Sub txtJumlah_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the amount saves through the same path as clicking the save button.
            cmdSimpan.PerformClick()
        End If
    End Sub

End Class
