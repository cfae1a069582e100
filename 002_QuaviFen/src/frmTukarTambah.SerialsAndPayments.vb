' Handles serial-number entry for the focused outgoing item line in GridView2, and the choice and
' default amounts of the received and paid payment types. frmSN2 reads the focused row and copies
' price, invoice, group, code and warehouse into shared ModulGlobal fields. For tracked items it
' refills IMEITEMP for this session's RANDOM_ID from TTUKARTAMBAHC and then opens frmNewSN modally
' for the outgoing side. txtTerima and txtBayar pick a type from MTIPEBAYAR through ShowPrompt,
' either by button or by F1, and Enter prefills the matching amount from txtNetto.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Does nothing while bDariFormKey is set, while saving is disabled, or when the new-item row
    ''' has focus, so the dialog opens only for an existing line during editing.
    ''' </summary>
    Private Sub frmSN2()
        Try
            If bDariFormKey Then Exit Sub

            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = True Then Exit Sub

            ' Keeps the focused handle in the form-level iLastRow before the modal dialog moves
            ' focus away.
            iLastRow = GridView2.FocusedRowHandle
            ' Cells are read as strings, so a DBNull cell gives an empty string rather than an
            ' error.
            Dim sKLP As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "GD").ToString
            Dim sTracking As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString
            Dim sRecnumBarang As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
            txtRecnum2.Text = sRecnumBarang
            ' CDbl throws on an empty price cell. The Catch then shows the error and ends the
            ' routine without opening the dialog.
            ModulGlobal.snHarga = CDbl(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA"))
            ' The current line is published through shared ModulGlobal fields instead of being
            ' passed as parameters.
            ModulGlobal.snNota = txtFaktur.Text
            ModulGlobal.snKLP = sKLP
            ModulGlobal.snKode = sKode
            ModulGlobal.snGD = sGD

            ' Both flags are reset after a single pass, so the next call runs the normal checks
            ' again.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If

            ' Only items whose TRACKING cell is "1" carry serial numbers, and only they open the
            ' dialog.
            If sTracking = "1" Then
                ' Clearing this session's rows first leaves IMEITEMP holding only the serials of
                ' the chosen invoice line, not those of a line opened earlier. GD is copied as an
                ' empty string.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & ModulGlobal.RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL + "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD,'" & ModulGlobal.RANDOM_ID & "' AS RANDOM_ID FROM TTUKARTAMBAHC " & _
                        "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_BARANG='" & MySqlHelper.EscapeString(sRecnumBarang) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)

                ' Refresh runs before the fields are set, and the caption, form kind and Keluar
                ' mode mark the dialog as serving the outgoing side.
                ModulGlobal.bCtrl_F4 = False
                frmNewSN.Refresh()

                frmNewSN.sRecnuMBARANG = sRecnumBarang
                frmNewSN.Text = "Serial Number - Tukar Tambah [K]"
                frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Keluar
                frmNewSN.txtNamaBarang.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                frmNewSN.ShowDialog()

                ' Once the modal dialog closes, the default form instance is released, so the next
                ' open starts with fresh fields.
                frmNewSN = Nothing
            End If

            GridView2.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Swallowing every keypress stops free typing, so a name can only be picked from the lookup
    ''' list.
    ''' </summary>
    Private Sub reLookNama_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        e.Handled = True
    End Sub
    Private Sub reLookNama2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama2.KeyPress
        e.Handled = True
    End Sub

    Private Sub txtTerima_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTerima.ButtonClick
        ' Only a confirmed prompt changes the field, and it takes the second value of the chosen
        ' row.
        If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", _
                            "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, _
                            {"KODE"}, {300, 100}, {True, True}, _
                            ModulGlobal.enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTerima.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBayar.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", _
                            "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, _
                            {"KODE"}, {300, 100}, {True, True}, _
                            ModulGlobal.enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtBayar.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtTerima_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerima.KeyDown
        ' For example, with a net of -150000, Enter on an empty received amount fills in 150000.
        ' An amount that is already non-zero is left as it is.
        If e.KeyCode = Keys.Enter Then
            If txtNilaiTerima.Value = 0 Then
                txtNilaiTerima.Value = txtNetto.Value * -1
            End If
            txtNilaiTerima.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", _
                               "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, _
                               {"KODE"}, {300, 100}, {True, True}, _
                               ModulGlobal.enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTerima.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    Private Sub txtBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on a zero paid amount copies the net unchanged, so a net of 200000 gives
            ' 200000.
            If txtNilaiBayar.Value = 0 Then
                txtNilaiBayar.Value = txtNetto.Value
            End If
            txtNilaiBayar.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", _
                               "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, _
                               {"KODE"}, {300, 100}, {True, True}, _
                               ModulGlobal.enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtBayar.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub


    Private Sub txtTerima_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTerima.EditValueChanged

    End Sub
End Class
