' Handles entry, saving, deletion, printing and navigation for fixed-asset records in TFIXEDULANGA
' on a DevExpress form. A toolbar workflow drives it: Tambah (add) or Ubah (edit) unlocks the
' editors. Simpan (save) validates, writes the row and returns to browse mode, and Batal or
' closing the form discards the changes. The shared flag bEdit picks between the new-entry and
' edit rules in validation and saving. Editing takes a record lock with LOCKED, which save, cancel
' and form close release with UNLOCKED. Choosing an expense or accumulation account decides
' whether its sub-account field is editable.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraBars

Partial Public Class frmFixedAsset
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure, showing a message and focusing
    ''' the offending control. Any exception is reported and Exit Function returns the Boolean
    ''' default, False, so a failed lookup also blocks the save.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' The code must be unique only for a new entry; in edit mode the code field is
            ' read-only and already stored.
            If Not bEdit Then
                If txtKodeAktiva.Text = "" Then
                    MsgBox("Kode Aktiva tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                    txtKodeAktiva.Focus()
                    Return False
                End If
                ' Backslashes and single quotes are doubled so the typed code stays inside the
                ' MySQL string literal. The code relies on bValidFieldValue being True when a row
                ' matches the condition.
                If bValidFieldValue("TFIXEDULANGA", "KODE='" & Replace(Replace(txtKodeAktiva.Text, "\", "\\"), "'", "''") & "'") Then
                    MsgBox("Kode Aktiva sudah ada", MsgBoxStyle.Information, "Pesan")
                    txtKodeAktiva.Focus()
                    Return False
                End If
            End If
            If txtACCBiaya.Text = "" Then
                MsgBox("Akun Biaya Penyusutan tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                txtACCBiaya.Focus()
                Return False
            End If
            If Not bValidFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCBiaya.Text, "\", "\\"), "'", "''") & "'") Then
                MsgBox("Invalid Jurnal Code", MsgBoxStyle.Information, "Pesan")
                txtACCBiaya.Focus()
                Return False
            End If
            If txtACCAkum.Text = "" Then
                MsgBox("Akun Akumulasi Penyusutan tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                txtACCAkum.Focus()
                Return False
            End If
            If Not bValidFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCAkum.Text, "\", "\\"), "'", "''") & "'") Then
                MsgBox("Invalid Jurnal Code", MsgBoxStyle.Information, "Pesan")
                txtACCAkum.Focus()
                Return False
            End If
            If txtBagianBiaya.Text <> "" Then
                If Not bValidFieldValue("MSUBPERKIRAAN", "KODE='" & Replace(Replace(txtBagianBiaya.Text, "\", "\\"), "'", "''") & "'") Then
                    MsgBox("Invalid Sub Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtBagianBiaya.Focus()
                    Return False
                End If
            End If
            If txtBagianAkum.Text <> "" Then
                If Not bValidFieldValue("MSUBPERKIRAAN", "KODE='" & Replace(Replace(txtBagianAkum.Text, "\", "\\"), "'", "''") & "'") Then
                    MsgBox("Invalid Sub Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtBagianAkum.Focus()
                    Return False
                End If
            End If
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            If txtNilaiPerolehan.Value = 0 Then
                MsgBox("Nilai Perolehan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNilaiPerolehan.Focus()
                Return False
            End If
            If txtBulan.Value = 0 Then
                MsgBox("Bulan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtBulan.Focus()
                Return False
            End If
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            ' MUNDUR_TGL sets how far back the date may go. A value of 1 becomes 0, so any date
            ' before today is refused. A value above 1 allows one day less: a setting of 3 allows
            ' dates up to 2 days back, and the message says "H-2". A value of 0 or less skips the
            ' check.
            Dim jmlHari As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If jmlHari = 1 Then
                jmlHari = jmlHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > jmlHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' In edit mode the limit is measured from the row's stored input date
                    ' (TGL_INPUT), not from today, so editing later does not by itself push an old
                    ' entry out of range.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TFIXEDULANGA", "KODE='" & Replace(Replace(txtKodeAktiva.Text, "\", "\\"), "'", "''") & "'", "TGL_INPUT", "")) > jmlHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' After the block above, a setting of 1 has already become 0, so this block runs only
            ' for settings of 2 or more.
            If jmlHari > 1 Then
                jmlHari = jmlHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > jmlHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & jmlHari & "hari (H-" & jmlHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TFIXEDULANGA", "KODE='" & Replace(Replace(txtKodeAktiva.Text, "\", "\\"), "'", "''") & "'", "TGL_INPUT", "")) > jmlHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & jmlHari & "hari (H-" & jmlHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Validates the entry, then writes it to TFIXEDULANGA under JFORM '1': a new row with the
    ''' input date, the user and a print count of 0, or the changed fields of the stored row. After
    ''' a save the entry counts as stored, so saving it again updates it instead of failing the
    ''' duplicate-code check. Returns True when the row is written.
    ''' </summary>
    Private Function SimpanData() As Boolean
        ' Validation runs before a connection is opened, so a rejected entry touches the database
        ' only through the lookups in DataIsValid.
        If Not DataIsValid() Then Return False
        ' OpenConnection returns a status and a message joined by ';'. Statuses "0" and "1" stop
        ' the save and show the message; any other status continues.
        Dim ResultStr() As String = OpenConnection().Split(";"c)
        Select Case ResultStr(0)
            Case "0", "1"
                MsgBox(ResultStr(1))
                Return False
        End Select
        Try
            ' One command serves two statements: every parameter is added now, only @KODE is used
            ' by the COUNT, and the rest are reused after CommandText is switched to INSERT or
            ' UPDATE.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT COUNT(*) FROM TFIXEDULANGA WHERE JFORM='1' AND KODE=@KODE", CN)
                cmd.Parameters.AddWithValue("@KODE", txtKodeAktiva.Text)
                cmd.Parameters.AddWithValue("@CABANG", txtToko.Text)
                cmd.Parameters.AddWithValue("@NCABANG", txtNamaToko.Text)
                cmd.Parameters.AddWithValue("@KET", txtKet.Text)
                cmd.Parameters.AddWithValue("@ACC_DB", txtACCBiaya.Text)
                cmd.Parameters.AddWithValue("@BAG_DB", txtBagianBiaya.Text)
                cmd.Parameters.AddWithValue("@ACC_CR", txtACCAkum.Text)
                cmd.Parameters.AddWithValue("@BAG_CR", txtBagianAkum.Text)
                cmd.Parameters.AddWithValue("@TGL", dtTgl.DateTime.Date)
                cmd.Parameters.AddWithValue("@SALDO", txtNilaiPerolehan.Value)
                cmd.Parameters.AddWithValue("@BULAN", txtBulan.Value)
                cmd.Parameters.AddWithValue("@TGL_D", dtDari.DateTime.Date)
                cmd.Parameters.AddWithValue("@TGL_S", dtSampai.DateTime.Date)
                cmd.Parameters.AddWithValue("@NILAI", txtNilaiBuku.Value)
                ' The closing (sale) date is stored only when its checkbox is ticked; otherwise
                ' the column gets NULL and CHK_TUTUP gets "0".
                cmd.Parameters.AddWithValue("@TGL_TUTUP", If(chkTglJual.Checked, CObj(dtTglJual.DateTime.Date), DBNull.Value))
                cmd.Parameters.AddWithValue("@CHK_TUTUP", If(chkTglJual.Checked, "1", "0"))
                cmd.Parameters.AddWithValue("@USER_NAME", sUserName)
                ' No row with this code under JFORM '1' means an insert, which stamps TGL_INPUT
                ' with the server time and sets ICETAK to 0. Otherwise only the editable columns
                ' and LOE are updated, and TGL_INPUT and USER_NAME keep their first values.
                If CInt(cmd.ExecuteScalar()) = 0 Then
                    cmd.CommandText = "INSERT INTO TFIXEDULANGA(CABANG,NCABANG,JFORM,KODE,KET,ACC_DB,BAG_DB,ACC_CR,BAG_CR,TGL,SALDO,BULAN,TGL_D,TGL_S,NILAI,TGL_TUTUP,CHK_TUTUP,TGL_INPUT,USER_NAME,ICETAK) " &
                                      "VALUES (@CABANG,@NCABANG,'1',@KODE,@KET,@ACC_DB,@BAG_DB,@ACC_CR,@BAG_CR,@TGL,@SALDO,@BULAN,@TGL_D,@TGL_S,@NILAI,@TGL_TUTUP,@CHK_TUTUP,NOW(),@USER_NAME,0)"
                Else
                    cmd.CommandText = "UPDATE TFIXEDULANGA SET CABANG=@CABANG,NCABANG=@NCABANG,KET=@KET,ACC_DB=@ACC_DB,BAG_DB=@BAG_DB,ACC_CR=@ACC_CR,BAG_CR=@BAG_CR,TGL=@TGL,SALDO=@SALDO,BULAN=@BULAN," &
                                      "TGL_D=@TGL_D,TGL_S=@TGL_S,NILAI=@NILAI,TGL_TUTUP=@TGL_TUTUP,CHK_TUTUP=@CHK_TUTUP,LOE=NOW() WHERE JFORM='1' AND KODE=@KODE"
                End If
                cmd.ExecuteNonQuery()
            End Using
            bEdit = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        Finally
            ' The connection is closed whether the write succeeded or threw.
            CN.Close()
        End Try
    End Function

    ''' <summary>
    ''' Both branches reset the form the same way. The confirmation appears only while Simpan is
    ''' enabled, which is taken to mean there are unsaved changes. Releasing the lock first frees
    ''' the record taken in cmdUbah_Click.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                UNLOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub

    Private Sub frmFixedAsset_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmFixedAsset_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases any edit lock on the current code so closing mid-edit does not leave the record
        ' locked.
        UNLOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
    End Sub

    ''' <summary>
    ''' Escape first hides the print panel if it is open. Otherwise it closes the form in browse
    ''' mode (Tambah enabled), or cancels, disabling Cetak after a save or discarding an unsaved
    ''' entry. Function keys F4–F8 and F12, and Ctrl+Left/Right, click their toolbar buttons only
    ''' when those buttons are enabled.
    ''' </summary>
    Private Sub frmFixedAsset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                ElseIf cmdSimpan.Enabled = True Then
                    Batal()
                End If
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse mode: editors locked, toolbar in its idle state, and printing disabled
    ''' until a record is loaded or saved.
    ''' </summary>
    Private Sub frmFixedAsset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        dtTglJual.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps the main panel and grid sized to the form with fixed margins. The grid's 245 pixels
    ''' are left for the header fields above it.
    ''' </summary>
    Private Sub frmFixedAsset_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Needs input permission on GL-T2. Navigation and the other actions are disabled so the new
    ''' entry cannot be left except by save or cancel. bEdit is cleared so validation applies the
    ''' duplicate-code and today-based date rules.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "GL-T2", eTipeProses.Input, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtDari.DateTime = Now
        dtSampai.DateTime = Now
        txtKodeAktiva.Properties.ReadOnly = False
        txtKodeAktiva.Focus()
    End Sub

    ''' <summary>
    ''' Resets the toolbar and clears the form without releasing a record lock.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while Simpan is enabled, that is, while an entry is being added
    ''' or edited.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order: a closed transaction period, edit permission, then a lock held
    ''' elsewhere. Only when all pass is the record locked for this user, and the lock lasts until
    ''' save, cancel or form close.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "GL-T2", eTipeProses.Edit, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.FixedAsset, txtKodeAktiva.Text) = True Then
            Exit Sub
        Else
            LOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ' The branch and asset code cannot be changed in edit mode; the code is the key used by
        ' the UPDATE.
        txtToko.Properties.ReadOnly = True
        txtToko.Properties.Buttons(0).Visible = False
        txtKodeAktiva.Properties.ReadOnly = True
        ' The sub-account field opens only when the chosen account's SUB_PERKIRAAN is "0", which
        ' the account prompt labels 'Ya'.
        If GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCBiaya.Text, "\", "\\"), "'", "''") & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
            txtBagianBiaya.Properties.ReadOnly = False
            txtBagianBiaya.Properties.Buttons(0).Visible = True
        End If
        If GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCAkum.Text, "\", "\\"), "'", "''") & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
            txtBagianAkum.Properties.ReadOnly = False
            txtBagianAkum.Properties.Buttons(0).Visible = True
        End If
        txtKet.Focus()
    End Sub

    ''' <summary>
    ''' Runs only after a successful save. It then releases the edit lock, returns to browse mode
    ''' and enables printing of the saved record.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If SimpanData() = False Then Exit Sub
        UNLOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
    End Sub

    ''' <summary>
    ''' sValues(0) holds the first prompt column, the code aliased as BUKTI, which is used to load
    ''' the chosen record.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='1'"
        If ShowPrompt("Prompt Aktiva Tetap", sSQL, "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun Biaya", "Akun Akum.", "Tanggal", "Nilai Perolehan", "Bulan"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 150, 120, 120, 120, 120, 60}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Passes the same lock and permission checks as editing but does not take a lock, then asks
    ''' twice before deleting.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "GL-T2", eTipeProses.Delete, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.FixedAsset, txtKodeAktiva.Text) = True Then Exit Sub
        If MsgBox("KODE '" & txtKodeAktiva.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                ' Detail rows in TFIXEDULANGB are removed before the header row in TFIXEDULANGA,
                ' and the grid is refreshed in between.
                sSQL = "DELETE FROM TFIXEDULANGB WHERE KODE='" & Replace(Replace(txtKodeAktiva.Text, "\", "\\"), "'", "''") & "'"
                ExecuteSQL(sSQL)
                RefreshGrid(txtKodeAktiva.Text)
                sSQL = "DELETE FROM TFIXEDULANGA WHERE KODE='" & Replace(Replace(txtKodeAktiva.Text, "\", "\\"), "'", "''") & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Printing needs print permission and at least one detail row in the grid. The print panel is
    ''' centred on the form, and Escape hides it again.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "GL-T2", eTipeProses.Print, "") = False Then Exit Sub
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Derives the monthly amount and the end date once the month count is entered. For example, an
    ''' acquisition value of 12,000,000 over 24 months gives 500,000, and the end date becomes the
    ''' start date plus 24 months. A zero value or month count leaves the monthly amount unchanged.
    ''' </summary>
    Private Sub txtBulan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulan.LostFocus
        If txtNilaiPerolehan.Value <> 0 And txtBulan.Value <> 0 Then
            txtNilaiBuku.Value = txtNilaiPerolehan.Value / txtBulan.Value
        End If
        dtSampai.DateTime = dtDari.DateTime.AddMonths(txtBulan.Value)
    End Sub

    Private Sub txtACCBiaya_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACCBiaya.ButtonClick
        ' Lists the chart of accounts, indenting each name by three spaces per level below level 1
        ' to show the hierarchy. sValues(1) is the KODE column, and it is taken only if
        ' CekAccountJurnal accepts it.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                 "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                 "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                 "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                 "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                 "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET," & _
                     "KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                     "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                     "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                     "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ",
                    "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"},
                    New Integer() {390, 100, 40, 70, 70, 80, 90},
                    New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) = True Then txtACCBiaya.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the account name on every change. The sub-account field is opened or closed only
    ''' while the account field itself is editable, so loading a record into locked editors does not
    ''' unlock it.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACCBiaya.EditValueChanged
        txtNamaACCBiaya.Text = GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCBiaya.Text, "\", "\\"), "'", "''") & "'", "KET", "")

        If txtACCBiaya.Properties.ReadOnly = False Then
            If GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCBiaya.Text, "\", "\\"), "'", "''") & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                txtBagianBiaya.Properties.ReadOnly = False
                txtBagianBiaya.Properties.Buttons(0).Visible = True
            Else
                txtBagianBiaya.Properties.ReadOnly = True
                txtBagianBiaya.Properties.Buttons(0).Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same account prompt as for the expense account, filling the accumulated-depreciation account
    ''' instead.
    ''' </summary>
    Private Sub txtACCAkum_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACCAkum.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                 "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                 "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                 "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                 "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                 "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET," & _
                     "KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                     "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                     "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                     "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ",
                    "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"},
                    New Integer() {390, 100, 40, 70, 70, 80, 90},
                    New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) = True Then txtACCAkum.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the expense-account handler for the accumulation account and its sub-account field.
    ''' </summary>
    Private Sub txtACCAkum_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtACCAkum.EditValueChanged
        txtNamaACCAkum.Text = GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCAkum.Text, "\", "\\"), "'", "''") & "'", "KET", "")

        If txtACCAkum.Properties.ReadOnly = False Then
            If GetFieldValue("MPERKIRAAN", "KODE='" & Replace(Replace(txtACCAkum.Text, "\", "\\"), "'", "''") & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                txtBagianAkum.Properties.ReadOnly = False
                txtBagianAkum.Properties.Buttons(0).Visible = True
            Else
                txtBagianAkum.Properties.ReadOnly = True
                txtBagianAkum.Properties.Buttons(0).Visible = False
            End If
        End If

    End Sub

End Class
