' Handles keyboard entry on the chart-of-accounts master form and keeps its six level code boxes
' consistent with the level chosen in cboLevel. Pressing Enter moves focus from txtLevel5 or
' txtLevel6 through the Keuangan, Saldo Normal and Sub Perkiraan combos, and Enter on the last
' combo saves through SimpanData if cmdSimpan is enabled. Pressing F1 on txtLevel5 opens a lookup
' over MPERKIRAAN and fills the box only after CekAccountJurnal accepts the picked value. Changing
' cboLevel while it is editable runs changeLevel, which unlocks the boxes up to the chosen index
' and clears and locks the rest.
Partial Public Class frMPERKIRAAN
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtLevel5_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLevel5.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The test compares cboLevel.Text as a string, so only the exact text "5" skips
            ' txtLevel6 and jumps to cboKeuangan. Any other text, including an empty one, moves
            ' focus to txtLevel6.
            If cboLevel.Text = "5" Then
                cboKeuangan.Focus()
            Else
                txtLevel6.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' The lookup lists every MPERKIRAAN row and indents KET by three spaces for each level
            ' above 1, so a level 4 row gets nine spaces. Each '0' flag becomes a label: blank or
            ' Detail, Neraca or Laba/Rugi, Debet or Kredit, Ya or Tidak. Any other flag value
            ' takes the second label. The CASE has no ELSE, so a row whose I_LEVEL is outside 1 to
            ' 6 shows a NULL KET. The seven headers, seven widths and seven Booleans line up with
            ' the seven selected columns.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                                        "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                                        "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                                        "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL," & _
                                        "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                        "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                        "FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, _
                                        New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' txtLevel5 is overwritten only when the prompt returns True and CekAccountJurnal
                ' also accepts sValues(1). If either check fails, the box keeps its previous text.
                If CekAccountJurnal(sValues(1)) = True Then
                    txtLevel5.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtLevel6_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLevel6.KeyDown
        ' Enter on txtLevel6 always goes to cboKeuangan, the same target txtLevel5 uses when the
        ' level text is "5".
        If e.KeyCode = Keys.Enter Then
            cboKeuangan.Focus()
        End If
    End Sub

    Private Sub cboKeuangan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKeuangan.KeyDown
        ' Enter on cboKeuangan passes focus to cboSaldoNormal, the next step of the keyboard entry
        ' order.
        If e.KeyCode = Keys.Enter Then
            cboSaldoNormal.Focus()
        End If
    End Sub

    Private Sub cboSaldoNormal_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSaldoNormal.KeyDown
        ' Enter on cboSaldoNormal passes focus to cboSubPerkiraan, the last field before saving.
        If e.KeyCode = Keys.Enter Then
            cboSubPerkiraan.Focus()
        End If
    End Sub

    Private Sub cboSubPerkiraan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSubPerkiraan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter saves only while cmdSimpan is enabled, so the keyboard path cannot save in a
            ' state where the button itself is disabled.
            If cmdSimpan.Enabled Then SimpanData()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtLevel_EditValueChanged(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Unlocks the level boxes up to the index chosen in cboLevel and resets the ones above it. It
    ''' is called from cboLevel_SelectedIndexChanged.
    ''' </summary>
    Private Sub changeLevel()
        ' For SelectedIndex n, txtLevel1 to txtLevelN become editable and show their first button,
        ' and they keep whatever text they hold. Every higher box is emptied, made read-only and
        ' has its button hidden. For example, index 3 leaves boxes 1 to 3 editable and empties 4
        ' to 6. An index outside 0 to 5, such as -1 when nothing is selected, matches no case and
        ' leaves all boxes unchanged.
        Select Case cboLevel.SelectedIndex
            ' Index 0 empties and locks all six boxes, so none can be typed in and none shows its
            ' button.
            Case 0
                txtLevel1.Text = ""
                txtLevel1.Properties.ReadOnly = True
                txtLevel1.Properties.Buttons(0).Visible = False
                txtLevel2.Text = ""
                txtLevel2.Properties.ReadOnly = True
                txtLevel2.Properties.Buttons(0).Visible = False
                txtLevel3.Text = ""
                txtLevel3.Properties.ReadOnly = True
                txtLevel3.Properties.Buttons(0).Visible = False
                txtLevel4.Text = ""
                txtLevel4.Properties.ReadOnly = True
                txtLevel4.Properties.Buttons(0).Visible = False
                txtLevel5.Text = ""
                txtLevel5.Properties.ReadOnly = True
                txtLevel5.Properties.Buttons(0).Visible = False
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
            Case 1
                txtLevel1.Properties.ReadOnly = False
                txtLevel1.Properties.Buttons(0).Visible = True
                txtLevel2.Text = ""
                txtLevel2.Properties.ReadOnly = True
                txtLevel2.Properties.Buttons(0).Visible = False
                txtLevel3.Text = ""
                txtLevel3.Properties.ReadOnly = True
                txtLevel3.Properties.Buttons(0).Visible = False
                txtLevel4.Text = ""
                txtLevel4.Properties.ReadOnly = True
                txtLevel4.Properties.Buttons(0).Visible = False
                txtLevel5.Text = ""
                txtLevel5.Properties.ReadOnly = True
                txtLevel5.Properties.Buttons(0).Visible = False
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
            Case 2
                txtLevel1.Properties.ReadOnly = False
                txtLevel1.Properties.Buttons(0).Visible = True
                txtLevel2.Properties.ReadOnly = False
                txtLevel2.Properties.Buttons(0).Visible = True
                txtLevel3.Text = ""
                txtLevel3.Properties.ReadOnly = True
                txtLevel3.Properties.Buttons(0).Visible = False
                txtLevel4.Text = ""
                txtLevel4.Properties.ReadOnly = True
                txtLevel4.Properties.Buttons(0).Visible = False
                txtLevel5.Text = ""
                txtLevel5.Properties.ReadOnly = True
                txtLevel5.Properties.Buttons(0).Visible = False
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
            Case 3
                txtLevel1.Properties.ReadOnly = False
                txtLevel1.Properties.Buttons(0).Visible = True
                txtLevel2.Properties.ReadOnly = False
                txtLevel2.Properties.Buttons(0).Visible = True
                txtLevel3.Properties.ReadOnly = False
                txtLevel3.Properties.Buttons(0).Visible = True
                txtLevel4.Text = ""
                txtLevel4.Properties.ReadOnly = True
                txtLevel4.Properties.Buttons(0).Visible = False
                txtLevel5.Text = ""
                txtLevel5.Properties.ReadOnly = True
                txtLevel5.Properties.Buttons(0).Visible = False
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
            Case 4
                txtLevel1.Properties.ReadOnly = False
                txtLevel1.Properties.Buttons(0).Visible = True
                txtLevel2.Properties.ReadOnly = False
                txtLevel2.Properties.Buttons(0).Visible = True
                txtLevel3.Properties.ReadOnly = False
                txtLevel3.Properties.Buttons(0).Visible = True
                txtLevel4.Properties.ReadOnly = False
                txtLevel4.Properties.Buttons(0).Visible = True
                txtLevel5.Text = ""
                txtLevel5.Properties.ReadOnly = True
                txtLevel5.Properties.Buttons(0).Visible = False
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
            ' Index 5 opens boxes 1 to 5 and still locks txtLevel6. No case here makes txtLevel6
            ' editable.
            Case 5
                txtLevel1.Properties.ReadOnly = False
                txtLevel1.Properties.Buttons(0).Visible = True
                txtLevel2.Properties.ReadOnly = False
                txtLevel2.Properties.Buttons(0).Visible = True
                txtLevel3.Properties.ReadOnly = False
                txtLevel3.Properties.Buttons(0).Visible = True
                txtLevel4.Properties.ReadOnly = False
                txtLevel4.Properties.Buttons(0).Visible = True
                txtLevel5.Properties.ReadOnly = False
                txtLevel5.Properties.Buttons(0).Visible = True
                txtLevel6.Text = ""
                txtLevel6.Properties.ReadOnly = True
                txtLevel6.Properties.Buttons(0).Visible = False
        End Select
    End Sub
    Private Sub cboLevel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLevel.SelectedIndexChanged
        ' The read-only check skips the reset while cboLevel is locked. Setting its index in that
        ' state keeps the level boxes and their text as they are.
        If cboLevel.Properties.ReadOnly = False Then
            changeLevel()
        End If
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged

    End Sub

End Class
