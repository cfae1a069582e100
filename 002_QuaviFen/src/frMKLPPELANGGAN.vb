' Maintains rows of the MKLPPELANGGAN table: a row is picked from a prompt, added, edited, deleted
' or printed, and the form switches between a browse state and an edit state. setTombol sets that
' state by enabling buttons and locking or unlocking the inputs, and each action ends by returning
' to the browse state with ClearForm. RefreshData loads a row and sets bEdit, so the next
' SimpanData runs an UPDATE. cmdTambah_Click clears bEdit and proposes a new code, so the next
' save runs an INSERT. SimpanData always runs DataIsValid first, and that check also normalizes
' INISIAL.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.SimpleButton
Imports DevExpress.XtraEditors

Public Class frMKLPPELANGGAN
    ''' <summary>
    ''' True once RefreshData has loaded a row. SimpanData then runs an UPDATE, and DataIsValid
    ''' skips the KODE duplicate check. cmdTambah_Click clears it, and so does a successful update.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' Each button gets image indexes 1 to 7 from frmUtama's list, in the order the buttons are
    ''' assigned here.
    ''' </summary>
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
    ''' True is the browse state: cmdTambah is on, cmdUbah, cmdHapus and cmdSimpan are off, and the
    ''' inputs are read-only. False is the reverse. cmdTabel, cmdCetak and cmdKeluar are left
    ''' untouched.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

        ' LockedControl treats True as writable, so Not bCheck unlocks the inputs exactly when the
        ' form enters the edit state.
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Resets only the inputs; callers must pair this with setTombol and bEdit themselves.
    ''' Unchecking CheckEdit1 fires CheckedChanged, which hides PanelControl3.
    ''' </summary>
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
        txtFooter.Text = ""

        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' bLocked True sets ReadOnly False on all ten inputs, so True means editable.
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
        txtFooter.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' On a hit, this fills the inputs, enables cmdUbah and cmdHapus, and sets bEdit. The inputs
    ''' stay read-only because setTombol is not called, so cmdUbah must be pressed before editing.
    ''' On a miss, the form is cleared and bEdit keeps its old value.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim dsLokal As DataSet
        Try
            ' IFNULL turns a NULL OWN_COMPANY into 0, so such rows load with the checkbox cleared.
            sSQL = "SELECT CABANG,KODE,INISIAL,NAMA,IFNULL(OWN_COMPANY,0) AS OWN_COMPANY,NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,TELP_PERUSAHAAN,FAX_PERUSAHAAN,FOOTER " & _
                    "FROM MKLPPELANGGAN " & _
                    "WHERE KODE='" & MySqlHelper.EscapeString(sKey) & "'"

            dsLokal = New DataSet
            dsLokal = GetDataSet("MKLPPELANGGAN", sSQL)

            If dsLokal.Tables("MKLPPELANGGAN").Rows.Count > 0 Then
                txtKode.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("KODE").ToString
                txtInisial.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("INISIAL").ToString
                txtNama.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("NAMA").ToString
                ' Only the text "0" clears the box; "1" or any other value checks it. The change
                ' fires CheckedChanged, which shows or hides PanelControl3 to match.
                CheckEdit1.Checked = IIf(dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("OWN_COMPANY").ToString = "0", "False", "True")

                ' The company boxes are always filled from the row, whatever the flag.
                txtNamaPerusahaan.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("NAMA_PERUSAHAAN").ToString
                txtAL1.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("ALAMAT_PERUSAHAAN").ToString
                txtAL2.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("ALAMAT_PERUSAHAAN2").ToString
                txtTelp.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("TELP_PERUSAHAAN").ToString
                txtFax.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("FAX_PERUSAHAAN").ToString
                txtFooter.Text = dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("FOOTER").ToString

                ' These two are enabled directly, not through setTombol, so cmdSimpan and the
                ' read-only state keep their previous values.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                bEdit = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Validates, then inserts or updates depending on bEdit, and returns to the browse state. If
    ''' an exception occurs, the form stays in the edit state with its inputs intact, so the user
    ''' can retry.
    ''' </summary>
    Private Sub SimpanData()
        'Jumlah Space untuk Good Looking Index Table
        Dim StrPecah() As String
        Dim Index As Integer

        Try
            If DataIsValid() = False Then Exit Sub

            ' SUB_INDEX counts the dot-separated pieces of INISIAL after DataIsValid has appended
            ' a trailing dot. "01." splits into "01" and "", giving 2; "01.02." gives 3. cmdTabel
            ' uses this count to indent names by level.
            StrPecah = txtInisial.Text.Split(".")
            Index = StrPecah.Length

            If bEdit = False Then
                'Save data Baru 
                sSQL = "INSERT INTO MKLPPELANGGAN(KODE,INISIAL,NAMA,SUB_INDEX"
                sSQL = sSQL & ",OWN_COMPANY,NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,TELP_PERUSAHAAN,FAX_PERUSAHAAN,FOOTER) VALUES("
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(txtKode.Text) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtInisial.Text) & "'"
                ' Apostrophes in the free-text fields become backticks before escaping, so the
                ' stored text never contains ' . KODE and INISIAL are only escaped.
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & "," & Index
                ' The flag is written as a quoted '1' or '0'.
                sSQL = sSQL & ",'" & IIf(CheckEdit1.Checked, 1, 0) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtNamaPerusahaan.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtAL1.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtAL2.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtTelp.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtFax.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",'" & MySqlHelper.EscapeString(txtFooter.Text.Replace("'", "`")) & "')"

                ExecuteSQL(sSQL)
            Else
                'Update 
                sSQL = "UPDATE MKLPPELANGGAN SET INISIAL='" & MySqlHelper.EscapeString(txtInisial.Text) & "'"
                sSQL = sSQL & ",NAMA='" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",SUB_INDEX=" & Index
                sSQL = sSQL & ",OWN_COMPANY='" & IIf(CheckEdit1.Checked, 1, 0) & "'"
                sSQL = sSQL & ",NAMA_PERUSAHAAN='" & MySqlHelper.EscapeString(txtNamaPerusahaan.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",ALAMAT_PERUSAHAAN='" & MySqlHelper.EscapeString(txtAL1.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",ALAMAT_PERUSAHAAN2='" & MySqlHelper.EscapeString(txtAL2.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",TELP_PERUSAHAAN='" & MySqlHelper.EscapeString(txtTelp.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",FAX_PERUSAHAAN='" & MySqlHelper.EscapeString(txtFax.Text.Replace("'", "`")) & "'"
                sSQL = sSQL & ",FOOTER='" & MySqlHelper.EscapeString(txtFooter.Text.Replace("'", "`")) & "' "
                ' KODE appears only in the WHERE clause, so an update can never rename a row's
                ' code.
                sSQL = sSQL & "WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"

                ExecuteSQL(sSQL)

                ' Resets the flag so the next save is treated as an insert unless another row is
                ' loaded first.
                bEdit = False
            End If

            ' Runs only after the statement succeeds; it returns the form to the browse state.
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in this order: KODE not empty, KODE unique (new rows only), INISIAL not empty,
    ''' INISIAL unique among other rows, NAMA not empty. The first failure shows a message, focuses
    ''' its field and returns False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' Happens before any check and stays in the textbox even if validation fails. "01.02"
            ' becomes "01.02."; an empty value is left empty, so the empty check below still
            ' catches it.
            If txtInisial.Text <> "" AndAlso txtInisial.Text.EndsWith(".") = False Then
                txtInisial.Text = txtInisial.Text + "."
            End If

            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If

            ' KODE duplicates are checked only for new records; on edit KODE is read-only. The
            ' initial is checked against the other rows.
            If bEdit = False Then
                ' A True result is treated as an existing row with this code, and the save is
                ' rejected.
                If bValidFieldValue("MKLPPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If

            If txtInisial.Text = "" Then
                MsgBox("Inisial tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            End If

            ' The comparison uses the dotted form, so typing "01" collides with a stored "01.".
            ' Excluding the row's own KODE lets an edited row keep its own initial.
            If bValidFieldValue("MKLPPELANGGAN", "INISIAL='" & MySqlHelper.EscapeString(txtInisial.Text) & "' AND KODE<>'" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            End If

            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNama.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter moves focus forward through the inputs. CheckEdit1 then either goes on to the company
    ''' fields or saves, and txtFooter saves with Ctrl+Enter.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtInisial.Focus()
        End If
    End Sub
    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub
    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckEdit1.Focus()
        End If
    End Sub
    Private Sub txtNamaPerusahaan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaPerusahaan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1.Focus()
        End If
    End Sub
    Private Sub txtAL1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2.Focus()
        End If
    End Sub
    Private Sub txtAL2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
        End If
    End Sub
    Private Sub txtTelp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFax.Focus()
        End If
    End Sub
    Private Sub txtFax_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFooter.Focus()
        End If
    End Sub
    Private Sub txtFooter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFooter.KeyDown
        ' Plain Enter does nothing special in this box. Ctrl+Enter saves, but only while cmdSimpan
        ' is enabled, that is, in the edit state.
        If e.Control And e.KeyCode = Keys.Enter Then
            If cmdSimpan.Enabled Then SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Focus returns to cmdTambah every time the form is activated.
    ''' </summary>
    Private Sub frMKLPPELANGGAN_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' In the browse state, Escape closes the form. In the edit state, it discards the inputs
    ''' without saving and returns to the browse state. Each function key clicks its button only
    ''' when that button is enabled, so the keyboard cannot bypass the button states.
    ''' </summary>
    Private Sub frMKLPPELANGGAN_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()

                cmdTambah.Focus()
            End If
            Exit Sub
        End If

        If e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The form opens in the browse state with empty, read-only inputs.
    ''' </summary>
    Private Sub frMKLPPELANGGAN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub
    Private Sub frMKLPPELANGGAN_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub
    ''' <summary>
    ''' After the permission check, the form clears, enters the edit state as a new record, and
    ''' fills txtKode with the proposed next code, which stays editable.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "M9", eTipeProses.Tambah, "") = False Then
            Exit Sub
        End If

        setTombol(False)

        ' setTombol(False) has just enabled these, but there is no saved row yet to edit or
        ' delete.
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        ClearForm()

        bEdit = False

        Dim dsLokal As DataSet

        dsLokal = New DataSet
        ' Only purely integer codes are considered, because the REGEXP filters out codes such as
        ' "A1". An empty table gives IFNULL(NULL,0)+1, which is 1.
        dsLokal = GetDataSet("MKLPPELANGGAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPPELANGGAN WHERE KODE REGEXP '^-?[0-9]+$'")

        ' Padded to three digits: a highest code of 42 gives "043". Codes above 999 keep all their
        ' digits, so 1000 stays "1000".
        txtKode.Text = CInt(dsLokal.Tables("MKLPPELANGGAN").Rows(0).Item("KODE")).ToString("000")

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
    ''' This follows RefreshData, which already set bEdit True, so the save that follows updates the
    ''' loaded row. setTombol(False) also leaves cmdHapus enabled.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M9", eTipeProses.Ubah, "") = False Then
            Exit Sub
        End If

        setTombol(False)

        'Agar user gak bisa edit KODE saat dilakukan editing data
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtInisial.Focus()
    End Sub
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' NAMA is indented three spaces per level above SUB_INDEX 2: level 4 gets six spaces and
        ' level 7 gets fifteen. A SUB_INDEX outside 2 to 7 yields a NULL name. When the prompt is
        ' confirmed, sValues(2) is passed to RefreshData as the KODE to load.
        If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN",
                      "MKLPPELANGGAN", New String() {"Kel. Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 100, 60, 0},
                           New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            RefreshData(sValues(2))

            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The permission check runs before the confirmation. A code still referenced by MPELANGGAN.KLP
    ''' is refused, and the DELETE is not run.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M9", eTipeProses.Hapus, "") = False Then
            Exit Sub
        End If

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("MPELANGGAN", "KLP='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MKLPPELANGGAN WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()

            cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M9", eTipeProses.Cetak, "") = False Then
            Exit Sub
        End If

        Dim Cabang(-1) As String
        Dim NMCabang(-1) As String

        ' Prints from the report file in the Report folder under the startup path. The two branch
        ' arrays are empty.
        ShowReportRibbon(Application.StartupPath & "\Report\MKelompokPelanggan.repx", "", Cabang, NMCabang, "Print Kelompok Pelanggan",
                           False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' Hiding the panel does not clear its fields, and SimpanData writes them whatever the flag
        ' is.
        PanelControl3.Visible = CheckEdit1.Checked
    End Sub
    Private Sub txtNama_EditValueChanged(sender As Object, e As EventArgs) Handles txtNama.EditValueChanged

    End Sub
    ''' <summary>
    ''' If the box is checked, Enter moves to the company fields. If it is unchecked, Enter saves at
    ''' once (when cmdSimpan is enabled) and skips them.
    ''' </summary>
    Private Sub CheckEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CheckEdit1.Checked Then
                txtNamaPerusahaan.Focus()
            Else
                If cmdSimpan.Enabled Then SimpanData()
            End If
        End If
    End Sub
    Private Sub txtFooter_EditValueChanged(sender As Object, e As EventArgs) Handles txtFooter.EditValueChanged

    End Sub
End Class
