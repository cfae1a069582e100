' Maintains user accounts in MLOGIN from a DevExpress form: loading one user into the editors,
' validating them, and saving them as an INSERT or UPDATE. bEdit picks between the two.
' RefreshData sets it True after a lookup; cmdTambah and a successful UPDATE set it False. The
' form then stores the picture and reloads three grids keyed by the user ID. Enter keys walk focus
' field by field and end in a save, and function keys press the toolbar buttons. sSQL, rsCMD, rsDA
' and CN are not declared in these methods, so every query here overwrites the same shared
' objects.
Imports QuaviFen.ModulGlobal
Imports BELREVEX.CELLULAR

Partial Public Class frmMUser
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Escapes the value with MySqlHelper.EscapeString so it can sit inside single quotes in the
    ''' SQL text built by the other methods; it adds no quotes itself.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Loads the MLOGIN row whose UID equals sKey into the editors and the three grids. If no row
    ''' matches, the form is cleared instead. Any exception, such as a DBNull in a column passed to
    ''' CType, is shown in a message box and leaves the form partly filled.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MLOGIN WHERE UID='" & SqlText(sKey) & "'"
            Dim rs As New DataSet
            rs = GetDataSet("MLOGIN", sSQL)
            If rs.Tables("MLOGIN").Rows.Count > 0 Then
                txtUserID.Text = rs.Tables("MLOGIN").Rows(0).Item("UID").ToString
                txtNama.Text = rs.Tables("MLOGIN").Rows(0).Item("NAMA").ToString
                PasswordTextBox.Text = rs.Tables("MLOGIN").Rows(0).Item("PASS").ToString
                txtLevel.Text = rs.Tables("MLOGIN").Rows(0).Item("LVL").ToString
                cboPopUp.SelectedIndex = CType(rs.Tables("MLOGIN").Rows(0).Item("POPUP_HP"), Integer)
                cboHargaHistorisSN.SelectedIndex = CType(rs.Tables("MLOGIN").Rows(0).Item("HARGA_HISTORIS_SN"), Integer)
                ' The picture is read in a separate call, keyed by the UID just written into
                ' txtUserID, and falls back to the placeholder picture.
                picField.Image = GetImageFromDB("MLOGIN", "UID='" & SqlText(txtUserID.Text) & "'", "GAMBAR")
                If picField.Image Is Nothing Then
                    picField.Image = picDummy.Image
                End If
                ' TIPE_USER is set before CABANG because changing cboTipeUser fires its
                ' SelectedIndexChanged handler, which empties txtToko. Setting the branch first
                ' would lose it.
                cboTipeUser.SelectedIndex = CType(rs.Tables("MLOGIN").Rows(0).Item("TIPE_USER"), Integer)
                txtToko.Text = rs.Tables("MLOGIN").Rows(0).Item("CABANG").ToString
                ' The grids read txtUserID.Text, so they can only refresh after the ID has been
                ' filled in above.
                Call RefreshGrid()
                Call RefreshGrid2()
                Call RefreshGrid3()
                cmdUbah.Enabled = True : cmdHapus.Enabled = True
                ' bEdit = True makes the next SimpanData run an UPDATE on this UID instead of an
                ' INSERT.
                bEdit = True
            Else
                Call ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Private Sub RefreshGrid()
        Try
            ' The whole command text and the parameter value are upper-cased, so a typed UID
            ' "budi" matches rows stored as "BUDI". The same pattern repeats in RefreshGrid2 and
            ' RefreshGrid3 for their own tables and grids.
            sSQL = "SELECT * FROM MLOGIN_GD WHERE UID=@UID"
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL.ToUpper, CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@UID", txtUserID.Text.ToUpper)
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)

            Dim rs As New DataSet
            rsDA.Fill(rs)
            grdGrid.DataSource = rs.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub RefreshGrid2()
        Try
            sSQL = "SELECT * FROM MLOGIN_TIPEBAYAR WHERE UID=@UID"
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL.ToUpper, CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@UID", txtUserID.Text.ToUpper)
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)

            Dim rs As New DataSet
            rsDA.Fill(rs)
            GridControl1.DataSource = rs.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub RefreshGrid3()
        Try
            sSQL = "SELECT * FROM MLOGIN_GD_LR WHERE UID=@UID"
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL.ToUpper, CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@UID", txtUserID.Text.ToUpper)
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)

            Dim rs As New DataSet
            rsDA.Fill(rs)
            GridControl2.DataSource = rs.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Validates, writes the MLOGIN row, then stores the picture and resets the form. UpdateGambar
    ''' runs after the INSERT or UPDATE because its UPDATE ... WHERE UID needs the row to exist
    ''' already.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            If bMultiCabang Then
                If Not bAdaToko Then
                    ' Setting index 1 fires the type handler, which clears txtToko, so sToko is
                    ' assigned only afterwards.
                    cboTipeUser.SelectedIndex = 1
                    txtToko.Text = sToko
                End If
            End If
            If Not bEdit Then
                ' HIDE_MENU is always written as 0 for a new user. The combo indexes are stored as
                ' numbers, with TIPE_USER sent as a quoted string.
                sSQL = "INSERT INTO MLOGIN(UID,NAMA,PASS,LVL,HIDE_MENU,POPUP_HP,TIPE_USER,CABANG,HARGA_HISTORIS_SN) VALUES("
                sSQL = sSQL & "'" & SqlText(txtUserID.Text) & "','" & SqlText(txtNama.Text) & "','" & SqlText(PasswordTextBox.Text) & "','" & SqlText(txtLevel.Text) & "',0," & cboPopUp.SelectedIndex & ",'" & cboTipeUser.SelectedIndex & "','" & SqlText(txtToko.Text) & "'," & cboHargaHistorisSN.SelectedIndex & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MLOGIN SET NAMA='" & SqlText(txtNama.Text) & "',LVL='" & SqlText(txtLevel.Text) & "',PASS='" & SqlText(PasswordTextBox.Text) & "',POPUP_HP=" & cboPopUp.SelectedIndex & ",HARGA_HISTORIS_SN=" & cboHargaHistorisSN.SelectedIndex & ",TIPE_USER='" & cboTipeUser.SelectedIndex & "',CABANG='" & SqlText(txtToko.Text) & "'" &
                    " WHERE UID='" & SqlText(txtUserID.Text) & "'"

                ExecuteSQL(sSQL)
                ' bEdit is reset only on the UPDATE path; the INSERT path leaves it False as
                ' cmdTambah set it.
                bEdit = False
            End If
            Call UpdateGambar()
            Call setTombol(True)
            Call ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Resizes the shown picture to 256×256, encodes it as JPEG and writes the bytes to
    ''' MLOGIN.GAMBAR through parameters. It closes CN at the end.
    ''' </summary>
    Private Sub UpdateGambar()
        Dim sKonfirm() As String
        ' OpenConnection returns a ';'-separated status. When the first field is "0" or "1", the
        ' second field is shown and nothing is written; CN is then not closed here.
        sKonfirm = OpenConnection.Split(";"c)
        Select Case sKonfirm(0)
            Case "0", "1"
                MsgBox(sKonfirm(1))
                Exit Sub
        End Select
        Dim com As MySql.Data.MySqlClient.MySqlCommand
        com = CN.CreateCommand()
        com.CommandText = "UPDATE MLOGIN SET GAMBAR=@Gambar WHERE UID=@UID"
        com.Parameters.AddWithValue("@UID", txtUserID.Text)
        Dim ImageData() As Byte
        If picField.Image Is Nothing Then
            picField.Image = picDummy.Image
        End If
        Try
            Using ms As New System.IO.MemoryStream()
                ' The resized bitmap is disposed right after encoding. Only the byte array taken
                ' from the stream is kept for the parameter.
                Using bmpTemp As Bitmap = ResizeImage(picField.Image, 256, 256)
                    bmpTemp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                End Using
                ImageData = ms.ToArray()
                ms.Close()
            End Using
            com.Parameters.AddWithValue("@Gambar", ImageData)
            com.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' These run after the Try, so the command is disposed and CN closed even when the save or
        ' the execute failed.
        com.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Returns False at the first failed check, after showing a message and focusing that editor.
    ''' If an exception occurs, the function ends without a Return, so VB gives the Boolean default
    ''' False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            Dim bValid As Boolean = True
            ' Apostrophes become backticks in the editors themselves, so the saved UID, name and
            ' password keep the change. For example, "O'Neil" is stored as "O`Neil". The level is
            ' not changed.
            txtUserID.Text = txtUserID.Text.Replace("'", "`")
            txtNama.Text = txtNama.Text.Replace("'", "`")
            Me.PasswordTextBox.Text = Me.PasswordTextBox.Text.Replace("'", "`")
            If txtUserID.Text = "" Then
                MsgBox("UID tidak boleh kosong")
                txtUserID.Focus()
                Return False
            End If
            ' Only new users are checked for duplicates and length. For an existing user txtUserID
            ' is read-only, so its UID cannot change. For a new UID "ab" that is not yet in
            ' MLOGIN, the duplicate check passes and the length check rejects it.
            If Not bEdit Then

                If bValidFieldValue("MLOGIN", "UID='" & SqlText(txtUserID.Text) & "'") Then
                    MsgBox("Duplikat User ID")
                    txtUserID.Focus()
                    Return False
                End If
                If txtUserID.Text.Length < 3 Then
                    MsgBox("User ID tidak boleh di bawah 3 digit")
                    txtUserID.Focus()
                    Return False
                End If
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong")
                txtNama.Focus()
                Return False
            End If
            If txtNama.Text.Length < 3 Then
                MsgBox("Nama tidak boleh di bawah 3 digit")
                txtNama.Focus()
                Return False
            End If

            If txtLevel.Text = "" Then
                MsgBox("Level tidak boleh kosong")
                txtLevel.Focus()
                Return False
            End If

            ' A True result from bValidFieldValue is treated here as the level existing in MLEVEL,
            ' the same way the duplicate check above treats it for UID.
            If Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(txtLevel.Text) & "'") Then
                MsgBox("Salah pengisian di kolom kode level")
                txtLevel.Focus()
                Return False
            End If

            ' A branch code is required and checked against MCABANG.KODE only when the branch
            ' panel is visible and the user type index is 1.
            If panelCabang.Visible Then
                If cboTipeUser.SelectedIndex = 1 Then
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
            End If
            Return bValid
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub txtUserID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUserID.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.PasswordTextBox.Focus()
        End If
    End Sub

    Private Sub PasswordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PasswordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtLevel.Focus()
        End If
    End Sub

    Private Sub txtLevel_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel.ButtonClick
        ' sValues(0) is the first column of the chosen row, here LVL.
        If ShowPrompt("Level", "SELECT DISTINCT LVL FROM MLEVEL",
                  "MLEVEL", New String() {"Level"}, False, New String() {"LVL"},
                  New Integer() {200}, New Boolean() {True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtLevel.Text = sValues(0)
        End If
    End Sub

    Private Sub txtLevel_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLevel.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the level picker when the level is empty or unknown; a known level moves
            ' focus to cboPopUp instead. F1 always opens the picker.
            If txtLevel.Text = "" Or Not bValidFieldValue("MLEVEL", "LVL='" & SqlText(txtLevel.Text) & "'") Then
                If ShowPrompt("Level", "SELECT DISTINCT LVL FROM MLEVEL",
                  "MLEVEL", New String() {"Level"}, False, New String() {"LVL"},
                  New Integer() {200}, New Boolean() {True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtLevel.Text = ModulGlobal.sValues(0)
                End If
            Else
                cboPopUp.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Level", "SELECT DISTINCT LVL FROM MLEVEL",
                  "MLEVEL", New String() {"Level"}, False, New String() {"LVL"},
                  New Integer() {200}, New Boolean() {True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtLevel.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    Private Sub frmMUser_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmMUser_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' In a one-line If, every colon-separated statement after Else belongs to the Else. So
            ' Escape closes the form while cmdTambah is enabled, and otherwise cancels the edit,
            ' clears the form and refocuses cmdTambah.
            If cmdTambah.Enabled = True Then Me.Close() Else Call setTombol(True) : Call ClearForm() : cmdTambah.Focus()
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key presses its button only while that button is enabled, so keys
            ' follow the same state as the toolbar.
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        End If
    End Sub

    Private Sub frmMUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackstageViewControl1.SelectedTabIndex = 0
        ' The first backstage tab is enabled only when the MLOGIN_GD setting in MSYSTEM reads "0".
        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
            BackstageViewTabItem1.Enabled = True
        Else
            BackstageViewTabItem1.Enabled = False
        End If
        cmdTambah.Focus()
        SetIconToolbar()
        Call setTombol(True)
    End Sub

    ''' <summary>
    ''' Starts a new record. ClearForm runs before bEdit and the defaults are set, so the defaults
    ''' win over whatever ClearForm leaves behind.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        Call setTombol(False)
        cmdUbah.Enabled = False : cmdHapus.Enabled = False
        Call ClearForm()
        bEdit = False
        picField.Image = picDummy.Image
        cboPopUp.SelectedIndex = 0
        ' Moving to index 1 unlocks txtToko through the type handler. txtToko is then emptied
        ' again for the case where the index was already 1 and the handler did not fire.
        cboTipeUser.SelectedIndex = 1
        txtToko.Text = ""
        txtUserID.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        Call setTombol(False)
        cmdUbah.Enabled = False
        ' The UID is the WHERE key of the UPDATE, so it is locked while editing.
        txtUserID.Properties.ReadOnly = True
        ' The password stays editable only for an ADMIN-level login or when the login is editing
        ' its own account. For example, login "budi" at level "KASIR" editing "ani" gets the
        ' password box disabled.
        If iLevelUser.ToUpper <> "ADMIN" And sUserName.ToUpper <> txtUserID.Text.ToUpper Then PasswordTextBox.Enabled = False
        If cboTipeUser.SelectedIndex = -1 Or cboTipeUser.SelectedIndex = 0 Then
            txtToko.Text = ""
            txtToko.Properties.ReadOnly = True
            txtToko.Properties.Buttons(0).Visible = False
        End If
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Call SimpanData()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' The picker lists every user except ADMINISTRATOR. sValues(0) is the UID column, which is
        ' passed to RefreshData.
        If ShowPrompt("Prompt User", "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
                  "MLOGIN", New String() {"User ID", "Nama", "Level"}, True, New String() {},
                  New Integer() {100, 300, 200}, New Boolean() {True, True, True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Call RefreshData(sValues(0))
            txtToko.Properties.ReadOnly = True
            txtToko.Properties.Buttons(0).Visible = False
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            ' The DELETE touches only MLOGIN; the grid tables are not changed here.
            sSQL = "DELETE FROM MLOGIN WHERE UID='" & SqlText(txtUserID.Text) & "'"
            Call ExecuteSQL(sSQL)
            Call setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        Dim sParam() As String = {"lblTgl"}
        Dim sParamValue() As String = {"Test"}
        ' The report file is read from the Report folder under the application start-up path, with
        ' lblTgl set to "Test".
        Call ShowReportRibbon(Application.StartupPath & "\Report\MUser.repx", "", sParam, sParamValue,
                      "Print Master User", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub cmdCariGambar_Click(sender As Object, e As EventArgs) Handles cmdCariGambar.Click
        OpenFileDialog1.Filter = "All files(*.*)|*.*|All Image files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim imgLama As System.Drawing.Image = picField.Image
            ' The file image is copied into a new Bitmap and then disposed, so the picture box
            ' does not keep the file locked.
            Using imgFile As System.Drawing.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                picField.Image = New Bitmap(imgFile)
            End Using
            ' The previous picture is disposed unless it is the shared placeholder, because
            ' disposing that one would break picDummy for later resets.
            If imgLama IsNot Nothing AndAlso imgLama IsNot picDummy.Image Then imgLama.Dispose()
        End If
    End Sub


    Private Sub cboPopUp_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPopUp.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaHistorisSN.Focus()
        End If
    End Sub

    Private Sub cboHargaHistorisSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaHistorisSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If panelCabang.Visible Then
                cboTipeUser.Focus()
            Else
                ' With the branch panel hidden there are no fields left, so Enter saves directly.
                Call SimpanData()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG",
                      "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {},
                      New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The picker columns are NAMA, AL1, AL2, TELP, KODE and NPWP, so index 4 is the branch
            ' code KODE.
            txtToko.Text = sValues(4)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Runs on every change, including the clears done by the type handler, so the branch name
        ' always follows the code being typed.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty or unknown branch code opens the picker; a valid code triggers a
            ' save through cmdSimpan.
            If txtToko.Text = "" Or Not bValidFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'") Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG",
                              "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {},
                              New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True},
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(4)
                End If
            Else
                cmdSimpan.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG",
                  "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {},
                  New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True},
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(4)
            End If
        End If
    End Sub

    Private Sub cboTipeUser_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTipeUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Type index 1 needs a branch, so focus moves to txtToko; any other type saves
            ' immediately.
            If cboTipeUser.SelectedIndex = 1 Then
                txtToko.Focus()
            Else
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboTipeUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipeUser.SelectedIndexChanged
        ' Indexes -1 and 0 clear and lock the branch field and hide its picker button, while index
        ' 1 clears it and unlocks it. Any other index leaves the field as it is.
        If cboTipeUser.SelectedIndex = -1 Or cboTipeUser.SelectedIndex = 0 Then
            txtToko.Text = ""
            txtToko.Properties.ReadOnly = True
            txtToko.Properties.Buttons(0).Visible = False
        ElseIf cboTipeUser.SelectedIndex = 1 Then
            txtToko.Text = ""
            txtToko.Properties.ReadOnly = False
            txtToko.Properties.Buttons(0).Visible = True
        End If
    End Sub
End Class
