' Maintains the MKLPSUPPLIER table of supplier groups, one row per KODE with initials, a name and
' a nesting depth in SUB_INDEX. The form switches between an idle state, where only Tambah is
' active and the fields are read-only, and an editing state set by setTombol(False). The shared
' flag bEdit decides whether SimpanData inserts or updates. A row is picked through the cmdTabel
' prompt and loaded by RefreshData; from the idle state, Ubah then unlocks it for saving. Adding,
' editing, deleting and printing each first check the user's permission on M6, and values built
' into SQL text pass through SqlText.
Imports BELREVEX.CELLULAR

Public Class frmPromptLokasi
    ''' <summary>
    ''' True only while the fields hold a row loaded by RefreshData, so SimpanData issues an UPDATE;
    ''' it is set back to False after an update and by Tambah.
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
        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' Passing True sets the idle state: Tambah on, Ubah, Hapus and Simpan off, fields read-only.
    ''' Passing False does the reverse and makes the fields editable, so callers that must not offer
    ''' Ubah or Hapus disable them again afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtKode.Text = ""
        txtInisial.Text = ""
        txtNama.Text = ""
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' bLocked True makes the three fields editable and False makes them read-only; setTombol
    ''' passes the negation of its own argument.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtInisial.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil; Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Only Ubah, Hapus and the KODE lock are changed here, so from the idle state the other fields
    ''' stay read-only until Ubah is pressed. A missing row just clears the fields.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MKLPSUPPLIER WHERE KODE='" & SqlText(sKey) & "'"
            Dim Data As New DataSet
            Data = GetDataSet("MKLPSUPPLIER", sSQL)
            If Data.Tables("MKLPSUPPLIER").Rows.Count > 0 Then
                txtKode.Text = Data.Tables("MKLPSUPPLIER").Rows(0).Item("KODE").ToString
                txtInisial.Text = Data.Tables("MKLPSUPPLIER").Rows(0).Item("INISIAL").ToString
                txtNama.Text = Data.Tables("MKLPSUPPLIER").Rows(0).Item("NAMA").ToString
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Switches the next save to an UPDATE of this code, which stays fixed.
                bEdit = True
                txtKode.Properties.ReadOnly = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            'index-$ dpt dr jml split
            Dim arrUraian() As String = txtInisial.Text.Split(".")
            ' A valid entry always ends in a dot, so the split ends with an empty element and the
            ' count is the dot count plus one: A. gives 2 and A.B. gives 3; cmdTabel indents names
            ' by this value.
            Dim iLen As Integer = arrUraian.Length
            If Not bEdit Then
                sSQL = "INSERT INTO MKLPSUPPLIER(KODE,INISIAL,NAMA,SUB_INDEX) VALUES("
                sSQL = sSQL & "'" & SqlText(txtKode.Text) & "','" & SqlText(txtInisial.Text) & "','" & SqlText(txtNama.Text) & "'," & iLen & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MKLPSUPPLIER SET INISIAL='" & SqlText(txtInisial.Text) & "',NAMA='" & SqlText(txtNama.Text) & "',SUB_INDEX=" & iLen & " WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            ' Reached only when nothing threw; a failed validation or SQL error leaves the editing
            ' state and the typed values in place, which also keeps cmdSimpan_Click from starting
            ' a new entry.
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order (code, code duplicate, initials, initials duplicate, name) and
    ''' stop at the first failure, focusing that field. A True result from bValidFieldValue is
    ''' treated as an existing row. On an exception the message is shown and the function returns
    ''' the default False, so nothing is saved.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' The dot is added to non-empty initials before any check, so the initials are
            ' stored, compared for duplicates and split with the dot.
            If txtInisial.Text <> "" AndAlso Not txtInisial.Text.EndsWith(".") Then txtInisial.Text += "."

            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The code is checked for duplicates only for new rows. In edit mode KODE is read-only
            ' and is the row's own key, so the initials are compared with the other rows only.
            If Not bEdit Then
                If bValidFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            If txtInisial.Text = "" Then
                MsgBox("Inisial tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtInisial.Focus()
                Return False
            End If
            If Not bEdit Then
                If bValidFieldValue("MKLPSUPPLIER", "INISIAL='" & SqlText(txtInisial.Text) & "'") Then
                    MsgBox("Inisial sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtInisial.Focus()
                    Return False
                End If
            ElseIf GetDataSetParam("MKLPSUPPLIER", "SELECT KODE FROM MKLPSUPPLIER WHERE INISIAL=@p0 AND KODE<>@p1", txtInisial.Text, txtKode.Text).Tables("MKLPSUPPLIER").Rows.Count > 0 Then
                MsgBox("Inisial sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtInisial.Focus()
                Return False
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtNama.Focus()
                Return False
            End If


            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter walks the fields in order, Kode to Inisial to Nama, and Enter in Nama saves.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtInisial.Focus()
        End If
    End Sub
    Private Sub txtInisial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub
    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike cmdSimpan_Click, this path does not open a new entry afterwards, so a
            ' successful save leaves the form idle and empty.
            SimpanData()
        End If
    End Sub

    Private Sub frmPromptLokasi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether or not anything was saved.
        frmPromptSupplier.RefreshLokasi()
    End Sub

    ''' <summary>
    ''' Escape closes the form only from the idle state; during an add or edit it returns to idle
    ''' and discards the typed values. F4 and F12 click Tambah and Simpan only when those buttons
    ''' are enabled.
    ''' </summary>
    Private Sub frmPromptLokasi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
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
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmPromptLokasi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form opens straight into add mode with the next code filled in.
        Tambah()
    End Sub

    Private Sub frmPromptLokasi_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        Tambah()
    End Sub
    Private Sub Tambah()
        ' Without the create permission nothing is changed, so the form keeps its current state.
        If Not cekPermission(iLevelUser, "M6", eTipeProses.BUAT_BARU, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        Dim Data As New Data.DataSet
        ' Takes the largest KODE made only of digits, optionally signed, adds one and pads to
        ' three digits: codes 001 and 041 give 042, no numeric code gives 001, and 999 gives 1000.
        ' Codes with other characters are skipped by the REGEXP.
        Data = GetDataSet("MKLPSUPPLIER", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPSUPPLIER WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CInt(Data.Tables("MKLPSUPPLIER").Rows(0).Item("KODE")).ToString("000")
        txtKode.Focus()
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
        ' Ubah is left enabled only by RefreshData, so this runs with a loaded row and bEdit
        ' already True; the save becomes an UPDATE with KODE kept read-only.
        If Not cekPermission(iLevelUser, "M6", eTipeProses.EDIT_DATA, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtInisial.Focus()
    End Sub

    ''' <summary>
    ''' After a successful save, Tambah opens a fresh entry with the next code. Tambah checks the
    ''' create permission again.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
        If cmdTambah.Enabled Then Tambah()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The CASE indents NAMA by three spaces per level above SUB_INDEX 2, up to 7 with fifteen
        ' spaces; any other SUB_INDEX gives a NULL name. The fourth column has width 0.
        If ShowPrompt("Prompt Kelompok Supplier", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPSUPPLIER", _
               "MKLPSUPPLIER", New String() {"Kel. Supplier", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 100, 60, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(2) lines up with the third selected column, KODE AS KODE2, and is used as
            ' the key to load.
            RefreshData(sValues(2))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M6", eTipeProses.HAPUS_DATA, "") Then Exit Sub

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' A group still referenced by MSUPPLIER.KLP is kept.
            If bValidFieldValue("MSUPPLIER", "KLP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MKLPSUPPLIER WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M6", eTipeProses.CETAK_REPORT, "") Then Exit Sub

        Dim custParam As String() = New String() {}
        Dim custValues As String() = New String() {}
        ' The report layout is read from the Report folder under the application's startup path,
        ' with no custom parameters.
        ShowReportRibbon(Application.StartupPath & "\Report\MKelompokSupplier.repx", "", custParam, custValues, "Print Kelompok Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub PanelControl1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint
    End Sub
End Class
