' Maintains MKLPPELANGGAN records (code, initial, name and optional own-company details) through a
' form that switches between a browse state and an editing state. setTombol and LockedControl
' drive that state, while bEdit decides whether SimpanData writes an INSERT or an UPDATE. Tambah
' starts a new entry with the next numeric code, and the cmdTabel prompt loads an existing record
' through RefreshData. DataIsValid must pass before SimpanData builds its SQL, and the number of
' dot-separated parts in the initial becomes SUB_INDEX, which the prompt uses to indent names by
' level. Every close calls frmPromptPelanggan.RefreshWilayah.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModulGlobal

Public Class frmPromptWilayah
    ''' <summary>
    ''' False means the next save inserts a new row. True, set by RefreshData when a record is
    ''' found, means the save updates the row keyed by txtKode; Tambah and a completed update set it
    ''' back to False.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Gives each toolbar button its image from frmUtama.ToolbarImageList2, using indices 1 to 7 in
    ''' button order.
    ''' </summary>
    Private Sub SetIconToolbar()
        With Me.cmdTambah
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 1
        End With

        With cmdUbah
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 2
        End With

        With cmdHapus
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 3
        End With

        With cmdTabel
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 4
        End With

        With cmdCetak
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 5
        End With

        With cmdSimpan
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 6
        End With

        With cmdKeluar
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With
    End Sub

    ''' <summary>
    ''' True is the browse state: only cmdTambah is enabled and every field is read-only. False is
    ''' the editing state: cmdTambah is off, cmdUbah, cmdHapus and cmdSimpan are on, and the fields
    ''' are writable; callers then switch off the buttons that do not apply.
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
        txtInisial.Text = ""
        txtNama.Text = ""
        CheckEdit1.Checked = False
        txtNamaPerusahaan.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtFax.Text = ""

        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Passing True makes every field writable, because each ReadOnly flag is set to the inverse of
    ''' bLocked.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtInisial.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked

        CheckEdit1.Properties.ReadOnly = Not bLocked
        txtNamaPerusahaan.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtFax.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a single-quoted SQL
    ''' literal; for example it's\x becomes it''s\\x. Nothing is returned unchanged.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Loads the single record whose KODE equals sKey; when none matches the form is cleared and
    ''' bEdit keeps its value.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT CABANG,KODE,INISIAL,NAMA," & _
                    "IFNULL(OWN_COMPANY,0) AS OWN_COMPANY,NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,TELP_PERUSAHAAN,FAX_PERUSAHAAN " & _
                    "FROM MKLPPELANGGAN WHERE KODE='" & EscapeSql(sKey) & "'"

            Dim MyData As New DataSet
            MyData = GetDataSet("MKLPPELANGGAN", sSQL)
            If MyData.Tables("MKLPPELANGGAN").Rows.Count > 0 Then
                txtKode.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("KODE").ToString
                txtInisial.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("INISIAL").ToString
                txtNama.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("NAMA").ToString
                ' A NULL OWN_COMPANY is read as 0 through IFNULL. Only the text "0" leaves the box
                ' unchecked and any other value checks it; the "True"/"False" string from IIf is
                ' converted to Boolean on assignment.
                CheckEdit1.Checked = IIf(MyData.Tables("MKLPPELANGGAN").Rows(0).Item("OWN_COMPANY").ToString = "0", "False", "True")
                ' Company fields are filled only for own-company records, otherwise they are
                ' blanked so values from a record shown earlier do not remain.
                If CheckEdit1.Checked Then
                    txtNamaPerusahaan.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("NAMA_PERUSAHAAN").ToString
                    txtAL1.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("ALAMAT_PERUSAHAAN").ToString
                    txtAL2.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("ALAMAT_PERUSAHAAN2").ToString
                    txtTelp.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("TELP_PERUSAHAAN").ToString
                    txtFax.Text = MyData.Tables("MKLPPELANGGAN").Rows(0).Item("FAX_PERUSAHAAN").ToString
                Else
                    txtNamaPerusahaan.Text = ""
                    txtAL1.Text = ""
                    txtAL2.Text = ""
                    txtTelp.Text = ""
                    txtFax.Text = ""
                End If
    
                ' KODE is locked because it is the key of the later UPDATE; the other fields keep
                ' their current read-only state until cmdUbah unlocks them.
                txtKode.Properties.ReadOnly = True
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
    ''' Runs DataIsValid first, which may append a dot to txtInisial, then inserts or updates
    ''' according to bEdit. Only a completed write reaches setTombol(True); an invalid entry or a
    ''' caught exception leaves the form in editing state, which cmdSimpan_Click relies on.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub

            ' SUB_INDEX counts the parts of the dotted initial. DataIsValid guarantees a trailing
            ' dot, so the last part is empty: A. gives 2 and A.B. gives 3, so a top-level initial
            ' is stored as 2.
            Dim sSplits() As String = txtInisial.Text.Split(New Char() {"."})
            Dim iCnt As Integer = sSplits.Length

            If Not bEdit Then
                sSQL = "INSERT INTO MKLPPELANGGAN(KODE,INISIAL,NAMA,SUB_INDEX,OWN_COMPANY,NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,TELP_PERUSAHAAN,FAX_PERUSAHAAN) VALUES("
                ' OWN_COMPANY is written as the quoted text '1' or '0'.
                sSQL += "'" & EscapeSql(txtKode.Text) & "','" & EscapeSql(txtInisial.Text) & "','" & EscapeSql(txtNama.Text) & "'," & iCnt & ",'" & _
                    IIf(CheckEdit1.Checked, 1, 0) & "','" & EscapeSql(txtNamaPerusahaan.Text) & "','" & EscapeSql(txtAL1.Text) & _
                    "','" & EscapeSql(txtAL2.Text) & "','" & EscapeSql(txtTelp.Text) & "','" & EscapeSql(txtFax.Text) & "')"

                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MKLPPELANGGAN SET INISIAL='" & EscapeSql(txtInisial.Text) & "',NAMA='" & EscapeSql(txtNama.Text) & _
                    "',SUB_INDEX=" & iCnt & ",OWN_COMPANY='" & IIf(CheckEdit1.Checked, 1, 0) & "',NAMA_PERUSAHAAN='" & _
                    EscapeSql(txtNamaPerusahaan.Text) & "',ALAMAT_PERUSAHAAN='" & EscapeSql(txtAL1.Text) & "',ALAMAT_PERUSAHAAN2='" & _
                    EscapeSql(txtAL2.Text) & "',TELP_PERUSAHAAN='" & EscapeSql(txtTelp.Text) & "',FAX_PERUSAHAAN='" & EscapeSql(txtFax.Text) & _
                    "' WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
                ExecuteSQL(sSQL)

                ' Back to insert mode for the entry that follows.
                bEdit = False
            End If

            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks KODE, INISIAL and NAMA in that order, stopping at the first failure with a message
    ''' and focus on that field. If an exception is caught, execution reaches End Function and the
    ''' function returns the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' The trailing dot is added to a non-empty initial before any check. This makes the
            ' duplicate check and the stored value use the same dotted form.
            If txtInisial.Text <> "" AndAlso Not txtInisial.Text.EndsWith(".") Then
                txtInisial.Text = txtInisial.Text + "."
            End If

            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            Else
                ' The code is only checked for duplicates when adding a new entry. When editing, KODE
                ' is read-only and is the UPDATE key.
                If Not bEdit Then
                    ' A True result from bValidFieldValue is treated as the value already
                    ' existing.
                    If bValidFieldValue("MKLPPELANGGAN", "KODE='" & EscapeSql(txtKode.Text) & "'") Then
                        MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                        txtKode.Focus()
                        Return False
                    End If
                End If
            End If
            If txtInisial.Text = "" Then
                MsgBox("Inisial tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            Else
                If Not bEdit Then
                    If bValidFieldValue("MKLPPELANGGAN", "INISIAL='" & EscapeSql(txtInisial.Text) & "'") Then
                        MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                        txtInisial.Focus()
                        Return False
                    End If
                ElseIf GetDataSetParam("MKLPPELANGGAN", "SELECT KODE FROM MKLPPELANGGAN WHERE INISIAL=@p0 AND KODE<>@p1", txtInisial.Text, txtKode.Text).Tables("MKLPPELANGGAN").Rows.Count > 0 Then
                    MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtInisial.Focus()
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

    ''' <summary>
    ''' Enter (key code 13) moves focus along txtKode, txtInisial, txtNama, CheckEdit1 and then the
    ''' company fields.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = 13 Then
            txtInisial.Focus()
        End If
    End Sub

    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = 13 Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = 13 Then
            CheckEdit1.Focus()
        End If
    End Sub

    Private Sub txtNamaPerusahaan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaPerusahaan.KeyDown
        If e.KeyCode = 13 Then
            txtAL1.Focus()
        End If
    End Sub

    Private Sub txtAL1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = 13 Then
            txtAL2.Focus()
        End If
    End Sub

    Private Sub txtAL2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = 13 Then
            txtTelp.Focus()
        End If
    End Sub

    Private Sub txtTelp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = 13 Then
            txtFax.Focus()
        End If
    End Sub

    Private Sub txtFax_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = 13 Then
            ' Unlike cmdSimpan, saving with Enter does not start a new entry afterwards, so a
            ' successful save leaves the form in browse state.
            SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including Escape and cmdKeluar, whether or not anything was saved.
    ''' </summary>
    Private Sub frmPromptWilayah_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmPromptPelanggan.RefreshWilayah()
    End Sub

    ''' <summary>
    ''' Escape (27) closes the form in browse state and otherwise cancels editing back to browse
    ''' without saving. F4 (115) and F12 (123) click cmdTambah and cmdSimpan only while those
    ''' buttons are enabled, so the shortcuts follow the same state.
    ''' </summary>
    Private Sub frmPromptWilayah_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = 27 Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()

                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = 115 Then
            If cmdTambah.Enabled Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = 123 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form opens straight in new-entry mode. If the permission check in Tambah fails, the
    ''' controls keep their designer state.
    ''' </summary>
    Private Sub frmPromptWilayah_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tambah()
    End Sub

    Private Sub frmPromptWilayah_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        Tambah()
    End Sub

    ''' <summary>
    ''' Starts a new entry: editing state with cmdUbah and cmdHapus off, empty fields, bEdit False
    ''' and a proposed code.
    ''' </summary>
    Private Sub Tambah()
        If Not cekPermission(iLevelUser, "M9", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)

        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        ClearForm()

        bEdit = False

        Dim MyData As New DataSet
        ' Only codes made entirely of digits, optionally with a leading minus, count toward MAX,
        ' so other codes are ignored. With no such code the result is 0+1 = 1.
        MyData = GetDataSet("MKLPPELANGGAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPPELANGGAN WHERE KODE REGEXP '^-?[0-9]+$'")

        ' Pads to at least three digits: a maximum of 7 gives 008 and 41 gives 042, while 1234
        ' gives 1235 with no padding or truncation. txtKode stays writable, so a changed code is
        ' checked for duplicates in DataIsValid.
        txtKode.Text = CInt(MyData.Tables("MKLPPELANGGAN").Rows(0).Item("KODE")).ToString("000")

        txtKode.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()

        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' bEdit keeps the value RefreshData set, so the following save is an UPDATE keyed by the
    ''' read-only KODE.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M9", eTipeProses.Edit, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False

        txtKode.Properties.ReadOnly = True
        txtInisial.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' After a successful save, a new entry starts right away with a freshly computed code.
        SimpanData()
        ' cmdTambah is re-enabled only by a successful save in SimpanData, so a failed save stays
        ' on the current entry.
        If cmdTambah.Enabled Then Tambah()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' SUB_INDEX 2 through 7 indents NAMA by 0 to 15 spaces, three per level, so the list shows
        ' the dotted initials as a tree.
        If ShowPrompt("Prompt Kelompok Pelanggan",
                      "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN",
                      "MKLPPELANGGAN", {"Kel. Pelanggan", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {200, 100, 60, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", ""
                      ) Then
            ' sValues(2) is taken as the chosen row's third column, KODE2, which holds KODE.
            RefreshData(sValues(2))

            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M9", eTipeProses.Hapus, "") Then Exit Sub

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = _
            MsgBoxResult.Yes Then

            ' Deletion is refused while any MPELANGGAN row has KLP equal to this code.
            If bValidFieldValue("MPELANGGAN", "KLP='" & EscapeSql(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MKLPPELANGGAN WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()

            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M9", eTipeProses.Cetak, "") Then Exit Sub

        ' These local arrays hide any module-level sValues inside this method, and the report
        ' receives no parameters.
        Dim sParams() As String = New String() {}
        Dim sValues() As String = New String() {}

        ShowReportRibbon(Application.StartupPath & "\Report\" & "MKelompokPelanggan.repx", "", sParams, sValues, "Print Kelompok Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' PanelControl3 is visible only while CheckEdit1 is checked, including when RefreshData
        ' sets the box from a loaded record.
        PanelControl3.Visible = CheckEdit1.Checked
    End Sub

    Private Sub txtNama_EditValueChanged(sender As Object, e As EventArgs) Handles txtNama.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves to the company fields only for own-company entries; otherwise it saves at once.
    ''' </summary>
    Private Sub CheckEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = 13 Then
            If CheckEdit1.Checked Then
                txtNamaPerusahaan.Focus()
            Else
                SimpanData()
            End If
        End If
    End Sub
End Class
