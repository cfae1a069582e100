' Settings-form handlers that fill code fields from master tables, toggle dependent options, pick
' logo and watermark images and test a database connection. Each lookup field works the same way:
' F1 or the editor button opens ShowPrompt over a master table, the chosen value from sValues is
' written to the field's Text, and the field's EditValueChanged handler resolves that code to a
' name with GetFieldValue. Enter moves focus along the chain txtGDExternal, txtGDSelesai,
' txtTipeBayar, txtLevel, txtGD8, and txtTipeBayar only lets focus pass once its code exists. The
' image buttons show OpenFileDialog1 first, and GantiGambar then reads its FileName, so that order
' must hold. UpdateGambar writes the resized logo into MSYSTEM.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Mask
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports System.IO
Imports QuaviFen.ModuleProject
Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter starts the focus chain. F1 lists only warehouses with TIPE='1', the same filter the
    ''' name lookup below uses, so any code picked here resolves to a name.
    ''' </summary>
    Private Sub txtGDExternal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGDExternal.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGDSelesai.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
            "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'",
            "MGUDANG", New String() {"Kode", "Daftar Gudang"},
            False, New String() {"KODE"},
            New Integer() {100, 230}, New Boolean() {True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' Setting Text raises EditValueChanged, so the name box is filled without further
                ' code here.
                txtGDExternal.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGDExternal_EditValueChanged(sender As Object, e As EventArgs) Handles txtGDExternal.EditValueChanged
        ' Runs on every edit, so each keystroke queries MGUDANG. The typed code is escaped before
        ' it goes into the filter. A partial or unknown code gives the empty default, which clears
        ' the name.
        txtNamaGDExternal.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGDExternal.Text) & "' AND TIPE='1'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The button does the same as F1, with the same query, columns and TIPE filter, so both paths
    ''' yield the same set of codes.
    ''' </summary>
    Private Sub txtGDSelesai_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGDSelesai.ButtonClick
        If ShowPrompt("Prompt Gudang",
        "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'",
        "MGUDANG", New String() {"Kode", "Daftar Gudang"},
        False, New String() {"KODE"},
        New Integer() {100, 230}, New Boolean() {True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGDSelesai.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGDSelesai_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGDSelesai.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the payment-type field, which checks its own code before it lets
            ' focus move on.
            txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
            "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='1'",
            "MGUDANG", New String() {"Kode", "Daftar Gudang"},
            False, New String() {"KODE"},
            New Integer() {100, 230}, New Boolean() {True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGDSelesai.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGDSelesai_EditValueChanged(sender As Object, e As EventArgs) Handles txtGDSelesai.EditValueChanged
        txtNamaGDSelesai.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGDSelesai.Text) & "' AND TIPE='1'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The prompt has a single column of distinct LVL values, so sValues(0) is the level itself.
    ''' </summary>
    Private Sub txtLevel_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel.ButtonClick
        If ShowPrompt("Prompt Gudang",
        "SELECT DISTINCT LVL FROM MLEVEL",
        "MLEVEL", New String() {"Level"},
        False, New String() {"LVL"},
        New Integer() {230}, New Boolean() {True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtLevel.Text = sValues(0)
        End If
    End Sub

    Private Sub txtLevel_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLevel.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter hands focus to txtGD8, the last field in the chain.
            txtGD8.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
            "SELECT DISTINCT LVL FROM MLEVEL",
            "MLEVEL", New String() {"Level"},
            False, New String() {"LVL"},
            New Integer() {230}, New Boolean() {True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtLevel.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike txtGDExternal and txtGDSelesai, this prompt lists every warehouse without a TIPE
    ''' filter, and its name lookup below matches that.
    ''' </summary>
    Private Sub txtGD8_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD8.ButtonClick
        If ShowPrompt("Prompt Gudang",
        "SELECT KODE,NAMA FROM MGUDANG",
        "MGUDANG", New String() {"Kode", "Daftar Gudang"},
        False, New String() {"KODE"},
        New Integer() {100, 230}, New Boolean() {True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD8.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD8_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD8.EditValueChanged
        txtNamaGD8.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD8.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD8_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD8.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
            "SELECT KODE,NAMA FROM MGUDANG",
            "MGUDANG", New String() {"Kode", "Daftar Gudang"},
            False, New String() {"KODE"},
            New Integer() {100, 230}, New Boolean() {True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD8.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar",
        "SELECT KODE,NAMA FROM MTIPEBAYAR",
        "MTIPEBAYAR", New String() {"Kode", "Nama"},
        False, New String() {"KODE"},
        New Integer() {100, 300}, New Boolean() {True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks the code before it lets focus move on. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both operands, so the MTIPEBAYAR lookup runs even when the text is
            ' empty. For an empty or unknown code, for example "X9" with no such KODE, the prompt
            ' opens and focus stays here. A second Enter with the now valid code moves on to
            ' txtLevel.
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar",
                "SELECT KODE,NAMA FROM MTIPEBAYAR",
                "MTIPEBAYAR", New String() {"Kode", "Nama"},
                False, New String() {"KODE"},
                New Integer() {100, 300}, New Boolean() {True, True},
                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(0)
                End If
            Else
                txtLevel.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar",
            "SELECT KODE,NAMA FROM MTIPEBAYAR",
            "MTIPEBAYAR", New String() {"Kode", "Nama"},
            False, New String() {"KODE"},
            New Integer() {100, 300}, New Boolean() {True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' An unknown code clears the name through the empty default, which signals the same
        ' invalid state that the Enter check catches.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtLevel_EditValueChanged(sender As Object, e As EventArgs) Handles txtLevel.EditValueChanged

    End Sub

    ''' <summary>
    ''' Offers the same distinct MLEVEL list as txtLevel, for a separate setting.
    ''' </summary>
    Private Sub txtLevelHBeli_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevelHBeli.ButtonClick
        If ShowPrompt("Prompt Level",
        "SELECT DISTINCT LVL FROM MLEVEL",
        "MLEVEL", New String() {"Level"},
        False, New String() {"LVL"},
        New Integer() {230}, New Boolean() {True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtLevelHBeli.Text = sValues(0)
        End If
    End Sub

    Private Sub txtLevelHBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLevelHBeli.KeyDown
        If e.KeyCode = Keys.Enter Then

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Level",
            "SELECT DISTINCT LVL FROM MLEVEL",
            "MLEVEL", New String() {"Level"},
            False, New String() {"LVL"},
            New Integer() {230}, New Boolean() {True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtLevelHBeli.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The query lists NAMA first for display, so the code is the second selected column.
    ''' </summary>
    Private Sub txtPelangganUmum_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelangganUmum.ButtonClick
        If ShowPrompt("Prompt Pelanggan",
        "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
        "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
        False, New String() {"NAMA"},
        New Integer() {250, 100, 230}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 1 is KODE from the select order. Writing it to Text lets the KODE-based name
            ' lookup below fill the name box.
            txtPelangganUmum.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelangganUmum_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelangganUmum.EditValueChanged
        ' Looks up by KODE, matching the value the prompt stores.
        txtNamaPelangganUmum.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelangganUmum.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelangganUmum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelangganUmum.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan",
            "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
            False, New String() {"NAMA"},
            New Integer() {250, 100, 230}, New Boolean() {True, True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelangganUmum.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same customer prompt and column order as txtPelangganUmum: index 1 is the code, and the name
    ''' is resolved by KODE.
    ''' </summary>
    Private Sub txtPelangganSendiri_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelangganSendiri.ButtonClick
        If ShowPrompt("Prompt Pelanggan",
        "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
        "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
        False, New String() {"NAMA"},
        New Integer() {250, 100, 230}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelangganSendiri.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelangganSendiri_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelangganSendiri.EditValueChanged
        txtNamaPelangganSendiri.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelangganSendiri.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelangganSendiri_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelangganSendiri.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan",
            "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
            False, New String() {"NAMA"},
            New Integer() {250, 100, 230}, New Boolean() {True, True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelangganSendiri.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Dim NC As New System.Net.NetworkCredential(txtEmailPengirim.Text, txtEmailPassword.Text)
        UploadFTP("C:\Cellular.rar", txtEmailPenerima.Text & "/" & "Cellular.rar", NC)
    End Sub

    ''' <summary>
    ''' Checked fills the four mail fields with fixed built-in values and disables them. Unchecked
    ''' re-enables them and reloads the saved settings.
    ''' </summary>
    Private Sub chkEmailDefault_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmailDefault.CheckedChanged
        If chkEmailDefault.Checked = True Then
            txtEmailPengirim.Enabled = False
            txtEmailPassword.Enabled = False
            txtEmailDomain.Enabled = False
            txtEmailPort.Enabled = False
            txtEmailPengirim.Text = "report.generate@sender.example"
            txtEmailPassword.Text = "EMAIL_PASSWORD_PLACEHOLDER"
            txtEmailDomain.Text = "mail.sender.example"
            txtEmailPort.Text = "26"
        Else
            txtEmailPengirim.Enabled = True
            txtEmailPassword.Enabled = True
            txtEmailDomain.Enabled = True
            txtEmailPort.Enabled = True
            ' With an empty filter, each value is read from MSYSTEM. The password is stored
            ' encoded and goes through Decrypt_Word. Any exception clears all four fields, so no
            ' mix of built-in and saved values stays behind.
            Try
                txtEmailPengirim.Text = GetFieldValue("MSYSTEM", "", "EMAIL_PENGIRIM", "").ToString
                txtEmailPassword.Text = Decrypt_Word(GetFieldValue("MSYSTEM", "", "EMAIL_PASSWORD", "").ToString)
                txtEmailDomain.Text = GetFieldValue("MSYSTEM", "", "EMAIL_DOMAIN", "").ToString
                txtEmailPort.Text = GetFieldValue("MSYSTEM", "", "EMAIL_PORT", "").ToString
            Catch ex As Exception
                txtEmailPengirim.Text = ""
                txtEmailPassword.Text = ""
                txtEmailDomain.Text = ""
                txtEmailPort.Text = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts browsing at the computer root. A cancelled dialog leaves the existing path untouched.
    ''' </summary>
    Private Sub txtBackupPath_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBackupPath.ButtonClick
        Me.FolderBrowserDialog1.Description = "Select the Folder"
        Me.FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.MyComputer
        Dim result As DialogResult = Me.FolderBrowserDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ' The trailing backslash is removed, so "D:\Backup\" is stored as "D:\Backup" and a
            ' drive root "D:\" as "D:".
            txtBackupPath.Text = Me.FolderBrowserDialog1.SelectedPath.TrimEnd("\")
        End If
    End Sub

    ''' <summary>
    ''' Shows the formula text for selection indexes 0 to 10. Any other index, such as -1 when
    ''' nothing is selected, leaves the previous text in place.
    ''' </summary>
    Private Sub cboR2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRandomCode.SelectedIndexChanged
        Select Case cboRandomCode.SelectedIndex
            Case 0
                txtRumusRandomCode.Text = "A x B x C x D - E x F"
            Case 1
                txtRumusRandomCode.Text = "A + B x C x D + E x F"
            Case 2
                txtRumusRandomCode.Text = "A + B x C - D + E x F"
            Case 3
                txtRumusRandomCode.Text = "A x B + C x D x E x F"
            Case 4
                txtRumusRandomCode.Text = "A x B x C x D x E / F"
            Case 5
                txtRumusRandomCode.Text = "A x B x C x D + E / F"
            Case 6
                txtRumusRandomCode.Text = "A x B x C x D - E / F"
            Case 7
                txtRumusRandomCode.Text = "A x B x C + D + E + F"
            Case 8
                txtRumusRandomCode.Text = "A + B x C - D + E - F"
            Case 9
                txtRumusRandomCode.Text = "A + B x C x D + E / F"
            Case 10
                txtRumusRandomCode.Text = "A x B x C x D + E - F"
        End Select
    End Sub

    ''' <summary>
    ''' Picks a new logo into PictureEdit7. PictureEdit6's image is passed so that GantiGambar never
    ''' disposes an image the other editor still shows.
    ''' </summary>
    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        OpenFileDialog1.Filter = "All files(*.*)|*.*|All Image files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        ' FilterIndex is 1-based, so the first entry, "All files", is preselected. A non-image
        ' file makes Image.FromFile throw, and this handler has no Try around it.
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Runs only after OK, because GantiGambar reads OpenFileDialog1.FileName.
            GantiGambar(PictureEdit7, PictureEdit6.Image)
        End If
    End Sub

    ''' <summary>
    ''' Shows the file picked in OpenFileDialog1 in pic from a copy, so the file stays unlocked, and
    ''' releases the image it replaces unless gambarLain shows that image too.
    ''' </summary>
    Private Sub GantiGambar(pic As DevExpress.XtraEditors.PictureEdit, gambarLain As Image)
        ' The current image is kept so that it can be released after the replacement is in place.
        Dim oldImage As Image = pic.Image
        Using img As Image = Image.FromFile(OpenFileDialog1.FileName)
            ' The Bitmap copy owns its pixels, so the Using can dispose the file-backed image and
            ' release the file while the copy stays on screen.
            pic.Image = New Bitmap(img)
        End Using
        ' Skips disposal when the old image is the same object as gambarLain, as after
        ' UpdateGambar copies PictureEdit6's image into PictureEdit7.
        If oldImage IsNot Nothing AndAlso oldImage IsNot gambarLain Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Saves PictureEdit7's image, resized, as the logo bytes in MSYSTEM over the shared connection
    ''' CN.
    ''' </summary>
    Private Sub UpdateGambar()
        Dim sTmp() As String
        Dim sErr As String
        ' OpenConnection returns "code;message". Codes "0" and "1" show the message and abort. Any
        ' other code goes on to use CN.
        sTmp = OpenConnection.Split(";")
        sErr = sTmp(0)
        Select Case sErr
            Case "0", "1"
                MsgBox(sTmp(1))
                Exit Sub
        End Select
        Dim commandImage As MySqlCommand
        commandImage = CN.CreateCommand()
        ' The UPDATE has no WHERE, so every MSYSTEM row gets the same logo.
        commandImage.CommandText = "UPDATE MSYSTEM SET GAMBAR_LOGO=@Gambar"
        ' An empty editor falls back to PictureEdit6's image. After this both editors hold one
        ' object, which is why GantiGambar compares references before it disposes.
        If PictureEdit7.Image Is Nothing Then PictureEdit7.Image = PictureEdit6.Image
        Dim Str_Image() As Byte
        Try
            Using ms As New MemoryStream
            ' The image is scaled by ResizeImage to 120 by 70 and encoded as JPEG into memory.
            ' Both the bitmap and the stream are released before the bytes are used.
            Using bmpReSize As Bitmap = ResizeImage(PictureEdit7.Image, 120, 70)
                bmpReSize.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Str_Image = ms.ToArray()
            ms.Close()
            End Using
            ' The bytes go in as a parameter, so binary data needs no quoting in the SQL text.
            commandImage.Parameters.AddWithValue("@Gambar", Str_Image)
            commandImage.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Placed after the Try, so the command is disposed and CN closed whether or not the update
        ' failed.
        commandImage.Dispose()
        CN.Close()
    End Sub

    ''' <summary>
    ''' Lists logins except ADMINISTRATOR. sValues(0) is the UID, the first selected column. The
    ''' same prompt serves all three authorisation fields and the transfer-delete user.
    ''' </summary>
    Private Sub txtOtorisasiUser1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOtorisasiUser1.ButtonClick
        If ShowPrompt("Prompt User",
        "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
        "MLOGIN", New String() {"User ID", "Nama", "Level"},
        True, New String() {},
        New Integer() {100, 300, 200}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtOtorisasiUser1.Text = sValues(0)
        End If
    End Sub

    Private Sub txtOtorisasiUser2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOtorisasiUser2.ButtonClick
        If ShowPrompt("Prompt User",
        "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
        "MLOGIN", New String() {"User ID", "Nama", "Level"},
        True, New String() {},
        New Integer() {100, 300, 200}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtOtorisasiUser2.Text = sValues(0)
        End If
    End Sub

    Private Sub txtOtorisasiUser3_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtOtorisasiUser3.ButtonClick
        If ShowPrompt("Prompt User",
        "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
        "MLOGIN", New String() {"User ID", "Nama", "Level"},
        True, New String() {},
        New Integer() {100, 300, 200}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtOtorisasiUser3.Text = sValues(0)
        End If
    End Sub

    Private Sub txtOtorisasiUser1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOtorisasiUser1.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt User",
            "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
            "MLOGIN", New String() {"User ID", "Nama", "Level"},
            True, New String() {},
            New Integer() {100, 300, 200}, New Boolean() {True, True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtOtorisasiUser1.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtOtorisasiUser2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOtorisasiUser2.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt User",
            "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
            "MLOGIN", New String() {"User ID", "Nama", "Level"},
            True, New String() {},
            New Integer() {100, 300, 200}, New Boolean() {True, True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtOtorisasiUser2.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtOtorisasiUser3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOtorisasiUser3.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt User",
            "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
            "MLOGIN", New String() {"User ID", "Nama", "Level"},
            True, New String() {},
            New Integer() {100, 300, 200}, New Boolean() {True, True, True},
            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtOtorisasiUser3.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDefaultPPn.SelectedIndexChanged
        ' Index 0 locks all three PPn rates and forces them to 0. Indexes 1 and 2 unlock them and
        ' keep whatever values they hold. Any other index changes nothing.
        Select Case cboDefaultPPn.SelectedIndex
            Case 0
                txtPPnPembelian.Properties.ReadOnly = True
                txtPPnPenjualan.Properties.ReadOnly = True
                txtPPnPenjualanRetail.Properties.ReadOnly = True
                txtPPnPembelian.Value = 0
                txtPPnPenjualan.Value = 0
                txtPPnPenjualanRetail.Value = 0
            Case 1, 2
                txtPPnPembelian.Properties.ReadOnly = False
                txtPPnPenjualan.Properties.ReadOnly = False
                txtPPnPenjualanRetail.Properties.ReadOnly = False
        End Select
    End Sub

    ''' <summary>
    ''' Same user prompt as the authorisation fields. The chosen UID is stored as text.
    ''' </summary>
    Private Sub txtUserHapusTransferGudang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUserHapusTransferGudang.ButtonClick
        If ShowPrompt("Prompt User",
        "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
        "MLOGIN", New String() {"User ID", "Nama", "Level"},
        True, New String() {},
        New Integer() {100, 300, 200}, New Boolean() {True, True, True},
        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtUserHapusTransferGudang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Picks the sales watermark into picWatermarkJual, protecting PictureEdit8's image from
    ''' disposal in the same way as the logo button.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        OpenFileDialog1.Filter = "All files(*.*)|*.*|All Image files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            GantiGambar(picWatermarkJual, PictureEdit8.Image)
        End If
    End Sub

    ''' <summary>
    ''' The watermark preview and its picker button follow the checkbox together, so no image can be
    ''' picked while the watermark is off.
    ''' </summary>
    Private Sub cboWatermarkJual_CheckedChanged(sender As Object, e As EventArgs) Handles cboWatermarkJual.CheckedChanged

        With cboWatermarkJual
            picWatermarkJual.Enabled = .Checked
            SimpleButton2.Enabled = .Checked
        End With
    End Sub

    ''' <summary>
    ''' Same picker flow for PictureEdit10, with PictureEdit9's image guarded from disposal.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        OpenFileDialog1.Filter = "All files(*.*)|*.*|All Image files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            GantiGambar(PictureEdit10, PictureEdit9.Image)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 forces the price level to index 1 and locks it. Other indexes unlock it and keep the
    ''' current selection.
    ''' </summary>
    Private Sub cboTipeInputBarangJual_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cboTipeInputBarangJual.SelectedIndexChanged
        If cboTipeInputBarangJual.SelectedIndex = 0 Then
            cboLevelHargaJual.Properties.ReadOnly = True
            cboLevelHargaJual.SelectedIndex = 1
        Else
            cboLevelHargaJual.Properties.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if a connection built from the five fields opens and closes. The failure
    ''' reason is discarded.
    ''' </summary>
    Private Function TestConnect() As Boolean
        Try
            ' sSQL is a shared field, not a local, so its previous contents are overwritten by
            ' this connection string.
            sSQL = "server = " & txtServer.Text & "; "
            sSQL = sSQL & "Port = " & txtPort.Text & "; "
            sSQL = sSQL & "User ID = " & txtUserName.Text & "; "
            sSQL = sSQL & "password = " & txtPassword.Text & "; "
            sSQL = sSQL & "database = " & txtDatabase.Text & " "
            Dim CNT As New MySql.Data.MySqlClient.MySqlConnection(sSQL)
            If CNT.State = ConnectionState.Open Then : CNT.Close()
            End If
            ' Opening is the real test. Closing right after leaves nothing held.
            CNT.Open()
            CNT.Close()
            Return True
        Catch ex As Exception
            ' Every exception, whether a bad connection string, an unreachable server or rejected
            ' credentials, becomes the same False.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only reports the result of TestConnect. No settings are saved here.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        If TestConnect() = True Then
            MsgBox("Test Connection Success", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If
        MsgBox("Test Connection Failed", MsgBoxStyle.Exclamation, "Message")
    End Sub

    ''' <summary>
    ''' Like txtGD8, this lookup has no TIPE filter, so any MGUDANG code resolves to a name.
    ''' </summary>
    Private Sub txtGD_Pusat_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_Pusat.EditValueChanged
        txtNamaGD_Pusat.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_Pusat.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
