' Maintains the MJASAKIRIM master table of shipping services (code, name, address, phone) through
' a toolbar-driven form that switches between a browse mode and an entry/edit mode. setTombol sets
' the mode: in browse mode only Tambah is active and the fields are read-only. Picking a record
' through cmdTabel loads it with RefreshData and sets bEdit, which decides whether SimpanData
' issues an UPDATE or an INSERT. Saving, deleting or pressing Escape returns the form to browse
' mode with empty fields.
Imports BELREVEX.CELLULAR
Public Class frmMJasaKirim
    ''' <summary>
    ''' True while the fields hold an existing record, so DataIsValid skips the duplicate-code check
    ''' and SimpanData updates instead of inserting.
    ''' </summary>
    Dim bEdit As Boolean = False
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
    ''' True gives browse mode, with Tambah enabled and Ubah, Hapus and Simpan disabled. False gives
    ''' the reverse, and the four fields become editable through LockedControl's inverted argument.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtAlamat.Text = ""
        txtTelp.Text = ""
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' The argument works in reverse: True makes the four fields editable, because ReadOnly is set
    ''' to its negation.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not (bLocked)
        txtNama.Properties.ReadOnly = Not (bLocked)
        txtAlamat.Properties.ReadOnly = Not (bLocked)
        txtTelp.Properties.ReadOnly = Not (bLocked)
    End Sub
    ''' <summary>
    ''' Runs after setTombol(True), so it re-enables Ubah and Hapus by hand once a row is found,
    ''' while Simpan stays disabled until Ubah is pressed. If no row matches, the form is cleared
    ''' and bEdit is left as it was.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MJASAKIRIM WHERE KODE='" & sKey.Replace("\", "\\").Replace("'", "''") & "'"
            Dim MyDataSet As New DataSet
            MyDataSet = GetDataSet("MJASAKIRIM", sSQL)
            If MyDataSet.Tables("MJASAKIRIM").Rows.Count > 0 Then
                txtKode.Text = MyDataSet.Tables("MJASAKIRIM").Rows(0).Item("KODE").ToString()
                txtNama.Text = MyDataSet.Tables("MJASAKIRIM").Rows(0).Item("NAMA").ToString()
                txtAlamat.Text = MyDataSet.Tables("MJASAKIRIM").Rows(0).Item("ALAMAT").ToString()
                txtTelp.Text = MyDataSet.Tables("MJASAKIRIM").Rows(0).Item("TELP").ToString()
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
    ''' <summary>
    ''' Returns to browse mode only after the statement runs. If ExecuteSQL throws, the catch shows
    ''' the message and the form stays in edit mode with its input intact.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If DataIsValid() = False Then Exit Sub
            If Not (bEdit) Then
                sSQL = "INSERT INTO MJASAKIRIM(KODE,NAMA,ALAMAT,TELP) VALUES("
                ' KODE doubles an apostrophe, which matches how the WHERE clauses elsewhere on
                ' this form quote it. NAMA, ALAMAT and TELP instead store an apostrophe as a
                ' backtick, so "O'Neil" is saved as "O`Neil".
                sSQL = sSQL & "'" & txtKode.Text.Replace("\", "\\").Replace("'", "''") & "','" & txtNama.Text.Replace("\", "\\").Replace("'", "`") & "','" & txtAlamat.Text.Replace("\", "\\").Replace("'", "`") & "','" & txtTelp.Text.Replace("\", "\\").Replace("'", "`") & "')"
                ExecuteSQL(sSQL)
            Else
                ' KODE is read-only during an edit, so the WHERE key still matches the row that
                ' RefreshData loaded.
                sSQL = "UPDATE MJASAKIRIM SET NAMA='" & txtNama.Text.Replace("\", "\\").Replace("'", "`") & "',ALAMAT='" & txtAlamat.Text.Replace("\", "\\").Replace("'", "`") & "',TELP='" & txtTelp.Text.Replace("\", "\\").Replace("'", "`") & "' WHERE KODE='" & txtKode.Text.Replace("\", "\\").Replace("'", "''") & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' If an exception is caught, the function reaches its end without a Return and yields the
    ''' default False, so SimpanData stops.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate check applies only to new records, since an edit keeps its existing
            ' code.
            If Not (bEdit) Then
                If bValidFieldValue("MJASAKIRIM", "KODE='" & txtKode.Text.Replace("\", "\\").Replace("'", "''") & "'") Then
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    Private Sub txtKode_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub
    Private Sub txtNama_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAlamat.Focus()
        End If
    End Sub
    Private Sub txtAlamat_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAlamat.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
        End If
    End Sub
    Private Sub txtTelp_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Simpan is enabled only in entry/edit mode, so pressing Enter here in browse mode
            ' does nothing.
            If cmdSimpan.Enabled Then
                SimpanData()
            End If
        End If
    End Sub

    Private Sub frmMJasaKirim_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmMJasaKirim_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' An enabled Tambah means browse mode, so Escape closes the form. Otherwise Escape
            ' cancels the entry or edit without saving.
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

    Private Sub frmMJasaKirim_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub frmMJasaKirim_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(sender As System.Object, e As System.EventArgs) Handles cmdTambah.Click
        ' Entry mode also turns on Ubah and Hapus, and the next two lines turn them off again so
        ' that only Simpan acts on the unsaved record.
        If Not (cekPermission(iLevelUser, "M2", eTipeProses.Entri, "")) Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False

        Dim cDataSet As New DataSet
        ' Only codes made purely of digits take part. For example, codes 001, 002 and ABC give MAX
        ' = 2, so the new code is 003. An empty table gives IFNULL 0 + 1, which is 001. The "000"
        ' format only pads, so 1000 stays 1000.
        cDataSet = GetDataSet("MJASAKIRIM", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MJASAKIRIM WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CInt(cDataSet.Tables("MJASAKIRIM").Rows(0).Item("KODE")).ToString("000")

        txtNama.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As System.Object, e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As System.Object, e As System.EventArgs) Handles cmdUbah.Click
        ' bEdit is still True from RefreshData, so the later save becomes an UPDATE.
        If Not (cekPermission(iLevelUser, "M2", eTipeProses.Edit, "")) Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        ' KODE is locked because it is the key in the UPDATE's WHERE clause.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As System.Object, e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(sender As System.Object, e As System.EventArgs) Handles cmdTabel.Click
        ' The prompt lists NAMA first and KODE second, and index 1 of sValues lines up with KODE,
        ' which is the column RefreshData looks up.
        If (ShowPrompt("Prompt Jasa Pengiriman", "SELECT NAMA,KODE,ALAMAT,TELP FROM MJASAKIRIM", "MJASAKIRIM", _
                      New String() {"Nama", "Kode", "Alamat", "Telp"}, _
                      False, New String() {}, New Integer() {150, 60, 250, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            setTombol(True)
            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As System.Object, e As System.EventArgs) Handles cmdHapus.Click
        If Not (cekPermission(iLevelUser, "M2", eTipeProses.Hapus, "")) Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Deletion is refused while any TJUALA row still references this code in JASA_KIRIM.
            ' The Return leaves the form in its current state.
            If bValidFieldValue("TJUALA", "JASA_KIRIM='" & txtKode.Text.Replace("\", "\\").Replace("'", "''") & "'") Then
                MsgBox("Tidak bisa hapus karena Jasa Kirim sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Return
            End If

            sSQL = "DELETE FROM MJASAKIRIM WHERE KODE='" & txtKode.Text.Replace("\", "\\").Replace("'", "''") & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub
End Class
