' Maintains opening receivable records in TPIUTANGDAGANGAWAL, one per NO_FAKTUR, on a form that
' switches between browse mode and entry mode through setTombol. Tambah numbers a new record and
' opens entry. Tabel picks a stored record and RefreshData loads it. Ubah checks permission,
' receipts and the lock before opening the record for edit. SimpanData validates through
' DataIsValid, then inserts or updates depending on the bEdit flag. Enter moves focus field by
' field and saves on the balance, F-keys mirror the toolbar, and Hapus asks twice and checks the
' MSYSTEM authorized levels before deleting.
Imports BELREVEX.CELLULAR

Public Class frmPiutangDagangAwal
    ''' <summary>
    ''' False while adding and True while editing. cmdTambah_Click and cmdUbah_Click set it,
    ''' SimpanData reads it to choose INSERT or UPDATE, and only the update branch resets it.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a quoted SQL literal, e.g.
    ''' O'Neil\A becomes O''Neil\\A; Nothing gives an empty string. Each query built by
    ''' concatenation in this form passes its text values through here.
    ''' </summary>
    Private Function SqlValue(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' All six buttons share the main form's toolbar image list, so the indexes refer to positions
    ''' in that list.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1
        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2
        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3
        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4
        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6
        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' True gives browse mode: Tambah and Tabel on, Ubah, Hapus and Simpan off, fields disabled.
    ''' False is the reverse, and callers then switch off whichever of Ubah or Hapus should not
    ''' apply.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        Me.cmdTambah.Enabled = bCheck
        Me.cmdTabel.Enabled = bCheck

        Me.cmdUbah.Enabled = Not bCheck
        Me.cmdHapus.Enabled = Not bCheck
        Me.cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Empties every field, including the number in txtFaktur, and sets the balance to 0. Buttons
    ''' are untouched, so callers pair it with setTombol.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtFaktur.Text = ""
        Me.txtRef.Text = ""
        Me.txtNamaToko.Text = ""
        Me.txtToko.Text = ""
        Me.dtTgl.Text = ""
        Me.dtTgl2.Text = ""
        Me.txtPelanggan.Text = ""
        Me.txtNamaPelanggan.Text = ""
        Me.txtSalesman.Text = ""
        Me.txtNamaSalesman.Text = ""
        Me.txtSaldo.Value = 0
    End Sub
    ''' <summary>
    ''' True enables the fields. setTombol passes the inverse of its own flag, so browse mode leaves
    ''' every field disabled.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtFaktur.Enabled = bLocked
        Me.txtRef.Enabled = bLocked
        Me.txtToko.Enabled = bLocked
        Me.txtNamaToko.Enabled = bLocked
        Me.dtTgl.Enabled = bLocked
        Me.dtTgl2.Enabled = bLocked
        Me.txtPelanggan.Enabled = bLocked
        Me.txtNamaPelanggan.Enabled = bLocked
        Me.txtSalesman.Enabled = bLocked
        Me.txtNamaSalesman.Enabled = bLocked
        Me.txtSaldo.Enabled = bLocked
    End Sub
    ''' <summary>
    ''' Loads one record by number into the form. Customer and salesman names are filled afterwards
    ''' by their EditValueChanged handlers, not here.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim dsRefresh As DataSet
        Try
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM TPIUTANGDAGANGAWAL WHERE NO_FAKTUR='" & SqlValue(sKey) & "'"

            dsRefresh = New DataSet
            dsRefresh = BELREVEX.CELLULAR.GetDataSet("TPIUTANGDAGANGAWAL", BELREVEX.CELLULAR.sSQL)
            ' Only the first row is read. When no row matches, the form is emptied and the buttons
            ' stay as they were.
            If dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows.Count > 0 Then

                Me.txtFaktur.Text = dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("NO_FAKTUR").ToString
                Me.txtRef.Text = dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("REF").ToString
                Me.txtToko.Text = dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("CABANG").ToString
                ' CDate and CDbl throw on a null column. The Catch then shows the message, and the
                ' fields assigned before the failure keep their values.
                Me.dtTgl.DateTime = CDate(dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("TGL"))
                Me.dtTgl2.DateTime = CDate(dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("JTGL"))
                Me.txtPelanggan.Text = dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("PELANGGAN").ToString
                Me.txtSalesman.Text = dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("SALESMAN").ToString
                Me.txtSaldo.Value = CDbl(dsRefresh.Tables("TPIUTANGDAGANGAWAL").Rows(0)("SALDO"))
                ' setTombol(True) disables Ubah and Hapus, so enabling them here is what lets a
                ' loaded record be edited or deleted from browse mode.
                Me.cmdUbah.Enabled = True
                Me.cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in the order customer, salesman, branch, and focus goes to the first field that
    ''' fails. These lookups test only that the code exists, not AKTIF. An exception shows the
    ''' message and returns False.
    ''' </summary>
    ''' <summary>
    ''' Saves the opening receivable once DataIsValid passes: a new one (bEdit False) is inserted
    ''' with the session shop's branch unless one is chosen and the creating user, an edited one is
    ''' updated; the form then returns to browse mode, empty.
    ''' </summary>
    Private Sub SimpanData()
        If Not DataIsValid() Then Exit Sub
        ' Array positions map to @p0..@p9 in both statements. NO_FAKTUR comes last, so it serves
        ' as the key in the UPDATE and as a column in the INSERT. With bAdaToko False the session
        ' branch sToko is stored. In the UPDATE, @p7 and @p8 go to USER_EDIT and TGL_EDIT, so
        ' USER_NAME and TGL_INPUT keep the creator.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtPelanggan.Text, txtSalesman.Text,
                                  txtSaldo.Value, sUserName, Now, txtFaktur.Text}
        If Not bEdit Then
            ' A new record always starts with ICETAK 0.
            ExecuteSQLParam("INSERT INTO TPIUTANGDAGANGAWAL(REF,CABANG,TGL,JTGL,PELANGGAN,SALESMAN,SALDO,USER_NAME,TGL_INPUT,NO_FAKTUR,ICETAK) " &
                            "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,0)", oNilai)
        Else
            ExecuteSQLParam("UPDATE TPIUTANGDAGANGAWAL SET REF=@p0,CABANG=@p1,TGL=@p2,JTGL=@p3,PELANGGAN=@p4,SALESMAN=@p5,SALDO=@p6,USER_EDIT=@p7,TGL_EDIT=@p8 " &
                            "WHERE NO_FAKTUR=@p9", oNilai)
            bEdit = False
        End If
        ' After either statement the form returns to browse mode, empty. A validation failure
        ' exits above, keeping entry mode and the typed values.
        setTombol(True)
        ClearForm()
    End Sub
    Private Function DataIsValid() As Boolean
        Try
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", vbInformation, "Pesan")
                txtPelanggan.Focus()
                Return False
            Else
                If Not bValidFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) + "'") Then
                    MsgBox("Salah pengisian di kolom Pelanggan.", vbInformation, "Pesan")
                    txtPelanggan.Focus()
                    Return False
                End If
            End If
            If txtSalesman.Text = "" Then
                MsgBox("Salesman tidak boleh kosong.", vbInformation, "Pesan")
                txtSalesman.Focus()
                Return False
            Else
                If Not bValidFieldValue("MSALESMAN", "KODE='" + SqlValue(txtSalesman.Text) + "'") Then
                    MsgBox("Salah pengisian di kolom Salesman.", vbInformation, "Pesan")
                    txtSalesman.Focus()
                    Return False
                End If
            End If
            ' The branch is checked only when the branch fields are in use. A code equal to
            ' sTokoPusat passes without an MCABANG lookup.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" + SqlValue(txtToko.Text) + "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", vbInformation, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter skips the branch field when bAdaToko is off, matching the fields hidden in
    ''' frmPiutangDagangAwal_Load.
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only for an empty field and otherwise
    ''' moves to the date. After a pick, focus stays here. sValues(1) lines up with KODE, the second
    ''' column of the prompt query.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, 0, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, 0, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl2.Focus()
        End If
    End Sub
    Private Sub dtTgl2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Picking a customer also copies that customer's SALESMAN value into the salesman field,
    ''' overwriting whatever was typed there.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, 1, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
        End If
    End Sub
    Private Sub txtPelanggan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on only for an existing customer code with AKTIF=1, a stricter test than
            ' DataIsValid. An empty, unknown or inactive code opens the prompt instead, and a pick
            ' fills the salesman as the button does.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, 1, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, 1, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
            End If
        End If
    End Sub
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, 1, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule as the customer field: only an active salesman code moves focus on to the
            ' balance, anything else reopens the prompt.
            If txtSalesman.Text = "" Or Not bValidFieldValue("MSALESMAN", "KODE='" + SqlValue(txtSalesman.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, 1, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                    txtSalesman.Text = sValues(1)
                End If
            Else
                txtSaldo.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, 1, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on the balance, the last field of the Enter chain, calls SimpanData directly.
    ''' </summary>
    Private Sub txtSaldo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSaldo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        End If
    End Sub
    ''' <summary>
    ''' UNLOCKED runs with the number shown at closing time, the counterpart of the LOCKED call in
    ''' cmdUbah_Click.
    ''' </summary>
    Private Sub frmPiutangDagangAwal_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.PiutangDagang, txtFaktur.Text)
    End Sub

    Private Sub frmPiutangDagangAwal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' In browse mode, shown by Tambah being enabled, Escape closes the form. In entry mode it
        ' drops the unsaved input and returns to browse mode. UNLOCKED runs first in both cases.
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(eJTrans.PiutangDagang, txtFaktur.Text)
            If Me.cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                Me.cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' F4 to F7 and F12 press the matching button only when it is enabled, so the keys obey
            ' the same mode rules as the toolbar.
            If Me.cmdTambah.Enabled Then Me.cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If Me.cmdUbah.Enabled Then Me.cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If Me.cmdHapus.Enabled Then Me.cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If Me.cmdTabel.Enabled Then Me.cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If Me.cmdSimpan.Enabled Then Me.cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If Not bValidFieldValue("TPIUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlValue(Me.txtFaktur.Text) & "'") Then
                Exit Sub
            Else
                ShowInfoUserEdit(eJTrans.PiutangDagang, Me.txtFaktur.Text)
            End If
        End If
    End Sub
    Private Sub frmPiutangDagangAwal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        ' Branch controls start hidden and are shown only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub
    Private Sub frmPiutangDagangAwal_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Adding needs TAMBAH permission on the T14 menu code. Without it the form stays in browse
        ' mode.
        If Not cekPermission(iLevelUser, "T14", eTipeProses.TAMBAH, "") Then
            Exit Sub
        End If
        setTombol(False)
        ' setTombol(False) enables Ubah, Hapus and Simpan. These two lines leave only Simpan on,
        ' since no stored record exists yet.
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        ' Both dates default to the current moment before numbering, because GetAutoNumber
        ' receives the date from dtTgl.
        Me.dtTgl.DateTime = Now
        Me.dtTgl2.DateTime = Now
        Me.txtFaktur.Text = GetAutoNumber(eJTrans.PiutangDagang, Me.dtTgl.DateTime, "")
        Me.txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        Me.ClearForm()
        Me.cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
   
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "T14", eTipeProses.EDIT, "") Then
            Exit Sub
        End If
        ' The user ADMINISTRATOR, compared case-insensitively, skips both the receipt check and
        ' the locking below.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim dsT As New DataSet
            Dim sTrans As String = ""
            dsT = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" + SqlValue(Me.txtFaktur.Text) + "'")
            If dsT.Tables("TPENERIMAANB").Rows.Count > 0 Then
                For i As Integer = 0 To dsT.Tables("TPENERIMAANB").Rows.Count - 1
                    ' Adds one line per TPENERIMAANB row with its voucher and its date as
                    ' dd/MM/yyyy. The refusal message lists these lines, and the edit stops.
                    sTrans = sTrans + "VOUCHER : " + dsT.Tables("TPENERIMAANB").Rows(i).Item("VOUCHER").ToString + " ,TGL : " + Format(CDate(dsT.Tables("TPENERIMAANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString + " " + vbCrLf
                Next i
                MsgBox("Transaksi '" + Me.txtFaktur.Text + "' tidak bisa di ubah karena sudah ada penerimaan." + vbCrLf + sTrans, vbInformation, "Pesan")
                Exit Sub
            Else
                ' When bFakturLocked reports the number locked, the edit is dropped. Otherwise
                ' LOCKED is taken for it, and UNLOCKED is later called from Simpan, Escape or
                ' closing.
                If bFakturLocked(eJTrans.PiutangDagang, Me.txtFaktur.Text) Then Exit Sub
                Call LOCKED(eJTrans.PiutangDagang, Me.txtFaktur.Text)
            End If
        End If

        setTombol(False)
        bEdit = True
        ' Hapus stays enabled during an edit. txtToko is disabled, so the branch keeps the value
        ' that was loaded.
        Me.cmdUbah.Enabled = False
        Me.cmdTabel.Enabled = False
        Me.txtRef.Focus()
        Me.txtToko.Enabled = False
        ' Writes the current user and time into LAST_USER_PRINT and LOE as soon as editing starts,
        ' before any save. The time uses the yyyy/MM/dd HH:mm:ss format.
        ExecuteSQL("UPDATE TPIUTANGDAGANGAWAL SET LAST_USER_PRINT='" & SqlValue(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlValue(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
        UNLOCKED(eJTrans.PiutangDagang, txtFaktur.Text)
        Me.cmdTabel.Enabled = True
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Under bMultiToko, the list is limited to the session branch sToko only when the branch
        ' fields are off; in every other case every record is listed. The INNER JOIN leaves out
        ' records whose customer code has no MPELANGGAN row.
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,B.NAMA,A.SALDO FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko, "", "WHERE CABANG='" & SqlValue(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,B.NAMA,A.SALDO FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        End If
        ' The fifth argument simply equals bAdaToko. sValues(0) is NO_FAKTUR, the first selected
        ' column, and RefreshData uses it as its key.
        If ShowPrompt("Prompt Piutang Dagang Awal", sSQL, "TPIUTANGDAGANGAWAL", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Saldo"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 120}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            Me.cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "T14", eTipeProses.HAPUS, "") Then
            Exit Sub
        End If
        ' Deletion needs HAPUS permission plus two Yes answers. Answering No to either dialog
        ' leaves everything unchanged.
        If MsgBox("No Faktur '" + Me.txtFaktur.Text + "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Dim bAllowDeleted(2) As Boolean
                Dim sLevelAuthorized() As String = {"", "", ""}

                ' Up to three authorized levels come from MSYSTEM, and the user's level must equal
                ' one of them, case-insensitively. Example: AUTHORIZED=SPV, AUTHORIZED2 empty,
                ' AUTHORIZED3=MGR gives sLevel "SPV,MGR,". The trailing comma is trimmed to
                ' "SPV,MGR" for the message.
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bAllowDeleted(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                    sLevelAuthorized(0) = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bAllowDeleted(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                    sLevelAuthorized(1) = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bAllowDeleted(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                    sLevelAuthorized(2) = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If
                Dim sLevel As String = ""
                If sLevelAuthorized(0) <> "" Then sLevel = sLevel + sLevelAuthorized(0) + ","
                If sLevelAuthorized(1) <> "" Then sLevel = sLevel + sLevelAuthorized(1) + ","
                If sLevelAuthorized(2) <> "" Then sLevel = sLevel + sLevelAuthorized(2) + ","
                ' If no level is set in MSYSTEM, every flag stays False and deletion is refused
                ' with an empty level list.
                If Not (bAllowDeleted(0) Or bAllowDeleted(1) Or bAllowDeleted(2)) Then
                    MsgBox("Hanya level " & sLevel.TrimEnd(","c) & " yang bisa hapus data.", vbInformation, "Pesan")
                    Exit Sub
                End If

                sSQL = "DELETE FROM TPIUTANGDAGANGAWAL WHERE NO_FAKTUR='" + SqlValue(Me.txtFaktur.Text) + "'"
                ExecuteSQL(sSQL)
                ' UpdateBatasKreditPelanggan gets the customer code still on screen. ClearForm
                ' must come after it, or the call would receive an empty code.
                UpdateBatasKreditPelanggan(Me.txtPelanggan.Text)
                setTombol(True)
                ClearForm()
                Me.cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name lookup adds AKTIF=1, so an inactive code, which DataIsValid still accepts, finds no
    ''' matching row.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" + SqlValue(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" + SqlValue(txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, 0, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Branch names are looked up by code alone, with no AKTIF filter.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" + SqlValue(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
