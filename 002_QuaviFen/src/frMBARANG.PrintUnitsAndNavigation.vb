' Lets the user delete an item, print the item list, choose item groups, keep fraction rows in
' MPECAHAN and step to the previous or next item. Many handlers share the sSQL string and the
' sValues array that ShowPrompt fills, so each prompt result is read as soon as the prompt
' returns. Printing runs in order: cmdCetak_Click resets and opens the panel, rbKriteria and
' txtKlpBarang set the scope, and SimpleButton1_Click builds the filter and shows the report.
' Navigation puts a numbered copy of the item keys in a temporary table on its own connection,
' then loads the neighbouring item through RefreshData.
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The delete stops if the item's KLP/KODE pair appears in TBELIB, TPERSEDIAANAWALB,
    ''' TTERIMARETURB or TRETURJUALB. Every check exits before any DELETE runs, so a blocked delete
    ''' changes nothing in the database or on the form.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M4", eTipeProses.Hapus, "") = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        If bValidFieldValue("TBELIB", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") Then
            MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If bValidFieldValue("TPERSEDIAANAWALB", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") Then
            MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If bValidFieldValue("TTERIMARETURB", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") Then
            MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If bValidFieldValue("TRETURJUALB", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") Then
            MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        ' The item row and its fraction rows share the same KLP/KODE key, so both deletes use the
        ' same condition and no MPECAHAN rows stay behind for the removed item.
        sSQL = "DELETE FROM MBARANG WHERE KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'"
        ExecuteSQL(sSQL)

        sSQL = "DELETE FROM MPECAHAN WHERE KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'"
        ExecuteSQL(sSQL)

        setTombol(True)

        ' Clearing txtKlp fires txtKlp_EditValueChanged. With an empty group the lookups find no
        ' row, so the name, initial and unit fields go blank, tracking goes to -1 and txtKode is
        ' emptied there as well.
        txtKlp.Text = ""
        txtNamaKlp.Text = ""
        txtKlpKode.Text = ""
        txtKode.Text = ""
        txtNama.Text = ""
        txtPN.Text = ""
        txtTracking.SelectedIndex = -1
        txtStn.Text = ""
        txtNamaStn.Text = ""
        txtStdBeli.Value = 0
        txtStdJual.Value = 0
        txtMinJual.Value = 0

        txtMinStock.Value = 0
        txtMaxStock.Value = 0

        txtKet.Text = ""

        MsgBox("Data berhasil dihapus", MsgBoxStyle.Information, "Pesan")
        cmdTambah.Focus()
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M4", eTipeProses.Cetak, "") = False Then Exit Sub
        ' Centres the panel on the form. For a 1000-wide form and a 400-wide panel, X = 500 - 200
        ' = 300.
        PanelCetak.Location = New Drawing.Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        txtKlpBarang.Text = ""
        ' The group field starts disabled because index 0 needs no group. If the index is already
        ' 0, setting it again may not raise SelectedIndexChanged, so the field is disabled here
        ' directly.
        txtKlpBarang.Enabled = False
        rbKriteria.SelectedIndex = 0


        PanelCetak.Visible = True
        rbKriteria.Focus()
    End Sub

    Private Sub txtKlp_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        ' The prompt query indents each group name by three more spaces for each SUB_INDEX level
        ' above 2, so the list shows the group tree. A SUB_INDEX outside 2–7 gives a NULL name.
        If ShowPrompt("Prompt Group Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {300, 150, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues is shared, so it is read right after the prompt returns, before any other
            ' prompt can overwrite it.
            txtKlp.Text = sValues(2)
        End If
    End Sub


    Private Sub txtKlp_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlp.EditValueChanged
        ' The name, initial and unit all come from the selected group row, so changing the group
        ' replaces any unit entered earlier.
        txtNamaKlp.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'", "NAMA", "").ToString
        txtKlpKode.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'", "INISIAL", "").ToString
        txtStn.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'", "SATUAN", "").ToString
        ' TRACKING is stored one-based and the combo is zero-based. A stored 4 selects index 3,
        ' which also shows the fraction panel. NULL becomes 0, which gives index -1 and clears the
        ' selection, as does an empty or unknown group (no row: an empty text, read as 0).
        txtTracking.SelectedIndex = Val(GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlp.Text) & "'", "IFNULL(TRACKING,0) AS TRACKING", "TRACKING")) - 1
        ' A non-empty group name means the group exists, and only then does AutoKode make a new
        ' code. Its errors are shown in a message instead of being raised. For an unknown group,
        ' any code left over from the previous group is cleared.
        If txtNamaKlp.Text <> "" Then
            Try
                AutoKode()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else
            txtKode.Text = ""
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = ""
        Dim sKriteria As String

        PanelCetak.Visible = False

        ' In group mode the filter takes every group whose INISIAL starts with the chosen group's
        ' initial, so subgroups are included: initial 01 matches 01, 0101 and 0102. An unknown
        ' code gives an empty initial, and LIKE '%' then matches every group.
        If rbKriteria.SelectedIndex = 1 Then
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim dsKlp As New DataSet
            dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
            If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                ' The matching codes are joined into a report filter: codes A and B give " [KLP]
                ' IN ( 'A','B')". If no group matches, no KLP condition is added.
                sFilter = sFilter & " [KLP] IN ( "
                For i As Integer = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                    sFilter = sFilter & "'" & dsKlp.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                    If i <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then sFilter = sFilter & ","
                Next
                sFilter = sFilter & ")" & vbCrLf
            End If
        End If

        ' Both branches add the same zero-stock condition when cboQtyNol is at index 0. In group
        ' mode AND joins it to the KLP list; in all-items mode it is the whole filter.
        If cboDetil.SelectedIndex = 1 Then
            If cboQtyNol.SelectedIndex = 0 Then
                If rbKriteria.SelectedIndex = 1 Then
                    sFilter = sFilter & " AND [STOCK] <> 0"
                Else
                    sFilter = sFilter & " [STOCK] <> 0"
                End If
            End If

        Else
            If cboQtyNol.SelectedIndex = 0 Then
                If rbKriteria.SelectedIndex = 1 Then
                    sFilter = sFilter & " AND [STOCK] <> 0"
                Else
                    sFilter = sFilter & " [STOCK] <> 0"
                End If
            End If

        End If

        sKriteria = ""
        If rbKriteria.SelectedIndex = 0 Then
            sKriteria = "Semua Barang"
        Else
            ' sKLP is the report's caption for the chosen scope: either the fixed all-items text,
            ' or the group code followed by its name.
            sKriteria = "Kelompok Barang : " & txtKlpBarang.Text & " - " & GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
        End If
        Dim sParameter() As String = {"sKLP"}
        Dim sValueData() As String = {sKriteria}
        ' cboDetil index 0 picks the detailed layout MBARANGDetil.repx; any other index picks
        ' MBARANG.repx. Both are loaded from the Report folder under the startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\" & IIf(cboDetil.SelectedIndex = 0, "MBARANGDetil.repx", "MBARANG.repx"), sFilter, sParameter, sValueData, "Print Master Barang", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        txtKlpBarang.Text = ""
        ' Going back to index 0 fires rbKriteria_SelectedIndexChanged, which disables the group
        ' field so the panel is ready for the next print.
        rbKriteria.SelectedIndex = 0
    End Sub

    Private Sub rbKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles rbKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' In all-items mode Enter prints at once. In group mode it moves to the group field,
            ' where Enter checks the code before printing.
            If rbKriteria.SelectedIndex = 0 Then
                SimpleButton1.PerformClick()
            Else
                txtKlpBarang.Focus()
            End If

        End If
    End Sub

    Private Sub rbKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbKriteria.SelectedIndexChanged
        If rbKriteria.SelectedIndex = 0 Then
            txtKlpBarang.Enabled = False
        Else
            txtKlpBarang.Enabled = True
        End If

    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged

    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty or unknown group opens the prompt instead of printing. Only a
            ' code found in MKLPBARANG starts the print. sValues(1) is taken as the code.
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtHBeli_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtHBeli.EditValueChanged

    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column = e.Column

        Select Case column.Name
            ' ListSourceRowIndex is the row's index in the data source, so index 0 shows "1.".
            ' After the grid is sorted, these numbers follow the data source order, not the screen
            ' order.
            Case "ROW_NO"
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
        End Select
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim column = e.Column
        Select Case column.Name
            Case "ROW_NO2"
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
        End Select
    End Sub

    ''' <summary>
    ''' Each time the name field loses focus its text is copied to txtPN, replacing anything typed
    ''' into txtPN before.
    ''' </summary>
    Private Sub txtNama_LostFocus(sender As Object, e As EventArgs) Handles txtNama.LostFocus
        txtPN.Text = txtNama.Text
    End Sub

    Private Sub txtTracking_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtTracking.SelectedIndexChanged
        ' Index 3, which is a stored TRACKING of 4, is the only choice that shows the fraction
        ' panel.
        If txtTracking.SelectedIndex = 3 Then
            panelPecahan.Visible = True
        Else
            panelPecahan.Visible = False
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs)
        ' The item is validated and saved before the dialog opens; if validation fails, nothing is
        ' saved and the dialog does not open.
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        frmTambahPecahan.ShowDialog()
    End Sub

    Private Sub GridView2_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView2.KeyDown
        ' The Delete key, SimpleButton4 and the grid's delete button all call DeletePecahan, so
        ' all three follow the same rules.
        If e.KeyCode = Keys.Delete Then
            DeletePecahan()
        End If

    End Sub
    Private Sub DeletePecahan()
        Try
            ' Fractions can be deleted only while cmdTambah is disabled, and only when the item
            ' has at least one MPECAHAN row.
            If cmdTambah.Enabled = True Then Exit Sub
            If bValidFieldValue("MPECAHAN", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") = False Then Exit Sub
            If MsgBox("Apakah pecahan " & GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "PECAHAN").ToString() & " ingin dihapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' A fraction counts as used when some TJUALB row's NAMA equals the item name, a
                ' space, and the focused row's PECAHAN text.
                If bValidFieldValue("TJUALB", "NAMA='" & SqlText(txtNama.Text & " " & GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "PECAHAN").ToString()) & "'") Then
                    MsgBox("Pecahan sudah digunakan di transaksi penjualan", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The row is deleted by the focused row's RECNUM, and then the grid is reloaded
                ' from the database.
                sSQL = "DELETE FROM MPECAHAN WHERE RECNUM='" & SqlText(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString()) & "'"
                ExecuteSQL(sSQL)
                RefreshGridPecahan()
                ' When the last fraction is removed, tracking becomes editable again. InputPecahan
                ' locks it each time a fraction is added.
                If bValidFieldValue("MPECAHAN", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'") = False Then
                    txtTracking.Properties.ReadOnly = False
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SimpleButton3_Click_1(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        InputPecahan()
    End Sub

    Private Sub txtNilaiPecahan_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilaiPecahan.EditValueChanged

    End Sub

    Private Sub txtNilaiPecahan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiPecahan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHPP.Focus()
        End If
    End Sub

    Private Sub txtHPP_EditValueChanged(sender As Object, e As EventArgs) Handles txtHPP.EditValueChanged

    End Sub

    Private Sub txtHPP_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHPP.KeyDown
        If e.KeyCode = Keys.Enter Then
            InputPecahan()
        End If
    End Sub
    Private Sub InputPecahan()
        Try
            ' The initial must not be empty, and the value and HPP must not be zero. The first
            ' field that fails is focused and nothing is inserted.
            If txtInisial.Text = "" Then
                MsgBox("Inisial tidak boleh kosong", MsgBoxStyle.Information)
                txtInisial.Focus()
                Exit Sub
            ElseIf txtNilaiPecahan.Value = 0 Then
                MsgBox("Nilai Pecahan tidak boleh kosong", MsgBoxStyle.Information)
                txtNilaiPecahan.Focus()
                Exit Sub
            ElseIf txtHPP.Value = 0 Then
                MsgBox("HPP tidak boleh kosong", MsgBoxStyle.Information)
                txtHPP.Focus()
                Exit Sub
            End If
            sSQL = "INSERT INTO MPECAHAN(KLP,KODE,NAMA,PECAHAN,HPP,INISIAL) VALUES (" & vbCrLf
            ' NAMA is the item name, the initial and the value joined with spaces, with the value
            ' written in the current culture. PECAHAN and HPP use the invariant culture so a
            ' decimal comma cannot break the numbers in the SQL: under a comma culture, 2.5 is
            ' written as "2,5" inside NAMA but as 2.5 in PECAHAN.
            sSQL = sSQL & "'" & SqlText(txtKlp.Text) & "','" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text & " " & txtInisial.Text & " " & txtNilaiPecahan.Value.ToString) & "'," & txtNilaiPecahan.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtHPP.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlText(txtInisial.Text) & "')" & vbCrLf
            ExecuteSQL(sSQL)
            RefreshGridPecahan()
            ' The value and HPP are reset for the next entry but the initial is kept, and focus
            ' goes back to it. Tracking is locked once the item has fractions.
            txtNilaiPecahan.Value = 0
            txtHPP.Value = 0
            txtInisial.Focus()
            txtTracking.Properties.ReadOnly = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        DeletePecahan()
    End Sub

    Private Sub GetNavigation(ByVal KLP As String, ByVal KODE As String, ByVal bNext As Boolean)
        Try
            ' With no current group, the item loaded is whichever MBARANG row the server returns
            ' first.
            If KLP = "" Then
                sSQL = "SELECT KLP,KODE FROM MBARANG LIMIT 1"
                Dim ds As New DataSet
                ds = GetDataSet("MBARANG", sSQL)
                If ds.Tables("MBARANG").Rows.Count > 0 Then
                    RefreshData(ds.Tables("MBARANG").Rows(0).Item("KLP").ToString, ds.Tables("MBARANG").Rows(0).Item("KODE").ToString)
                End If
            Else
                ' MySQL temporary tables exist only in the session that created them, so
                ' NAVIGATION is created, filled and read on this one connection. The settings
                ' supply the password encrypted, Decrypt_Word decodes it, and the port defaults to
                ' 3306.
                Dim constring As [String] = ""
                constring = "Server=" & GetSetting(sID & CL, "Database", "Server", "") & ";"
                constring += "Port=" & GetSetting(sID & CL, "Database", "Port", "3306") & ";"
                constring += "User ID=" & GetSetting(sID & CL, "Database", "User", "") & ";"
                constring += "Password=" & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & ";"
                constring += "Database=" & GetSetting(sID & CL, "Database", "Database", "") & ""

                Dim cn As New MySql.Data.MySqlClient.MySqlConnection(constring)
                cn.Open()
                Try
                sSQL = "CREATE TEMPORARY TABLE NAVIGATION(ID INT NOT NULL AUTO_INCREMENT,KLP VARCHAR(20) NULL,KODE VARCHAR(20) NULL,PRIMARY KEY(ID))" & vbCrLf
                ExecuteSQL_Single(cn, sSQL)

                ' AUTO_INCREMENT numbers the rows in the order they are inserted, so neighbouring
                ' items are ID±1: for a current item at ID 7, next reads ID 8 and previous reads
                ' ID 6.
                sSQL = "INSERT INTO NAVIGATION(KLP,KODE)" & vbCrLf
                sSQL = sSQL & "SELECT KLP,KODE FROM MBARANG "
                ExecuteSQL_Single(cn, sSQL)

                Dim ds As New DataSet
                ds = GetDataSetSingle(cn, "NAVIGATION", "SELECT * FROM NAVIGATION WHERE KLP='" & SqlText(KLP) & "' AND KODE='" & SqlText(KODE) & "'")
                ' If the current KLP/KODE is not in MBARANG, nothing is found and no item is
                ' loaded.
                If ds.Tables("NAVIGATION").Rows.Count > 0 Then
                    Dim ds2 As New DataSet
                    If bNext = True Then
                        ds2 = GetDataSetSingle(cn, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & (CInt(ds.Tables("NAVIGATION").Rows(0).Item("ID")) + 1) & " ")
                    Else
                        ds2 = GetDataSetSingle(cn, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & (CInt(ds.Tables("NAVIGATION").Rows(0).Item("ID")) - 1) & " ")
                    End If

                    ' No row at ID±1 means the current item is the last or the first, so a message
                    ' is shown and the form keeps the current item.
                    If ds2.Tables("FAKTUR").Rows.Count > 0 Then
                        RefreshData(ds2.Tables("FAKTUR").Rows(0).Item("KLP").ToString, ds2.Tables("FAKTUR").Rows(0).Item("KODE").ToString)
                    Else

                        If bNext = True Then
                            MsgBox("Data Terakhir", MsgBoxStyle.Information)
                        Else
                            MsgBox("Data Awal", MsgBoxStyle.Information)
                        End If

                    End If
                End If
                Finally
                    ' The table is dropped before the connection closes, even when a query above
                    ' fails.
                    ExecuteSQL_Single(cn, "DROP TEMPORARY TABLE IF EXISTS NAVIGATION")
                    cn.Close()
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Shared Function SqlText(ByVal value As String) As String
        ' Nothing is turned into an empty string before escaping, so a null input gives "".
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' Both buttons navigate from the group and code currently on the form.
        GetNavigation(txtKlp.Text, txtKode.Text, True)
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        GetNavigation(txtKlp.Text, txtKode.Text, False)
    End Sub

    Private Sub rbMarkUp_KeyDown(sender As Object, e As KeyEventArgs) Handles rbMarkUp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtMarkUp.Focus()
        End If
    End Sub

    Private Sub rbMarkUp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbMarkUp.SelectedIndexChanged
        If rbMarkUp.SelectedIndex = 0 Then
            lblPersenMarkUp.Visible = True
        Else
            lblPersenMarkUp.Visible = False
        End If
        ' The mark-up is reset on every switch, so a number typed as a percentage is not used as
        ' an amount, or the other way round.
        txtMarkUp.Value = 0
    End Sub

    Private Sub txtHJual_EditValueChanged(sender As Object, e As EventArgs) Handles txtHJual.EditValueChanged

    End Sub

    Private Sub repDeletePecahan_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDeletePecahan.ButtonClick
        DeletePecahan()
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ImageComboBoxEdit1.SelectedIndexChanged
        ' Index 0 lets the user type the group and code; every other index makes both read-only.
        If ImageComboBoxEdit1.SelectedIndex = 0 Then
            txtKelBrg.Properties.ReadOnly = False
            txtKodeBrg.Properties.ReadOnly = False
        Else
            txtKelBrg.Properties.ReadOnly = True
            txtKodeBrg.Properties.ReadOnly = True
        End If
    End Sub

    Private Sub cmdRefreshStock_Click(sender As Object, e As EventArgs) Handles cmdRefreshStock.Click
        ' ReadOnly is also set directly here because the combo may already be at index 0, and then
        ' its SelectedIndexChanged handler does not run.
        ImageComboBoxEdit1.SelectedIndex = 0
        txtKelBrg.Properties.ReadOnly = False
        txtKodeBrg.Properties.ReadOnly = False
        txtKelBrg.Text = ""
        txtKodeBrg.Text = ""

        PanelRefreshStock.Location = New Drawing.Point(Me.Width / 2 - PanelRefreshStock.Width / 2, Me.Height / 2 - PanelRefreshStock.Height / 2)
        PanelRefreshStock.Visible = True
    End Sub
End Class
