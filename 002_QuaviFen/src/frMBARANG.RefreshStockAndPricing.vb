' Refreshes stock for chosen items and handles the small editors on the item master form:
' selecting items, choosing a discount mode and moving focus with Enter. The refresh button builds
' a query from the scope picked in ImageComboBoxEdit1. It then calls the stock procedure once per
' returned row and advances a shared progress form. Lookup prompts write their picks into
' txtKelBrg and txtKodeBrg. The EditValueChanged handlers of those two boxes then fill in the
' matching name fields.
Imports BELREVEX.CELLULAR
Imports System.Data
Imports DevExpress.XtraEditors
Imports QuaviFen.ModulGlobal
Imports System.Data.OleDb
Imports DevExpress.XtraGrid

Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string for Nothing, then doubles each backslash and each single quote so
    ''' the value can sit inside a quoted SQL literal; for example A'B\ becomes A''B\\.
    ''' </summary>
    Private Shared Function SqlEsc(ByVal s As String) As String
        Return If(s, "").Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Picks the items to refresh, runs sp_HitungStock for each one with the current store, group
    ''' and code, and shows progress; the panel is hidden only after a non-empty run finishes.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Select Case ImageComboBoxEdit1.SelectedIndex
            Case 0
                If txtKelBrg.Text = "" Then
                    MsgBox("Kel. Barang tidak boleh kosong...", MsgBoxStyle.Exclamation, "Perhatian")
                    txtKelBrg.Focus()
                    Exit Sub
                End If
                ' The item code filter is optional; with only a group given, every item in that
                ' group is refreshed.
                sSQL = "SELECT KLP,KODE,NAMA FROM MBARANG WHERE KLP='" & SqlEsc(txtKelBrg.Text) & "' " & IIf(txtKodeBrg.Text <> "", "AND KODE='" & SqlEsc(txtKodeBrg.Text) & "' ", "")
            Case 1
                ' Takes each group and code pair with negative stock in MGUDANGDETIL; NAMA is
                ' returned empty here, so the name is fetched per row further down.
                sSQL = "SELECT KLP,KODE,'' AS NAMA FROM MGUDANGDETIL WHERE STOCK<0 GROUP BY KLP,KODE"
            Case 2
                sSQL = "SELECT KLP,KODE,NAMA FROM MBARANG"
        End Select

        Try
            Dim ds As New DataSet
            ds = GetDataSet("MBARANG", sSQL)
            ' With zero rows nothing is shown, no message appears and the refresh panel stays
            ' open.
            If ds.Tables("MBARANG").Rows.Count > 0 Then
                frmProgress.Show()
                ' Set up the ProgressBar
                frmProgress.PB.Properties.Minimum = 0
                ' The maximum equals the row count and the step is 1, so after the last item the
                ' bar is exactly full.
                frmProgress.PB.Properties.Maximum = ds.Tables("MBARANG").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For i As Integer = 0 To ds.Tables("MBARANG").Rows.Count - 1
                    Dim sKLP As String = ds.Tables("MBARANG").Rows(i)("KLP").ToString
                    Dim sBRG As String = ds.Tables("MBARANG").Rows(i)("KODE").ToString
                    ' Each call has its own Try, so a failure on one item shows its message and
                    ' the loop moves on to the next item.
                    Try
                        ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(sKLP) & "','" & SqlEsc(sBRG) & "')")
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    Dim sNamaBarang As String = ds.Tables("MBARANG").Rows(i)("NAMA").ToString
                    ' Only rows from the negative-stock scope arrive with an empty NAMA; their
                    ' name is read from MBARANG by group and code.
                    If sNamaBarang = "" Then sNamaBarang = GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKLP) & "' AND KODE='" & SqlEsc(sBRG) & "'", "NAMA", "").ToString
                    frmProgress.lblInfo.Text = sNamaBarang
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                MsgBox("Proses Selesai")
                frmProgress.Close()
                PanelRefreshStock.Visible = False
            End If
        Catch ex As Exception
            ' Closes the progress form if the query or loop fails outside the per-item Try, so it
            ' does not stay open.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        PanelRefreshStock.Visible = False
    End Sub

    Private Sub txtKelBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelBrg.ButtonClick
        If ShowPrompt("Prompt Group Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", {"Kelompok Barang", "Kode", "Inisial"}, False, {"KODE"}, {300, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues follows the prompt query's column order, so index 1 is KODE from
            ' NAMA,KODE,INISIAL.
            txtKelBrg.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKelBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKelBrg.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBrg.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Group Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", {"Kelompok Barang", "Kode", "Inisial"}, False, {"KODE"}, {300, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBrg.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 2 is KLP and index 3 is KODE. The group is set first because the code box's
            ' change handler reads txtKelBrg to look up the item name.
            txtKelBrg.Text = sValues(2)
            txtKodeBrg.Text = sValues(3)
        End If
    End Sub

    Private Sub txtKodeBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBrg.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(2)
                txtKodeBrg.Text = sValues(3)
            End If
        End If
    End Sub

    Private Sub txtKelBrg_EditValueChanged(sender As Object, e As EventArgs) Handles txtKelBrg.EditValueChanged
        ' An empty result is passed as the default when no group matches, which blanks the name
        ' field.
        txtNamaKelBrg.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlEsc(txtKelBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBrg_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBrg.EditValueChanged
        ' The item name is looked up by group and code together, so a code typed under the wrong
        ' group shows an empty name.
        txtNamaKodeBrg.Text = GetFieldValue("MBARANG", "KLP='" & SqlEsc(txtKelBrg.Text) & "' AND KODE='" & SqlEsc(txtKodeBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtMaxStock_EditValueChanged(sender As Object, e As EventArgs) Handles txtMaxStock.EditValueChanged

    End Sub

    Private Sub txtMarkUp_EditValueChanged(sender As Object, e As EventArgs) Handles txtMarkUp.EditValueChanged

    End Sub

    Private Sub txtMarkUp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMarkUp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
        End If
    End Sub

    Private Sub rbDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles rbDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
        End If
    End Sub

    Private Sub rbDisc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbDisc.SelectedIndexChanged
        ' Index 0 is the percent mode, so only then is the percent sign shown.
        If rbDisc.SelectedIndex = 0 Then
            lblPersenDisc.Visible = True
        Else
            lblPersenDisc.Visible = False
        End If
        ' The amount is reset on every mode change so a value typed for one mode is not read under
        ' the other.
        txtDisc.Value = 0
    End Sub

    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged
    End Sub

    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the discount box triggers the save button, ending the keyboard
            ' entry sequence.
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub LookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles LookUpEdit1.EditValueChanged
        Dim editor As LookUpEdit = CType(sender, LookUpEdit)
        ' Finds the data-source row for the selected key; the result is Nothing when the editor is
        ' cleared or the key is not in the list.
        Dim row As DataRowView = _
            CType(editor.Properties.GetDataSourceRowByKeyValue(editor.EditValue), _
            DataRowView)
        If row Is Nothing Then
            TextEdit1.Text = ""
            TextEdit2.Text = ""
            Exit Sub
        End If
        TextEdit1.Text = row("INISIAL").ToString()
        TextEdit2.Text = row("KODE").ToString()
    End Sub

    Private Sub txtInisial_EditValueChanged(sender As Object, e As EventArgs) Handles txtInisial.EditValueChanged

    End Sub
    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilaiPecahan.Focus()
        End If
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' Opens the upload form as a child window of frmUtama and brings it to the front.
        frmUploadDataBarang.MdiParent = frmUtama
        frmUploadDataBarang.Show()
        frmUploadDataBarang.Focus()
    End Sub
End Class
