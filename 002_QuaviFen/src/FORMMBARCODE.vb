' Lets the user pick which items get barcode labels, and how many of each, and then fills the
' label table for printing. RefreshGrid loads item rows into an editable grid through a MySQL data
' adapter that the form keeps. SaveGridData writes each finished row edit back through that same
' adapter, so RefreshGrid must run before any save. The select, deselect and refresh buttons share
' one filter: an exact group and code, a group's INISIAL prefix, or no filter at all. The generate
' button then expands every checked row into one LBARCODE row per requested copy and opens the
' print popup.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class FormMBarcode
    ''' <summary>
    ''' Grid state shared by RefreshGrid and SaveGridData: the table bound to the grid, the adapter
    ''' that filled it, and a command builder tied to that adapter. Each refresh replaces all three.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT KLP,KODE,NAMA,BARCODE,HJUAL,QTY_CETAK,CENTANG FROM MBARANG "
            ' A non-empty item code wins and matches exactly one group and code pair. With only a
            ' group, the filter widens to every group whose INISIAL starts with that group's
            ' INISIAL. For example, INISIAL "A1" also matches groups "A1B" and "A10". With both
            ' boxes empty, no WHERE is added and every item is loaded.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sInisial As String
                    sInisial = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL = sSQL & "WHERE KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%')" & vbCrLf
                End If
            End If
            sSQL = sSQL & "ORDER BY NAMA" & vbCrLf
            ' The adapter is rebuilt from the SELECT just composed, so later saves target the same
            ' columns and rows that the grid shows.
            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveGridData()
        Try
            Dim oView As DevExpress.XtraGrid.Views.Base.ColumnView = GridControl1.FocusedView
            ' CloseEditor pushes any value still in an open cell editor into the row before the
            ' row is validated and saved.
            oView.CloseEditor()
            If oView.UpdateCurrentRow Then
                ' The builder derives the UPDATE from the adapter's SELECT. Update then sends only
                ' the rows in dtRetail whose state is modified.
                Dim cb As New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cb.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Leaves row validation failures to the grid without its own error dialog.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' Saves after each committed row edit, so QTY_CETAK and CENTANG changes reach MBARANG
        ' before labels are generated.
        SaveGridData()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim theColumn As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If theColumn.Name = "ROW_NO" Then
            ' Data rows show their 1-based source index, so index 0 displays "1.". Rows with a
            ' negative index show the total row count instead, for example "12." when the view
            ' holds 12 rows.
            If e.ListSourceRowIndex >= 0 Then e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "." Else e.DisplayText = (GridView1.RowCount).ToString & "."
        End If
    End Sub
    Private Sub FormMBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While a cell is being edited, Escape is left to the editor and the form stays open.
            If Not GridView1.IsEditing Then Me.Close()
        End If
    End Sub

    Private Sub FormMBarcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The label table is emptied first, so each run holds only the current selection.
        ExecuteSQL("DELETE FROM LBARCODE")
        ' Only checked items with at least one copy requested are expanded. This reads the
        ' database, not the grid.
        sSQL = "SELECT NAMA,BARCODE,HJUAL AS HARGA,QTY_CETAK FROM MBARANG WHERE QTY_CETAK>=1 AND CENTANG='1'"
        Dim dsTemp As New DataSet
        dsTemp = GetDataSet("MBARANG", sSQL)
        With frmProgress
            .Show()
            .PB.Properties.Minimum = 0
            ' The bar advances one step per item, not per inserted label, so its maximum is the
            ' item count.
            .PB.Properties.Maximum = dsTemp.Tables("MBARANG").Rows.Count
            .PB.Properties.Step = 1
            .PB.Properties.PercentView = True
            .Text = "Create Data Barcode"
            .Update()
        End With
        If dsTemp.Tables("MBARANG").Rows.Count > 0 Then
            For i = 0 To dsTemp.Tables("MBARANG").Rows.Count - 1
                Dim sNamaBarang As String
                Dim sKodeBarang As String
                Dim dHarga As Double
                Dim dQtyCetak As Double
                sNamaBarang = dsTemp.Tables("MBARANG").Rows(i).Item("NAMA").ToString
                sKodeBarang = dsTemp.Tables("MBARANG").Rows(i).Item("BARCODE").ToString
                dHarga = dsTemp.Tables("MBARANG").Rows(i).Item("HARGA")
                dQtyCetak = dsTemp.Tables("MBARANG").Rows(i).Item("QTY_CETAK")
                ' Shows how many items remain after this one. With 5 items, the first pass shows
                ' "4. " followed by the name.
                frmProgress.lblInfo.Text = CStr(dsTemp.Tables("MBARANG").Rows.Count - (i + 1)) & ". " & sNamaBarang
                frmProgress.lblInfo.Update()
                ' One LBARCODE row is inserted per copy. With QTY_CETAK 3 there are three
                ' identical inserts. A fractional 2.5 runs j = 1 and 2, giving two inserts.
                For j = 1 To dQtyCetak
                    sSQL = "INSERT INTO LBARCODE(NAMA,BARCODE,HARGA) VALUES ('" & MySqlHelper.EscapeString(sNamaBarang) & "','" & MySqlHelper.EscapeString(sKodeBarang) & "','" & dHarga & "')"
                    ExecuteSQL(sSQL)
                Next
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
        End If
        ' The progress form closes before the print popup opens modally, with LBARCODE already
        ' filled.
        frmProgress.Close()
        ' Panggil Print
        FormPopUpCetakBarcode.ShowDialog()
    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Any change to the group code, typed or set from a prompt, refreshes the group name shown
        ' beside it.
        txtNamaKlpBarang.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False, _
                      New String() {"KODE"}, New Integer() {300, 150, 150}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 1 matches KODE in the prompt's NAMA, KODE, INISIAL column list.
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the item code, and F1 opens the same group prompt as the edit
            ' button.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG",
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False,
                      New String() {"KODE"}, New Integer() {300, 150, 150}, New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name is looked up by group and code together, so it depends on the current text
        ' in txtKlpBarang.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                      New String() {"NAMA"}, New Integer() {300, 300, 100, 120}, New Boolean() {True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group is set before the code so that the code's EditValueChanged lookup uses the
            ' new group. Indexes 0, 2 and 3 match NAMA, KLP and KODE in the prompt query.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the item code box reloads the grid with the current filter.
            RefreshGrid()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                      New String() {"NAMA"}, New Integer() {300, 300, 100, 120}, New Boolean() {True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Reloads the grid so it reflects filter edits, and discards the current table and
        ' adapter.
        RefreshGrid()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Checks every item matching the same filter as RefreshGrid. With both boxes empty, every
        ' row in MBARANG is updated.
        sSQL = "UPDATE MBARANG SET CENTANG='1' "
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String
                sInisial = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL = sSQL & "WHERE KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%')" & vbCrLf
            End If
        End If
        ExecuteSQL(sSQL)
        ' The grid is reloaded so the new CENTANG values appear.
        RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Unchecks items using the same filter rules as the check button. An empty filter clears
        ' CENTANG on all items.
        sSQL = "UPDATE MBARANG SET CENTANG='0' "
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String
                sInisial = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL = sSQL & "WHERE KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%')" & vbCrLf
            End If
        End If
        ExecuteSQL(sSQL)
        RefreshGrid()
    End Sub
End Class
