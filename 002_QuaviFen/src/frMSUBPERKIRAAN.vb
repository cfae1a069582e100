' Maintains the MSUBPERKIRAAN code/name master through a form that switches between a read-only
' browse mode and an editable entry mode. setTombol drives that switch, and bEdit decides whether
' SimpanData inserts or updates. cmdTabel and RefreshData load an existing row and set bEdit,
' while cmdTambah clears bEdit and proposes the next numeric code. Saving, deleting and cancelling
' all return the form to browse mode through setTombol(True) and ClearForm.
Imports BELREVEX.CELLULAR

Public Class frMSUBPERKIRAAN

    ''' <summary>
    ''' True when the fields hold a row loaded from the table, so saving updates it by KODE. False
    ''' means saving inserts a new row.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Doubles backslashes and single quotes so the text can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SetIconToolbar()
        'inisialisasi images
        Me.cmdTambah.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1
        Me.cmdUbah.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2
        Me.cmdHapus.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3
        Me.cmdTabel.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4
        Me.cmdSimpan.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6
        Me.cmdKeluar.ImageList = My.Forms.frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives browse mode, with only Tambah enabled among these four buttons and both fields
    ''' read-only. False gives entry mode, with Tambah disabled and the fields editable. Callers
    ''' adjust Ubah and Hapus afterwards to suit their own case.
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
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MSUBPERKIRAAN WHERE KODE='" & EscapeSql(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("MSUBPERKIRAAN", sSQL)
            ' Browse mode disables Ubah and Hapus, so they are re-enabled here. A loaded row can
            ' then be edited or deleted. Tambah stays enabled, so Esc closes the form instead of
            ' cancelling.
            If ds.Tables("MSUBPERKIRAAN").Rows.Count > 0 Then
                txtKode.Text = ds.Tables("MSUBPERKIRAAN").Rows(0)("KODE").ToString
                txtNama.Text = ds.Tables("MSUBPERKIRAAN").Rows(0)("NAMA").ToString
                setTombol(True)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub SimpanData()
        Try
            If DataIsValid() = False Then Exit Sub
            ' The UPDATE below matches on KODE, so it relies on txtKode being read-only in edit
            ' mode. That keeps KODE equal to the loaded key.
            If bEdit = False Then
                sSQL = "INSERT INTO MSUBPERKIRAAN(KODE,NAMA) VALUES("
                sSQL = sSQL & "'" & EscapeSql(txtKode.Text) & "','" & EscapeSql(txtNama.Text) & "')"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MSUBPERKIRAAN SET NAMA='" & EscapeSql(txtNama.Text) & "' WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            ' Checks run in order and stop at the first failure, which focuses the offending
            ' field. If an exception occurs, the function falls through and returns the default
            ' False.
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate-code check applies only to new rows, because an edited row's own code
            ' would always match itself.
            If bEdit = False Then
                If bValidFieldValue("MSUBPERKIRAAN", "KODE='" & EscapeSql(txtKode.Text) & "'") = True Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNama.Focus()
                Return False
            End If

            Return True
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
        If e.KeyCode = Keys.Enter Then
            ' Enter in the name field saves only in entry mode, since cmdSimpan is disabled while
            ' browsing.
            If cmdSimpan.Enabled Then SimpanData()
        End If
    End Sub

    Private Sub frMSUBPERKIRAAN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frMSUBPERKIRAAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' When Tambah is enabled the form is browsing, so Esc closes it. Otherwise Esc abandons
        ' the current entry and returns to browse mode without saving.
        If e.KeyCode = Keys.Escape Then  'esc
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMSUBPERKIRAAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub frMSUBPERKIRAAN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "GL-M2", eTipeProses.Tambah, "") = False Then Exit Sub
        ' Entry mode enables every button, so Ubah and Hapus are turned back off because a fresh
        ' row cannot be edited or deleted yet.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        Dim ds As New DataSet
        ' The REGEXP keeps only integer-looking codes, so codes such as A1 are ignored. For
        ' example, with 00007, 00012 and A1 on file, the query gives 12+1 = 13. An empty table
        ' gives IFNULL(…,0)+1 = 1.
        ds = GetDataSet("MSUBPERKIRAAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSUBPERKIRAAN WHERE KODE REGEXP '^-?[0-9]+$'")
        ' Pads the number to at least five digits, so 13 becomes 00013 and 1 becomes 00001. A
        ' six-digit value such as 123456 is kept whole.
        txtKode.Text = CInt(ds.Tables("MSUBPERKIRAAN").Rows(0)("KODE")).ToString("00000")
        txtKode.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "GL-M2", eTipeProses.Ubah, "") = False Then Exit Sub
        ' bEdit is still True from RefreshData, so the later save becomes an UPDATE. KODE is
        ' locked because it is the UPDATE key. Hapus stays enabled after setTombol(False).
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If ShowPrompt("Prompt Sub Perkiraan", "SELECT NAMA,KODE FROM MSUBPERKIRAAN", "MSUBPERKIRAAN",
                      New String() {"Nama", "Kode"}, False, New String() {},
                      New Integer() {300, 60}, New Boolean() {True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' Index 1 is KODE, the second column in the prompt's SELECT, which is then reloaded
            ' into the form.
            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "GL-M2", eTipeProses.Hapus, "") = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Deletion is refused when the code is referenced by a warehouse, customer or supplier
            ' row. The checks stop at the first table that uses the code.
            If bValidFieldValue("MGUDANG", "SUB_PERKIRAAN='" & EscapeSql(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena sub perkiraan sudah digunakan di master gudang.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("MPELANGGAN", "AC_BAGIAN='" & EscapeSql(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena sub perkiraan sudah digunakan di master pelanggan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("MSUPPLIER", "AC_BAGIAN='" & EscapeSql(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena sub perkiraan sudah digunakan di master supplier.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MSUBPERKIRAAN WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            ' After the delete the form returns to browse mode with empty fields.
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

End Class
