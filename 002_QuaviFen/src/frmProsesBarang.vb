' Lists rows of the MBARANG item table in an editable grid, filtered by item group, item code, a
' P/N range and a free-text search, and writes grid edits and deletions back to MySQL. RefreshGrid
' builds the SELECT, fills dtRetail through daRetail and binds it. SaveGridData later reuses that
' same adapter to push edited rows, so a grid load must come before any save. Lookup prompts fill
' the filter boxes, and Enter moves focus from group to code to both P/N boxes and then runs the
' search. Price-level columns are shown or hidden by the MSYSTEM setting, a hotkey and two check
' boxes, and a second button prints a price report whose criteria are built from the same filter
' boxes.
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports System.Threading
Imports BELREVEX.CELLULAR

Public Class frmProsesBarang
    ''' <summary>
    ''' Table, adapter and builder from the latest RefreshGrid. Each refresh replaces all three, and
    ''' SaveGridData writes through this adapter into whatever table is stored here.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Row handle refocused after each refresh. Only the delete handler changes it, to the row
    ''' above the deleted one, so every other refresh reuses the last value.
    ''' </summary>
    Dim iLastRow As Integer = 0

    Private Sub RefreshGrid(ByVal bCari As Boolean)
        Try
            ' With every filter box empty and bCari False, the query is the whole table ordered by
            ' NAMA, with no WHERE clause.
            sSQL = "SELECT A.* FROM MBARANG A "
            ' The P/N range takes precedence: group, code and name filters apply only while both
            ' P/N boxes are empty. An empty end box ends the range at the start box, and an empty
            ' start box starts it at an empty string.
            If txtPN_d.Text = "" And txtPN_s.Text = "" Then
                ' A code narrows the result to one item, matched together with the group box as
                ' typed. If the group box is empty, the clause compares KLP with an empty string.
                If txtKodeBarang.Text <> "" Then
                    sSQL += "WHERE A.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND A.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                    ' In search mode, combo index 1 searches NAMA and any other index searches
                    ' BARCODE, as a contains match; e.g. txtCari "abc" at index 0 adds AND
                    ' A.BARCODE LIKE '%abc%'. With bCari False the IIf yields an empty string, so
                    ' only a line break is appended.
                    sSQL += IIf(bCari, "AND " & IIf(Me.ImageComboBoxEdit1.SelectedIndex = 1, "A.NAMA", "A.BARCODE") & " LIKE '%" & MySqlHelper.EscapeString(Me.txtCari.Text) & "%' " & "", "") & vbCrLf

                Else
                    If txtKlpBarang.Text <> "" Then
                        ' The group's INISIAL is looked up and used as a prefix. A group whose
                        ' INISIAL is "01" therefore also brings in groups whose INISIAL is "0101"
                        ' or "0102".
                        Dim sKlp As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        sSQL += "WHERE A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sKlp) & "%')" & vbCrLf
                        sSQL += IIf(bCari, "AND " & IIf(Me.ImageComboBoxEdit1.SelectedIndex = 1, "A.NAMA", "A.BARCODE") & " LIKE '%" & MySqlHelper.EscapeString(Me.txtCari.Text) & "%' " & "", "") & vbCrLf
                    Else
                        ' With neither group nor code, the search is the only possible condition,
                        ' so it opens the WHERE clause itself.
                        sSQL += IIf(bCari, "WHERE " & IIf(Me.ImageComboBoxEdit1.SelectedIndex = 1, "A.NAMA", "A.BARCODE") & " LIKE '%" & MySqlHelper.EscapeString(Me.txtCari.Text) & "%' " & "", "") & vbCrLf
                    End If
                End If
            Else
                ' Example: start "A100" with the end box empty gives BETWEEN 'A100' AND 'A100',
                ' which is an exact P/N match.
                sSQL += "WHERE A.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                sSQL += IIf(bCari, "AND " & IIf(Me.ImageComboBoxEdit1.SelectedIndex = 1, "A.NAMA", "A.BARCODE") & " LIKE '%" & MySqlHelper.EscapeString(Me.txtCari.Text) & "%' " & "", "") & vbCrLf
            End If
            sSQL += "ORDER BY A.NAMA"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' The builder derives INSERT, UPDATE and DELETE commands from the adapter's
            ' single-table SELECT. It needs a key column in the result to form the UPDATE's WHERE
            ' clause.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            ' Binding a fresh table drops any grid edits that were still held only in the
            ' previously bound table.
            grdGrid.DataSource = dtRetail

            GridView6.FocusedRowHandle = iLastRow
        Catch ex As Exception
            ' Any failure while building, connecting or filling is only shown in a message box. In
            ' that case the grid stays bound to the table it had before.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveGridData()
        Try
            With grdGrid.FocusedView
                ' CloseEditor commits the cell being edited into the row, and UpdateCurrentRow
                ' posts the row to dtRetail. The database is written only when that posting
                ' succeeds.
                DirectCast(grdGrid.FocusedView, ColumnView).CloseEditor()
                If DirectCast(grdGrid.FocusedView, ColumnView).UpdateCurrentRow = True Then
                    Dim cbRetail As New MySqlCommandBuilder(daRetail)
                    daRetail.UpdateCommand = cbRetail.GetUpdateCommand()
                    ' Update sends every added, modified or deleted row of dtRetail, not just the
                    ' focused one. If RefreshGrid has never run, daRetail is Nothing and the error
                    ' only reaches the message box.
                    daRetail.Update(dtRetail)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Reloads without the text search, so txtCari is ignored even if it holds text.
        RefreshGrid(False)
        GridView6.Focus()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' F1 in the box opens the same group prompt. A confirmed pick puts the chosen KODE into
        ' the box.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves along the filter chain: group, code, P/N start, P/N end, and then the
            ' search button.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Indices 2, 3 and 0 match the positions of KLP, KODE and NAMA in the prompt query.
            ' The group is set before the code because assigning the code fires
            ' txtKodeBarang_EditValueChanged, which looks the name up by both.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the last filter box acts as the search button, which reloads the grid and
            ' focuses it.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Runs on every change of the code, including each keystroke, and looks the name up by the
        ' current group and code. A code typed before its group is therefore looked up against the
        ' old group.
        txtNamaBarang.Text = CStr(GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", ""))
    End Sub

    Private Sub GridView6_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        ' Each row posted in the grid is written straight to the database; there is no separate
        ' save step.
        SaveGridData()
    End Sub

    Private Sub frmProsesBarang_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs every time the form gets focus, so it resets whatever Ctrl+H or the check boxes
        ' set. Level "1" hides the extra price columns, "3" shows HJUAL2 and HJUAL3, and any other
        ' value shows all three plus PanelControl2.
        If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1" Then
            GridView6.Columns("HJUAL2").Visible = False
            GridView6.Columns("HJUAL3").Visible = False
            GridView6.Columns("HJUAL4").Visible = False
            PanelControl2.Visible = False
        ElseIf GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "3" Then
            GridView6.Columns("HJUAL2").Visible = True
            GridView6.Columns("HJUAL3").Visible = True
            GridView6.Columns("HJUAL4").Visible = False
            PanelControl2.Visible = False
        Else
            GridView6.Columns("HJUAL2").Visible = True
            GridView6.Columns("HJUAL3").Visible = True
            GridView6.Columns("HJUAL4").Visible = True
            PanelControl2.Visible = True
        End If
    End Sub

    Private Sub frmProsesBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' VB evaluates = before And, so this condition means Ctrl held together with F.
        If e.Control And e.KeyCode = Keys.F Then Me.txtCari.Focus()
        If e.Control And e.KeyCode = Keys.H Then
            ' Ctrl+H does nothing at level "1". Otherwise it toggles on HJUAL2's visibility: it
            ' either hides all three columns or reshows the ones the level allows, at fixed
            ' positions.
            If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString <> "1" Then
                If GridView6.Columns("HJUAL2").Visible = True Then
                    GridView6.Columns("HJUAL2").Visible = False
                    GridView6.Columns("HJUAL3").Visible = False
                    GridView6.Columns("HJUAL4").Visible = False
                Else
                    If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "3" Then
                        GridView6.Columns("HJUAL2").Visible = True
                        GridView6.Columns("HJUAL3").Visible = True
                        GridView6.Columns("HJUAL4").Visible = False
                        GridView6.Columns("HJUAL2").VisibleIndex = 5
                        GridView6.Columns("HJUAL3").VisibleIndex = 6
                        PanelControl2.Visible = False
                    Else
                        GridView6.Columns("HJUAL2").Visible = True
                        GridView6.Columns("HJUAL3").Visible = True
                        GridView6.Columns("HJUAL4").Visible = True
                        GridView6.Columns("HJUAL2").VisibleIndex = 4
                        GridView6.Columns("HJUAL3").VisibleIndex = 5
                        GridView6.Columns("HJUAL4").VisibleIndex = 6
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub frmProsesBarang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the main panel 20 pixels smaller than the form in each direction.
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - 20
    End Sub

    Private Sub frmProsesBarang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bAdaPoin is read only once, at load, so the POIN column keeps this visibility for the
        ' form's lifetime.
        If bAdaPoin = True Then
            GridView6.Columns("POIN").Visible = True
        Else
            GridView6.Columns("POIN").Visible = False
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        RefreshGrid(False)
        ' After the refresh, the thread waits 200 ms and then processes pending window messages
        ' before the report is opened.
        Thread.Sleep(200)
        Application.DoEvents()
        Dim sInfo As String = ""
        Dim sCriteria As String = ""
        If txtPN_d.Text = "" And txtPN_s.Text = "" Then
            If txtKlpBarang.Text = "" Then
                sInfo = "Semua Barang"
            Else
                sInfo = "Kel. Barang : " & GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
                ' Report criteria use the report engine's filter syntax, where a quote inside a
                ' literal is doubled rather than escaped.
                sCriteria = "[KLP] = '" & txtKlpBarang.Text.Replace("'", "''") & "' "
                If txtKodeBarang.Text = "" Then
                    ' Without a code the grid shows every group whose INISIAL starts with the
                    ' chosen group's, so the report takes the same groups.
                    Dim sKlp As String = GetFieldValueParam("MKLPBARANG", "KODE", txtKlpBarang.Text, "INISIAL").ToString
                    sCriteria = FilterIn("[KLP]", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE CONCAT(@p0,'%')", sKlp)
                End If
            End If
        Else
            ' With the end box empty, the caption shows a blank end while the criteria repeat the
            ' start; e.g. start "A1" gives "[PN] BETWEEN ('A1','A1')".
            sInfo = "Dari PN : " & txtPN_d.Text & " s.d " & txtPN_s.Text
            sCriteria = "[PN] BETWEEN ('" & txtPN_d.Text.Replace("'", "''") & "','" & If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text).Replace("'", "''") & "')"
        End If

        ' Captions and values pair by position: Kriteria takes sInfo and NamaPerusahaan takes the
        ' company name. This local sValues shadows the one the prompts fill.
        Dim sCaptKriteria() As String = {"Kriteria", "NamaPerusahaan"}
        Dim sValues() As String = {sInfo, GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\MHargaBarang.repx", _
                         sCriteria, sCaptKriteria, sValues, _
                         "Print Harga Master Barang", False, True, "", "", Nothing, Nothing, eJTrans.Master, _
                         "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtCari_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCari.EditValueChanged
        ' Reloads the whole grid from the database on every edit of the search box, so each
        ' keystroke issues a query.
        RefreshGrid(True)
    End Sub

    Private Sub txtCari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid(True)
            GridView6.Focus()
        End If
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' KLP and KODE of the focused row together identify the item in every check and delete
            ' below.
            Dim sKlp As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KLP").ToString
            Dim sKode As String = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE").ToString
            ' A matching row in TBELIB or TPERSEDIAANAWALB stops the delete before anything is
            ' removed.
            If bValidFieldValue("TBELIB", "KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'") = True Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TPERSEDIAANAWALB", "KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'") = True Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' Makes the refresh below focus the row above the deleted one.
            iLastRow = GridView6.FocusedRowHandle - 1

            sSQL = "DELETE FROM MBARANG WHERE KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'"
            ExecuteSQL(sSQL)
            ' Rows in MPECAHAN with the same group and code are removed after the item itself, as
            ' a separate statement.
            sSQL = "DELETE FROM MPECAHAN WHERE KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid(False)

            MsgBox("Data berhasil dihapus", MsgBoxStyle.Information, "Pesan")
        End If
    End Sub

    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        ' Shows all three extra price columns at positions 4 to 6 regardless of LEVEL_HARGA_JUAL.
        ' The next activation of the form applies the setting again.
        If CheckEdit1.Checked = True Then
            GridView6.Columns("HJUAL2").Visible = True
            GridView6.Columns("HJUAL3").Visible = True
            GridView6.Columns("HJUAL4").Visible = True
            GridView6.Columns("HJUAL2").VisibleIndex = 4
            GridView6.Columns("HJUAL3").VisibleIndex = 5
            GridView6.Columns("HJUAL4").VisibleIndex = 6
        Else
            GridView6.Columns("HJUAL2").Visible = False
            GridView6.Columns("HJUAL3").Visible = False
            GridView6.Columns("HJUAL4").Visible = False
        End If
    End Sub

    Private Sub CheckEdit2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit2.CheckedChanged
        If CheckEdit2.Checked = True Then
            GridView6.Columns("HBELI").Visible = True
            ' When shown, HBELI is placed at position 2.
            GridView6.Columns("HBELI").VisibleIndex = 2
        Else
            GridView6.Columns("HBELI").Visible = False
        End If
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged

    End Sub
End Class
