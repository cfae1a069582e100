' Maintains the item-group master table MKLPBARANG (code, initial, name, unit, buy/sell prices,
' minimum sell price and tracking choice) from a single entry form. The bEdit flag decides whether
' a save runs an INSERT or an UPDATE: Tambah clears it and proposes the next numeric code, while
' RefreshData sets it after loading a row picked in the prompt grid. setTombol switches between a
' browse state (only Add enabled, fields read-only) and an edit state (fields editable, Save
' enabled). SimpanData runs DataIsValid first and returns the form to the browse state only after
' a successful write. The Enter-key handlers chain focus through the fields and end in a save.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Public Class frmPromptKelBarang

    ''' <summary>
    ''' True while the loaded record is being changed, so SimpanData builds an UPDATE keyed on
    ''' txtKode and DataIsValid skips the insert-only duplicate checks; false means the next save
    ''' inserts.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling backslashes and single quotes, so
    ''' O'Ne\l becomes O''Ne\\l; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Every toolbar button takes its icon from the main form's shared image list, by fixed index.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives the browse state: only Add is enabled and the fields become read-only. False
    ''' gives the edit state: Change, Delete and Save are enabled and the fields become editable.
    ''' Callers that must keep Change or Delete off disable them again afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtKode.Text = ""
        txtInisial.Text = ""
        txtNama.Text = ""
        ' The unit name box is cleared separately because it is only filled by
        ' luSatuan_EditValueChanged.
        luSatuan.Text = ""
        txtNamaSatuan.Text = ""
        txtStdBeli.Value = 0
        txtStdJual.Value = 0
        txtMinJual.Value = 0
        ' Index -1 leaves no tracking option selected; SimpanData then stores it as 0.
        txtTracking.SelectedIndex = -1
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' A true argument makes the fields editable and false makes them read-only. The lookup's
    ''' dropdown button is hidden while read-only, so no unit can be picked.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtInisial.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        luSatuan.Properties.ReadOnly = Not bLocked
        luSatuan.Properties.Buttons(0).Visible = bLocked
        txtStdBeli.Properties.ReadOnly = Not bLocked
        txtStdJual.Properties.ReadOnly = Not bLocked
        txtMinJual.Properties.ReadOnly = Not bLocked
        txtTracking.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Fills the form from the row whose KODE equals sKey and turns the form into change mode. If
    ''' no row matches, the form is only cleared and bEdit keeps its previous value.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' A NULL TRACKING is read as 0, which the index arithmetic below turns into -1,
            ' meaning no selection.
            sSQL = "SELECT KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,IFNULL(TRACKING,0) AS TRACKING FROM MKLPBARANG WHERE KODE='" & SqlStr(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("MKLPBARANG", sSQL)
            If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                txtKode.Text = ds.Tables("MKLPBARANG").Rows(0)("KODE").ToString
                txtInisial.Text = ds.Tables("MKLPBARANG").Rows(0)("INISIAL").ToString
                txtNama.Text = ds.Tables("MKLPBARANG").Rows(0)("NAMA").ToString
                luSatuan.Text = ds.Tables("MKLPBARANG").Rows(0)("SATUAN").ToString
                txtStdBeli.Value = CDbl(ds.Tables("MKLPBARANG").Rows(0)("BELI"))
                txtStdJual.Value = CDbl(ds.Tables("MKLPBARANG").Rows(0)("JUAL"))
                txtMinJual.Value = CDbl(ds.Tables("MKLPBARANG").Rows(0)("MIN_JUAL"))
                ' TRACKING is stored one above the combo index, so a stored 2 selects the second
                ' entry (index 1).
                txtTracking.SelectedIndex = CInt(ds.Tables("MKLPBARANG").Rows(0)("TRACKING")) - 1
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Loading an existing row switches the next save to an UPDATE of this code, which
                ' stays fixed.
                bEdit = True
                txtKode.Properties.ReadOnly = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub SimpanData()
        Dim iIndex As Integer
        Try
            If Not DataIsValid() Then
                Exit Sub
            End If
            Dim arrData() As String
            ' After DataIsValid the initial always ends with a dot, so the part count is one more
            ' than its dot-separated segments: "01." gives 2 and "01.03." gives 3. That count is
            ' saved as SUB_INDEX and sets the indent level in the prompt grid.
            arrData = txtInisial.Text.Split(".")
            iIndex = arrData.Length
            ' On insert the code is written as typed. On update KODE is only the WHERE key and is
            ' never changed.
            If Not (bEdit) Then
                sSQL = "INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,SUB_INDEX,TRACKING) VALUES("
                sSQL &= "'" & SqlStr(txtKode.Text) & "','" & SqlStr(txtInisial.Text) & "','" & SqlStr(txtNama.Text) & "','" & SqlStr(luSatuan.Text) & "'," & txtStdBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtStdJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtMinJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & iIndex & "," & txtTracking.SelectedIndex + 1 & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MKLPBARANG SET INISIAL='" & SqlStr(txtInisial.Text) & "',NAMA='" & SqlStr(txtNama.Text) & "',SATUAN='" & SqlStr(luSatuan.Text) & "',BELI=" & txtStdBeli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",JUAL=" & txtStdJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",MIN_JUAL=" & txtMinJual.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",SUB_INDEX=" & iIndex & ",TRACKING=" & txtTracking.SelectedIndex + 1 & " WHERE KODE='" & SqlStr(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' Clearing the flag here keeps the next save from updating the record that was
                ' just saved.
                bEdit = False
            End If
            ' This runs only if the write did not throw. cmdSimpan_Click relies on it, using the
            ' enabled Add button as the sign of success.
            Call setTombol(True)
            Call ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False on the first rule that fails, after showing a message and focusing the field.
    ''' An exception also yields False, the Function's default value.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' The trailing dot is added before any check, so an empty initial becomes "." and is
            ' caught by the emptiness test below. The dot also affects the SUB_INDEX count in
            ' SimpanData.
            If Not (txtInisial.Text.EndsWith(".")) Then txtInisial.Text &= "."

            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The code is checked for duplicates only on insert, right before saving, because another
            ' session may have taken it since the form opened.
            If Not bEdit Then
                'ditambah pengecekan ulang sebelum transaksi disimpan untuk 
                'mencegah adanya 2 transaksi login diwaktu yang bersamaan
                If bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            ' A lone "." means the user typed nothing, because the dot was added above.
            If txtInisial.Text = "" OrElse txtInisial.Text = "." Then
                MsgBox("Inisial tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            End If
            If Not bEdit Then
                'ditambah pengecekan ulang sebelum transaksi disimpan untuk 
                'mencegah adanya 2 transaksi login diwaktu yang bersamaan
                If bValidFieldValue("MKLPBARANG", "INISIAL='" & SqlStr(txtInisial.Text) & "'") Then
                    MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtInisial.Focus()
                    Return False
                End If
            ElseIf GetDataSetParam("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL=@p0 AND KODE<>@p1", txtInisial.Text, txtKode.Text).Tables("MKLPBARANG").Rows.Count > 0 Then
                MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNama.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter moves focus along the entry order Kode, Inisial, Nama, Tracking, Satuan, and Enter on
    ''' Satuan saves.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then txtInisial.Focus()
    End Sub

    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = Keys.Enter Then txtNama.Focus()
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then txtTracking.Focus()
    End Sub

    Private Sub txtStdBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStdBeli.KeyDown
        If e.KeyCode = Keys.Enter Then txtStdJual.Focus()
    End Sub

    Private Sub txtStdJual_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStdJual.KeyDown
        If e.KeyCode = Keys.Enter Then txtMinJual.Focus()
    End Sub

    ''' <summary>
    ''' Enter on the last price field saves directly. Unlike the Save button, this does not start a
    ''' new entry afterwards.
    ''' </summary>
    Private Sub txtMinJual_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMinJual.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form in the browse state and cancels the edit otherwise. F4 and F12 act
    ''' only when their buttons are enabled. Shift+S opens the unit form so that units can be
    ''' maintained.
    ''' </summary>
    Private Sub frmPromptKelBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()

        ElseIf e.Shift And e.KeyCode = Keys.S Then
            frmPromptSatuan.MdiParent = frmPromptBarang
            frmPromptSatuan.Show()
            frmPromptSatuan.Focus()

        End If
    End Sub

    ''' <summary>
    ''' The form opens ready for a new entry, then loads the unit list for the lookup.
    ''' </summary>
    Private Sub frmPromptKelBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Tambah()
        RefreshSatuan()
    End Sub

    ''' <summary>
    ''' Reloads the unit lookup from MSATUAN on each call. KODE is both the shown and the stored
    ''' value, and typing auto-completes against the first column, the code.
    ''' </summary>
    Sub RefreshSatuan()
        Dim bsSatuan As BindingSource
        Try
            Dim ds As New DataSet
            Dim da As New MySqlDataAdapter("SELECT KODE,NAMA FROM MSATUAN", CN)
            da.Fill(ds, "SATUAN")
            bsSatuan = New BindingSource(ds, "SATUAN")
            luSatuan.Properties.Columns.Clear()
            luSatuan.Properties.DataSource = bsSatuan
            luSatuan.Properties.DisplayMember = "KODE"
            luSatuan.Properties.ValueMember = "KODE"
            luSatuan.Properties.PopupWidth = 450
            With luSatuan.Properties.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 100, "Satuan"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            luSatuan.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            luSatuan.Properties.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPromptKelBarang_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        Call Tambah()
    End Sub

    ''' <summary>
    ''' Blocked without the Add permission for module M3. Otherwise it enters edit mode with Change
    ''' and Delete off, clears the form and proposes the next code.
    ''' </summary>
    Private Sub Tambah()
        If Not cekPermission(iLevelUser, "M3", eTipeProses.Tambah, "") Then Exit Sub

        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        Call ClearForm()
        bEdit = False
        Dim ds As New DataSet
        ' Only purely numeric codes count, so a code such as A7 is ignored. An empty table gives
        ' IFNULL 0 plus 1, which is 1.
        ds = GetDataSet("MKLPBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPBARANG WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The number is padded to three digits, so 41 becomes "041" and 1000 stays "1000".
        txtKode.Text = CInt(ds.Tables("MKLPBARANG").Rows(0)("KODE")).ToString("000")
        txtKode.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Change keeps the loaded code read-only and makes the other fields editable. bEdit was
    ''' already set by RefreshData.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M3", eTipeProses.Ubah, "") Then Exit Sub

        Call setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtInisial.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' A successful save is followed by a fresh insert with the next code.
        Call SimpanData()
        ' If validation failed, Add stays disabled and the user remains in the entry being edited.
        If cmdTambah.Enabled Then Call Tambah()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The grid name is indented three spaces for each level above SUB_INDEX 2. With no ELSE
        ' branch, a SUB_INDEX outside 2 to 7 shows a NULL name. The hidden fourth column carries
        ' the index.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", "MKLPBARANG", New String() {"Kel. Barang", "Inisial", "Kode", "Index"}, False,
                      New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 100, 60, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The third returned value is the KODE2 column, the selected group's code.
            RefreshData(sValues(2))
            Call cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click

        ' Deletion needs the Delete permission and a confirmation. It is refused if any of the
        ' three transaction tables still refers to this group code; only then is the row removed
        ' and the form reset.
        If Not cekPermission(iLevelUser, "M3", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TBELIB", "KLP='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPERSEDIAANAWALB", "KLP='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TTUKARTAMBAH", "KLP2='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MKLPBARANG WHERE KODE='" & SqlStr(txtKode.Text) & "'"
            Call ExecuteSQL(sSQL)
            Call setTombol(True)
            Call ClearForm()
            Call cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' Prints the group list from the MKelompokBarang report file under the application's
        ' Report folder, with empty criteria arrays so no filter is passed.
        If Not cekPermission(iLevelUser, "M3", eTipeProses.Cetak, "") Then Exit Sub
        Dim arrCriteria() As String = {}
        Dim arrValues() As String = {}
        Call ShowReportRibbon(Application.StartupPath & "\Report\MKelompokBarang.repx", "", arrCriteria, arrValues,
                              "Print Kelompok Barang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)


    End Sub

    Private Sub txtTracking_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTracking.KeyDown
        If e.KeyCode = Keys.Enter Then
            luSatuan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the unit form, the same as Shift+S, under the same MDI parent.
    ''' </summary>
    Private Sub HyperLinkEdit1_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        frmPromptSatuan.MdiParent = frmPromptBarang
        frmPromptSatuan.Show()
        frmPromptSatuan.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the unit name beside the lookup in step with the selected unit code, including when
    ''' RefreshData or ClearForm set the text.
    ''' </summary>
    Private Sub luSatuan_EditValueChanged(sender As Object, e As EventArgs) Handles luSatuan.EditValueChanged
        txtNamaSatuan.Text = GetFieldValue("MSATUAN", "KODE='" & SqlStr(luSatuan.Text) & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Entering the unit field opens its dropdown at once, so keyboard users see the list.
    ''' </summary>
    Private Sub luSatuan_GotFocus(sender As Object, e As EventArgs) Handles luSatuan.GotFocus
        luSatuan.ShowPopup()
    End Sub

    Private Sub luSatuan_KeyDown(sender As Object, e As KeyEventArgs) Handles luSatuan.KeyDown
        ' Enter on the unit field saves without the automatic new entry that follows the Save
        ' button.
        If e.KeyCode = Keys.Enter Then SimpanData()
    End Sub
End Class
