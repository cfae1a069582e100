' Edits MGUDANG master rows through one form that switches between a browse state and an edit
' state. setTombol and LockedControl flip the toolbar buttons and the fields' read-only flags
' together. bEdit decides whether SimpanData issues an INSERT (after cmdTambah) or an UPDATE
' (after RefreshData loads a row picked in the cmdTabel prompt). Saving runs DataIsValid first,
' writes with SQL built from strings whose user text passes through SqlText, and then returns to
' browse state. Deletion is refused while the code appears in any of the checked transaction
' tables, and the branch fields and type selector appear only under the global bAdaToko and sVersi
' settings.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Public Class frMGUDANG
    ''' <summary>
    ''' True once RefreshData has loaded an existing row, so a save becomes an UPDATE. It is set
    ''' False by cmdTambah_Click and after a successful UPDATE, so the next save is an INSERT.
    ''' ClearForm leaves it unchanged.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes the value with MySqlHelper.EscapeString so
    ''' it can sit between single quotes in the SQL text built below.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Takes every toolbar icon from the main form's shared image list; indexes 1 through 7 are
    ''' assigned in button order.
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
    ''' True gives the browse state: Tambah is on, Ubah, Hapus and Simpan are off, and fields are
    ''' read-only. False gives the reverse. Callers that need only part of the edit state, such as
    ''' cmdTambah_Click and cmdUbah_Click, adjust individual buttons afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' LockedControl(True) makes the fields editable, so the flag is inverted here.
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtFax.Text = ""
        txtKota.Text = ""
        txtNPWP.Text = ""
        ' -1 leaves the type combo with no selection; cmdTambah_Click sets it back to 0 for a new
        ' record.
        cboTipe.SelectedIndex = -1
        txtToko.Text = ""
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' bLocked = True means editable: every listed field loses ReadOnly and the branch lookup
    ''' button on txtToko becomes visible.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtFax.Properties.ReadOnly = Not bLocked
        txtKota.Properties.ReadOnly = Not bLocked
        txtNPWP.Properties.ReadOnly = Not bLocked
        cboTipe.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Properties.Buttons(0).Visible = bLocked
    End Sub

    ''' <summary>
    ''' Loads one row by KODE into the fields. It is called with the code chosen in the cmdTabel
    ''' prompt.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim dsBuff As New DataSet
        Try
            sSQL = "SELECT * FROM MGUDANG WHERE KODE='" & SqlText(sKey) & "'"
            If bMultiCabang Then
                ' In multi-branch mode the lookup is also limited to the current branch, so a code
                ' that exists only under another branch falls to the Else branch and clears the
                ' form.
                sSQL += " AND CABANG='" & sToko & "' "
            End If
            dsBuff = GetDataSet("MGUDANG", sSQL)
            ' Only the first matching row is shown.
            If dsBuff.Tables("MGUDANG").Rows.Count > 0 Then
                txtKode.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("KODE").ToString
                txtNama.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("NAMA").ToString
                txtAL1.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("AL1").ToString
                txtAL2.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("AL2").ToString
                txtTelp.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("TELP").ToString
                txtFax.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("FAX").ToString
                txtKota.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("KOTA").ToString
                txtNPWP.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("NPWP").ToString
                ' TIPE is stored as the combo's index (see SimpanData), so it is converted
                ' straight back to SelectedIndex; a value outside the combo's items raises and
                ' reaches the Catch.
                cboTipe.SelectedIndex = CInt(dsBuff.Tables("MGUDANG").Rows(0).Item("TIPE"))
                txtToko.Text = dsBuff.Tables("MGUDANG").Rows(0).Item("CABANG").ToString
                ' The buttons are enabled directly rather than through setTombol, so the fields
                ' stay read-only until Ubah is pressed.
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
    ''' Validates, then inserts or updates depending on bEdit. On success the form returns to browse
    ''' state and is cleared. Any exception is shown as a message and leaves the form in edit state.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            If bMultiCabang Then
                If Not bAdaToko Then
                    ' Without the branch field, the record is tied to the session branch sToko.
                    txtToko.Text = sToko
                End If
            End If
            If Not bEdit Then
                sSQL = "INSERT INTO MGUDANG(CABANG,KODE,NAMA,AL1,AL2,TELP,TIPE,FAX,KOTA,NPWP) VALUES("
                ' Apostrophes in the name and both address lines become backticks before escaping,
                ' so those columns are stored without apostrophes. IIf evaluates both arguments,
                ' so SqlText(txtToko.Text) always runs.
                sSQL = sSQL & "'" & IIf(bAdaToko, SqlText(txtToko.Text), sToko) & "','" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text.Replace("'", "`")) & "','" & _
                       SqlText(txtAL1.Text.Replace("'", "`")) & "','" & SqlText(txtAL2.Text.Replace("'", "`")) & "','" & SqlText(txtTelp.Text) & "','" & _
                       cboTipe.SelectedIndex & "','" & SqlText(txtFax.Text) & "','" & SqlText(txtKota.Text) & "','" & SqlText(txtNPWP.Text) & "')"
                ExecuteSQL(sSQL)
            Else
                ' The row is located by KODE alone. KODE is read-only while editing
                ' (cmdUbah_Click), so it still holds the loaded record's code. CABANG is rewritten
                ' with the same branch rule as the INSERT.
                sSQL = "UPDATE MGUDANG SET CABANG='" & IIf(bAdaToko, SqlText(txtToko.Text), sToko) & "',NAMA='" & SqlText(txtNama.Text.Replace("'", "`")) & "',AL1='" & _
                    SqlText(txtAL1.Text.Replace("'", "`")) & "',AL2='" & SqlText(txtAL2.Text.Replace("'", "`")) & "',TELP='" & _
                    SqlText(txtTelp.Text) & "',TIPE='" & cboTipe.SelectedIndex & "',FAX='" & SqlText(txtFax.Text) & "',KOTA='" & SqlText(txtKota.Text) & "',NPWP='" & SqlText(txtNPWP.Text) & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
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
    ''' Checks run in a fixed order and stop at the first failure, which shows a message and focuses
    ''' the offending field. If an exception occurs, the message is shown and the function ends
    ''' without a Return, yielding the default False, so SimpanData stops.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The comparison is case-insensitive: "sg" and "Sg" are rejected as well.
            If txtKode.Text.ToUpper = "SG" Then
                MsgBox("Kode 'SG' tidak dapat digunakan, harap pakai kode selain 'SG'.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate check runs only when adding. A True result from bValidFieldValue is
            ' treated as the code already existing.
            If Not bEdit Then
                If bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtKode.Text) & "'") Then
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
            ' The branch code must be non-empty and found in MCABANG only when the branch field is
            ' in use.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The Enter-key handlers below move focus in a fixed order: Kode, Nama, AL1, AL2, Telp, Fax,
    ''' Kota, NPWP, then the type combo, then the branch field. Steps whose next field is hidden
    ''' save instead.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1.Focus()
        End If
    End Sub

    Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2.Focus()
        End If
    End Sub

    Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
        End If
    End Sub

    Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFax.Focus()
        End If
    End Sub

    Private Sub txtFax_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKota.Focus()
        End If
    End Sub

    Private Sub txtKota_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKota.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNPWP.Focus()
        End If
    End Sub

    Private Sub txtNPWP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNPWP.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When the type combo is hidden (see frMGUDANG_Load), Enter on the last text field
            ' saves directly, but only while Simpan is enabled, that is, in edit state.
            If cboTipe.Visible Then
                cboTipe.Focus()
            Else
                If cmdSimpan.Enabled Then SimpanData()
            End If
        End If
    End Sub

    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without the branch field, the type combo is the last stop and Enter saves.
            If bAdaToko Then
                txtToko.Focus()
            Else
                If cmdSimpan.Enabled Then SimpanData()
            End If
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the branch prompt. sValues(4) is taken as the chosen code, matching KODE
        ' as the fifth column of the prompt's SELECT.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(4)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown branch code opens the prompt instead of saving. Only a
            ' code found in MCABANG goes on to the Simpan button.
            If txtToko.Text = "" Or Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(4)
                End If
            Else
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMGUDANG_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes the form from browse state (Tambah enabled). Otherwise it discards the edit
    ''' and returns to browse state.
    ''' </summary>
    Private Sub frMGUDANG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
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
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub frMGUDANG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        ' The form opens in browse state with every field read-only.
        setTombol(True)

        ' The branch controls start hidden and are shown only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        LabelControl8.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
            LabelControl8.Visible = True
        End If

        ' The type label and combo appear only for the RETAIL and PALUGADA versions. When hidden,
        ' TIPE is still saved from the combo's index.
        If sVersi = eVersi.RETAIL Or sVersi = eVersi.PALUGADA Then
            LabelControl11.Visible = True
            LabelControl12.Visible = True
            cboTipe.Visible = True
        Else
            LabelControl11.Visible = False
            LabelControl12.Visible = False
            cboTipe.Visible = False
        End If
    End Sub

    Private Sub frMGUDANG_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Starts a new record: after the permission check, it enters edit state with Ubah and Hapus
    ''' off, clears the fields, selects type 0, marks the save as an INSERT and proposes the next
    ''' code.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "M1", eTipeProses.TAMBAH, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        cboTipe.SelectedIndex = 0

        bEdit = False
        Dim dsBuff As New DataSet
        ' Only codes made entirely of digits, with an optional leading minus, take part. For
        ' example, with codes "01", "07" and "A1", "A1" is skipped, MAX is 7 and the result is 8.
        ' With no numeric codes, IFNULL gives 0 and the result is 1.
        dsBuff = GetDataSet("MGUDANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MGUDANG WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The "00" format pads to at least two digits: 8 becomes "08", while 123 stays "123". The
        ' proposal is editable, and DataIsValid rejects it if it already exists.
        txtKode.Text = CInt(dsBuff.Tables("MGUDANG").Rows(0).Item("KODE")).ToString("00")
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

    ''' <summary>
    ''' Edits the loaded record. bEdit is already True from RefreshData. The code and branch fields
    ''' are made read-only again after setTombol unlocks them, so the UPDATE's WHERE KODE still
    ''' targets the loaded row.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M1", eTipeProses.UBAH, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Without the branch field, the list is limited to the session branch and the Cabang
        ' column is hidden. The chosen row's code, at index 4, is loaded through RefreshData.
        If ShowPrompt("Prompt Gudang", CStr("SELECT NAMA,AL1,AL2,TELP,KODE,CABANG FROM MGUDANG " & IIf(bAdaToko, "", "WHERE CABANG='" & sToko & "'")), "MGUDANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "Cabang"}, CBool(IIf(bAdaToko, True, False)), New String() {}, New Integer() {300, 200, 200, 75, 60, 60}, New Boolean() {True, True, True, True, True, CBool(IIf(bAdaToko, True, False))}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(4))
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After the permission check and confirmation, deletion is blocked if the code is used as GD
    ''' in TBELIB, TPERSEDIAANAWALB or TRETURJUALB, or as DR_GD or KE_GD in TTRANSFERGUDANGA. Only
    ''' the first match found is reported.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M1", eTipeProses.HAPUS, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TBELIB", "GD='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TPERSEDIAANAWALB", "GD='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TRETURJUALB", "GD='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TTRANSFERGUDANGA", "DR_GD='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TTRANSFERGUDANGA", "KE_GD='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena gudang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MGUDANG WHERE KODE='" & SqlText(txtKode.Text) & "' "
            ' In multi-branch mode the DELETE is limited to one branch: the branch field's code
            ' when it is shown, otherwise the session branch.
            If bMultiCabang Then
                If bAdaToko Then
                    sSQL += "AND CABANG='" & SqlText(txtToko.Text) & "' "
                Else
                    sSQL += "AND CABANG='" & sToko & "' "
                End If
            End If
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M1", eTipeProses.CETAK, "") Then Exit Sub
        ' The report layout is read from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\MGUDANG.repx", "", New String() {}, New String() {}, "Print Master Gudang", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' The lookup button on txtToko opens the same branch prompt as F1 and stores the chosen code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(4)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to the branch code, including typing and loading, so the displayed
    ''' branch name is looked up again from MCABANG each time.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTelp_EditValueChanged(sender As Object, e As EventArgs) Handles txtTelp.EditValueChanged

    End Sub

    Private Sub cboTipe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipe.SelectedIndexChanged

    End Sub
End Class
