' Maintains unit records in the MSATUAN table, each a KODE and a NAMA. The form works in two
' modes: browse mode allows only adding, browsing or exiting, and editing mode unlocks the text
' boxes. The Tambah and Ubah buttons check the user's permission before switching to editing mode.
' Picking a row through Tabel loads it with RefreshData, which sets bEdit, and SimpanData then
' uses bEdit to choose between INSERT and UPDATE. Hapus deletes a unit only after checking that no
' item, purchase or opening-stock row still references it.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frMSATUAN

    ''' <summary>
    ''' Becomes True once RefreshData loads an existing row. It makes SimpanData run UPDATE instead
    ''' of INSERT and makes DataIsValid skip the duplicate-code check. cmdTambah and a successful
    ''' update reset it.
    ''' </summary>
    Private bEdit As Boolean = False

    Private Sub SetIconToolbar()
        'Set Image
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
    ''' True gives browse mode: Tambah is enabled, Ubah, Hapus and Simpan are disabled, and the text
    ''' boxes are read-only. False gives the reverse, and callers then disable whichever of Ubah or
    ''' Hapus does not apply.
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
        txtNama.Text = ""
        cmdTambah.Focus()
    End Sub

    Private Sub LockedControl(ByVal bLocked As Boolean)

        ' The flag reads inverted: passing True makes the boxes editable, and passing False makes
        ' them read-only.
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked

    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Dim dsTemp As DataSet

        Try

            sSQL = "SELECT * FROM MSATUAN WHERE KODE='" & MySqlHelper.EscapeString(sKey) & "'"

            dsTemp = New DataSet
            dsTemp = GetDataSet("MSATUAN", sSQL)

            ' When the code is not found, the form is cleared but bEdit keeps its previous value.
            If dsTemp.Tables("MSATUAN").Rows.Count > 0 Then

                txtKode.Text = dsTemp.Tables("MSATUAN").Rows(0)("KODE").ToString
                txtNama.Text = dsTemp.Tables("MSATUAN").Rows(0)("NAMA").ToString
                ' Re-enables these two after setTombol(True) disabled them, so the loaded unit can
                ' then be edited or deleted.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                bEdit = True
            Else

                ClearForm()

            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub

    Private Sub SimpanData()

        Try

            If Not DataIsValid() Then
                Exit Sub
            End If

            If Not bEdit Then

                sSQL = "INSERT INTO MSATUAN(KODE,NAMA) VALUES("
                ' Single quotes in NAMA become backticks before escaping, so "Kg's" is stored as
                ' "Kg`s". KODE is only escaped.
                sSQL += "'" & MySqlHelper.EscapeString(txtKode.Text) & "','" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "')"
                ExecuteSQL(sSQL)

            Else

                ' Only NAMA changes, because KODE is the row key and cmdUbah makes it read-only.
                sSQL = "UPDATE MSATUAN SET " _
                     & "NAMA='" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "' " _
                     & "WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
                ExecuteSQL(sSQL)

                bEdit = False

            End If

            ' A successful save returns the form to browse mode with empty fields. A failed
            ' validation exits earlier and stays in editing mode.
            setTombol(True)
            ClearForm()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Sub

    ''' <summary>
    ''' If an exception is caught, the function is never assigned and returns the Boolean default,
    ''' False, so the save is skipped.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try

            'Cek Nomor ID
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKode.Focus()
                DataIsValid = False
                Exit Function
            End If

            ' The duplicate check runs only for new records, and a True result from
            ' bValidFieldValue is treated as "code already exists".
            If Not bEdit Then
                If bValidFieldValue("MSATUAN", "KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtKode.Focus()
                    DataIsValid = False
                    Exit Function
                End If
            End If

            'Cek Nama
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtNama.Focus()
                DataIsValid = False
                Exit Function
            End If

            DataIsValid = True

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try

    End Function

    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown

        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If

    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown

        ' Enter saves only in editing mode, which is when Simpan is enabled.
        If e.KeyCode = Keys.Enter AndAlso cmdSimpan.Enabled Then
            SimpanData()
        End If

    End Sub

    Private Sub frMSATUAN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    Private Sub frMSATUAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' In browse mode Escape closes the form. Otherwise it cancels editing by returning to
        ' browse mode and clearing the fields, and bEdit is left as it was.
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key fires its button only when that button is enabled, so the same
            ' permission checks in the click handlers apply.
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If

    End Sub

    Private Sub frMSATUAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)

    End Sub

    Private Sub frMSATUAN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click

        ' Every action on this form checks permission key "M2"; only the operation type differs
        ' between add, edit and delete.
        If Not cekPermission(iLevelUser, "M2", eTipeProses.TAMBAH, "") Then Exit Sub

        setTombol(False)
        ' setTombol(False) enabled Ubah and Hapus, so a new record turns them off again and leaves
        ' Simpan as the only action.
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        txtKode.Focus()

    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click

        Me.Close()

    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click

        If Not cekPermission(iLevelUser, "M2", eTipeProses.UBAH, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        ' Locks KODE so that the UPDATE's WHERE clause still matches the loaded row.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()

    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click

        ' The prompt lists NAMA then KODE, which is why the chosen code is read from sValues(1),
        ' the second column.
        If ShowPrompt("Prompt Satuan", "SELECT NAMA,KODE FROM MSATUAN", "MSATUAN",
                          New String() {"Nama", "Kode"}, False,
                          New String() {}, {150, 60},
                          {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            setTombol(True)
            RefreshData(sValues(1))
            cmdTambah.Focus()

        End If

    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click

        If Not cekPermission(iLevelUser, "M2", eTipeProses.HAPUS, "") Then Exit Sub

        ' After confirmation, three reference checks run in order: items, purchase lines, then
        ' opening-stock lines. The first match shows a message and aborts the delete.
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            'Cek terlebih dahulu data transaksi
            'jika sudah terdapat di transaksi maka tidak bisa dihapus.
            If bValidFieldValue("MBARANG", "SATUAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If

            'Cek terlebih dahulu data transaksi
            'jika sudah terdapat di transaksi maka tidak bisa dihapus.
            If bValidFieldValue("TBELIB", "SATUAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If

            'Cek terlebih dahulu data transaksi
            'jika sudah terdapat di transaksi maka tidak bisa dihapus.
            If bValidFieldValue("TPERSEDIAANAWALB", "SATUAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If

            ' This delete runs only when none of MBARANG, TBELIB or TPERSEDIAANAWALB reference the
            ' code.
            sSQL = "DELETE FROM MSATUAN WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            ' Back to browse mode with a cleared form; bEdit is not reset here.
            setTombol(True)

            ClearForm()
            cmdTambah.Focus()

        End If

    End Sub

End Class
