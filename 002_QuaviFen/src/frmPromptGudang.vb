' Maintains warehouse records in the MGUDANG table: it creates, edits, deletes, browses and prints
' them, with a branch field that is shown only when bAdaToko is set. Tambah fills in the next
' numeric code, the user moves through the fields with Enter, and SimpanData runs DataIsValid and
' then issues an INSERT or an UPDATE depending on bEdit. The browse button picks a row through
' ShowPrompt and RefreshData loads it, which sets bEdit so the next save becomes an update. The
' form shares state with the rest of the program through globals such as sSQL, sToko, sTokoPusat,
' bAdaToko and sValues. On closing, it refreshes the grid of frmPrompt.
Imports BELREVEX.CELLULAR

Public Class frmPromptGudang

    ''' <summary>
    ''' True while the loaded record is an existing row, so that SimpanData updates it instead of
    ''' inserting. RefreshData sets it, and Tambah and a finished update clear it.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Escapes values for the single-quoted SQL literals built in this form: each backslash is
    ''' doubled first, then each quote. For example, O'Neil\A becomes O''Neil\\A. If the order were
    ''' reversed, the backslashes would still be doubled correctly, but doubling them first keeps
    ''' the two steps independent.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1

        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2

        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3

        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4

        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5

        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6

        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7

    End Sub

    ''' <summary>
    ''' True puts the form in idle mode: only Tambah is enabled and LockedControl(False) makes every
    ''' field read-only. False puts it in entry mode: the fields become editable and Ubah, Hapus and
    ''' Simpan are enabled, although callers often disable Ubah or Hapus again afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        Me.cmdTambah.Enabled = bCheck
        Me.cmdUbah.Enabled = Not bCheck
        Me.cmdHapus.Enabled = Not bCheck
        Me.cmdSimpan.Enabled = Not bCheck

        LockedControl(Not bCheck)

    End Sub

    ''' <summary>
    ''' Empties every field without touching bEdit, so each caller resets bEdit itself where that
    ''' matters.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtKode.Text = ""
        Me.txtNama.Text = ""
        Me.txtAL1.Text = ""
        Me.txtAL2.Text = ""
        Me.txtTelp.Text = ""
        Me.txtToko.Text = ""

        Me.cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' A True argument makes the fields editable and a False argument makes them read-only, because
    ''' ReadOnly is set to the negated value.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtKode.Properties.ReadOnly = Not bLocked
        Me.txtNama.Properties.ReadOnly = Not bLocked
        Me.txtAL1.Properties.ReadOnly = Not bLocked
        Me.txtAL2.Properties.ReadOnly = Not bLocked
        Me.txtTelp.Properties.ReadOnly = Not bLocked
        Me.txtToko.Properties.ReadOnly = Not bLocked

    End Sub

    ''' <summary>
    ''' Loads one warehouse by code into the fields. Users at a branch other than the central one
    ''' only see rows whose CABANG is their own sToko. If no row matches, the form is cleared and
    ''' bEdit is left unchanged.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try

            sSQL = "SELECT * FROM MGUDANG WHERE KODE='" & SqlText(sKey) & "'"
            If sToko <> sTokoPusat Then
                sSQL = sSQL & " AND CABANG='" & SqlText(sToko) & "' "
            End If

            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("MGUDANG", sSQL)
            If dsTemp.Tables("MGUDANG").Rows.Count > 0 Then
                Me.txtKode.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("KODE").ToString
                Me.txtNama.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("NAMA").ToString
                Me.txtAL1.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("AL1").ToString
                Me.txtAL2.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("AL2").ToString
                Me.txtTelp.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("TELP").ToString
                Me.txtToko.Text = dsTemp.Tables("MGUDANG").Rows(0).Item("CABANG").ToString

                ' Edit and delete become available, but the fields stay in their current read-only
                ' state until cmdUbah unlocks them. The code field stays locked because it is the
                ' key used by UPDATE and DELETE.
                Me.cmdUbah.Enabled = True
                Me.cmdHapus.Enabled = True

                bEdit = True
                Me.txtKode.Properties.ReadOnly = True
            Else
                ClearForm()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try


    End Sub

    Private Sub SimpanData()
        Try
            ' Validation failures return silently here, since DataIsValid has already shown its
            ' own message and set the focus.
            If DataIsValid() = False Then Exit Sub

            If bEdit = False Then
                'Tambah data
                sSQL = "INSERT INTO MGUDANG(CABANG,KODE,NAMA,AL1,AL2,TELP) VALUES("
                ' With branches enabled, the branch typed into txtToko is stored; without them,
                ' the record is assigned to the current user's sToko.
                sSQL = sSQL & "'" & SqlText(IIf(bAdaToko, Me.txtToko.Text, sToko)) & "','" & _
                                SqlText(Me.txtKode.Text) & "','" & _
                                SqlText(Me.txtNama.Text) & "','" & _
                                SqlText(Me.txtAL1.Text) & "','" & _
                                SqlText(Me.txtAL2.Text) & "','" & _
                                SqlText(Me.txtTelp.Text) & "')"
                Call ExecuteSQL(sSQL)
            Else
                'Update data
                sSQL = "UPDATE MGUDANG " & _
                        "SET CABANG='" & SqlText(IIf(bAdaToko, Me.txtToko.Text, sToko)) & "'," & _
                            "NAMA='" & SqlText(Me.txtNama.Text) & "'," & _
                            "AL1='" & SqlText(Me.txtAL1.Text) & "'," & _
                            "AL2='" & SqlText(Me.txtAL2.Text) & "'," & _
                            "TELP='" & SqlText(Me.txtTelp.Text) & "' " & _
                        "WHERE KODE='" & SqlText(Me.txtKode.Text) & "'"
                Call ExecuteSQL(sSQL)

                ' The update only matches on KODE, so the code must not change between loading and
                ' saving, which is why txtKode is read-only in edit mode.
                bEdit = False
            End If

            ' Returning to idle mode on success is what cmdSimpan_Click checks through
            ' cmdTambah.Enabled. An early exit or an exception leaves the form in entry mode.
            setTombol(True)
            Me.ClearForm()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in field order, and the first failure shows a message, focuses that field and
    ''' returns False. If an exception is raised, its message is shown and the function falls
    ''' through to the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If Me.txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", vbInformation, "Pesan")
                Me.txtKode.Focus()
                Return False
            End If

            ' The duplicate-code check applies only to new records, because an existing record
            ' keeps its own code.
            If bEdit = False Then
                If bValidFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtKode.Text) & "'") = True Then
                    MsgBox("Kode sudah ada.", vbInformation, "Pesan")
                    Me.txtKode.Focus()
                    Return False
                End If
            End If

            If Me.txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", vbInformation, "Pesan")
                Me.txtNama.Focus()
                Return False
            End If

            'Jika ada cabang 
            If bAdaToko Then

                If Me.txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation, "Pesan")
                    Me.txtToko.Focus()
                    Return False
                End If


                ' The central store's code is accepted without a lookup. Any other code must exist
                ' as a KODE in MCABANG.
                If Me.txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & SqlText(Me.txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom toko.", vbInformation, "Pesan")
                        Me.txtToko.Focus()
                        Return False
                    End If
                End If

            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


    End Function

    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtNama.Focus()
        End If

    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtAL1.Focus()
        End If

    End Sub

    Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtAL2.Focus()
        End If

    End Sub

    Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTelp.Focus()
        End If

    End Sub

    ''' <summary>
    ''' When branches are hidden, Telp is the last field, so Enter saves straight away instead of
    ''' moving to txtToko.
    ''' </summary>
    Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                Me.txtToko.Focus()
            Else
                SimpanData()
            End If
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 opens the same branch picker as the edit button. The query appends the company row
        ' from MSystem to the branches, and sValues(1) is the second selected column, the code.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                                           "UNION ALL " & _
                                           "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                                           "MCABANG", _
                                           New String() {"Nama", "Kode", "Alamat"}, _
                                           False, _
                                           New String() {"NAMA"}, _
                                           New Integer() {200, 100, 200}, _
                                           New Boolean() {True, True, True}, _
                                           enumMaster.BUKAN_MASTER, _
                                           ModuleProject.eJTrans.Master, "", "") Then
                Me.txtToko.Text = sValues(1)
            End If

        ElseIf e.KeyCode = Keys.Enter Then

            SimpanData()

        End If

    End Sub

    ''' <summary>
    ''' Re-runs the calling prompt's search with its current text, so rows added, changed or deleted
    ''' here show up there.
    ''' </summary>
    Private Sub frmPromptGudang_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmPrompt.RefreshGrid(frmPrompt.txtCari.Text)
        frmPrompt.txtCari.Focus()
    End Sub

    Private Sub frmPromptGudang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form when it is idle, which is shown by Tambah being enabled. During
        ' entry it cancels and returns to idle mode without saving.
        If e.KeyCode = Keys.Escape Then
            If Me.cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()

                Me.cmdTambah.Focus()
            End If

        ElseIf e.KeyCode = Keys.F4 Then

            If Me.cmdTambah.Enabled = True Then
                Me.cmdTambah.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F12 Then

            If Me.cmdSimpan.Enabled = True Then
                Me.cmdSimpan.PerformClick()
            End If

        End If

    End Sub

    Private Sub frmPromptGudang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmdTambah.Focus()
        SetIconToolbar()

        setTombol(True)

        ' The branch controls are hidden first and then shown again only when bAdaToko is set, so
        ' there is a single place that decides their visibility.
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        Me.LabelControl10.Visible = False

        If bAdaToko = True Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
            Me.LabelControl10.Visible = True
        End If

    End Sub

    Private Sub frmPromptGudang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        Tambah()
    End Sub

    ''' <summary>
    ''' Public so that it can be called from outside as well as from cmdSimpan_Click. It starts a
    ''' new entry with the next free numeric code.
    ''' </summary>
    Public Sub Tambah()
        If cekPermission(iLevelUser, "M1", eTipeProses.Tambah, "") = False Then Exit Sub

        setTombol(False)
        Me.cmdUbah.Enabled = False
        Me.cmdHapus.Enabled = False

        ClearForm()
        bEdit = False

        Dim dsTemp As DataSet = New DataSet
        ' Only codes made entirely of digits (with an optional leading minus) count toward the
        ' maximum. For example, codes 01, 02 and A1 give MAX 2, so the next code is 3. With no
        ' numeric codes, IFNULL yields 0, so the next code is 1.
        dsTemp = GetDataSet("MGUDANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MGUDANG WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The "00" format pads to at least two digits: 3 becomes 03, and 123 stays 123.
        Me.txtKode.Text = CType(dsTemp.Tables("MGUDANG").Rows(0).Item("KODE"), Integer).ToString("00")

        Me.txtKode.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()

        Me.cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M1", eTipeProses.Ubah, "") = False Then Exit Sub

        ' Entry mode unlocks the fields, and the lines below then lock the code and the branch
        ' again, so an edit can change only the name, addresses and phone.
        setTombol(False)
        Me.cmdUbah.Enabled = False

        Me.txtKode.Properties.ReadOnly = True
        Me.txtToko.Properties.ReadOnly = True
        Me.txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' After a successful save, the grid is refreshed with an empty search and a new entry
        ' begins. That entry checks the add permission again.
        SimpanData()
        ' SimpanData leaves Tambah disabled when it failed or was rejected, so the form then stays
        ' on the unsaved entry.
        If Me.cmdTambah.Enabled = False Then Exit Sub
        frmPrompt.RefreshGrid("")
        Tambah()

    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Users at a branch other than the central one only browse their own branch's warehouses.
        ' The Toko column is shown only when bAdaToko is set.
        If ShowPrompt("Prompt Gudang", _
                      "SELECT NAMA,AL1,AL2,TELP,KODE,CABANG FROM MGUDANG " & _
                      IIf(sToko <> sTokoPusat, "WHERE CABANG='" & SqlText(sToko) & "'", ""),
                      "MGUDANG", _
                      New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "Toko"}, _
                      True, _
                      New String() {}, _
                      New Integer() {300, 200, 200, 75, 60, 60}, _
                      New Boolean() {True, True, True, True, True, IIf(bAdaToko, True, False)}, _
                      enumMaster.BUKAN_MASTER, _
                      ModuleProject.eJTrans.Master, "", "") Then

            ' Index 4 is KODE in the select order NAMA, AL1, AL2, TELP, KODE, CABANG.
            RefreshData(sValues(4))
            Me.cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M1", eTipeProses.Hapus, "") = False Then Exit Sub

        If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then

            ' The five reference checks run only after the user confirms. The first table that
            ' still refers to this code as GD, DR_GD or KE_GD stops the delete.
            If bValidFieldValue("TBELIB", "GD='" & SqlText(Me.txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TPERSEDIAANAWALB", "GD='" & SqlText(Me.txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TRETURJUALB", "GD='" & SqlText(Me.txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TTRANSFERGUDANGA", "DR_GD='" & SqlText(Me.txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TTRANSFERGUDANGA", "KE_GD='" & SqlText(Me.txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", vbInformation, "Pesan")
                Exit Sub
            End If

            ' At a branch other than the central one, the delete is also limited to the user's own
            ' CABANG.
            sSQL = "DELETE FROM MGUDANG WHERE " & _
                   IIf(sToko <> sTokoPusat, "CABANG='" & SqlText(sToko) & "' AND ", "") & _
                   "KODE='" & SqlText(Me.txtKode.Text) & "'"
            Call ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()

            Me.cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M1", eTipeProses.Cetak, "") = False Then Exit Sub

        ' Both arrays are declared with an upper bound of -1, which makes them empty, so no report
        ' parameters are passed.
        Dim aFN(-1) As String
        Dim aV(-1) As String

        ShowReportRibbon(Application.StartupPath & "\Report\MGUDANG.repx", _
                       "", aFN, aV, _
                       "Print Master Gudang", False, True, "", "", _
                       Nothing, Nothing, ModuleProject.eJTrans.Master, _
                       "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)


    End Sub

    ''' <summary>
    ''' Same branch picker as the F1 key in txtToko_KeyDown. Column 1 of the result is the branch
    ''' code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                                       "UNION ALL " & _
                                       "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                                       "MCABANG", _
                                       New String() {"Nama", "Kode", "Alamat"}, _
                                       False, _
                                       New String() {"NAMA"}, _
                                       New Integer() {200, 100, 200}, _
                                       New Boolean() {True, True, True}, _
                                       enumMaster.BUKAN_MASTER, _
                                       ModuleProject.eJTrans.Master, "", "") Then

            Me.txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the read-only name box in step with the branch code. The central code takes the
    ''' company name from MSYSTEM, and any other code takes the branch NAME from MCABANG.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        If txtToko.Text = sTokoPusat Then
            txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Else
            txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
        End If
    End Sub
End Class
