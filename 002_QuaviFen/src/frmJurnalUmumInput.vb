' Lets the user add or edit one line of a general journal voucher whose header lives on
' frmJurnalUmum. The line is stored in TJURNALUMUMB and, while the sub-account box is visible,
' copied into TSUBPERKIRAAN. On load, RefreshData reads the row named by the shared sRecordNumber:
' finding one turns bEdit on and remembers the old account code, and finding none clears the form
' for a new line. Choosing an account fills its name and debit/credit side, and leaving the
' account box unlocks the sub-account box only for accounts flagged SUB_PERKIRAAN "0". Enter moves
' through the fields in order and finally triggers saving, which validates, writes through SQL
' built from escaped text and invariant-culture numbers, and refreshes the parent grid.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls

Public Class frmJurnalUmumInput
    ''' <summary>
    ''' True once RefreshData has loaded an existing row; it makes SimpanData use UPDATE instead of
    ''' INSERT and makes a successful save close the form.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Account code as read from the database, kept unchanged while the user edits txtAccount1, so
    ''' SimpanData can still find the sub-ledger rows saved under the old code.
    ''' </summary>
    Dim sOldAccount As String = ""

    Private Sub frmJurnalUmumInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form is activated, so focus returns to the account box rather than
    ''' staying on the last field used.
    ''' </summary>
    Private Sub frmJurnalUmumInput_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        txtAccount1.Focus()
    End Sub

    Private Sub frmKasInput_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Button images come from the main form's shared image list; RefreshData then decides between
    ''' edit mode and new-entry mode.
    ''' </summary>
    Private Sub frmJurnalUmumInput_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        RefreshData()
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling backslashes and single quotes, so
    ''' it's a\b becomes it''s a\\b. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The invariant culture always writes a dot as the decimal separator, so 1234.5 stays 1234.5
    ''' under a comma-decimal locale instead of becoming 1234,5, which would split the VALUES list.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TJURNALUMUMB "
            ' An empty sRecordNumber means a new line; WHERE 1=0 returns the table's columns but
            ' no rows, which sends control to the clear-form branch.
            If sRecordNumber = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecordNumber & ")"
            End If
            Dim ds As New DataSet
            ds = GetDataSet("TJURNALUMUMB", sSQL)
            If ds.Tables("TJURNALUMUMB").Rows.Count > 0 Then
                txtAccount1.Text = ds.Tables("TJURNALUMUMB").Rows(0)("PERKIRAAN").ToString
                sOldAccount = txtAccount1.Text
                txtKet.Text = ds.Tables("TJURNALUMUMB").Rows(0)("KET").ToString
                txtAccount2.Text = ds.Tables("TJURNALUMUMB").Rows(0)("SUB_PERKIRAAN").ToString
                txtNamaAccount2.Text = ds.Tables("TJURNALUMUMB").Rows(0)("KET2").ToString
                txtDC.Text = ds.Tables("TJURNALUMUMB").Rows(0)("DC").ToString
                ' Only the column on the line's side holds the amount, so DC picks which one to
                ' show; any value other than "D" reads KREDIT.
                If txtDC.Text = "D" Then
                    txtJumlah.Value = CDbl(ds.Tables("TJURNALUMUMB").Rows(0)("DEBET"))
                Else
                    txtJumlah.Value = CDbl(ds.Tables("TJURNALUMUMB").Rows(0)("KREDIT"))
                End If

                ControlLocked(False)
                bEdit = True
            Else
                ' No row was found, so start a blank line in insert mode.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub ClearForm()
        txtAccount1.Text = ""
        txtAccount2.Text = ""
        txtNamaAccount2.Text = ""

        txtDC.Text = ""
        txtKet.Text = ""
        txtJumlah.Value = 0
        cboDC.SelectedIndex = -1

    End Sub
    Private Sub ControlLocked(ByVal blocked As Boolean)
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtAccount1_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        ' The prompt lists accounts with their description indented three spaces per level below
        ' 1: level 3 gets six spaces and level 6 gets fifteen, and other levels have no KET
        ' branch. It also turns the 0/1 flags into labels. sValues(1) is taken as the code,
        ' matching KODE's place as the second selected column, and CekAccountJurnal must accept it
        ' before it is used.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            If CekAccountJurnal(sValues(1)) Then
                txtAccount1.Text = sValues(1)
            End If

        End If
    End Sub

    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        ' Each change looks up the account's name and normal balance. SALDO_NORMAL "1" selects
        ' index 1 and any other value selects index 0; cboDC_SelectedIndexChanged then turns that
        ' into "C" or "D" in txtDC.
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "KET")
        cboDC.SelectedIndex = IIf(GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "SALDO_NORMAL").ToString = "1", 1, 0)
    End Sub

    Private Sub txtAccount1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown code opens the account prompt instead of moving on.
            If txtAccount1.Text = "" Or Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'") Then
                If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                    If CekAccountJurnal(sValues(1)) Then
                        txtAccount1.Text = sValues(1)
                    End If
                End If

            Else
                ' For accounts flagged SUB_PERKIRAAN "0", the sub-account box is unlocked here as
                ' well as in LostFocus. Because txtKet.Focus runs last, the cursor lands on the
                ' description, and the next Enter in txtKet reaches txtAccount2.
                If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "SUB_PERKIRAAN").ToString = "0" Then
                    txtAccount2.Properties.ReadOnly = False
                    txtAccount2.Focus()
                End If
                txtKet.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt whatever the box currently holds.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                If CekAccountJurnal(sValues(1)) Then
                    txtAccount1.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after every check passes and the writes complete. Any exception is shown
    ''' and reported as False, and the form then stays open with its values.
    ''' </summary>
    Private Function SimpanData() As Boolean
        Try
            If txtAccount1.Text = "" Then
                MsgBox("Perkiraan tidak boleh kosong", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtAccount1.Focus()
                Return False
            End If
            If Not bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'") Then
                MsgBox("Salah pengisian dikolom Perkiraan", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                txtAccount1.Focus()
                Return False
            End If

            ' CekAccountJurnal is applied again because the code may have been typed rather than
            ' picked from the prompt.
            If Not CekAccountJurnal(txtAccount1.Text) Then
                txtAccount1.Focus()
                Return False
            End If

            If txtAccount2.Properties.ReadOnly = False Then
                ' A blank sub-account is allowed, and only a non-blank one must exist in
                ' MSUBPERKIRAAN. When the box is read-only its text is saved without this check.
                If txtAccount2.Text = "" Then
                Else
                    If Not bValidFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtAccount2.Text) & "'") Then
                        MsgBox("Salah pengisian dikolom Bagian", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                        txtAccount2.Focus()
                        Return False
                    End If
                End If
            End If

            If Not bEdit Then
                sSQL = "INSERT INTO TJURNALUMUMB(VOUCHER,PERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES ("
                ' The amount goes to the column for the line's side. DC "D" with 150000 gives
                ' DEBET 150000 and KREDIT 0, DC "C" gives the reverse, and any other DC stores 0
                ' in both. The voucher number is read from the parent form, which must already
                ' hold the header.
                sSQL = sSQL & "'" & SqlText(frmJurnalUmum.txtVoucher.Text) & "','" & SqlText(txtAccount1.Text) & "','" & SqlText(txtKet.Text) & "','" & SqlText(txtAccount2.Text) & "','" & SqlText(txtNamaAccount2.Text) & "','" & SqlText(txtDC.Text) & "'," & SqlNumber(IIf(txtDC.Text = "D", txtJumlah.Value, 0)) & "," & SqlNumber(IIf(txtDC.Text = "C", txtJumlah.Value, 0)) & ")"
                Call ExecuteSQL(sSQL)

                ' Written only while txtAccount2 is visible. The sub-ledger copy also takes
                ' branch, branch name, date (formatted yyyy/MM/dd), voucher and reference from the
                ' parent form.
                If txtAccount2.Visible Then

                    sSQL = "INSERT INTO TSUBPERKIRAAN(CABANG,NCABANG,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (" & vbCrLf
                    sSQL = sSQL & "'" & SqlText(frmJurnalUmum.txtToko.Text) & "','" & SqlText(frmJurnalUmum.txtNamaToko.Text) & "','" & frmJurnalUmum.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlText(frmJurnalUmum.txtVoucher.Text) & "','" & SqlText(frmJurnalUmum.txtRef.Text) & "'," & vbCrLf
                    sSQL = sSQL & "'" & SqlText(txtAccount1.Text) & "','" & SqlText(txtNamaAccount1.Text) & "','" & SqlText(txtKet.Text) & "','" & SqlText(txtAccount2.Text) & "','" & SqlText(txtNamaAccount2.Text) & "','" & SqlText(txtDC.Text) & "'," & SqlNumber(IIf(txtDC.Text = "D", txtJumlah.Value, 0)) & "," & SqlNumber(IIf(txtDC.Text = "C", txtJumlah.Value, 0)) & ")"
                    Call ExecuteSQL(sSQL)
                End If

            Else
                ' The WHERE clause uses the same sRecordNumber that RefreshData loaded, so only
                ' that journal line changes.
                sSQL = "UPDATE TJURNALUMUMB SET PERKIRAAN='" & SqlText(txtAccount1.Text) & "',KET='" & SqlText(txtKet.Text) & "',SUB_PERKIRAAN='" & SqlText(txtAccount2.Text) & "',KET2='" & SqlText(txtNamaAccount2.Text) & "',DC='" & SqlText(txtDC.Text) & "',DEBET=" & SqlNumber(IIf(txtDC.Text = "D", txtJumlah.Value, 0)) & ",KREDIT=" & SqlNumber(IIf(txtDC.Text = "C", txtJumlah.Value, 0)) & " WHERE RECNUM=" & sRecordNumber & ""
                Call ExecuteSQL(sSQL)
                If txtAccount2.Visible Then
                    ' Sub-ledger rows are matched by voucher number and the line's previously saved
                    ' account code, not by RECNUM. Every row of this voucher with that account gets
                    ' the new account, description, sub-account and amounts.
                    sSQL = "UPDATE TSUBPERKIRAAN SET PERKIRAAN='" & SqlText(txtAccount1.Text) & "',NPERKIRAAN='" & SqlText(txtNamaAccount1.Text) & "',KET_BB='" & SqlText(txtKet.Text) & "',SUB_PERKIRAAN='" & SqlText(txtAccount2.Text) & "',KET2='" & SqlText(txtNamaAccount2.Text) & "',DEBET=" & SqlNumber(IIf(txtDC.Text = "D", txtJumlah.Value, 0)) & ",KREDIT=" & SqlNumber(IIf(txtDC.Text = "C", txtJumlah.Value, 0)) & " WHERE NOBUK='" & SqlText(frmJurnalUmum.txtVoucher.Text) & "' AND PERKIRAAN='" & SqlText(sOldAccount) & "' "
                    Call ExecuteSQL(sSQL)
                End If
            End If
            ' Reloads the parent form's grid for this voucher so the new or changed line shows
            ' there.
            frmJurnalUmum.RefreshGrid(frmJurnalUmum.txtVoucher.Text)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' After a save the fields are cleared for the next line, and in edit mode the form then
    ''' closes. ClearForm leaves bEdit alone, so bEdit still reflects the mode chosen at load.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If SimpanData() = True Then
            ClearForm()
            txtAccount1.Focus()
            If bEdit Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cboDC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDC.SelectedIndexChanged
        ' Index 0 means debit ("D") and any other index gives credit ("C"), the same mapping
        ' txtAccount1_EditValueChanged uses when it sets the index.
        txtDC.Text = IIf(cboDC.SelectedIndex = 0, "D", "C")
    End Sub

    Private Sub txtAccount1_LostFocus(sender As Object, e As EventArgs) Handles txtAccount1.LostFocus
        ' Only an account whose SUB_PERKIRAAN is "0" unlocks the sub-account box and shows its
        ' lookup button; any other value locks the box and hides the button.
        If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "SUB_PERKIRAAN").ToString = "0" Then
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
            ' Enter goes to the sub-account only when it is unlocked, otherwise straight to the
            ' debit/credit choice.
            If Not txtAccount2.Properties.ReadOnly Then
                txtAccount2.Focus()
            Else
                cboDC.Focus()
            End If

        End If
    End Sub

    Private Sub txtAccount2_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount2.EditValueChanged

    End Sub

    Private Sub txtAccount2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount2.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboDC.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' sValues(1) is the KODE column, the second one selected; unlike the account prompt,
            ' no further check is applied before it is taken.
            If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtAccount2.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub cboDC_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDC.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtJumlah.Focus()
        End If
    End Sub

    Private Sub txtJumlah_EditValueChanged(sender As Object, e As EventArgs) Handles txtJumlah.EditValueChanged

    End Sub

    Private Sub txtJumlah_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the amount saves through the same path as the Save button.
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub frmJurnalUmumInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Resets the fields and relocks the sub-account box so the next opening starts as if no
        ' account had been chosen.
        ClearForm()
        txtAccount2.Properties.ReadOnly = True
        txtAccount2.Properties.Buttons(0).Visible = False
    End Sub

    Private Sub txtAccount2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAccount2.ButtonClick
        ' The button offers the same lookup as F1 in txtAccount2_KeyDown.
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtAccount2.Text = sValues(1)
        End If
    End Sub

End Class
