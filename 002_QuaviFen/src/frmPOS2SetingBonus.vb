' Edits bonus rules stored in TBONUS_POS, each keyed by NO_FAKTUR. The shared flag bEdit and the
' enabled state of the toolbar buttons carry the form's mode. Tambah or Ubah unlocks the fields
' through setTombol(False). Simpan checks the input with DataIsValid and writes it through
' SimpanData, and Tabel loads a chosen rule with RefreshData. The grid lists only rules whose date
' range covers today and is reloaded after each save or delete. Item and group codes come from
' lookup prompts, and their names are looked up again whenever a code changes.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Public Class frmPOS2SetingBonus
    ''' <summary>
    ''' False while browsing or adding. cmdUbah sets it to True so that SimpanData runs an UPDATE on
    ''' the current NO_FAKTUR instead of an INSERT, and SimpanData sets it back to False after
    ''' writing.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Table, adapter and command builder behind the grid. Each RefreshGrid call builds all three
    ''' again.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Lists only the rules in force today. Both sides are compared as dates, so a rule whose TGL_D
    ''' is day 1 and whose TGL_S is day 20 is shown on days 1 through 20, including the last day,
    ''' and is gone on day 21.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM TBONUS_POS WHERE '" & Now.ToString("yyyy/MM/dd") & "'>=DATE(TGL_D) AND '" & Now.ToString("yyyy/MM/dd") & "'<=DATE(TGL_S)"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)

            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            ' Binding replaces the previous table, so the grid always shows the most recent query
            ' result.
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Every toolbar button takes its icon from the shared image list on frmUtama. The indexes 1 to
    ''' 7 follow the button order Tambah, Ubah, Hapus, Tabel, Cetak, Simpan, Keluar.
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
    ''' True is browse mode: Tambah and Tabel are on, Ubah, Hapus and Simpan are off, and the fields
    ''' are read-only. False is the reverse. cmdCetak is not touched here, so callers set it
    ''' themselves.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub
    ''' <summary>
    ''' Index -1 leaves the combos with no selection. That matches neither case in
    ''' cboBarangBonus_SelectedIndexChanged, so the bonus field that was last shown stays visible.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        dtTgl_d.Text = ""
        dtTgl_s.Text = ""
        cboTipePelanggan.SelectedIndex = -1
        txtKlpBarang.Text = ""
        txtKodeBarang.Text = ""
        cboKriteriaBonus.SelectedIndex = -1
        cboKriteriaBonus2.SelectedIndex = -1
        txtKriteriaNilai.Value = 0
        txtKriteriaNilai2.Value = 0
        cboBarangBonus.SelectedIndex = -1
        txtNamaBarang.Text = ""
        txtNamaBarangBonus.Text = ""
        txtKlpBonus.Text = ""
        txtKodeBonus.Text = ""
        txtNilaiBonus.Value = 0
        txtKet.Text = ""
    End Sub
    ''' <summary>
    ''' A True argument makes the fields editable and shows their lookup and dropdown buttons, and
    ''' False makes them read-only. txtFaktur stays read-only in both cases because its number comes
    ''' from GetAutoNumber or from the loaded record.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        dtTgl_d.Properties.ReadOnly = Not (bLocked)
        dtTgl_s.Properties.ReadOnly = Not (bLocked)
        cboTipePelanggan.Properties.ReadOnly = Not (bLocked)
        cboTipePelanggan.Properties.Buttons(0).Visible = bLocked
        txtKlpBarang.Properties.ReadOnly = Not (bLocked)
        txtKlpBarang.Properties.Buttons(0).Visible = bLocked
        txtKodeBarang.Properties.ReadOnly = Not (bLocked)
        txtKodeBarang.Properties.Buttons(0).Visible = bLocked
        cboKriteriaBonus.Properties.ReadOnly = Not (bLocked)
        cboKriteriaBonus.Properties.Buttons(0).Visible = bLocked
        cboKriteriaBonus2.Properties.ReadOnly = Not (bLocked)
        cboKriteriaBonus2.Properties.Buttons(0).Visible = bLocked
        txtKriteriaNilai.Properties.ReadOnly = Not (bLocked)
        txtKriteriaNilai2.Properties.ReadOnly = Not (bLocked)
        cboBarangBonus.Properties.ReadOnly = Not (bLocked)
        cboBarangBonus.Properties.Buttons(0).Visible = bLocked
        txtNamaBarangBonus.Properties.ReadOnly = Not (bLocked)
        txtNamaBarangBonus.Properties.Buttons(0).Visible = bLocked
        txtNilaiBonus.Properties.ReadOnly = Not (bLocked)
        txtKet.Properties.ReadOnly = Not (bLocked)

    End Sub
    ''' <summary>
    ''' Loads the rule whose NO_FAKTUR is sKey into the form. If no row matches, the form is
    ''' cleared.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TBONUS_POS WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim rs As New DataSet

            rs = GetDataSet("TBONUS_POS", sSQL)

            If rs.Tables("TBONUS_POS").Rows.Count > 0 Then
                txtFaktur.Text = rs.Tables("TBONUS_POS").Rows(0)("NO_FAKTUR").ToString
                ' CDate and CDbl throw on a NULL column, and the Catch shows that as an error box.
                dtTgl_d.DateTime = CDate(rs.Tables("TBONUS_POS").Rows(0)("TGL_D"))
                dtTgl_s.DateTime = CDate(rs.Tables("TBONUS_POS").Rows(0)("TGL_S"))

                ' The stored indexes go straight back into the combos, and only the plain columns
                ' are read back here, not the N text columns. Setting cboBarangBonus and
                ' cboKriteriaBonus2 also fires their change handlers, which show the matching
                ' value fields.
                cboTipePelanggan.SelectedIndex = CInt(rs.Tables("TBONUS_POS").Rows(0)("TIPE_PELANGGAN"))
                ' KLP is set before KODE because the txtKodeBarang change handler looks up the
                ' item name using both fields. In the other order, the lookup would use the
                ' previous group. Setting KLP also refreshes txtNamaKel.
                txtKlpBarang.Text = rs.Tables("TBONUS_POS").Rows(0)("KLP").ToString
                txtKodeBarang.Text = rs.Tables("TBONUS_POS").Rows(0)("KODE").ToString
                cboKriteriaBonus.SelectedIndex = CInt(rs.Tables("TBONUS_POS").Rows(0)("KRITERIA_BONUS1"))
                cboKriteriaBonus2.SelectedIndex = CInt(rs.Tables("TBONUS_POS").Rows(0)("KRITERIA_BONUS2"))
                txtKriteriaNilai.Value = CDbl(rs.Tables("TBONUS_POS").Rows(0)("NILAI1"))
                txtKriteriaNilai2.Value = CDbl(rs.Tables("TBONUS_POS").Rows(0)("NILAI2"))

                cboBarangBonus.SelectedIndex = CInt(rs.Tables("TBONUS_POS").Rows(0)("TIPE_BONUS"))
                txtKlpBonus.Text = rs.Tables("TBONUS_POS").Rows(0)("KLP_BONUS").ToString
                txtKodeBonus.Text = rs.Tables("TBONUS_POS").Rows(0)("KODE_BONUS").ToString
                txtNamaBarangBonus.Text = rs.Tables("TBONUS_POS").Rows(0)("BARANG_BONUS").ToString

                txtNilaiBonus.Value = CDbl(rs.Tables("TBONUS_POS").Rows(0)("NILAI_BONUS"))
                txtKet.Text = rs.Tables("TBONUS_POS").Rows(0)("KET").ToString

                ' Editing and deleting are only possible once a record has actually been found.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

            Else
                ClearForm()
            End If


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the bonus rule: a new one (bEdit False) is inserted, an edited one updated. Each coded
    ''' choice is stored as its index with the shown text beside it (the N columns the grid lists),
    ''' and the list of rules in force is reloaded.
    ''' </summary>
    Private Sub SimpanData()
        ' The array order is the parameter order, @p0 to @p21. NO_FAKTUR is last so that it serves
        ' both as the UPDATE's WHERE key and as the INSERT's final column. Moving an element
        ' therefore shifts every later column in both statements. Combo indexes are passed as
        ' strings alongside their display text.
        Dim oNilai() As Object = {dtTgl_d.DateTime, dtTgl_s.DateTime, cboTipePelanggan.SelectedIndex.ToString, cboTipePelanggan.Text, txtKlpBarang.Text,
                                  txtNamaKel.Text, txtKodeBarang.Text, txtNamaBarang.Text, cboKriteriaBonus.SelectedIndex.ToString, cboKriteriaBonus.Text,
                                  cboKriteriaBonus2.SelectedIndex.ToString, cboKriteriaBonus2.Text, txtKriteriaNilai.Value, txtKriteriaNilai2.Value,
                                  cboBarangBonus.SelectedIndex.ToString, cboBarangBonus.Text, txtKlpBonus.Text, txtKodeBonus.Text, txtNamaBarangBonus.Text,
                                  txtNilaiBonus.Value, txtKet.Text, txtFaktur.Text}
        If bEdit Then
            ExecuteSQLParam("UPDATE TBONUS_POS SET TGL_D=@p0,TGL_S=@p1,TIPE_PELANGGAN=@p2,NTIPE_PELANGGAN=@p3,KLP=@p4,NKLP=@p5,KODE=@p6,NKODE=@p7," &
                            "KRITERIA_BONUS1=@p8,NKRITERIA_BONUS1=@p9,KRITERIA_BONUS2=@p10,NKRITERIA_BONUS2=@p11,NILAI1=@p12,NILAI2=@p13,TIPE_BONUS=@p14," &
                            "NTIPE_BONUS=@p15,KLP_BONUS=@p16,KODE_BONUS=@p17,BARANG_BONUS=@p18,NILAI_BONUS=@p19,KET=@p20 WHERE NO_FAKTUR=@p21", oNilai)
        Else
            ExecuteSQLParam("INSERT INTO TBONUS_POS(TGL_D,TGL_S,TIPE_PELANGGAN,NTIPE_PELANGGAN,KLP,NKLP,KODE,NKODE,KRITERIA_BONUS1,NKRITERIA_BONUS1,KRITERIA_BONUS2," &
                            "NKRITERIA_BONUS2,NILAI1,NILAI2,TIPE_BONUS,NTIPE_BONUS,KLP_BONUS,KODE_BONUS,BARANG_BONUS,NILAI_BONUS,KET,NO_FAKTUR) VALUES(@p0,@p1,@p2," &
                            "@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21)", oNilai)
        End If
        bEdit = False
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' The first criterion value must be above zero. The second value is not checked, even when the
    ''' "between" choice shows it.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKriteriaNilai.Value <= 0 Then
                MsgBox("Kriteria Nilai untuk mendapatkan bonus harus di isi dan tidak boleh minus.", vbExclamation, "Pesan")
                txtKriteriaNilai.Focus()
                Return False
            End If

            ' Index 0 means a bonus item, which needs an item name. Every other index, including
            ' -1 (no choice), is treated as a discount and needs a value above zero.
            If cboBarangBonus.SelectedIndex = 0 Then 'DAPAT BARANG
                If txtNamaBarangBonus.Text = "" Then
                    MsgBox("Nama Barang bonus tidak boleh kosong.", vbExclamation, "Pesan")
                    txtNamaBarangBonus.Focus()
                    Return False
                End If
            Else 'POTONGAN
                If txtNilaiBonus.Value <= 0 Then
                    MsgBox("Nilai bonus harus di isi dan tidak boleh minus.", vbExclamation, "Pesan")
                    txtNilaiBonus.Focus()
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function

    Private Sub frmPOS2SetingBonus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the form in browse mode with empty fields. cmdCetak is disabled last because
        ' setTombol leaves it as it was.
        LockedControl(False)
        ClearForm()
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        RefreshGrid()
        cmdCetak.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows only one of the two bonus fields and relabels them: index 0 shows the item name, index
    ''' 1 shows the discount value. Any other index changes nothing.
    ''' </summary>
    Private Sub cboBarangBonus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBarangBonus.SelectedIndexChanged
        Select Case cboBarangBonus.SelectedIndex
            Case 0
                LabelControl16.Text = "Nama Barang Bonus"
                txtNamaBarangBonus.Visible = True
                txtNilaiBonus.Visible = False
            Case 1
                LabelControl16.Text = "Nilai Potongan"
                txtNamaBarangBonus.Visible = False
                txtNilaiBonus.Visible = True
        End Select
    End Sub

    Private Sub txtNamaBarangBonus_EditValueChanged(sender As Object, e As EventArgs) Handles txtNamaBarangBonus.EditValueChanged

    End Sub

    ''' <summary>
    ''' Blocks typed characters, so the bonus item name can only be filled in from the item prompt.
    ''' </summary>
    Private Sub txtNamaBarangBonus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNamaBarangBonus.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboKriteriaBonus2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteriaBonus2.SelectedIndexChanged
        ' The second criterion value is shown only for index 2. For example, choosing index 1
        ' hides it again, although its number is still saved.
        If cboKriteriaBonus2.SelectedIndex = 2 Then 'ANTARA
            LabelControl17.Visible = True
            txtKriteriaNilai2.Visible = True
        Else
            LabelControl17.Visible = False
            txtKriteriaNilai2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Starts a new rule. Ubah and Hapus are turned off again after setTombol(False) because there
    ''' is no stored record yet.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False

        ' The default period runs from the first day of the current month up to now. Opened on day
        ' 17, the range is day 1 to day 17.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' Setting the combos to 0 fires their change handlers, which show the item-name bonus
        ' field and hide the second criterion value.
        cboTipePelanggan.SelectedIndex = 0
        cboKriteriaBonus.SelectedIndex = 0
        cboKriteriaBonus2.SelectedIndex = 0
        cboBarangBonus.SelectedIndex = 0

        txtFaktur.Text = GetAutoNumber(eJTrans.BonusPOS, Now, "").ToString

        dtTgl_d.Focus()
    End Sub

    ''' <summary>
    ''' Unlocks the loaded rule. bEdit makes the next save update it by its NO_FAKTUR instead of
    ''' inserting it.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        LockedControl(True)
        dtTgl_d.Focus()
        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then

        End If
    End Sub

    ''' <summary>
    ''' Deletes by the NO_FAKTUR shown on the form. The form then returns to browse mode with empty
    ''' fields.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            sSQL = "DELETE FROM TBONUS_POS WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid()
            setTombol(True)
            ClearForm()
            cmdCetak.Enabled = False
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) holds NO_FAKTUR, the first column of this query. Keeping Tambah disabled means a
    ''' later Escape runs batal rather than closing the form.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT NO_FAKTUR,DATE_FORMAT(TGL_D,'%d/%m/%Y') AS TGL_D,DATE_FORMAT(TGL_S,'%d/%m/%Y') AS TGL_S,KET FROM TBONUS_POS "
        If ShowPrompt("Prompt Seting Bonus POS", sSQL, "TBONUS_POS", New String() {"No Faktur", "Dari Tgl.", "s.d Tgl.", "Keterangan"}, False, New String() {"NO_FAKTUR DESC"},
                          New Integer() {150, 100, 100, 350}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdTambah.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written unless the validation passes. After a save the fields are locked again,
    ''' and Tabel and Tambah are back on.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub

        SimpanData()

        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True

        LockedControl(False)
        cmdCetak.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards the current input and returns the form to browse mode.
    ''' </summary>
    Private Sub batal()
        LockedControl(False)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Escape runs batal while Tambah is disabled, which happens during an add or edit and after a
    ''' record is loaded from Tabel. Otherwise it closes the form.
    ''' </summary>
    Private Sub frmPOS2SetingBonus_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not (cmdTambah.Enabled) Then
                batal()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the item name from MBARANG using both the group and the code. SimpanData later
    ''' saves this name as NKODE.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Refreshes the group name, which SimpanData saves as NKLP.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"},
                          New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The code reads prompt results by the position of the SELECT columns: here index 1 is
            ' KODE.
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' For this prompt, index 0 is NAMA, 2 is KLP and 3 is KODE. The group is set before
            ' the code so that the name lookup uses the new pair.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtNamaBarangBonus_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNamaBarangBonus.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Same column positions as the item prompt, but the values go to the bonus item
            ' fields, which have no lookup handler of their own.
            txtKlpBonus.Text = sValues(2)
            txtKodeBonus.Text = sValues(3)
            txtNamaBarangBonus.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Fills the NUM column with one-based row numbers, so list-source index 0 shows "1.". A
    ''' negative index shows the grid's row count instead; for example, 5 rows give "5.".
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NUM"
                If Not (e.ListSourceRowIndex < 0) Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Private Sub dtTgl_d_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_d.EditValueChanged

    End Sub

    ''' <summary>
    ''' The Enter handlers below move focus through the fields in entry order, from the start date
    ''' down to the remarks.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipePelanggan.Focus()
        End If
    End Sub

    Private Sub cboTipePelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTipePelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"},
                          New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteriaBonus.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteriaBonus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteriaBonus.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteriaBonus2.Focus()
        End If
    End Sub

    Private Sub cboKriteriaBonus2_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteriaBonus2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKriteriaNilai.Focus()
        End If
    End Sub

    Private Sub txtKriteriaNilai_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKriteriaNilai.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKriteriaNilai2.Focus()
        End If
    End Sub

    Private Sub txtKriteriaNilai2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKriteriaNilai2.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboBarangBonus.Focus()
        End If
    End Sub

    Private Sub cboBarangBonus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBarangBonus.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus goes to whichever bonus field the chosen type shows.
            If cboBarangBonus.SelectedIndex = 0 Then
                txtNamaBarangBonus.Focus()
            Else
                txtNilaiBonus.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty name opens the item prompt, and once a name is there Enter moves on to the
    ''' remarks. F1 always opens the prompt, so the chosen item can be replaced.
    ''' </summary>
    Private Sub txtNamaBarangBonus_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaBarangBonus.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtNamaBarangBonus.Text = "" Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBonus.Text = sValues(2)
                    txtKodeBonus.Text = sValues(3)
                    txtNamaBarangBonus.Text = sValues(0)
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBonus.Text = sValues(2)
                txtKodeBonus.Text = sValues(3)
                txtNamaBarangBonus.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtNilaiBonus_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiBonus.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        End If
    End Sub

End Class
