' Backs the recurring-journal entry form: it checks and saves one TFIXEDULANGA header row (JFORM
' '2'), and drives the toolbar, hotkeys and account pickers around it. A record moves from browse
' mode to edit mode and back. cmdTambah or cmdUbah set bEdit and unlock the fields. cmdSimpan runs
' SimpanData, which calls DataIsValid before writing. cmdUbah takes a record lock on the code, and
' Batal, a successful save and form closing all release it. The sValues array is shared between
' ShowPrompt and its callers; each caller reads the picked row's columns from it by position.
Imports BELREVEX.CELLULAR

Partial Public Class frmJurnalBerulang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shows a message and moves focus to the first field that fails, then returns False. If any
    ''' check throws, the Catch shows the error and jumps past Return True, so the function ends
    ''' with its default value of False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' Only a new entry is checked for an empty or existing code. When editing, the code
            ' field is read-only and the row already exists. This duplicate check looks for the
            ' KODE anywhere in TFIXEDULANGA, with no JFORM filter.
            If bEdit = False Then
                If txtKodeAktiva.Text = "" Then
                    MsgBox("Kode Aktiva tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                    txtKodeAktiva.Focus()
                    Return False
                Else
                    If bValidFieldValue("TFIXEDULANGA", "KODE='" & SqlText(txtKodeAktiva.Text) & "'") = True Then
                        MsgBox("Kode Aktiva sudah ada", MsgBoxStyle.Information, "Pesan")
                        txtKodeAktiva.Focus()
                        Return False
                    End If
                End If
            End If
            If txtACC_DB.Text = "" Then
                MsgBox("Akun Perkiraan (Db) tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                txtACC_DB.Focus()
                Return False
            Else
                If bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'") = False Then
                    MsgBox("Invalid Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtACC_DB.Focus()
                    Return False
                End If
            End If
            If txtACC_CR.Text = "" Then
                MsgBox("Akun Perkiraan (Cr) tidak boleh kosong", MsgBoxStyle.Information, "Pesan")
                txtACC_CR.Focus()
                Return False
            Else
                If bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'") = False Then
                    MsgBox("Invalid Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtACC_CR.Focus()
                    Return False
                End If
            End If

            ' Sub-account codes are optional: they are only checked against MSUBPERKIRAAN when
            ' something has been typed.
            If txtBagianDB.Text <> "" Then
                If bValidFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtBagianDB.Text) & "'") = False Then
                    MsgBox("Invalid Sub Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtBagianDB.Focus()
                    Return False
                End If
            End If
            If txtBagianCR.Text <> "" Then
                If bValidFieldValue("MSUBPERKIRAAN", "KODE='" & SqlText(txtBagianCR.Text) & "'") = False Then
                    MsgBox("Invalid Sub Jurnal Code", MsgBoxStyle.Information, "Pesan")
                    txtBagianCR.Focus()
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

            ' A future date is always refused. The backdating limit comes from MSYSTEM.MUNDUR_TGL.
            ' The setting is reduced by one, and the result is the number of days the date may lie
            ' behind the reference date. For a new entry that reference is today; when editing, it
            ' is the row's stored TGL_INPUT.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            Else
                Dim MundurTgl As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
                ' A setting of 1 becomes 0, so any date before the reference day is rejected and
                ' only same-day entry passes. Because MundurTgl is now 0, the later "> 1" branch
                ' is skipped.
                If MundurTgl = 1 Then
                    MundurTgl = MundurTgl - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > MundurTgl Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False
                        End If
                    Else
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TFIXEDULANGA", "KODE='" & SqlText(txtKodeAktiva.Text) & "'", "TGL_INPUT", "")) > MundurTgl Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False
                        End If
                    End If
                End If
                ' Example: a setting of 3 becomes 2. A date 2 days back gives DateDiff 2, which is
                ' not greater than 2, so it passes; 3 days back is rejected. A setting of 0 or
                ' below skips both branches, so backdating is not limited.
                If MundurTgl > 1 Then
                    MundurTgl = MundurTgl - 1
                    If bEdit = False Then
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > MundurTgl Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & MundurTgl & "hari (H-" & MundurTgl & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False
                        End If
                    Else
                        If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TFIXEDULANGA", "KODE='" & SqlText(txtKodeAktiva.Text) & "'", "TGL_INPUT", "")) > MundurTgl Then
                            MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & MundurTgl & "hari (H-" & MundurTgl & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                            dtTgl.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            GoTo keluar
        End Try
        Exit Function
keluar:
    End Function

    ''' <summary>
    ''' Validates the entry, then writes it to TFIXEDULANGA under JFORM '2': a new row with the
    ''' input date, the user and a print count of 0, or the changed fields of the stored row. After
    ''' a save the entry counts as stored, so saving it again updates it instead of failing the
    ''' duplicate-code check. Returns True when the row is written.
    ''' </summary>
    Private Function SimpanData() As Boolean
        If Not DataIsValid() Then Return False
        ' OpenConnection reports its result as "code;message". Codes "0" and "1" stop the save and
        ' show the message. In that case the Try is never entered, so the Finally does not close
        ' CN.
        Dim ResultStr() As String = OpenConnection().Split(";"c)
        Select Case ResultStr(0)
            Case "0", "1"
                MsgBox(ResultStr(1))
                Return False
        End Select
        Try
            ' Every parameter is added to this one command before the count query runs. The same
            ' object can then run the INSERT or UPDATE by swapping only CommandText. The count
            ' query itself uses only @KODE.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT COUNT(*) FROM TFIXEDULANGA WHERE JFORM='2' AND KODE=@KODE", CN)
                cmd.Parameters.AddWithValue("@KODE", txtKodeAktiva.Text)
                cmd.Parameters.AddWithValue("@CABANG", txtToko.Text)
                cmd.Parameters.AddWithValue("@NCABANG", txtNamaToko.Text)
                cmd.Parameters.AddWithValue("@KET", txtKet.Text)
                cmd.Parameters.AddWithValue("@ACC_DB", txtACC_DB.Text)
                cmd.Parameters.AddWithValue("@BAG_DB", txtBagianDB.Text)
                cmd.Parameters.AddWithValue("@ACC_CR", txtACC_CR.Text)
                cmd.Parameters.AddWithValue("@BAG_CR", txtBagianCR.Text)
                cmd.Parameters.AddWithValue("@TGL", dtTgl.DateTime.Date)
                cmd.Parameters.AddWithValue("@SALDO", txtNilaiPerolehan.Value)
                cmd.Parameters.AddWithValue("@BULAN", txtBulan.Value)
                cmd.Parameters.AddWithValue("@TGL_D", dtDari.DateTime.Date)
                cmd.Parameters.AddWithValue("@TGL_S", dtSampai.DateTime.Date)
                cmd.Parameters.AddWithValue("@NILAI", txtNilaiBuku.Value)
                ' CObj gives both branches of If the type Object, so the unchecked case can pass
                ' DBNull and store NULL in TGL_TUTUP.
                cmd.Parameters.AddWithValue("@TGL_TUTUP", If(chkTglJual.Checked, CObj(dtTglJual.DateTime.Date), DBNull.Value))
                cmd.Parameters.AddWithValue("@CHK_TUTUP", If(chkTglJual.Checked, "1", "0"))
                cmd.Parameters.AddWithValue("@USER_NAME", sUserName)
                ' No row for this code under JFORM '2' means a new record. The insert sets
                ' TGL_INPUT to the server's NOW(), which DataIsValid later uses as the backdating
                ' reference. It also sets ICETAK to 0. An existing row is updated with the
                ' editable fields and LOE=NOW(). KODE, JFORM, TGL_INPUT and USER_NAME are left
                ' unchanged.
                If CInt(cmd.ExecuteScalar()) = 0 Then
                    cmd.CommandText = "INSERT INTO TFIXEDULANGA(CABANG,NCABANG,JFORM,KODE,KET,ACC_DB,BAG_DB,ACC_CR,BAG_CR,TGL,SALDO,BULAN,TGL_D,TGL_S,NILAI,TGL_TUTUP,CHK_TUTUP,TGL_INPUT,USER_NAME,ICETAK) " &
                                      "VALUES (@CABANG,@NCABANG,'2',@KODE,@KET,@ACC_DB,@BAG_DB,@ACC_CR,@BAG_CR,@TGL,@SALDO,@BULAN,@TGL_D,@TGL_S,@NILAI,@TGL_TUTUP,@CHK_TUTUP,NOW(),@USER_NAME,0)"
                Else
                    cmd.CommandText = "UPDATE TFIXEDULANGA SET CABANG=@CABANG,NCABANG=@NCABANG,KET=@KET,ACC_DB=@ACC_DB,BAG_DB=@BAG_DB,ACC_CR=@ACC_CR,BAG_CR=@BAG_CR,TGL=@TGL,SALDO=@SALDO,BULAN=@BULAN," &
                                      "TGL_D=@TGL_D,TGL_S=@TGL_S,NILAI=@NILAI,TGL_TUTUP=@TGL_TUTUP,CHK_TUTUP=@CHK_TUTUP,LOE=NOW() WHERE JFORM='2' AND KODE=@KODE"
                End If
                cmd.ExecuteNonQuery()
            End Using
            bEdit = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        Finally
            ' The Finally runs on both success and failure, so the connection is closed even when
            ' the insert or update throws.
            CN.Close()
        End Try
    End Function

    ''' <summary>
    ''' Leaves edit mode and returns the form to browse mode. The confirmation is asked only while
    ''' Simpan is enabled, which means unsaved changes exist. Both paths release the record lock and
    ''' clear the fields.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin di" & "batalkan?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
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


    Private Sub frmJurnalBerulang_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases any lock held on the current code, so a record opened with cmdUbah is not left
    ''' locked when the form closes mid-edit.
    ''' </summary>
    Private Sub frmJurnalBerulang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
    End Sub


    ''' <summary>
    ''' For Escape, the checks are ordered by state. An open print panel is closed first. In browse
    ''' mode (Tambah enabled) the form closes. After a save (Cetak enabled) the entry is cancelled,
    ''' and in edit mode Batal asks before discarding. F4 to F8 and F12 click the matching toolbar
    ''' buttons, and Ctrl+Left/Right step between records, but only when that button is enabled.
    ''' This keeps permission and state checks in the click handlers.
    ''' </summary>
    Private Sub frmJurnalBerulang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            ElseIf cmdCetak.Enabled = True Then
                Batal()
                cmdCetak.Enabled = False
            ElseIf cmdSimpan.Enabled = True Then
                Batal()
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
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmJurnalBerulang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        dtTglJual.Enabled = False
    End Sub

    ''' <summary>
    ''' Sizes the panels and grid from the form size with fixed margins, so the grid keeps a
    ''' 245-pixel strip above it for the header fields.
    ''' </summary>
    Private Sub frmJurnalBerulang_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 245
    End Sub

    ''' <summary>
    ''' Starts a new entry. bEdit is set to False so that DataIsValid runs the empty and duplicate
    ''' code checks. The code field is made writable, and all three dates start at the current
    ''' moment.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "GL-T4", eTipeProses.cBaru, "") = False Then Exit Sub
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
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin me" & "nutup form ini?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' LockTransaksi returning True stops the edit. So does a code already locked in bFakturLocked.
    ''' Otherwise LOCKED claims the code until Batal, a save or form closing calls UNLOCKED. The
    ''' code and branch fields stay read-only, so an edit can only update the existing row's other
    ''' fields.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "GL-T4", eTipeProses.cMerubah, "") = False Then Exit Sub

        If bFakturLocked(eJTrans.FixedAsset, txtKodeAktiva.Text) = False Then
            LOCKED(eJTrans.FixedAsset, txtKodeAktiva.Text)
        Else
            Exit Sub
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
        txtKodeAktiva.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = True
        txtToko.Properties.Buttons.Item(0).Visible = False
        txtKet.Focus()
    End Sub

    ''' <summary>
    ''' After a successful save, the lock is released and the toolbar returns to browse mode with
    ''' printing enabled. SimpanData has already set bEdit, so saving again updates the same row.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If SimpanData() = True Then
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
        End If
    End Sub


    ''' <summary>
    ''' The first prompt column is KODE, aliased BUKTI, so sValues(0) is the chosen code passed to
    ''' RefreshData. The list is sorted by code in descending order.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.KODE AS BUKTI,A.KET,A.ACC_DB,A.ACC_CR,A.TGL,A.SALDO,A.BULAN FROM TFIXEDULANGA A WHERE JFORM='2'"
        If ShowPrompt("Prompt Jurnal Berulang", sSQL, "TFIXEDULANGA", New String() {"Kode Aktiva", "Ket.", "Akun (Db)", "Akun (Cr).", "Tanggal", "Nilai Perolehan", "Bulan"}, True, {"BUKTI DESC"}, {150, 150, 120, 120, 120, 120, 60}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Takes the same period-lock, permission and record-lock checks as editing, then asks for
    ''' confirmation twice. The detail rows in TFIXEDULANGB are deleted before the header, and the
    ''' grid is refreshed between the two deletes so it shows the now-empty detail. No record lock
    ''' is taken here; the check only refuses a code locked by someone else.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If cekPermission(iLevelUser, "GL-T4", eTipeProses.cMenghapus, "") = False Then Exit Sub
        If bFakturLocked(eJTrans.FixedAsset, txtKodeAktiva.Text) = True Then Exit Sub
        If MsgBox("KODE '" & txtKodeAktiva.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
                sSQL = "DELETE FROM TFIXEDULANGB WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "'"
                ExecuteSQL(sSQL)
                RefreshGrid(txtKodeAktiva.Text)
                sSQL = "DELETE FROM TFIXEDULANGA WHERE KODE='" & SqlText(txtKodeAktiva.Text) & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Printing needs at least one detail row in the grid. The print panel is centred on the form:
    ''' for a form 800 wide and a panel 300 wide, it is placed at x = 400 - 150 = 250.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "GL-T4", eTipeProses.cPrinting, "") = False Then Exit Sub
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Derives the monthly value and the end date when the month count loses focus. Example: a
    ''' value of 12,000,000 over 12 months gives 1,000,000 per month. The division is skipped when
    ''' either value is 0, but the end date is always recalculated. Convert.ToInt32 rounds halves to
    ''' even, and AddMonths moves a day past the target month's end back to its last day.
    ''' </summary>
    Private Sub txtBulan_LostFocus(sender As Object, e As EventArgs) Handles txtBulan.LostFocus
        If txtNilaiPerolehan.Value <> 0 And txtBulan.Value <> 0 Then
            txtNilaiBuku.Value = txtNilaiPerolehan.Value / txtBulan.Value
        End If
        dtSampai.DateTime = dtDari.DateTime.AddMonths(Convert.ToInt32(txtBulan.Value))
    End Sub


    Private Sub txtACCBiaya_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACC_DB.ButtonClick
        ' Each level past the first indents the account name by three more spaces, so the prompt
        ' shows the chart as a tree. SUB_PERKIRAAN '0' is shown as "Ya", which is the same value
        ' that unlocks the sub-account field below.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                                            "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                            "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                                            "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                            "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                                            "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                            "END AS KET,KODE,I_LEVEL," & _
                                            "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                            "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                            "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                            "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                            "FROM MPERKIRAAN ", "MPERKIRAAN",
                           New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"},
                           {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(1) is the KODE column, the second in the select list. The code is only
            ' accepted when CekAccountJurnal approves it, and setting the text raises
            ' EditValueChanged, which fills in the account name.
            If CekAccountJurnal(sValues(1)) = True Then
                txtACC_DB.Text = sValues(1)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The account name is always refreshed from MPERKIRAAN. The sub-account field is only switched
    ''' while the account field is editable, so loading a record in browse mode leaves it as it is.
    ''' Locking the sub-account field does not clear text it already holds.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtACC_DB.EditValueChanged
        txtNamaACCBiaya.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'", "KET", "")
        If txtACC_DB.Properties.ReadOnly = False Then
            If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_DB.Text) & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                txtBagianDB.Properties.ReadOnly = False
                txtBagianDB.Properties.Buttons.Item(0).Visible = True
            Else
                txtBagianDB.Properties.ReadOnly = True
                txtBagianDB.Properties.Buttons.Item(0).Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same prompt and column positions as the debit picker, but the chosen code goes into the
    ''' credit account field.
    ''' </summary>
    Private Sub txtACCAkum_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACC_CR.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                                            "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                                            "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                                            "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                                            "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                                            "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " & _
                                            "END AS KET,KODE,I_LEVEL," & _
                                            "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                                            "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                                            "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                                            "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                                            "FROM MPERKIRAAN ", "MPERKIRAAN",
                           New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"},
                           {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            If CekAccountJurnal(sValues(1)) = True Then
                txtACC_CR.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the debit handler for the credit side: it fills the credit account name and opens
    ''' txtBagianCR only when the account's SUB_PERKIRAAN is "0".
    ''' </summary>
    Private Sub txtACCAkum_EditValueChanged(sender As Object, e As EventArgs) Handles txtACC_CR.EditValueChanged
        txtNamaACCAkum.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'", "KET", "")
        If txtACC_CR.Properties.ReadOnly = False Then
            If GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC_CR.Text) & "'", "SUB_PERKIRAAN", "").ToString = "0" Then
                txtBagianCR.Properties.ReadOnly = False
                txtBagianCR.Properties.Buttons.Item(0).Visible = True
            Else
                txtBagianCR.Properties.ReadOnly = True
                txtBagianCR.Properties.Buttons.Item(0).Visible = False
            End If
        End If
    End Sub

End Class
