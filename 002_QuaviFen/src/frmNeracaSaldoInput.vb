' Enters a new row of TNERACASALDO or edits an existing one, depending on whether the shared
' sRecordNumber is empty when the form loads. The account code is checked against MPERKIRAAN, and
' that lookup fills the account name and preselects the debit or credit side. Pressing Enter moves
' focus from account to description, date, side and amount, and Enter in the amount field saves.
' SimpanData inserts or updates the row according to bEdit, then refreshes the grid on
' frmNeracaSaldo, and the insert also reads the branch from that form's controls.
Imports BELREVEX
Public Class frmNeracaSaldoInput
    ''' <summary>
    ''' Set to True only when RefreshData finds the row. It makes SimpanData issue an UPDATE and
    ''' close the form instead of an INSERT followed by a cleared form.
    ''' </summary>
    Private bEdit As Boolean = False
    Private Sub frmNeracaSaldoInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires whenever the form regains focus, so each time focus lands back on the
        ' account field.
        txtAccount1.Focus()
    End Sub

    Private Sub frmNeracaSaldoInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Closes without saving whatever is typed.
            Me.Close()
        End If
    End Sub

    Private Sub frmNeracaSaldoInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        ' Default for new rows; RefreshData replaces it with the stored TGL when editing.
        dtTgl.DateTime = Now
        RefreshData()
    End Sub
    ''' <summary>
    ''' Doubles backslashes and single quotes before text is put inside quoted SQL literals, e.g.
    ''' O'K\1 becomes O''K\\1; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub RefreshData()
        Dim dsGrid As New DataSet
        Try
            sSQL = "SELECT * FROM TNERACASALDO "
            ' An empty record number gives WHERE 1=0, which returns no rows, so the form starts in
            ' new-entry mode. A non-empty value is placed unquoted, so it must be numeric text.
            If sRecordNumber = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecordNumber & ")"
            End If
            dsGrid = GetDataSet("TNERACASALDO", sSQL)
            If dsGrid.Tables("TNERACASALDO").Rows.Count > 0 Then
                ' Setting the account fires EditValueChanged, which selects the side from the
                ' account's normal balance. The stored DC is then applied to cboDC and txtDC, so it
                ' replaces that value.
                txtAccount1.Text = dsGrid.Tables("TNERACASALDO").Rows(0).Item("PERKIRAAN").ToString
                txtKet.Text = dsGrid.Tables("TNERACASALDO").Rows(0).Item("KET_BB").ToString
                Dim sDC As String = dsGrid.Tables("TNERACASALDO").Rows(0).Item("DC").ToString
                ' D maps to 0, C to 1 and anything else to -1. A change of index fires
                ' cboDC_SelectedIndexChanged, which would write C for -1, so the next line puts
                ' back the stored DC.
                cboDC.SelectedIndex = IIf(sDC = "D", 0, IIf(sDC = "C", 1, -1))
                txtDC.Text = sDC
                ' The amount comes from DEBET only for D; every other DC value reads KREDIT.
                If txtDC.Text = "D" Then
                    txtJumlah.Value = CDbl(dsGrid.Tables("TNERACASALDO").Rows(0).Item("DEBET"))
                Else
                    txtJumlah.Value = CDbl(dsGrid.Tables("TNERACASALDO").Rows(0).Item("KREDIT"))
                End If
                dtTgl.DateTime = dsGrid.Tables("TNERACASALDO").Rows(0).Item("TGL")
                ControlLocked(False)
                bEdit = True
            Else
                ' No stored row: blank fields and new-entry mode.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            ' The form stays open with whatever fields were already filled.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the account fires EditValueChanged, which sets cboDC to 0. The later lines reset
    ''' the side to none and blank txtDC in that order, because -1 makes the combo handler write C.
    ''' The date is kept for the next entry.
    ''' </summary>
    Private Sub ClearForm()
        txtAccount1.Text = ""
        cboDC.SelectedIndex = -1
        txtDC.Text = ""
        txtKet.Text = ""
        txtJumlah.Value = 0
    End Sub
    Private Sub ControlLocked(ByVal blocked As Boolean)

    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub txtAccount1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount1.ButtonClick
        Dim sCmd As String
        ' KET is indented three spaces per level above 1 (level 4 gets 9 spaces); levels outside 1
        ' to 6 give no KET. The 0/1 code columns are shown as readable labels.
        sCmd = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET)" &
          " WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET)" &
          " WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail'" &
          " END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit'" &
          " END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
        ' Seven headers, widths and flags match the seven selected columns. sValues(1) is used as
        ' the chosen account code.
        If ShowPrompt("Prompt Perkiraan", sCmd, "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' A code rejected by CekAccountJurnal leaves the field unchanged.
            If CekAccountJurnal((sValues(1))) Then
                txtAccount1.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged
        ' Runs on every edit. SALDO_NORMAL '1' selects index 1 (C), and any other value, including
        ' a code not found, selects 0 (D); e.g. an unknown code gives an empty name and side D.
        txtNamaAccount1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "KET", "")
        cboDC.SelectedIndex = IIf((GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'", "SALDO_NORMAL", "").ToString) = "1", 1, 0)

    End Sub
    Private Sub txtAccount1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAccount1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty or unknown code opens the prompt, and a valid one moves on to the
            ' description. Or does not short-circuit, so the lookup also runs on an empty code.
            If txtAccount1.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'") = False Then
                Dim sCmd As String
                sCmd = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET)" &
          " WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET)" &
          " WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail'" &
          " END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit'" &
          " END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
                If ShowPrompt("Prompt Perkiraan", sCmd, "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    If CekAccountJurnal((sValues(1))) Then
                        txtAccount1.Text = sValues(1)
                    End If
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim sCmd As String
            sCmd = "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET)" &
          " WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET)" &
          " WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail'" &
          " END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit'" &
          " END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN "
            If ShowPrompt("Prompt Perkiraan", sCmd, "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                If CekAccountJurnal((sValues(1))) Then
                    txtAccount1.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: empty, unknown in MPERKIRAAN, then CekAccountJurnal. Any failure
    ''' refocuses the account and writes nothing.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If txtAccount1.Text = "" Then
                MsgBox("Perkiraan tidak boleh kosong", MsgBoxStyle.Exclamation)
                txtAccount1.Focus()
                Exit Sub
            ElseIf bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtAccount1.Text) & "'") = False Then
                MsgBox("Salah pengisian dikolom Perkiraan", MsgBoxStyle.Exclamation)
                txtAccount1.Focus()
                Exit Sub
            ElseIf CekAccountJurnal((txtAccount1.Text)) = False Then
                txtAccount1.Focus()
                Exit Sub
            ElseIf bEdit = False Then
                ' NOBUK and REF are inserted empty and POSTING as N; branch code and name come
                ' from frmNeracaSaldo.
                sSQL = "INSERT INTO TNERACASALDO(CABANG,NCABANG,TGL,NOBUK,REF,PERKIRAAN,KET,KET_BB,DC,DEBET,KREDIT,POSTING) VALUES ("
                ' The amount goes to one column by txtDC: D with 1500.5 gives DEBET 1500.5, KREDIT
                ' 0; C swaps them; an empty txtDC gives 0 for both. Invariant culture keeps the
                ' decimal point as '.'.
                sSQL = sSQL & "'" & SqlText(frmNeracaSaldo.cboCabang.Text) & "','" & SqlText(frmNeracaSaldo.txtNamaCabang.Text) & "','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','','','" & SqlText(txtAccount1.Text) & "','" & SqlText(txtNamaAccount1.Text) & "','" & SqlText(txtKet.Text) & "','" & SqlText(txtDC.Text) & "'," & IIf(txtDC.Text = "D", txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture), "0") & "," & IIf(txtDC.Text = "C", txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture), "0") & ",'N')"
                ExecuteSQL(sSQL)
            Else
                ' CABANG, NCABANG, NOBUK, REF and POSTING keep their stored values; only the row
                ' at sRecordNumber changes.
                sSQL = "UPDATE TNERACASALDO SET PERKIRAAN='" & SqlText(txtAccount1.Text) & "',KET='" & SqlText(txtNamaAccount1.Text) & "',KET_BB='" & SqlText(txtKet.Text) & "',TGL='" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',DC='" & SqlText(txtDC.Text) & "',DEBET=" & IIf(txtDC.Text = "D", txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture), "0") & ",KREDIT=" & IIf(txtDC.Text = "C", txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture), "0") & " WHERE RECNUM=" & sRecordNumber & ""
                ExecuteSQL(sSQL)
            End If
            ' The grid is refreshed after either write. An edit closes the form, and a new entry
            ' clears it for the next line.
            frmNeracaSaldo.RefreshGrid()
            If bEdit = True Then
                Me.Close()
            Else
                ClearForm()
            End If

        Catch ex As Exception
            ' The fields are not cleared, so the same input can be saved again.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' SimpanData clears the form only after a new line is saved.
        SimpanData()
        txtAccount1.Focus()
    End Sub
    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter steps from description to date.
            dtTgl.Focus()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter steps from date to side.
            cboDC.Focus()
        End If
    End Sub

    Private Sub cboDC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDC.SelectedIndexChanged
        ' Index 0 gives D; 1 or -1 gives C.
        txtDC.Text = IIf(cboDC.SelectedIndex = 0, "D", "C")
    End Sub

    Private Sub cboDC_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDC.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter steps from side to amount.
            txtJumlah.Focus()
        End If
    End Sub
    Private Sub txtJumlah_EditValueChanged(sender As Object, e As EventArgs) Handles txtJumlah.EditValueChanged

    End Sub

    Private Sub txtJumlah_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the same save path as the button, including the refocus on the account
            ' field.
            cmdSimpan.PerformClick()
        End If
    End Sub

End Class
