' Maintains reject records in TREJECTSERVICE, keyed by order number, on a form with two modes:
' browse and entry. setTombol switches between them and also sets which editors are read-only
' through LockedControl. The flag bEdit separates a new entry from an edit, and DataIsValid
' applies its IMEI check only to new entries. A record is picked in the cmdTabel prompt and loaded
' by RefreshData; SimpanData validates it, writes it, recomputes the IMEI's service status and
' reloads it. Edits lock the order number with LOCKED, which UNLOCKED releases on save, Escape or
' close; lookups return their choice through the shared sValues array.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Public Class frmRejectService
    ''' <summary>
    ''' True only between cmdUbah_Click and the next cmdTambah_Click, so DataIsValid skips the JFORM
    ''' check when an existing reject is being edited.
    ''' </summary>
    Dim bEdit As Boolean = False


    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2()
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2()
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2()
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2()
        cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2()
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2()
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2()
        cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' With True the form is in browse mode: add and browse are on, change, delete and save are
    ''' off, and LockedControl(False) makes the editors read-only and hides their lookup buttons.
    ''' False gives the reverse, for entry. Because browse mode turns change and delete off,
    ''' RefreshData must run after this call to turn them back on when a record loads.
    ''' </summary>
    Private Sub setTombol(bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' Resets every entry field, including the amounts, to zero. txtInpos, txtKLP, txtKODE and the
    ''' name labels are left alone; later loads and lookups overwrite them.
    ''' </summary>
    Private Sub ClearForm()
        txtNoOrder.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtTeknisi.Text = ""
        dtTgl.Text = ""
        txtHarga.Value = 0
        txtKembali.Value = 0
        txtTipeBayar.Text = ""
        txtAlasan1.Text = ""
        txtAlasan2.Text = ""
    End Sub

    ''' <summary>
    ''' True makes the editors writable and shows their lookup buttons; False does the opposite. The
    ''' order number stays read-only in both cases because it only comes from GetAutoNumber or a
    ''' loaded record.
    ''' </summary>
    Private Sub LockedControl(bLocked As Boolean)
        txtNoOrder.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = Not bLocked

        txtSN.Properties.ReadOnly = Not bLocked
        txtSN.Properties.Buttons(0).Visible = bLocked
        txtTeknisi.Properties.ReadOnly = Not bLocked
        txtTeknisi.Properties.Buttons(0).Visible = bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        txtKembali.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.ReadOnly = Not bLocked
        txtTipeBayar.Properties.Buttons(0).Visible = bLocked
        txtAlasan1.Properties.ReadOnly = Not bLocked
        txtAlasan2.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling backslashes and then single
    ''' quotes, so O'K\1 becomes O''K\\1.
    ''' </summary>
    Private Function SqlStr(sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Fills the form from the first TREJECTSERVICE row whose NO_ORDER matches sKey. If there is no
    ''' row, it clears the form and leaves the buttons as they were. Any error is shown in a message
    ''' box, which can leave the form partly filled.
    ''' </summary>
    Private Sub RefreshData(sKey As String)
        Try
            sSQL = "SELECT * FROM TREJECTSERVICE " & _
                        "WHERE NO_ORDER='" & SqlStr(sKey) & "'"

            Dim MyData As New DataSet
            MyData = GetDataSet("TREJECTSERVICE", sSQL)
            If MyData.Tables("TREJECTSERVICE").Rows.Count > 0 Then
                txtNoOrder.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("NO_ORDER").ToString
                ' Setting the IMEI also raises txtSN_EditValueChanged, which fills the item type,
                ' KLP, KODE and HARGA, so those columns are not read here.
                txtSN.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("SN").ToString
                txtTeknisi.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("TEKNISI").ToString
                dtTgl.DateTime = MyData.Tables("TREJECTSERVICE").Rows(0).Item("TGL")
                txtKembali.Value = MyData.Tables("TREJECTSERVICE").Rows(0).Item("KEMBALI").ToString
                txtTipeBayar.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("TIPE_BAYAR").ToString
                txtAlasan1.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("ALASAN1").ToString
                txtAlasan2.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("ALASAN2").ToString
                ' The stored INPOS is kept in txtInpos so cmdHapus_Click can compare it with the
                ' IMEI's current status before it deletes.
                txtInpos.Text = MyData.Tables("TREJECTSERVICE").Rows(0).Item("INPOS").ToString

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
    ''' Runs the checks in order and stops at the first failure, focusing the failing field after
    ''' its message. If an exception occurs, it shows the message and falls off the end, so the
    ''' function returns the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean

        Try
            Dim sSN As String
            If txtSN.Text = "" Then
                MsgBox("IMEI tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSN.Focus()
                Return False
            End If
            ' Only new entries must refer to an IMEI whose STATUS_SERVICE JFORM is "S7". When it
            ' is not, StatusSN is called with the IMEI and saving is refused.
            If Not bEdit Then
                sSN = GetFieldValue("STATUS_SERVICE", "SN='" & SqlStr(txtSN.Text) & "'", "JFORM", "").ToString
                If sSN <> "S7" Then
                    ModuleProject.StatusSN(txtSN.Text, "", True)
                    txtSN.Focus()
                    Return False
                End If
            End If

            If txtTipeBayar.Text = "" Then
                MsgBox("Cara bayar tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Cara bayar.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            ' The branch is checked only when bAdaToko is set. The sTokoPusat code is accepted
            ' without a lookup in MCABANG.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'") Then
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
    ''' Checks the entry, writes the reject (a new one gets its INPOS from the IMEI), recomputes the
    ''' IMEI's service status and shows the saved reject in browse mode.
    ''' </summary>
    Private Sub SimpanData()
        ' Nothing is written or recomputed unless every check in DataIsValid passes.
        If Not DataIsValid() Then Exit Sub
        ' CABANG is the typed branch only when branch entry is shown; otherwise it is sToko. The
        ' INPOS dictionary is passed as a function, so GetINPOS runs only if Simpan invokes it.
        ServiceSQL.Simpan("TREJECTSERVICE", "NO_ORDER", txtNoOrder.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"SN", txtSN.Text}, {"TEKNISI", txtTeknisi.Text},
            {"TGL", dtTgl.DateTime}, {"HARGA", txtHarga.Value}, {"KEMBALI", txtKembali.Value},
            {"TIPE_BAYAR", txtTipeBayar.Text}, {"ALASAN1", txtAlasan1.Text}, {"ALASAN2", txtAlasan2.Text}},
            Function() New Dictionary(Of String, Object) From {{"INPOS", GetINPOS(txtSN.Text)}})
        ' The service status is recomputed after the write so that it reflects the reject just
        ' saved.
        UpdateStatusAkhirService(txtSN.Text)
        setTombol(True)
        RefreshData(txtNoOrder.Text)
    End Sub

    Private Sub frmRejectService_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmRejectService_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the lock on whatever order number is shown when the form closes, whether or not
        ' an edit locked it.
        UNLOCKED(eJTrans.RejecTSERVICE, txtNoOrder.Text)
    End Sub

    ''' <summary>
    ''' Enter moves focus as Tab does. Each function key fires its toolbar button only when that
    ''' button is enabled: F4 add, F5 change, F6 delete, F7 browse, F8 print, F12 save.
    ''' </summary>
    Private Sub frmRejectService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape releases the lock first. If the print panel is open, it only hides the panel.
            ' Otherwise it closes the form in browse mode, or cancels the entry and returns to an
            ' empty browse mode.
            UNLOCKED(eJTrans.RejecTSERVICE, txtNoOrder.Text)

            If PanelCetak.Visible Then
                PanelCetak.Visible = False
                Exit Sub
            End If

            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmRejectService_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        ' Print stays off until a record is loaded from the browse prompt or saved.
        cmdCetak.Enabled = False

        ' The branch label and editors are hidden by default and shown only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmRejectService_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Requires the BARU permission on "TS8" before anything changes.
        If Not cekPermission(iLevelUser, "TS8", eTipeProses.BARU, "") Then Exit Sub


        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        ' The branch can be chosen only for a new entry; cmdUbah_Click disables it.
        txtToko.Enabled = True
        ' The date is set before numbering because GetAutoNumber is given this date for the new
        ' order number.
        dtTgl.DateTime = Now
        txtNoOrder.Text = GetAutoNumber(eJTrans.RejecTSERVICE, dtTgl.DateTime, "")
        txtSN.Focus()

    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        ' Requires the UBAH permission. If bFakturLocked reports the order as locked, nothing
        ' happens and no message is shown here; otherwise the order is locked before editing
        ' starts.
        If Not cekPermission(iLevelUser, "TS8", eTipeProses.UBAH, "") Then Exit Sub
        If bFakturLocked(eJTrans.RejecTSERVICE, txtNoOrder.Text) = False Then
            LOCKED(eJTrans.RejecTSERVICE, txtNoOrder.Text)
        Else
            Exit Sub
        End If

        ' setTombol(False) turns change back on, so it is switched off again right after. Delete
        ' stays enabled during an edit.
        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        cmdCetak.Enabled = False
        txtSN.Focus()
        txtToko.Enabled = False
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' Unlocking and re-enabling browse and print run after SimpanData whether or not
        ' validation stopped the save.
        SimpanData()
        UNLOCKED(eJTrans.RejecTSERVICE, txtNoOrder.Text)
        cmdTabel.Enabled = True
        cmdCetak.Enabled = True
        cmdCetak.Focus()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' A branch filter on sToko is added only when bMultiToko is set and bAdaToko is not;
        ' otherwise every reject is listed.
        If bMultiToko Then
            sSQL = "SELECT A.NO_ORDER AS NO_FAKTUR,A.SN,A.TGL,HARGA,KEMBALI FROM TREJECTSERVICE A " & _
                   IIf(bAdaToko, "", "WHERE CABANG='" & SqlStr(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_ORDER AS NO_FAKTUR,A.SN,A.TGL,HARGA,KEMBALI FROM TREJECTSERVICE A "
        End If
        ' NO_ORDER is aliased as NO_FAKTUR, so sValues(0) holds the chosen order number and the
        ' list sorts by it in descending order. The fifth argument evaluates to bAdaToko.
        If ShowPrompt("Prompt Reject Service", _
                      sSQL, _
                      "TREJECTSERVICE", _
                      New String() {"No. Order", "IMEI", "Tanggal", "Harga Service", "Uang Kembali"}, _
                      IIf(Not bAdaToko, False, True), _
                      New String() {"NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 120, 120}, _
                      New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Requires the HAPUS permission and two confirmations before deleting.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "TS8", eTipeProses.HAPUS, "") Then Exit Sub

        If MsgBox("No Order '" & txtNoOrder.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then

            If MsgBox("Anda yakin ingin menghapus data di atas?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                Dim sBARCODE As String = txtSN.Text
                ' The reject's stored INPOS must equal the IMEI's current INPOS in STATUS_SERVICE.
                ' For example, if txtInpos holds "4" and the status holds "6", StatusService is
                ' shown and nothing is deleted.
                Dim sStatus As String = GetFieldValue("STATUS_SERVICE", "SN='" & SqlStr(sBARCODE) & "'", "INPOS", "").ToString
                If txtInpos.Text <> sStatus Then
                    ModuleProject.StatusService(sBARCODE)
                    Exit Sub
                End If


                sSQL = "DELETE FROM TREJECTSERVICE WHERE NO_ORDER='" & SqlStr(txtNoOrder.Text) & "'"
                ExecuteSQL(sSQL)

                ' After the row is gone, the IMEI's status is recomputed so that it no longer
                ' reflects this reject.
                UpdateStatusAkhirService(sBARCODE)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The lookup lists only serials whose JFORM is 'S7', the same rule DataIsValid enforces for
    ''' new entries. sValues(0) is the SN column.
    ''' </summary>
    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", _
                      "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S7')", _
                      "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, _
                      False, _
                      New String() {"SN"}, _
                      New Integer() {200, 230}, _
                      New Boolean() {True, True}, _
                      enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then

            txtSN.Text = sValues(0)
            txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Reloads the type, KLP, KODE and price every time the IMEI changes, whether it was typed,
    ''' picked or set by RefreshData.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSN.Text) & "'", "KLP", "").ToString
        txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSN.Text) & "'", "KODE", "").ToString
        txtTipeBarang.Text = GetNamaBarangService(txtSN.Text)

        'Harga
        Dim MyData As New DataSet
        ' The price is HARGA from the TPENGEMBALIANSERVICEB row for this SN with the lowest INPOS,
        ' or 0 when there is none.
        sSQL = "SELECT HARGA FROM TPENGEMBALIANSERVICEB WHERE SN='" & SqlStr(txtSN.Text) & "' ORDER BY INPOS LIMIT 1"
        MyData = GetDataSet("HARGA", sSQL)

        If MyData.Tables("HARGA").Rows.Count > 0 Then
            txtHarga.Value = CDbl(MyData.Tables("HARGA").Rows(0).Item("HARGA"))
        Else
            txtHarga.Value = 0
        End If
    End Sub

    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown

        ' Enter opens the serial lookup only when the field is empty. F1 opens it regardless of
        ' the content.
        If e.KeyCode = Keys.Enter Then

            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", _
                      "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S7')", _
                      "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, _
                      False, _
                      New String() {"SN"}, _
                      New Integer() {200, 230}, _
                      New Boolean() {True, True}, _
                      enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then

                    txtSN.Text = sValues(0)
                    txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KLP", "").ToString
                    txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KODE", "").ToString

                End If
            End If


        ElseIf e.KeyCode = Keys.F1 Then

            If ShowPrompt("Prompt Serial Number", _
                      "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A WHERE A.JFORM IN ('S7')", _
                      "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, _
                      False, _
                      New String() {"SN"}, _
                      New Integer() {200, 230}, _
                      New Boolean() {True, True}, _
                      enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then

                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(sValues(0)) & "'", "KODE", "").ToString

            End If

        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the payment lookup when the code is empty or not found in MTIPEBAYAR; F1
            ' always opens it. The query selects NAMA then KODE, so sValues(1) is the code.
            If (txtTipeBayar.Text = "") Or bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") = False Then

                If ShowPrompt("Prompt Tipe Bayar", _
                                      "SELECT NAMA,KODE FROM MTIPEBAYAR", _
                                      "MTIPEBAYAR", _
                                      New String() {"Nama", "Kode"}, _
                                      False, _
                                      New String() {"KODE"}, _
                                      New Integer() {300, 100}, _
                                      New Boolean() {True, True}, _
                                      enumMaster.TIPEBAYAR, _
                                      eJTrans.Master, "", "") Then

                    txtTipeBayar.Text = sValues(1)

                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", _
                                "SELECT NAMA,KODE FROM MTIPEBAYAR", _
                                "MTIPEBAYAR", _
                                New String() {"Nama", "Kode"}, _
                                False, _
                                New String() {"KODE"}, _
                                New Integer() {300, 100}, _
                                New Boolean() {True, True}, _
                                enumMaster.TIPEBAYAR, _
                                eJTrans.Master, "", "") Then

                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", _
                            "SELECT NAMA,KODE FROM MTIPEBAYAR", _
                            "MTIPEBAYAR", _
                            New String() {"Nama", "Kode"}, _
                            False, _
                            New String() {"KODE"}, _
                            New Integer() {300, 100}, _
                            New Boolean() {True, True}, _
                            enumMaster.TIPEBAYAR, _
                            eJTrans.Master, "", "") Then

            txtTipeBayar.Text = sValues(1)
        End If
    End Sub
    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Shows the payment name for the code, or an empty string when the code is not in
        ' MTIPEBAYAR.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtTeknisi.EditValueChanged
        ' Shows the technician name from MKARYAWAN, or an empty string for an unknown code.
        txtNamaTeknisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & SqlStr(txtTeknisi.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtTeknisi_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTeknisi.ButtonClick
        ' The technician list is sorted by name. sValues(1) is KODE because the columns are NAMA,
        ' KODE, AL1.
        If ShowPrompt("Prompt Teknisi", _
                                    "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
                                    "MKARYAWAN", _
                                    New String() {"Nama", "Kode", "Alamat"}, _
                                    False, _
                                    New String() {"NAMA"}, _
                                    New Integer() {250, 100, 230}, _
                                    New Boolean() {True, True, True}, _
                                    enumMaster.BUKAN_MASTER, _
                                    eJTrans.Master, "", "") Then

            txtTeknisi.Text = sValues(1)
        End If
    End Sub
    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTeknisi.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter prompts only for an empty or unknown technician code; F1 always prompts.
            If (txtTeknisi.Text = "") Or bValidFieldValue("MKARYAWAN", "KODE='" & SqlStr(txtTeknisi.Text) & "'") = False Then

                If ShowPrompt("Prompt Teknisi", _
                                      "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
                                      "MKARYAWAN", _
                                      New String() {"Nama", "Kode", "Alamat"}, _
                                      False, _
                                      New String() {"NAMA"}, _
                                      New Integer() {250, 100, 230}, _
                                      New Boolean() {True, True, True}, _
                                      enumMaster.BUKAN_MASTER, _
                                      eJTrans.Master, "", "") Then

                    txtTeknisi.Text = sValues(1)

                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Teknisi", _
                                "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", _
                                "MKARYAWAN", _
                                New String() {"Nama", "Kode", "Alamat"}, _
                                False, _
                                New String() {"NAMA"}, _
                                New Integer() {250, 100, 230}, _
                                New Boolean() {True, True, True}, _
                                enumMaster.BUKAN_MASTER, _
                                eJTrans.Master, "", "") Then

                txtTeknisi.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' Centers the print panel on the form. With a width of 800 and a panel width of 300, x is
        ' 800/2 - 300/2 = 250.
        PanelCetak.Location = New System.Drawing.Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Prints the current order's reject slip. The Parameters names and Nilai values are paired by
    ''' position, and the filter limits the report to the shown NO_ORDER.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim ReportName As String = Application.StartupPath & "\Report\FRejectService.repx"
        Dim Descriptions As String = "Print Bukti Reject Service"
        Dim Parameters As String() = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "TEKNISI"}
        Dim Nilai As String() = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                              AttributToko.sAlamat1, _
                                              AttributToko.sAlamat2, _
                                              AttributToko.sTelp, _
                                              AttributToko.sFax, _
                                              txtNamaTeknisi.Text}
        ShowReportRibbon(ReportName, _
                                "[NO_ORDER] = '" & txtNoOrder.Text & "'", _
                                Parameters, _
                                Nilai, _
                                Descriptions, _
                                False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    ''' <summary>
    ''' Same report, names and values as SimpleButton1_Click. It differs only in passing True
    ''' instead of False as the sixth argument to ShowReportRibbon; cmdCetak_Click focuses this
    ''' button by default.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim ReportName As String = Application.StartupPath & "\Report\FRejectService.repx"
        Dim Descriptions As String = "Print Bukti Reject Service"


        Dim Parameters As String() = New String() {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "TEKNISI"}
        Dim Nilai As String() = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                          AttributToko.sAlamat1, _
                                              AttributToko.sAlamat2, _
                                              AttributToko.sTelp, _
                                              AttributToko.sFax, _
                                              txtNamaTeknisi.Text}

        ShowReportRibbon(ReportName, _
                                     "[NO_ORDER] = '" & txtNoOrder.Text & "'", _
                                     Parameters, _
                                     Nilai, _
                                     Descriptions, _
                                     True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub


End Class
