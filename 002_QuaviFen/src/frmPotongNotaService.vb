' Records a "potong nota service" deduction against an IMEI and lets the user browse, edit, delete
' and print such records in TPOTONGNOTASERVICE. The toolbar buttons move the form between browse
' mode and edit mode through setTombol. Typing or picking an IMEI runs txtSN_EditValueChanged,
' which fills the item, GD, pelanggan and last-sale fields from STATUS_SERVICE, STATUS_SN and the
' sales tables. Saving and deleting both end by recomputing the IMEI's statuses and the supplier's
' used credit. An edit holds a lock on the faktur number, taken in cmdUbah_Click and released on
' save, Escape or close.
Imports BELREVEX.CELLULAR
Public Class frmPotongNotaService
    ''' <summary>
    ''' False while a new deduction is being entered and True after Ubah. DataIsValid skips the IMEI
    ''' checks (STATUS_SN, STATUS_SERVICE, MK = "M") when this is True, because the IMEI cannot be
    ''' changed during an edit.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Used for every value spliced into the SQL in this form. It doubles each backslash and each
    ''' single quote, so a\'b becomes a\\''b. Nothing becomes an empty string, which makes the
    ''' lookup match an empty key.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Gives each toolbar button its picture from the shared image list on frmUtama, indexes 1 to 7
    ''' from Tambah to Keluar.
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
    ''' True means browse mode: Tambah and Tabel are on, Ubah, Hapus and Simpan are off, and the
    ''' fields are read-only. False means the reverse, edit mode. Callers switch Ubah and Hapus
    ''' again afterwards when they need a different mix.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Blanks the visible entry fields. Setting txtSN.Text also raises txtSN_EditValueChanged,
    ''' which repeats its lookups with an empty IMEI.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtGD.Text = ""
        dtTgl.Text = ""
        txtPelanggan.Text = ""
        txtNilaiJual.Value = 0
        txtFakturJual.Text = ""
        dtTglJual.Text = ""
        txtNilaiSR.Value = 0
        txtKet1.Text = ""
        txtKet2.Text = ""
        txtSupp.Text = ""
        txtNilaiPR.Value = 0
        txtNilaiBeli.Value = 0
        txtFakturBeli.Text = ""
        dtTglBeli.Text = ""
        txtKet3.Text = ""
        txtKet4.Text = ""
    End Sub
    ''' <summary>
    ''' The parameter works the other way round from its name: True makes the fields editable and
    ''' shows the picker buttons on txtSN and txtGD, and False makes them read-only. txtFaktur is
    ''' read-only in both cases because its number always comes from GetAutoNumber or a loaded
    ''' record.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = Not bLocked
        txtSN.Properties.ReadOnly = Not bLocked
        txtSN.Properties.Buttons(0).Visible = bLocked
        txtGD.Properties.ReadOnly = Not bLocked
        txtGD.Properties.Buttons(0).Visible = bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        txtNilaiSR.Properties.ReadOnly = Not bLocked
        txtKet1.Properties.ReadOnly = Not bLocked
        txtKet2.Properties.ReadOnly = Not bLocked

        txtNilaiPR.Properties.ReadOnly = Not bLocked
        txtKet3.Properties.ReadOnly = Not bLocked
        txtKet4.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' Loads one deduction by NO_FAKTUR into the form and enables Ubah and Hapus. Only the stored
    ''' columns are read here; item, GD, pelanggan and sale fields are refilled by
    ''' txtSN_EditValueChanged when txtSN.Text is set. A NULL in TGL, NILAI_SR or NILAI_PR throws,
    ''' and the exception text is shown in the error box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TPOTONGNOTASERVICE WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim Tb As New DataSet
            Tb = GetDataSet("TPOTONGNOTASERVICE", sSQL)
            If Tb.Tables("TPOTONGNOTASERVICE").Rows.Count > 0 Then
                txtFaktur.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("NO_FAKTUR").ToString
                ' TGL must be set before SN. GetRelasi, which runs from the SN change, looks only
                ' at services dated on or before dtTgl.
                dtTgl.DateTime = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("TGL")
                txtSN.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("SN").ToString
                ' The INPOS stored on this record is kept in txtInpos so that cmdHapus_Click can
                ' compare it with the IMEI's current INPOS in STATUS_SERVICE.
                txtInpos.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("INPOS").ToString
                txtNilaiSR.Value = CDbl(Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("NILAI_SR"))
                txtKet1.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("KET1").ToString
                txtKet2.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("KET2").ToString

                txtNilaiPR.Value = CDbl(Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("NILAI_PR"))
                txtKet3.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("KET3").ToString
                txtKet4.Text = Tb.Tables("TPOTONGNOTASERVICE").Rows(0)("KET4").ToString
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ' An unknown faktur number leaves the form empty. Ubah and Hapus keep whatever
                ' state they had.
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, showing a message and
    ''' moving focus to the field at fault.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtSN.Focus()
                Return False
            End If
            ' For a new entry, the IMEI must exist in STATUS_SN and must also have a
            ' STATUS_SERVICE row whose JFORM is S1, S2A or S3.
            If Not bEdit Then
                If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSN.Text) & "'") Then
                    MsgBox("IMEI ini bukan dari garansi toko", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtSN.Focus()
                    Return False
                End If
                If Not bValidFieldValue("STATUS_SERVICE", "SN='" & SqlText(txtSN.Text) & "' AND JFORM IN ('S1','S2A','S3')") Then
                    ' When the IMEI has no such service row, StatusSN is called with the IMEI
                    ' instead of showing a message box here.
                    StatusSN(txtSN.Text, "", True)
                    txtSN.Focus()
                    Return False
                End If
            End If

            If Not bEdit Then
                ' A new entry is refused when STATUS_SN marks the IMEI with MK = "M". The fallback
                ' "" lets an IMEI without an MK value pass.
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSN.Text) & "'", "MK", "").ToString = "M" Then
                    MsgBox("IMEI milik sendiri tidak bisa dipotong nota service pelanggan", MsgBoxStyle.Information)
                    txtSN.Focus()
                    Return False
                End If
            End If

            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Gudang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If

            ' The cabang checks run only when bAdaToko is set. Otherwise SimpanData writes sToko
            ' as CABANG. sTokoPusat is accepted without an MCABANG row.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Checks the entry and writes the deduction (a new one gets its INPOS from the IMEI), then
    ''' recomputes the IMEI's statuses and the supplier's used credit, as a delete does, and shows
    ''' the saved record in browse mode.
    ''' </summary>
    Private Sub SimpanData()
        ' Aborting here leaves the form in edit mode, so the user can correct the entry and save
        ' again.
        If Not DataIsValid() Then Exit Sub
        ' The CType to Object keeps TGL_JUAL as a real null when dtTglJual is blank. Without it,
        ' If() would take the type Date and turn Nothing into the default date.
        ServiceSQL.Simpan("TPOTONGNOTASERVICE", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"TGL", dtTgl.DateTime}, {"SN", txtSN.Text},
            {"KLP", txtKLP.Text}, {"KODE", txtKODE.Text}, {"NAMA", txtTipeBarang.Text}, {"GD", txtGD.Text},
            {"PELANGGAN", txtPelanggan.Text}, {"NILAI_JUAL", txtNilaiJual.Value}, {"FAKTUR_JUAL", txtFakturJual.Text},
            {"TGL_JUAL", If(dtTglJual.Text = "", Nothing, CType(dtTglJual.DateTime, Object))}, {"NILAI_SR", txtNilaiSR.Value},
            {"KET1", txtKet1.Text}, {"KET2", txtKet2.Text}, {"SUPP", txtSupp.Text}, {"NILAI_PR", txtNilaiPR.Value},
            {"KET3", txtKet3.Text}, {"KET4", txtKet4.Text}},
            Function() New Dictionary(Of String, Object) From {{"INPOS", GetINPOS(txtSN.Text)}})
        ' These run after the write, so they see the new or changed row. The supplier is taken
        ' from txtSupp, which is never filled from a lookup here.
        UpdateStatusAkhirSN(txtSN.Text)
        UpdateStatusAkhirService(txtSN.Text)
        UpdateBatasKreditSupplier(txtSupp.Text)
        ' Returns the form to browse mode and reloads the saved record from the database, so the
        ' screen shows what was stored.
        setTombol(True)
        RefreshData(txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Puts focus on Tambah each time the form becomes active, so the F4 and Enter flow starts from
    ''' there.
    ''' </summary>
    Private Sub frmPotongNotaService_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    Private Sub frmPotongNotaService_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases any edit lock on the current faktur number, including when the form closes in
        ' the middle of an edit.
        Call UNLOCKED(eJTrans.PotongNotaService, txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Form-level shortcuts. Enter moves to the next field, F4 to F8 and F12 click the matching
    ''' toolbar button only when it is enabled, and Escape steps back one level.
    ''' </summary>
    Private Sub frmPotongNotaService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            ' The lock is released on every Escape, even when the key only closes the print panel.
            UNLOCKED(eJTrans.PotongNotaService, txtFaktur.Text)

            ' Escape closes the print panel if it is open. Otherwise it closes the form in browse
            ' mode, or cancels the current entry or edit without saving.
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If
    End Sub
    Private Sub frmPotongNotaService_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        ' Cetak stays off until a record has been saved or picked from the table, so a print
        ' always has a faktur number to filter on.
        Me.cmdCetak.Enabled = False

        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False

        ' The cabang label and fields appear only when bAdaToko is set. This matches the cabang
        ' checks in DataIsValid and the CABANG value chosen in SimpanData.
        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmPotongNotaService_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Permission code TS4 guards Tambah, Ubah and Hapus alike.
        If Not cekPermission(iLevelUser, "TS4", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        ' The form is cleared before the date is set, so the new faktur number is built from the
        ' current date.
        ClearForm()
        Me.bEdit = False
        txtToko.Enabled = True

        dtTgl.DateTime = Now
        ' GetAutoNumber gets both the transaction type and the date. The number is shown now and
        ' is written as the NO_FAKTUR key on save.
        txtFaktur.Text = GetAutoNumber(eJTrans.PotongNotaService, dtTgl.DateTime, "")

        txtSN.Focus()
    End Sub
    ''' <summary>
    ''' Cancels an entry the same way Escape does in edit mode, but it does not release the lock.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Edit mode for a loaded record. If another session holds the lock on this faktur number, the
    ''' handler exits silently and the form stays in browse mode.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "TS4", eTipeProses.Ubah, "") Then Exit Sub

        If Not bFakturLocked(eJTrans.PotongNotaService, txtFaktur.Text) Then
            LOCKED(eJTrans.PotongNotaService, txtFaktur.Text)
        Else
            Exit Sub
        End If
        setTombol(False)
        bEdit = True

        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        ' After edit mode is set up, IMEI and GD are made read-only and their picker buttons
        ' hidden. The record stays tied to its IMEI and GD, which is why DataIsValid skips the
        ' IMEI checks when bEdit is set.
        LockedControl(True)

        txtSN.Properties.ReadOnly = True
        txtSN.Properties.Buttons(0).Visible = False

        txtGD.Properties.ReadOnly = True
        txtGD.Properties.Buttons(0).Visible = False

        dtTgl.Focus()
        ' The cabang cannot be changed during an edit, but it can be chosen for a new entry.
        txtToko.Enabled = False
    End Sub
    ''' <summary>
    ''' Validates, saves and then releases the lock taken in cmdUbah_Click. Tabel and Cetak are
    ''' enabled so the saved record can be printed at once.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        Call SimpanData()
        Call UNLOCKED(eJTrans.PotongNotaService, txtFaktur.Text)

        cmdTabel.Enabled = True


        cmdCetak.Enabled = True

        cmdCetak.Focus()

    End Sub
    ''' <summary>
    ''' Column widths in iCol follow the six selected columns in order.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        Dim iCol() As Integer = {170, 150, 80, 100, 250, 120}

        ' In multi-store mode without bAdaToko, the list is limited to the current sToko cabang.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_SR FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSUPPLIER C ON A.SUPP=C.KODE" & _
                   IIf(bAdaToko, "", " WHERE CABANG='" & SqlText(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_SR FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSUPPLIER C ON A.SUPP=C.KODE"
        End If

        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Pelanggan", "Nilai SR"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, iCol, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' NO_FAKTUR is the first selected column, so sValues(0) is the key passed to
            ' RefreshData.
            Call RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Two confirmations are needed. The delete is refused when the IMEI has moved on in the
    ''' service flow since this deduction was recorded.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "TS4", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Dim sSN As String = txtSN.Text
                ' The current INPOS of the IMEI is compared with the INPOS saved on this record in
                ' txtInpos.
                Dim status As String = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sSN) & "'", "INPOS", "").ToString
                If txtInpos.Text <> status Then
                    StatusService(sSN)
                    Exit Sub
                End If

                ' The supplier is read from the stored row before the delete, because
                ' UpdateBatasKreditSupplier needs it afterwards and the row will be gone.
                Dim sSupp As String = GetFieldValue("TPOTONGNOTASERVICE", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "SUPP", "").ToString
                sSQL = "DELETE FROM TPOTONGNOTASERVICE WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)

                ' As in SimpanData, the IMEI statuses and supplier credit are recomputed after the
                ' row is removed.
                UpdateStatusAkhirSN(sSN)
                UpdateStatusAkhirService(sSN)
                UpdateBatasKreditSupplier(sSupp)

                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The picker lists only IMEIs whose service form is S1, S2A or S3, the same set DataIsValid
    ''' accepts for a new entry.
    ''' </summary>
    Private Sub txtSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S3')", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Setting the text already runs txtSN_EditValueChanged. The next two lookups fill KLP
            ' and KODE again with the same values.
            txtSN.Text = sValues(0)
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change of the IMEI text, including each keystroke and each programmatic set.
    ''' Each run queries STATUS_SERVICE, STATUS_SN and the service tables again.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetNamaBarangService(txtSN.Text)
        ' GD defaults to the value stored for the IMEI in STATUS_SN. The user may still change it
        ' during a new entry.
        txtGD.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSN.Text) & "'", "GD", "").ToString
        ' When GetNamaBarangService finds no item name, the IMEI is treated as unknown and all
        ' pelanggan, sale and supplier fields are cleared.
        If txtTipeBarang.Text <> "" Then
            GetRelasi()
        Else
            txtPelanggan.Text = ""
            txtNilaiJual.Value = 0
            txtFakturJual.Text = ""
            dtTglJual.Text = ""

            txtSupp.Text = ""
            txtNilaiBeli.Value = 0
            txtFakturBeli.Text = ""
            dtTglBeli.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Takes the most recent service line for the IMEI, by highest RECNUM, whose order date is on
    ''' or before dtTgl. That line supplies the pelanggan. The sale fields come from
    ''' GetLastFakturJual. If no service line exists, the fields keep their previous values.
    ''' </summary>
    Private Sub GetRelasi()
        sSQL = "SELECT B.* FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & SqlText(txtSN.Text) & "' AND DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' ORDER BY B.RECNUM DESC LIMIT 1"
        Dim Tb As New DataSet
        Tb = GetDataSet("TSERVICEA", sSQL)
        If Tb.Tables("TSERVICEA").Rows.Count > 0 Then
            txtPelanggan.Text = Tb.Tables("TSERVICEA").Rows(0)("PELANGGAN").ToString
            txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString

            Dim fakturlastjual As String = GetLastFakturJual(txtSN.Text)
            If fakturlastjual <> "" Then
                ' The result has the form "price;faktur;date". spl(0) goes through CDbl, and the
                ' date text in spl(2) is converted when assigned to DateTime.
                Dim spl() As String = fakturlastjual.Split(";"c)

                txtNilaiJual.Value = CDbl(spl(0))
                txtFakturJual.Text = spl(1)
                dtTglJual.DateTime = spl(2)
            Else
                txtNilaiJual.Value = 0
                txtFakturJual.Text = ""
                dtTglJual.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the latest purchase-side record for an IMEI across three sources: TPERSEDIAANAWAL
    ''' lines, TBELI lines and TTUKARSNBELI rows where it was SN_LAMA. The result is returned as
    ''' "HARGA;NO_FAKTUR;TGL".
    ''' </summary>
    Private Function GetLastFakturBeli(ByVal SN As String) As String
        Try
            Dim hsl As String = ""
            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(SN) & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(SN) & "'" & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL,A.HARGA FROM TTUKARSNBELI A WHERE A.SN_LAMA='" & SqlText(SN) & "'" & vbCrLf
            ' The union is sorted by TGL, newest first, and only one row is kept. When two sources
            ' share the same TGL, which one wins depends on the database.
            sSQL &= ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf

            Dim Tb As New DataSet
            Tb = GetDataSet("TBELIC", sSQL)
            If Tb.Tables("TBELIC").Rows.Count > 0 Then
                ' With no matching row the function returns "". After an error it returns "" as
                ' well, once the message has been shown.
                hsl = Tb.Tables("TBELIC").Rows(0)("HARGA").ToString & ";" & Tb.Tables("TBELIC").Rows(0)("NO_FAKTUR").ToString & ";" & Tb.Tables("TBELIC").Rows(0)("TGL").ToString
            End If
            Return hsl
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The sale-side counterpart: the latest TJUAL line or TTUKARSNJUAL row for the IMEI, returned
    ''' as "HARGA;NO_FAKTUR;TGL". An empty result makes GetRelasi zero the sale fields.
    ''' </summary>
    Private Function GetLastFakturJual(ByVal SN As String) As String
        Try
            Dim hsl As String = ""

            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL &= "SELECT A.NO_FAKTUR,A.PELANGGAN AS RELASI,A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(SN) & "'" & vbCrLf
            sSQL &= "UNION ALL " & vbCrLf
            ' In TTUKARSNJUAL the IMEI is matched on SN2, while the purchase swap table is matched
            ' on SN_LAMA.
            sSQL &= "SELECT A.NO_FAKTUR,A.PELANGGAN AS RELASI,A.TGL,A.HARGA FROM TTUKARSNJUAL A WHERE A.SN2='" & SqlText(SN) & "'" & vbCrLf
            sSQL &= ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf

            Dim Tb As New DataSet
            Tb = GetDataSet("TJUALC", sSQL)
            If Tb.Tables("TJUALC").Rows.Count > 0 Then
                hsl = Tb.Tables("TJUALC").Rows(0)("HARGA").ToString & ";" & Tb.Tables("TJUALC").Rows(0)("NO_FAKTUR").ToString & ";" & Tb.Tables("TJUALC").Rows(0)("TGL").ToString
            End If
            Return hsl
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Does nothing in read-only modes. Enter opens the picker only when the field is empty, and F1
    ''' always opens it.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If txtSN.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S3')", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S1','S2A','S3')", "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, New String() {"SN"}, New Integer() {200, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & SqlText(sValues(0)) & "'", "KODE", "").ToString
            End If
        End If
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE=0", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Enter opens the warehouse picker when the code is empty or not found in MGUDANG, and F1
    ''' always opens it. Only warehouses with TIPE = 0 are offered.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If txtGD.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE=0", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE=0", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' The prompt lists NAMA, KODE and AL1 in that order, so sValues(1) is the pelanggan code.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
    End Sub
    ''' <summary>
    ''' The supplier prompt uses the same column order as the pelanggan one, so sValues(1) is the
    ''' code. Setting it refreshes txtNamaSupp.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Unlike txtSN and txtGD, this handler has no read-only guard.
    ''' </summary>
    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The cabang prompt also puts KODE second, so sValues(1) is the cabang code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' An unknown cabang code leaves the name blank.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Centres the print choice panel on the form. For example, a form 800 wide with a 300-wide
    ''' panel gives x = 400 - 150 = 250. Focus goes to SimpleButton2.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        PanelCetak.Location = New Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim skodepel As String = txtPelanggan.Text
        ' Each arrField name is paired by position with the value at the same index in arrValue.
        ' The company details come from MSYSTEM, and the relasi details from the current pelanggan
        ' code.
        Dim arrField() As String = {"NamaPerusahaan", "NRelasi", "Alamat", "Telp", "Fax", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim arrValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "NAMA", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "AL1", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "TELP", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "FAX", ""),
                                    GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString}

        ' The report is filtered to the current faktur number. This call passes False as the sixth
        ' argument, where SimpleButton2_Click passes True; all other arguments are the same.
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota1.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", arrField, arrValue, "Print Bukti Potong Nota Service Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub
    ''' <summary>
    ''' Same field set and report as SimpleButton1_Click, differing only in the True sixth argument
    ''' to ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim skodepel As String = txtPelanggan.Text
        Dim arrField() As String = {"NamaPerusahaan", "NRelasi", "Alamat", "Telp", "Fax", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim arrValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "NAMA", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "AL1", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "TELP", ""),
                                    GetFieldValue("MPELANGGAN", "KODE='" & SqlText(skodepel) & "'", "FAX", ""),
                                    GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString,
                                    GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString}

        ' The print panel is hidden after the report call returns, so the form goes back to
        ' browse.
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota1.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", arrField, arrValue, "Print Bukti Potong Nota Service Pelanggan", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub
End Class
