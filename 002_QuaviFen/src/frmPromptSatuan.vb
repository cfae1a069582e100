' Maintains rows of the MSATUAN table, each a KODE and a NAMA, through add, edit, delete and a
' lookup that loads an existing row. The bEdit flag decides whether a save runs an INSERT or an
' UPDATE, and setTombol switches the form between an idle state and an editing state. Add, edit
' and delete each pass cekPermission first. A row cannot be deleted while its code is referenced
' in item or transaction tables. Closing the form tells frmPromptKelBarang to reload its units.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Public Class frmPromptSatuan
    ''' <summary>
    ''' False makes the next save an INSERT that first checks for a duplicate code. True makes it an
    ''' UPDATE keyed by code. Tambah and a successful update clear it.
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
    ''' True gives the idle state: only Tambah is enabled among these four buttons, and both fields
    ''' are read-only. False gives the editing state. Through LockedControl the fields' ReadOnly
    ''' ends up equal to bCheck.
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

    ''' <summary>
    ''' The flag is inverted in effect: passing True makes both fields editable (ReadOnly False).
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Other values are escaped by MySqlHelper so they can sit
    ''' inside the single-quoted SQL literals built below.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MSATUAN WHERE KODE='" & SqlStr(sKey) & "'"
            Dim dsTemp As DataSet
            dsTemp = New DataSet
            dsTemp = GetDataSet("MSATUAN", sSQL)
            ' With zero matching rows the fields are only cleared, and the button and field states
            ' are left as they were.
            If dsTemp.Tables("MSATUAN").Rows.Count > 0 Then
                txtKode.Text = dsTemp.Tables("MSATUAN").Rows(0).Item("KODE").ToString
                txtNama.Text = dsTemp.Tables("MSATUAN").Rows(0).Item("NAMA").ToString
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' A loaded record makes the next save an UPDATE. When no row matches, bEdit keeps
                ' its previous value. The code of a loaded record stays fixed.
                bEdit = True
                txtKode.Properties.ReadOnly = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' On success the form returns to idle through setTombol(True). When validation fails or an
    ''' exception is caught, it stays in editing mode, and cmdSimpan_Click relies on that
    ''' difference.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then : Exit Sub : End If

            If bEdit = False Then
                sSQL = "INSERT INTO MSATUAN(KODE,NAMA) VALUES("
                sSQL = sSQL & "'" & SqlStr(txtKode.Text) & "','" & SqlStr(txtNama.Text) & "')"
                ExecuteSQL(sSQL)
            Else
                ' Only NAMA changes. KODE is the key and is held read-only while editing.
                sSQL = "UPDATE MSATUAN SET NAMA='" & SqlStr(txtNama.Text) & "'" & _
                    " WHERE KODE='" & SqlStr(txtKode.Text) & "'"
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
    ''' Checks run in order: empty code, then duplicate code (new rows only), then empty name. The
    ''' first failure focuses its field. If an exception is caught, the function exits without
    ''' assigning, so it returns the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                DataIsValid = False
                Exit Function
            End If

            If bEdit = False Then
                ' A True result from bValidFieldValue is treated as meaning the code already
                ' exists in MSATUAN.
                If bValidFieldValue("MSATUAN", "KODE='" & SqlStr(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    DataIsValid = False
                    Exit Function
                End If
            End If

            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNama.Focus()
                DataIsValid = False
                Exit Function
            End If

            DataIsValid = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function

    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then : txtNama.Focus() : End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        ' Enter in the name field calls SimpanData directly, so unlike cmdSimpan_Click it neither
        ' refreshes frmPrompt's grid nor re-enters add mode. The form is left idle.
        If e.KeyCode = Keys.Enter Then : SimpanData() : End If
    End Sub

    Private Sub frmPromptSatuan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, whether it comes from Keluar, Escape or the window itself.
        frmPromptKelBarang.RefreshSatuan()
    End Sub

    ''' <summary>
    ''' In idle, Escape closes the form. While editing, it cancels back to idle without saving. F4,
    ''' F5 and F12 press their buttons only when those buttons are enabled.
    ''' </summary>
    Private Sub frmPromptSatuan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then : cmdTambah.PerformClick() : End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then : cmdUbah.PerformClick() : End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then : cmdSimpan.PerformClick() : End If
        End If
    End Sub

    Private Sub frmPromptSatuan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetIconToolbar()
        ' Tambah runs only after idle is set, so a user without add permission is left in the idle
        ' state.
        setTombol(True)
        Tambah()
    End Sub

    Private Sub frmPromptSatuan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        Call Tambah()
    End Sub

    ''' <summary>
    ''' setTombol(False) enables Ubah and Hapus, so they are disabled again here because no record
    ''' is loaded yet.
    ''' </summary>
    Private Sub Tambah()
        If cekPermission(iLevelUser, "M2", eTipeProses.TAMBAH, "") = False Then : Exit Sub : End If
        setTombol(False)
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
        ' bEdit is not touched here; it keeps the True set when RefreshData loaded the record.
        ' Hapus stays enabled from setTombol(False).
        If cekPermission(iLevelUser, "M2", eTipeProses.UBAH, "") = False Then : Exit Sub : End If
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
        ' Tambah is still disabled only when SimpanData did not reach setTombol(True), meaning
        ' nothing was saved.
        If cmdTambah.Enabled = False Then Exit Sub
        frmPrompt.RefreshGrid("")
        ' After a successful save this re-enters add mode, which checks the add permission again.
        Tambah()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The SELECT lists NAMA then KODE, so sValues(1) is read as the chosen row's KODE.
        If ShowPrompt("Prompt Satuan", "SELECT NAMA,KODE FROM MSATUAN", "MSATUAN",
                       New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {150, 60},
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' Each reference check below stops the delete at its first match: MBARANG.SATUAN,
        ' TBELIB.SATUAN, TPERSEDIAANAWALB.SATUAN, then TTUKARTAMBAH.SATUAN2.
        If cekPermission(iLevelUser, "M2", eTipeProses.HAPUS, "") = False Then : Exit Sub : End If
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("MBARANG", "SATUAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            'Cek apakah ada transaksi yang memakai?
            If bValidFieldValue("TBELIB", "SATUAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            'Cek apakah ada transaksi yang memakai?
            If bValidFieldValue("TPERSEDIAANAWALB", "SATUAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            'Cek apakah ada transaksi yang memakai?
            If bValidFieldValue("TTUKARTAMBAH", "SATUAN2='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena satuan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' The row removed is the one whose code is currently in txtKode. Afterwards the form
            ' returns to idle with cleared fields.
            sSQL = "DELETE FROM MSATUAN" & _
                   " WHERE KODE='" & SqlStr(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

End Class
