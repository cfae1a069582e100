' Lets the user fill the barcode field of item records with each item's group code followed by its
' item code. The scope is set by this form's controls. A selector switches between editable
' filters (index 0) and fixed fields that leave every item in scope, and a check box limits the
' run to items with no barcode yet. Picker prompts and lookups fill the group and item fields and
' show their names. The process button builds one UPDATE statement in the shared CELLULAR.sSQL and
' runs it.
Imports BELREVEX
Public Class frmProsesBarcodeMasterBarang
    Private Sub PanelRefreshStock_Paint(sender As Object, e As PaintEventArgs) Handles PanelRefreshStock.Paint

    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Escapes text for use inside single-quoted SQL literals. Backslashes are doubled first, then
    ''' single quotes, so a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub txtKelBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKelBrg.ButtonClick
        ' The picker runs the same query with the same layout as the F1 key handler below, so both
        ' paths fill the field in the same way.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG",
                                 New String() {"Kelompok Barang", "Kode", "Inisial"}, False,
                                 New String() {"KODE"},
                                 New Integer() {300, 100, 100},
                                 New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The index follows the SELECT column order (NAMA, KODE, INISIAL), so 1 takes KODE
            ' from the chosen row.
            txtKelBrg.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKelBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKelBrg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves the user on to the item code field.
            txtKodeBrg.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG",
                                 New String() {"Kelompok Barang", "Kode", "Inisial"}, False,
                                 New String() {"KODE"},
                                 New Integer() {300, 100, 100},
                                 New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBrg.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG" _
                     , "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                                 New Integer() {230, 150, 100, 120},
                                 New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The group is set before the code. That way the item name lookup, which fires when
            ' the code changes, already filters on the new group.
            txtKelBrg.Text = sValues(2)
            txtKodeBrg.Text = sValues(3)
        End If
    End Sub

    Private Sub txtKodeBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBrg.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG" _
                     , "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                                 New Integer() {230, 150, 100, 120},
                                 New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKelBrg.Text = sValues(2)
                txtKodeBrg.Text = sValues(3)
            End If
        End If
    End Sub

    Private Sub txtKelBrg_EditValueChanged(sender As Object, e As EventArgs) Handles txtKelBrg.EditValueChanged
        ' Shows the group name for the typed code. The default argument is passed for when no
        ' group row matches.
        txtNamaKelBrg.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKelBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBrg_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBrg.EditValueChanged
        ' The name is looked up by both group and code, because item codes are matched within a
        ' group here. This refreshes only when the code changes, not when the group alone is
        ' edited.
        txtNamaKodeBrg.Text = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(txtKelBrg.Text) & "' AND " &
                                            "KODE='" & SqlText(txtKodeBrg.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        ' At index 0 both fields can be typed in and their picker buttons show. At any other index
        ' they are locked and hidden, and the process ignores them.
        If ImageComboBoxEdit1.SelectedIndex = 0 Then
            txtKelBrg.Properties.ReadOnly = False
            txtKelBrg.Properties.Buttons(0).Visible = True

            txtKodeBrg.Properties.ReadOnly = False
            txtKodeBrg.Properties.Buttons(0).Visible = True
        Else
            txtKelBrg.Properties.ReadOnly = True
            txtKelBrg.Properties.Buttons(0).Visible = False

            txtKodeBrg.Properties.ReadOnly = True
            txtKodeBrg.Properties.Buttons(0).Visible = False
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            ' The barcode is KLP joined to KODE, so group A01 and code 0005 give A010005. The 1=1
            ' lets each later filter start with AND.
            CELLULAR.sSQL = "UPDATE MBARANG SET BARCODE=CONCAT(KLP,KODE) WHERE 1=1 " & vbCrLf
            ' When checked, rows that already have a barcode keep it.
            If CheckEdit1.Checked Then
                CELLULAR.sSQL &= "AND BARCODE='' " & vbCrLf
            End If

            If ImageComboBoxEdit1.SelectedIndex = 0 Then
                ' A filled item code limits the run to that one item in the chosen group. The
                ' group-only filter below is used only when the code is empty.
                If Not txtKodeBrg.Text = "" Then
                    CELLULAR.sSQL &= "AND KLP='" & SqlText(txtKelBrg.Text) & "' AND KODE='" & SqlText(txtKodeBrg.Text) & "' " & vbCrLf
                Else
                    If Not txtKelBrg.Text = "" Then
                        ' The group's initial is used to collect related groups, not only the
                        ' selected one.
                        Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKelBrg.Text) & "'", "INISIAL", "").ToString
                        If sInisial = "" Then CELLULAR.sSQL &= "AND KLP='" & SqlText(txtKelBrg.Text) & "' " & vbCrLf
                        Dim dsInisial As New DataSet
                        ' Picks every group whose initial starts with the selected group's
                        ' initial. For example, initial EL matches groups with EL and ELX.
                        dsInisial = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                        If dsInisial.Tables("MKLPBARANG").Rows.Count > 0 Then
                            CELLULAR.sSQL &= " AND KLP IN ( "
                            ' Builds a quoted, comma-separated list such as ('G1','G2'). The comma
                            ' is skipped after the last row so the IN clause stays well formed.
                            For i As Integer = 0 To dsInisial.Tables("MKLPBARANG").Rows.Count - 1
                                CELLULAR.sSQL = CELLULAR.sSQL & "'" & dsInisial.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                                If Not i = dsInisial.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    CELLULAR.sSQL &= ","
                                End If
                            Next
                            CELLULAR.sSQL &= ")"
                        End If
                    End If
                End If
            End If
            ' The message and closing run only if execution doesn't throw. On an exception the
            ' form stays open and the error is shown.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            MsgBox("Proses selesai.", MsgBoxStyle.Information, "Perhatian")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without running any update.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Me.Close()
    End Sub
End Class
