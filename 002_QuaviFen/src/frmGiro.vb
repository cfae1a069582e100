' Maintains giro records in table TGIRO through one form that switches, via setTombol, between a
' read-only browse mode and an editable mode. Add starts from a cleared form, and the table lookup
' loads a record through RefreshData. bEdit tells SimpanData whether to build an INSERT or an
' UPDATE keyed by NO_GIRO. SQL text is built by concatenation, with values escaped by SqlText.
' Owner and bank codes are picked through ShowPrompt, and the chosen row is read back from
' sValues. Edit and delete are refused once the giro number appears in TPEMBAYARANB or
' TPENERIMAANB.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls

Public Class frmGiro
    ''' <summary>
    ''' True when the displayed record already exists in TGIRO, so saving updates it. RefreshData
    ''' and cmdUbah_Click set it, and cmdTambah_Click clears it.
    ''' </summary>
    Dim bEdit As Boolean = False
    Private Sub frmGiro_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmGiro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter does nothing at form level, because each field handles its own Enter. Escape acts
        ' as cancel while Save is enabled (edit mode), returning to browse mode with a cleared
        ' form, and closes the form otherwise.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            If cmdSimpan.Enabled = True Then
                setTombol(True)
                ClearForm()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The indexes are positions in the main form's shared image list, so reordering that list
    ''' changes these icons.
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
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True selects browse mode: only Add is enabled and the fields are read-only. False selects
    ''' edit mode: Add is disabled, Change, Delete and Save are enabled, and the fields become
    ''' editable. Callers re-adjust cmdUbah and cmdHapus afterwards when a mode needs a different
    ''' mix.
    ''' </summary>
    Private Sub setTombol(bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' txtNamaRelasi and txtNamaBank are not set here. They follow txtRelasi and txtBank through
    ''' those fields' EditValueChanged handlers.
    ''' </summary>
    Private Sub ClearForm()
        txtNoGiro.Text = ""
        dtTgl.Text = ""
        dtJtgl.Text = ""
        cboTipeGiro.SelectedIndex = -1
        txtRelasi.Text = ""
        txtBank.Text = ""
        txtKet.Text = ""
        txtNominal.Value = 0
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' bLocked True makes the fields editable and shows the lookup buttons on txtRelasi and
    ''' txtBank. False makes the fields read-only and hides those buttons, which is why setTombol
    ''' passes the inverse of its own argument.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNoGiro.Properties.ReadOnly = Not bLocked
        dtTgl.Properties.ReadOnly = Not bLocked
        dtJtgl.Properties.ReadOnly = Not bLocked
        cboTipeGiro.Properties.ReadOnly = Not bLocked
        txtRelasi.Properties.ReadOnly = Not bLocked
        txtRelasi.Properties.Buttons(0).Visible = bLocked
        txtBank.Properties.ReadOnly = Not bLocked
        txtBank.Properties.Buttons(0).Visible = bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtNominal.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Loads the TGIRO row whose NO_GIRO equals sKey and shows it in browse mode with Change and
    ''' Delete enabled and bEdit set, ready for cmdUbah_Click. An unknown key clears the form
    ''' instead. A null TGL, JTGL, JFORM or NOMINAL makes the assignments below throw, and the catch
    ''' reports the error in a message box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TGIRO WHERE NO_GIRO='" & SqlText(sKey) & "'"
            Dim oDs As New DataSet
            oDs = GetDataSet("TGIRO", sSQL)
            If oDs.Tables("TGIRO").Rows.Count > 0 Then
                With oDs.Tables("TGIRO")
                    txtNoGiro.Text = .Rows(0)("NO_GIRO").ToString
                    dtTgl.DateTime = .Rows(0)("TGL")
                    dtJtgl.DateTime = .Rows(0)("JTGL")
                    ' JFORM holds the combo index itself. Index 0 pairs with suppliers and any
                    ' other index with customers in the owner lookups and in the checks in
                    ' SimpanData.
                    cboTipeGiro.SelectedIndex = .Rows(0)("JFORM")
                    txtRelasi.Text = .Rows(0)("RELASI").ToString
                    txtBank.Text = .Rows(0)("BANK").ToString
                    txtKet.Text = .Rows(0)("KET").ToString
                    txtNominal.Value = CDbl(.Rows(0)("NOMINAL"))
                    ' setTombol(True) disables Change and Delete, so they are enabled again right
                    ' after it for the loaded record.
                    setTombol(True)
                    cmdUbah.Enabled = True
                    cmdHapus.Enabled = True
                    bEdit = True
                End With
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order (number, owner, bank, amount) and stops at the first failure
    ''' with a message and focus on that field, then writes the row. A database error is shown as a
    ''' message and leaves the form in edit mode.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If txtNoGiro.Text = "" Then
                MsgBox("No Giro tidak boleh kosong", MsgBoxStyle.Information)
                txtNoGiro.Focus()
                Exit Sub
            ElseIf bEdit = False Then
                ' Only a new record needs an unused number. In edit mode the number is read-only
                ' and identifies the row to update.
                If bValidFieldValue("TGIRO", "NO_GIRO='" & SqlText(txtNoGiro.Text) & "'") = True Then
                    MsgBox("No Giro sudah ada", MsgBoxStyle.Information)
                    txtNoGiro.Focus()
                    Exit Sub
                End If
            End If
            If txtRelasi.Text = "" Then
                MsgBox("Pemilik tidak boleh kosong", MsgBoxStyle.Information)
                txtRelasi.Focus()
                Exit Sub
            Else
                ' Index 1 checks the code against customers. Any other index, including -1, checks
                ' it against suppliers.
                If cboTipeGiro.SelectedIndex = 1 Then
                    If bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtRelasi.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom pemilik", MsgBoxStyle.Information)
                        txtRelasi.Focus()
                        Exit Sub
                    End If
                Else
                    If bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtRelasi.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom pemilik", MsgBoxStyle.Information)
                        txtRelasi.Focus()
                        Exit Sub
                    End If
                End If
            End If
            If txtBank.Text = "" Then
                MsgBox("Bank tidak boleh kosong", MsgBoxStyle.Information)
                txtBank.Focus()
                Exit Sub
            ElseIf GetDataSetParam("MTIPEBAYAR", "SELECT KODE FROM MTIPEBAYAR WHERE KODE=@p0", txtBank.Text).Tables("MTIPEBAYAR").Rows.Count = 0 Then
                MsgBox("Salah pengisian di kolom bank", MsgBoxStyle.Information)
                txtBank.Focus()
                Exit Sub
            ElseIf bValidFieldValue("MLOGIN_TIPEBAYAR", "KODE='" & SqlText(txtBank.Text) & "' AND UID='" & SqlText(sUserName) & "'") = True Then
                MsgBox("Bank tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
                txtBank.Focus()
                Exit Sub
            End If
            ' Zero is rejected along with negative amounts.
            If txtNominal.Value <= 0 Then
                MsgBox("Nominal harus diisi dan tidak boleh minus", MsgBoxStyle.Information)
                txtNominal.Focus()
                Exit Sub
            End If
            If bEdit = False Then
                ' Both dates are written as yyyy/MM/dd strings. The amount uses InvariantCulture,
                ' so 1500.5 is written as 1500.5 and not 1500,5 under a comma-decimal locale. NAMA
                ' stores the owner name shown in txtNamaRelasi at save time.
                sSQL = "INSERT INTO TGIRO(JFORM,NO_GIRO,TGL,JTGL,KET,BANK,RELASI,NAMA,NOMINAL) VALUES (" & vbCrLf
                sSQL = sSQL & "'" & cboTipeGiro.SelectedIndex & "','" & SqlText(txtNoGiro.Text) & "','" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "',"
                sSQL = sSQL & "'" & dtJtgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlText(txtKet.Text) & "','" & SqlText(txtBank.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtRelasi.Text) & "','" & SqlText(txtNamaRelasi.Text) & "'," & txtNominal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ExecuteSQL(sSQL)
            Else
                ' The WHERE clause takes the number from txtNoGiro, which cmdUbah_Click made
                ' read-only, so the key stays fixed during an edit.
                sSQL = "UPDATE TGIRO SET JFORM='" & cboTipeGiro.SelectedIndex & "',TGL='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "',JTGL='" & dtJtgl.DateTime.ToString("yyyy/MM/dd") & "',"
                sSQL = sSQL & "KET='" & SqlText(txtKet.Text) & "',BANK='" & SqlText(txtBank.Text) & "',RELASI='" & SqlText(txtRelasi.Text) & "',NAMA='" & SqlText(txtNamaRelasi.Text) & "',NOMINAL=" & txtNominal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture)
                sSQL = sSQL & " WHERE NO_GIRO='" & SqlText(txtNoGiro.Text) & "'"
                ExecuteSQL(sSQL)
            End If

            ' After a save the record stays on screen read-only. bEdit keeps its value until Add
            ' resets it.
            setTombol(True)
            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Starts in browse mode, so among the buttons setTombol controls only Add is enabled until a
    ''' record is loaded or Add is pressed.
    ''' </summary>
    Private Sub frmGiro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub cmdSimpan_Click_1(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Permission for module M2 is checked before any state changes, so a refused user stays in
        ' browse mode.
        If cekPermission(iLevelUser, "M2", eTipeProses.Tambah, "") = False Then Exit Sub

        ' setTombol(False) enables Change and Delete, which have no use for an unsaved record, so
        ' they are disabled again here.
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        ClearForm()
        bEdit = False

        ' A new giro defaults to the current date for both dates and to type index 0. Setting the
        ' index also updates the owner label through cboTipeGiro_SelectedIndexChanged.
        dtTgl.DateTime = Now
        dtJtgl.DateTime = Now
        cboTipeGiro.SelectedIndex = 0

        txtNoGiro.Focus()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        ' A giro already referenced by a payment or a receipt cannot be edited. These checks run
        ' before the permission check.
        If bValidFieldValue("TPEMBAYARANB", "NO_GIRO='" & SqlText(txtNoGiro.Text) & "'") = True Then
            MsgBox("Tidak bisa diubah karena sudah digunakan di Pembayaran", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        ElseIf bValidFieldValue("TPENERIMAANB", "NO_GIRO='" & SqlText(txtNoGiro.Text) & "'") = True Then
            MsgBox("Tidak bisa diubah karena sudah digunakan di Penerimaan", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If cekPermission(iLevelUser, "M2", eTipeProses.Ubah, "") = False Then Exit Sub

        bEdit = True

        setTombol(False)
        cmdUbah.Enabled = False
        ' Keeps the number fixed, because the UPDATE in SimpanData finds the row by the number in
        ' this field.
        txtNoGiro.Properties.ReadOnly = True
        dtTgl.Focus()
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M2", eTipeProses.Hapus, "") = False Then Exit Sub

        ' The confirmation comes before the usage checks, so a used giro is refused only after the
        ' user answers Yes.
        If MsgBox("Anda yakin ingin menghapus data di atas?", vbYesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TPEMBAYARANB", "NO_GIRO='" & SqlText(txtNoGiro.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di pembayaran.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            ElseIf bValidFieldValue("TPENERIMAANB", "NO_GIRO='" & SqlText(txtNoGiro.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di penerimaan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TGIRO WHERE NO_GIRO='" & SqlText(txtNoGiro.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' When bONLINE is True, the list is limited to giros whose TGL falls in the current month
        ' and year of the clock. Otherwise every giro is listed.
        sSQL = "SELECT NO_GIRO,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(JTGL,'%d/%m/%Y') AS JTGL,BANK,NAMA,NOMINAL FROM TGIRO "
        If bONLINE = True Then
            sSQL = sSQL & "WHERE MONTH(TGL)='" & Now.Month & "' AND YEAR(TGL)='" & Now.Year & "' "
        End If
        If ShowPrompt("Prompt Giro", sSQL, "TGIRO", New String() {"No Giro", "Tgl.", "Jtp.", "Bank", "Pemilik", "Nominal"}, False, New String() {}, New Integer() {150, 100, 100, 100, 150, 150}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(0) is taken as NO_GIRO, the first column of the prompt query.
            RefreshData(sValues(0))
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 looks up active suppliers and any other index looks up active customers. sValues(1)
    ''' is KODE, the second column of the prompt query.
    ''' </summary>
    Private Sub txtRelasi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtRelasi.ButtonClick
        If cboTipeGiro.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                txtRelasi.Text = sValues(1)
            End If
        Else
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
                txtRelasi.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to the code, including codes set by the prompts. It looks the name up
    ''' in the same table the type index selects for the prompts, limited to active rows.
    ''' </summary>
    Private Sub txtRelasi_EditValueChanged(sender As Object, e As EventArgs) Handles txtRelasi.EditValueChanged
        If cboTipeGiro.SelectedIndex = 0 Then
            txtNamaRelasi.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtRelasi.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        Else
            txtNamaRelasi.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtRelasi.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty field opens the lookup, and on a filled field moves to the bank field. F1
    ''' always opens the lookup.
    ''' </summary>
    Private Sub txtRelasi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRelasi.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtRelasi.Text = "" Then
                If cboTipeGiro.SelectedIndex = 0 Then
                    If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                        txtRelasi.Text = sValues(1)
                    End If
                Else
                    If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
                        txtRelasi.Text = sValues(1)
                    End If
                End If
            Else
                txtBank.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If cboTipeGiro.SelectedIndex = 0 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") = True Then
                    txtRelasi.Text = sValues(1)
                End If
            Else
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") = True Then
                    txtRelasi.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the bank lookup when the field is empty or its code is not in MTIPEBAYAR, and
    ''' otherwise moves on to txtKet. The prompt lists type '2' entries that have no
    ''' MLOGIN_TIPEBAYAR row for the current user.
    ''' </summary>
    Private Sub txtBank_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBank.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtBank.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtBank.Text) & "'") = False Then
                If ShowPrompt("Prompt Bank", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='2' AND B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") = True Then
                    txtBank.Text = sValues(1)
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Bank", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='2' AND B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") = True Then
                txtBank.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtBank_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtBank.ButtonClick
        If ShowPrompt("Prompt Bank", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='2' AND B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") = True Then
            txtBank.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Shows the bank name for the typed or picked code.
    ''' </summary>
    Private Sub txtBank_EditValueChanged(sender As Object, e As EventArgs) Handles txtBank.EditValueChanged
        txtNamaBank.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtBank.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Index 0 labels the owner as the giro's recipient (Giro Untuk). Any other index labels the
    ''' owner as its source (Giro Dari).
    ''' </summary>
    Private Sub cboTipeGiro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipeGiro.SelectedIndexChanged
        Select Case cboTipeGiro.SelectedIndex
            Case 0
                LabelControl8.Text = "Giro Untuk"
            Case Else
                LabelControl8.Text = "Giro Dari"
        End Select
    End Sub

    Private Sub txtNominal_EditValueChanged(sender As Object, e As EventArgs) Handles txtNominal.EditValueChanged

    End Sub

    Private Sub txtNoGiro_EditValueChanged(sender As Object, e As EventArgs) Handles txtNoGiro.EditValueChanged

    End Sub

    ''' <summary>
    ''' Enter moves focus along the entry order: number, date, due date, type, owner, bank, note,
    ''' amount.
    ''' </summary>
    Private Sub txtNoGiro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoGiro.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtJtgl.Focus()
        End If
    End Sub

    Private Sub dtJtgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtJtgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipeGiro.Focus()
        End If
    End Sub

    Private Sub cboTipeGiro_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTipeGiro.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRelasi.Focus()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNominal.Focus()
        End If
    End Sub

    Private Sub txtNominal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNominal.KeyDown
        ' Enter on the amount saves only in edit mode, when Save is enabled.
        If e.KeyCode = Keys.Enter AndAlso cmdSimpan.Enabled = True Then
            SimpanData()
        End If
    End Sub
End Class
