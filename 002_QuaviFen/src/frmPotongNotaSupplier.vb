' Records, edits, browses, deletes and prints notes in TPOTONGNOTASERVICE2, each tying one IMEI to
' its item, warehouse, supplier, value and last purchase. cmdTambah gives a fresh number and opens
' the fields. Typing or picking an IMEI fires txtSN_EditValueChanged, which fills the item and
' warehouse and, through GetRelasi and GetLastFakturBeli, the supplier and purchase data.
' cmdSimpan runs DataIsValid, then SimpanData, then reloads the note through RefreshData. bEdit is
' shared by all of these and picks insert or update and which checks run. Editing locks the note
' number under eJTrans.HutangDagang, and the lock is released on save, Escape or closing.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmPotongNotaSupplier
    ''' <summary>
    ''' False while adding and True after cmdUbah. SimpanData uses it to choose INSERT or UPDATE,
    ''' and DataIsValid skips its IMEI checks when it is True. It goes back to False after each save
    ''' and on cmdTambah.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Doubles every backslash and every single quote so the value can sit inside a quoted SQL
    ''' literal; for example AB'C becomes AB''C. Null and empty input both return an empty string,
    ''' so a WHERE clause then compares against ''.
    ''' </summary>
    Private Function EscapeStringSQL(ByVal sValue As String) As String
        If String.IsNullOrEmpty(sValue) Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each toolbar button takes its picture from frmUtama's ToolbarImageList2, at indices 1
    ''' through 7 in button order. Load calls this once.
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
    ''' True is the browsing state: Tambah and Tabel are on, Ubah, Hapus and Simpan are off, and the
    ''' entry fields become read-only through LockedControl(False). False is the reverse, the entry
    ''' state. cmdCetak is never touched here, so callers set it themselves. RefreshData turns Ubah
    ''' and Hapus back on after a browse.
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
    ''' txtInpos, txtKLP and txtKODE are not cleared here. Blanking txtSN, txtGD, txtSupp or txtToko
    ''' when they held a value fires their EditValueChanged handlers, which look up names again for
    ''' the empty code.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtGD.Text = ""
        dtTgl.Text = ""
        txtSupp.Text = ""
        txtNilaiPR.Value = 0
        txtNilaiBeli.Value = 0
        txtFakturBeli.Text = ""
        dtTglBeli.Text = ""
        txtKet3.Text = ""
        txtKet4.Text = ""
    End Sub

    ''' <summary>
    ''' The parameter works inverted to its name: True makes the fields writable and shows txtSN's
    ''' lookup button, and False makes them read-only. txtFaktur stays read-only either way. txtGD
    ''' and txtSupp are not handled here, so cmdUbah sets txtGD itself.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = Not bLocked
        txtSN.Properties.ReadOnly = Not bLocked
        txtSN.Properties.Buttons(0).Visible = bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        txtNilaiPR.Properties.ReadOnly = Not bLocked
        txtKet3.Properties.ReadOnly = Not bLocked
        txtKet4.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Loads one note by NO_FAKTUR, but reads only SN, INPOS, TGL, NILAI_PR, KET1 and KET2. When
    ''' the IMEI text changes, txtSN_EditValueChanged refills the item, warehouse, supplier and
    ''' purchase fields from current lookups, not from the stored columns. If no row matches, the
    ''' form is cleared. Any exception, such as CDbl meeting a null NILAI_PR, ends in a message box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            Dim dsTemp As New DataSet
            sSQL = "SELECT * " & _
                    "FROM TPOTONGNOTASERVICE2 " & _
                    "WHERE NO_FAKTUR='" & EscapeStringSQL(sKey) & "'"

            dsTemp = GetDataSet("TPOTONGNOTASERVICE2", sSQL)
            If dsTemp.Tables("TPOTONGNOTASERVICE2").Rows.Count > 0 Then
                txtFaktur.Text = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("NO_FAKTUR").ToString
                txtSN.Text = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("SN").ToString
                txtInpos.Text = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("INPOS").ToString
                dtTgl.DateTime = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("TGL")
                txtNilaiPR.Value = CDbl(dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("NILAI_PR"))
                txtKet3.Text = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("KET1").ToString
                txtKet4.Text = dsTemp.Tables("TPOTONGNOTASERVICE2").Rows(0)("KET2").ToString

                ' Needed because setTombol(True), run just before by SimpanData, turns these two
                ' buttons off.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, which shows a message, focuses the
    ''' field and returns False. If an exception occurs, the message box is shown and the function
    ''' ends without a Return, so VB yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSN.Focus()
                Return False
            End If

            ' These checks run only for a new note. The IMEI must exist in STATUS_SN, its MK must
            ' not be "K", and it must have a STATUS_SERVICE row with LOKASI=2. If the last check
            ' fails, control passes to StatusSN with the IMEI instead of showing a message here.
            If Not bEdit Then
                If Not bValidFieldValue("STATUS_SN", "SN='" & EscapeStringSQL(txtSN.Text) & "'") Then
                    MsgBox("IMEI ini bukan dari garansi toko", MsgBoxStyle.Information, "Pesan")
                    txtSN.Focus()

                    Return False
                End If

                ' Only an MK of exactly "K" is rejected; any other value, including an empty
                ' result, passes.
                If GetFieldValue("STATUS_SN", "SN='" & EscapeStringSQL(txtSN.Text) & "'", "MK", "").ToString = "K" Then
                    MsgBox("Hanya IMEI milik sendiri yang bisa dipotong nota service supplier", MsgBoxStyle.Information)
                    txtSN.Focus()
                    Return False
                End If

                If Not bValidFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(txtSN.Text) & "' AND LOKASI=2") Then
                    Call StatusSN(txtSN.Text, "", True)
                    txtSN.Focus()
                    Return False
                End If
            End If

            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If Not bValidFieldValue("MGUDANG", "KODE='" & EscapeStringSQL(txtGD.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Gudang.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                Return False
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If Not bValidFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            ' The branch is checked only when bAdaToko shows the branch field. A code equal to
            ' sTokoPusat is accepted without the MCABANG lookup.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & EscapeStringSQL(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Checks the entry and writes it to TPOTONGNOTASERVICE2. A new note takes the IMEI's item,
    ''' warehouse, supplier and purchase as shown, a fresh INPOS and STOCK 'Y', so the unit leaves
    ''' stock to the supplier; an edited note keeps its IMEI and changes date, value and remarks.
    ''' Then the IMEI's service status and the supplier's credit are counted again, as a delete does.
    ''' </summary>
    Private Sub SimpanData()
        Try
            ' When validation fails, the form stays in entry mode with bEdit unchanged.
            If Not DataIsValid() Then Exit Sub
            ' Only a new note gets an INPOS. An edit keeps the one RefreshData loaded, which
            ' cmdHapus later compares against STATUS_SERVICE.
            If Not bEdit Then txtInpos.Text = GetINPOS(txtSN.Text)
            ' Positions in this array map to @p0 through @p15 for both statements, and the UPDATE
            ' uses only p0, p8, p9, p13 and p14, so reordering entries breaks both. CABANG is the
            ' typed branch when bAdaToko is set and sToko otherwise. TGL_BELI is stored as NULL
            ' when there is no purchase invoice.
            Dim p() As Object = {txtFaktur.Text, IIf(bAdaToko, txtToko.Text, sToko), txtSN.Text, txtKLP.Text, txtKODE.Text, txtTipeBarang.Text, txtGD.Text, txtSupp.Text, dtTgl.DateTime, txtNilaiPR.Value, txtNilaiBeli.Value, txtFakturBeli.Text, IIf(txtFakturBeli.Text = "", DBNull.Value, dtTglBeli.DateTime), txtKet3.Text, txtKet4.Text, txtInpos.Text}
            If Not bEdit Then
                ExecuteSQLParam("INSERT INTO TPOTONGNOTASERVICE2(NO_FAKTUR,CABANG,SN,KLP,KODE,NAMA,GD,SUPP,TGL,NILAI_PR,NILAI_BELI,FAKTUR_BELI,TGL_BELI,KET1,KET2,INPOS,STOCK) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,'Y')", p)
            Else
                ExecuteSQLParam("UPDATE TPOTONGNOTASERVICE2 SET TGL=@p8,NILAI_PR=@p9,KET1=@p13,KET2=@p14 WHERE NO_FAKTUR=@p0", p)
            End If
            ' These run after the write so they see the new or changed row.
            UpdateStatusAkhirService(txtSN.Text)
            UpdateBatasKreditSupplier(txtSupp.Text)
            ' The mode is reset before the reload, so RefreshData leaves the form browsing the
            ' saved note with Ubah and Hapus enabled.
            bEdit = False
            setTombol(True)
            RefreshData(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub frmPotongNotaSupplier_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the HutangDagang lock on the current note number on every close, including when no
    ''' lock was taken.
    ''' </summary>
    Private Sub frmPotongNotaSupplier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab to move to the next control. Escape first releases the lock, then
    ''' closes the print panel if it is open. Otherwise it closes the form in browsing state or
    ''' cancels entry. F4 to F8 and F12 click their buttons only when those buttons are enabled.
    ''' </summary>
    Private Sub frmPotongNotaSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            Call UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)

            If PanelCetak.Visible Then
                PanelCetak.Visible = False
                Exit Sub
            End If

            If cmdTambah.Enabled Then
                Me.Close()
            Else
                Call setTombol(True)
                Call ClearForm()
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

    ''' <summary>
    ''' cmdCetak stays off until a note is saved or picked from the list. The three branch controls
    ''' are shown only when bAdaToko is set.
    ''' </summary>
    Private Sub frmPotongNotaSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        cmdCetak.Enabled = False

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmPotongNotaSupplier_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' Needs the "TS4B" permission for saving. Ubah, Hapus and Cetak are turned off again after
    ''' setTombol(False) because a new note has nothing yet to edit, delete or print.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "TS4B", eTipeProses.simpan, "") Then Exit Sub

        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        Call ClearForm()
        bEdit = False

        dtTgl.DateTime = Now
        ' The date is set first because GetAutoNumber builds the number from it.
        txtFaktur.Text = GetAutoNumber(eJTrans.PotongNotaService2, dtTgl.DateTime, "")
        txtSN.Focus()
    End Sub

    ''' <summary>
    ''' Same reset as Escape during entry: back to browsing with an empty form.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exits if bFakturLocked reports the number is locked; otherwise it takes the lock itself. The
    ''' IMEI and warehouse become read-only and the branch is disabled, since the UPDATE writes only
    ''' TGL, NILAI_PR, KET1 and KET2.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "TS4B", eTipeProses.edit, "") Then Exit Sub

        If bFakturLocked(eJTrans.HutangDagang, txtFaktur.Text) Then
            Exit Sub
        Else
            Call LOCKED(eJTrans.HutangDagang, txtFaktur.Text)
        End If

        Call setTombol(False)
        bEdit = True

        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        Call LockedControl(True)
        txtSN.Properties.ReadOnly = True
        txtGD.Properties.ReadOnly = True
        txtSN.Focus()
        txtToko.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs after SimpanData whatever its outcome, releasing the lock and enabling Tabel and Cetak.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        Call SimpanData()

        Call UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)

        cmdTabel.Enabled = True
        cmdCetak.Enabled = True
        cmdCetak.Focus()
    End Sub

    ''' <summary>
    ''' With bMultiToko on and bAdaToko off, the list is limited to rows whose CABANG equals sToko;
    ''' otherwise it shows all notes. The six captions and widths match the six selected columns,
    ''' and sValues(0) of the picked row is NO_FAKTUR.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & _
                   IIf(bAdaToko, "", "WHERE CABANG='" & EscapeStringSQL(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE2 A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        End If
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE2", _
            New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Pelanggan", "Nilai PR"}, _
            IIf(bAdaToko = False, False, True), _
            New String() {"NO_FAKTUR DESC"}, _
            New Integer() {170, 150, 80, 100, 250, 120}, _
            New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Call RefreshData(sValues(0))

            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Needs "TS4B" delete permission and two confirmations. The note is deleted only when its
    ''' INPOS equals the INPOS in STATUS_SERVICE for the IMEI. For example, note INPOS A against
    ''' status INPOS B calls StatusService and stops. The IMEI is saved first, and txtSupp is read
    ''' before ClearForm, so the follow-up updates still have both values.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "TS4B", eTipeProses.hapus, "") Then Exit Sub

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Dim sSN As String = txtSN.Text
                Dim sInposFinal As String = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sSN) & "'", "INPOS", "").ToString
                If txtInpos.Text <> sInposFinal Then
                    StatusService(sSN)
                    Exit Sub
                End If

                sSQL = "DELETE FROM TPOTONGNOTASERVICE2 WHERE NO_FAKTUR='" & EscapeStringSQL(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)

                Call UpdateStatusAkhirService(sSN)
                Call UpdateBatasKreditSupplier(txtSupp.Text)

                Call setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists only STATUS_SERVICE rows with LOKASI=2. Setting txtSN.Text also fires
    ''' EditValueChanged, which looks up KLP and KODE again.
    ''' </summary>
    Private Sub txtSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.LOKASI=2", _
                       "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, _
                       New String() {"SN"}, _
                       New Integer() {200, 230}, _
                       New Boolean() {True, True}, _
                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)
            txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Fires on every change of the text, so each keystroke runs these lookups. An empty item type
    ''' clears the supplier and purchase fields. With an item, GetRelasi fills them, but if it finds
    ''' no shipment the previous supplier values remain.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetNamaBarangService(txtSN.Text)
        txtGD.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeStringSQL(txtSN.Text) & "'", "GD", "").ToString
        If txtTipeBarang.Text <> "" Then
            Call GetRelasi()
        Else
            txtSupp.Text = ""
            txtNilaiBeli.Value = 0
            txtFakturBeli.Text = ""
            dtTglBeli.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Takes the newest TKIRIMSERVICEA header by TGL that has a TKIRIMSERVICEB line for this IMEI.
    ''' Its SUPP becomes the supplier, and the last purchase of the IMEI then fills value, invoice
    ''' and date.
    ''' </summary>
    Private Sub GetRelasi()
        sSQL = "SELECT A.SUPP,B.* " & _
            "FROM TKIRIMSERVICEA A " & _
            "INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA " & _
            "WHERE SN='" & EscapeStringSQL(txtSN.Text) & "' " & _
            "ORDER BY A.TGL DESC LIMIT 1"
        Dim dsTemp As New DataSet
        dsTemp = GetDataSet("TKIRIMSERVICEA", sSQL)
        If dsTemp.Tables("TKIRIMSERVICEA").Rows.Count > 0 Then
            txtSupp.Text = dsTemp.Tables("TKIRIMSERVICEA").Rows(0)("SUPP").ToString

            txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(txtSupp.Text) & "'", "NAMA", "").ToString

            Dim sPembelian As String = GetLastFakturBeli(txtSN.Text)
            If sPembelian <> "" Then
                ' The string is "HARGA;NO_FAKTUR;TGL". For example, "150000;FB1;..." gives a value
                ' of 150000 and invoice FB1. The invoice number must not contain ';', and CDbl and
                ' the date assignment both parse with the current culture.
                Dim data() As String = sPembelian.Split(";")
                txtNilaiBeli.Value = CDbl(data(0))
                txtFakturBeli.Text = data(1)
                dtTglBeli.DateTime = data(2)
            Else
                txtNilaiBeli.Value = 0
                txtFakturBeli.Text = ""
                dtTglBeli.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merges opening-stock and purchase rows for the IMEI, each joined header to line to serial,
    ''' and keeps the one with the latest TGL. It returns "HARGA;NO_FAKTUR;TGL", or "" when nothing
    ''' is found or after an error message.
    ''' </summary>
    Private Function GetLastFakturBeli(ByVal SN As String) As String
        Try
            Dim sData As String = ""

            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeStringSQL(SN) & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeStringSQL(SN) & "'" & vbCrLf
            sSQL += ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf

            Dim dsTemp As New DataSet
            ' "TBELIC" is only the DataTable name given to the merged result.
            dsTemp = GetDataSet("TBELIC", sSQL)
            If dsTemp.Tables("TBELIC").Rows.Count > 0 Then
                sData = dsTemp.Tables("TBELIC").Rows(0)("HARGA").ToString & ";" & dsTemp.Tables("TBELIC").Rows(0)("NO_FAKTUR").ToString & ";" & dsTemp.Tables("TBELIC").Rows(0)("TGL").ToString
            End If

            Return sData
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Ignored while the IMEI is read-only. Enter opens the lookup only when the field is empty; F1
    ''' always opens it.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If txtSN.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.LOKASI=2", _
                               "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, _
                               New String() {"SN"}, _
                               New Integer() {200, 230}, _
                               New Boolean() {True, True}, _
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KODE", "").ToString
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.LOKASI=2", _
                           "STATUS_SERVICE", New String() {"Serial Number", "Nama"}, False, _
                           New String() {"SN"}, _
                           New Integer() {200, 230}, _
                           New Boolean() {True, True}, _
                    enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SERVICE", "SN='" & EscapeStringSQL(sValues(0)) & "'", "KODE", "").ToString
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", _
                      "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, _
                      New String() {"KODE"}, _
                      New Integer() {100, 230}, _
                      New Boolean() {True, True}, _
               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeStringSQL(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter opens the warehouse lookup when the code is empty or not found in MGUDANG; F1 always
    ''' opens it.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & EscapeStringSQL(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", _
                              "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, _
                              New String() {"KODE"}, _
                              New Integer() {100, 230}, _
                              New Boolean() {True, True}, _
                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(0)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", _
                          "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, _
                          New String() {"KODE"}, _
                          New Integer() {100, 230}, _
                          New Boolean() {True, True}, _
                   enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the supplier code.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", _
                      "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown

    End Sub

    ''' <summary>
    ''' Same column order as the supplier prompt, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, _
               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeStringSQL(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Centres the print panel on the form. For example, a form 800 wide and a panel 300 wide give
    ''' x = 250; the division yields a Double that VB converts for Point.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' HRD names are paired by position with Data values and passed to the report filtered on this
    ''' NO_FAKTUR. This handler differs from SimpleButton2_Click only in the sixth argument to
    ''' ShowReportRibbon, False here.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim relasi As String = txtSupp.Text
        Dim HRD() As String = {"NamaPerusahaan", "NRelasi", "Alamat", "Telp", "Fax", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim Data() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "NAMA", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "AL1", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "TELP", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "FAX", ""), _
                                GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota2.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", HRD, Data, "Print Bukti Potong Nota Service Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    ''' <summary>
    ''' Same report and header data as SimpleButton1_Click, but passes True as the sixth argument to
    ''' ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim relasi As String = txtSupp.Text
        Dim HRD() As String = {"NamaPerusahaan", "NRelasi", "Alamat", "Telp", "Fax", "Alamat2", "Alamat2_2", "Telp2", "Fax2"}
        Dim Data() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "NAMA", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "AL1", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "TELP", ""), _
                                GetFieldValue("MSUPPLIER", "KODE='" & EscapeStringSQL(relasi) & "'", "FAX", ""), _
                                GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, _
                                GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\FPotongNota2.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", HRD, Data, "Print Bukti Potong Nota Service Supplier", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub
End Class
