Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmHutangDagangAwal
    ''' <summary>
    ''' False after Tambah and True after Ubah, so the save step can tell a new record from an
    ''' existing one.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted MySQL
    ''' literal; Nothing becomes an empty string. Example: O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True is browse mode: Tambah and Tabel on, Ubah, Hapus and Simpan off, fields disabled. False
    ''' is entry mode, the reverse.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtSaldo.Value = 0
    End Sub

    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Enabled = bLocked
        txtRef.Enabled = bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Enabled = bLocked
        dtTgl.Enabled = bLocked
        dtTgl2.Enabled = bLocked
        txtSupp.Enabled = bLocked
        txtNamaSupp.Enabled = bLocked
        txtSaldo.Enabled = bLocked
    End Sub

    ''' <summary>
    ''' Loads one record by NO_FAKTUR. If no row matches, the form is cleared and Ubah and Hapus
    ''' keep their current state.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim dsData As New DataSet
            dsData = GetDataSet("THUTANGDAGANGAWAL", sSQL)
            If dsData.Tables("THUTANGDAGANGAWAL").Rows.Count > 0 Then
                txtFaktur.Text = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("REF").ToString
                txtToko.Text = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("TGL")
                dtTgl2.DateTime = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("JTGL")
                txtSupp.Text = dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("SUPP").ToString
                txtSaldo.Value = CDbl(dsData.Tables("THUTANGDAGANGAWAL").Rows(0).Item("SALDO"))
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
    ''' The supplier only has to exist in MSUPPLIER; AKTIF is not checked here, unlike the prompts.
    ''' Any exception shows a message and returns False, the Boolean default.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            If Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            ' The branch is checked only when branches are in use. The head office code skips the
            ' MCABANG lookup.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If txtToko.Text <> sTokoPusat Then 'ToKo Pusat tidak perlu di cek karena sudah ada di Setup Awal
                        If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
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
    ''' Checks the entry and writes it to THUTANGDAGANGAWAL, a new one with its creator and input
    ''' date, an edited one with its editor and edit date; then the supplier's credit is counted
    ''' again and the form shows the saved record in browse mode.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            Dim p() As Object = {txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtSupp.Text, txtSaldo.Value, sUserName}
            If Not bEdit Then
                ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL(NO_FAKTUR,REF,CABANG,TGL,JTGL,SUPP,SALDO,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,NOW())", p)
            Else
                ExecuteSQLParam("UPDATE THUTANGDAGANGAWAL SET REF=@p1,CABANG=@p2,TGL=@p3,JTGL=@p4,SUPP=@p5,SALDO=@p6,USER_EDIT=@p7,TGL_EDIT=NOW() WHERE NO_FAKTUR=@p0", p)
            End If
            UpdateBatasKreditSupplier(txtSupp.Text)
            bEdit = False
            setTombol(True)
            RefreshData(txtFaktur.Text)
            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                         "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                         New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                         enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' sValues(1) is KODE, the second column of the prompt query.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                             "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                             New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl2.Focus()
    End Sub

    Private Sub dtTgl2_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then txtSupp.Focus()
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                      "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, _
                       New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                      enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the balance only for a known active supplier code. An empty,
            ' unknown or inactive code opens the prompt instead.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                        "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, _
                         New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                        enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                txtSaldo.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, _
                 New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSaldo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSaldo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here saves as the Simpan button does, so the lock goes and Tabel comes back too.
            cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub frmHutangDagangAwal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' UNLOCKED drops only the locks this user holds, so another user's lock on the shown
        ' invoice stays.
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
    End Sub

    Private Sub frTHUTANGDAGANGAWAL_KeyDown(sender As Object, e As KeyEventArgs) _
          Handles Me.KeyDown
        ' In browse mode Escape closes the form. In entry mode it drops the entry and returns to
        ' browse mode.
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            Dim bCheck As Boolean = bValidFieldValue("THUTANGDAGANGAWAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            If Not bCheck Then Exit Sub
            ShowInfoUserEdit(eJTrans.HutangDagang, txtFaktur.Text)
        End If
    End Sub

    Private Sub frmHutangDagangAwal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        'Opsi Toko
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' Branch controls stay hidden unless branches are in use.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmHutangDagangAwal_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' "T11" is the permission key for this screen, shared by add, edit and delete.
        Dim bCheck As Boolean = cekPermission(iLevelUser, "T11", eTipeProses.Tambah, "")
        If Not bCheck Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        ClearForm()
        bEdit = False
        ' dtTgl must be set before GetAutoNumber, which takes its date. The number is fixed from
        ' today even if the user changes the date later.
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.HutangDagang, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        Dim bCheck As Boolean = cekPermission(iLevelUser, "T11", eTipeProses.Ubah, "")
        If Not bCheck Then Exit Sub

        ' ADMINISTRATOR skips both the payment check and record locking.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim data As New DataSet
            Dim Pesan As String = ""
            data = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" + SqlText(txtFaktur.Text) + "'")
            ' Any payment row for this invoice blocks editing. Every voucher and its date are
            ' listed in the message.
            If data.Tables("TPEMBAYARANB").Rows.Count > 0 Then 'Transaksi Bayar
                For J As Integer = 0 To data.Tables("TPEMBAYARANB").Rows.Count - 1
                    Pesan += "VOUCHER : " + data.Tables("TPEMBAYARANB").Rows(J).Item("VOUCHER").ToString + " ,TGL : " + Format(CDate(data.Tables("TPEMBAYARANB").Rows(J).Item("TGL").ToString), "dd/MM/yyyy").ToString + " " + Chr(13) + Chr(10)
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." + Chr(13) + Chr(10) + Pesan, MsgBoxStyle.Information, "Pesan") : Exit Sub
            End If

            ' If another user holds the lock, editing is refused and the form stays in browse
            ' mode.
            If Not bFakturLocked(eJTrans.HutangDagang, txtFaktur.Text) Then
                LOCKED(eJTrans.HutangDagang, txtFaktur.Text)
            Else
                Exit Sub
            End If
        End If

        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        txtRef.Focus()
        ' The branch cannot change on an existing record.
        txtToko.Enabled = False
        ' Stamps the user and time as soon as editing starts, before any save, so it is written
        ' even if the edit is cancelled.
        ExecuteSQL("UPDATE THUTANGDAGANGAWAL SET LAST_USER_PRINT='" & SqlText(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' A save that stopped short leaves Save enabled: the form stays in edit mode and keeps its
        ' lock.
        SimpanData()
        If cmdSimpan.Enabled Then Exit Sub
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
        cmdTabel.Enabled = True
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            ' With several stores but no branch field, the list is limited to the current store.
            ' With branches, all rows are listed. The inner join hides records whose supplier code
            ' is missing from MSUPPLIER.
            sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,B.NAMA,A.SALDO FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE" & _
            IIf(bAdaToko, "", " WHERE CABANG='" & SqlText(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,B.NAMA," & _
                   "A.SALDO FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        End If
        If ShowPrompt("Prompt Hutang Dagang Awal", sSQL, "THUTANGDAGANGAWAL", New String() {"No. Faktur", "Ref",
                     "Tanggal", "Supplier", "Saldo"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"},
                     New Integer() {150, 100, 100, 200, 120}, New Boolean() {True, True, True, True, True},
                     enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(0) is NO_FAKTUR, the first column of the list query.
            RefreshData(sValues(0))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        Dim bCheck As Boolean = cekPermission(iLevelUser, "T11", eTipeProses.Hapus, "")
        If Not bCheck Then Exit Sub

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", _
                  MsgBoxStyle.Question + vbYesNo, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", _
                      MsgBoxStyle.Question + vbYesNo, "Perhatian") = vbYes Then
                'Cek Apa User Boleh Hapus
                Dim bCheckUser(2) As Boolean : Dim UserVold(2) As String : UserVold = {"", "", ""}
                ' Deletion needs the user level to match one of up to three non-empty AUTHORIZED
                ' levels. If all three are empty, nobody can delete and the message lists no
                ' level.
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bCheckUser(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
                    UserVold(0) = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bCheckUser(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
                    UserVold(1) = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bCheckUser(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
                    UserVold(2) = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If
                Dim sUserRev As String = ""
                If UserVold(0) <> "" Then sUserRev += UserVold(0) + ","
                If UserVold(1) <> "" Then sUserRev += UserVold(1) + ","
                If UserVold(2) <> "" Then sUserRev += UserVold(2) + ","
                If bCheckUser(0) = False And bCheckUser(1) = False And bCheckUser(2) = False Then
                    MsgBox("Hanya level " & sUserRev.TrimEnd(",") & " yang bisa hapus data.", MsgBoxStyle.Information, "Pesan") : Exit Sub
                End If


                sSQL = "DELETE FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                ' The supplier's credit figures are recomputed after the debt is removed, using
                ' the code still on screen.
                UpdateBatasKreditSupplier(txtSupp.Text)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If

    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' Only active suppliers get a name. An inactive or unknown code leaves the name blank.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                      "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
