' Edits one supplier row of the MSUPPLIER table through a toolbar of add, edit, delete, lookup,
' print, save and exit buttons. The shared bEdit flag decides whether SimpanData writes an INSERT
' or an UPDATE: tambah clears it and proposes the next numeric code, while RefreshData sets it
' once a row is loaded. setTombol and LockedControl move the form between a browse state, where
' Tambah is enabled and the inputs are read-only, and an editing state, where the inputs open and
' Simpan is enabled. RefreshLokasi fills the group lookup from MKLPSUPPLIER on load, and
' DataIsValid checks the group against that table before saving. Closing the form refreshes the
' grid on frmPrompt.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Public Class frmPromptSupplier
    ''' <summary>
    ''' True once RefreshData has loaded an existing row, so SimpanData updates instead of inserting
    ''' and DataIsValid skips the duplicate-code check. tambah and the UPDATE branch reset it to
    ''' False.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Escapes a value for use inside the single-quoted SQL literals built across this form, so an
    ''' apostrophe in a name cannot end the literal early. Nothing becomes an empty string, so the
    ''' concatenation never meets a null.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    ''' <summary>
    ''' Every button uses the main form's shared ImageList, with indices 1 to 7 in toolbar order, so
    ''' these indices depend on that list's layout.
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
    ''' True is the browse state: Tambah on, Ubah, Hapus and Simpan off, inputs read-only. False is
    ''' the editing state, with the opposite settings. Callers then switch Ubah and Hapus off
    ''' themselves where they do not apply.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Resets every input to empty, zero or no selection, but leaves bEdit and the button states
    ''' alone, so callers pair it with setTombol and set bEdit themselves.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtKontak.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtFax.Text = ""
        txtHP.Text = ""
        txtEmail.Text = ""
        txtNPWP.Text = ""
        luLokasi.Text = ""
        txtNamaKlp.Text = ""
        txtNoSeri.Text = ""
        cboHutang.SelectedIndex = -1
        txtTerms.Value = 0
        txtDisc.Value = 0
        txtKreditLimit.Value = 0
        txtBatasKredit.Value = 0

        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' A True argument makes the fields editable and shows the lookup's first button; False makes
    ''' them read-only and hides that button.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtKontak.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtFax.Properties.ReadOnly = Not bLocked
        txtHP.Properties.ReadOnly = Not bLocked
        txtEmail.Properties.ReadOnly = Not bLocked
        txtNPWP.Properties.ReadOnly = Not bLocked
        luLokasi.Properties.ReadOnly = Not bLocked
        luLokasi.Properties.Buttons(0).Visible = bLocked
        ' The group name is never typed; luLokasi_EditValueChanged fills it from the chosen code.
        txtNamaKlp.Properties.ReadOnly = True
        txtNoSeri.Properties.ReadOnly = Not bLocked
        cboHutang.Properties.ReadOnly = Not bLocked
        txtTerms.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtKreditLimit.Properties.ReadOnly = Not bLocked
        ' Filled only from the stored BATAS_KREDIT column in RefreshData, and written back as
        ' shown when saving.
        txtBatasKredit.Properties.ReadOnly = True

    End Sub
    ''' <summary>
    ''' Loads the row whose KODE equals sKey, enables Ubah and Hapus and marks it as existing. If no
    ''' row matches, the form is cleared and bEdit keeps its previous value. A conversion error,
    ''' such as a NULL in a numeric column reaching CInt or CDbl, is shown in a message box, and the
    ''' form keeps whatever fields were filled before the error.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MSUPPLIER WHERE KODE='" & SqlText(sKey) & "'"
            Dim oDS As New DataSet
            oDS = GetDataSet("MSUPPLIER", sSQL)
            If oDS.Tables("MSUPPLIER").Rows.Count > 0 Then
                txtKode.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("KODE").ToString
                txtNama.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("NAMA").ToString
                txtKontak.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("KONTAK").ToString
                txtAL1.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("AL1").ToString
                txtAL2.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("AL2").ToString
                txtTelp.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("TELP").ToString
                txtFax.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("FAX").ToString
                txtHP.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("HP").ToString
                txtEmail.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("EMAIL").ToString
                txtNPWP.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("NPWP").ToString
                luLokasi.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("KLP").ToString
                txtNoSeri.Text = oDS.Tables("MSUPPLIER").Rows(0).Item("NOSERI").ToString
                ' HUTANG is stored 1-based and the combo is 0-based, so a stored 2 selects index
                ' 1. SimpanData adds the 1 back. A stored 0 gives -1, which means no selection.
                cboHutang.SelectedIndex = CInt(oDS.Tables("MSUPPLIER").Rows(0).Item("HUTANG")) - 1
                txtTerms.Value = CDbl(oDS.Tables("MSUPPLIER").Rows(0).Item("TERM"))
                txtDisc.Value = CDbl(oDS.Tables("MSUPPLIER").Rows(0).Item("DISC"))
                txtKreditLimit.Value = CDbl(oDS.Tables("MSUPPLIER").Rows(0).Item("KREDIT_LIMIT"))
                txtBatasKredit.Value = CDbl(oDS.Tables("MSUPPLIER").Rows(0).Item("BATAS_KREDIT"))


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
    ''' Validates, then inserts or updates depending on bEdit, runs UpdateBatasKreditSupplier,
    ''' reloads the row and returns to the browse state. setTombol(True) is reached only after the
    ''' write succeeds. A refused validation exits before it, and an exception jumps past it.
    ''' cmdSimpan_Click relies on this.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If DataIsValid() = False Then Exit Sub
            If bEdit = False Then
                ' KODE is written only here, and new rows always get AKTIF = 1 as the last literal
                ' of the value list.
                sSQL = "INSERT INTO MSUPPLIER(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,NOSERI,KLP,HUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF) VALUES("
                sSQL = sSQL + "'" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text) & "','" & SqlText(txtKontak.Text) & "','" & SqlText(txtAL1.Text) & "','" & SqlText(txtAL2.Text) & "','" & SqlText(txtTelp.Text) & "',"
                sSQL = sSQL + "'" & SqlText(txtFax.Text) & "','" & SqlText(txtHP.Text) & "','" & SqlText(txtEmail.Text) & "','" & SqlText(txtNPWP.Text) & "','" & SqlText(txtNoSeri.Text) & "','" & SqlText(luLokasi.Text) & "',"
                ' Numbers are formatted with the invariant culture so the decimal separator is
                ' always a dot. For example, 2.5 stays "2.5" rather than a locale's "2,5", which
                ' the SQL would read as two values. The first value is the combo index plus one,
                ' so index 0 stores 1.
                sSQL = sSQL + "" & cboHutang.SelectedIndex + 1 & "," & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",1)"
                ExecuteSQL(sSQL)
            Else
                ' KODE is only the WHERE key here, and AKTIF is not touched, so editing never
                ' changes a supplier's code or active flag.
                sSQL = "UPDATE MSUPPLIER SET NAMA='" & SqlText(txtNama.Text) & "',KONTAK='" & SqlText(txtKontak.Text) & "',AL1='" & SqlText(txtAL1.Text) & "',AL2='" & SqlText(txtAL2.Text) & "',TELP='" & SqlText(txtTelp.Text) & "',"
                sSQL = sSQL + "FAX='" & SqlText(txtFax.Text) & "',HP='" & SqlText(txtHP.Text) & "',EMAIL='" & SqlText(txtEmail.Text) & "',NPWP='" & SqlText(txtNPWP.Text) & "',NOSERI='" & SqlText(txtNoSeri.Text) & "',KLP='" & SqlText(luLokasi.Text) & "',HUTANG='" & cboHutang.SelectedIndex + 1 & "',TERM=" & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KREDIT_LIMIT=" & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BATAS_KREDIT=" & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                sSQL = sSQL + "WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' The reload below sets bEdit back to True, so after either branch the form holds
                ' the saved row as an existing record.
                bEdit = False
            End If
            ' Runs after the write and before the reload, so any value it stores for this code
            ' appears in the reloaded form.
            Call UpdateBatasKreditSupplier(txtKode.Text)
            Call RefreshData(txtKode.Text)
            setTombol(True)


            RefreshData(txtKode.Text)
            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a message and focusing the
    ''' offending field. On an exception the message is shown and the function falls through to its
    ''' default False, so the save is abandoned.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate check applies only to new records, because in edit mode txtKode is
            ' read-only and the code cannot change.
            If bEdit = False Then
                If bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtKode.Text) & "'") Then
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
            If luLokasi.Text = "" Then
                MsgBox("Kelompok tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                luLokasi.Focus()
                Return False
            End If
            ' luLokasi accepts typed text through auto-complete, so the value must still be
            ' matched against a KODE in MKLPSUPPLIER.
            If bValidFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(luLokasi.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Kelompok.", MsgBoxStyle.Information, "Pesan")
                luLokasi.Focus()
                Return False
            End If

            ' Only the credit limit is checked for sign here; terms and discount pass through as
            ' entered.
            If txtKreditLimit.Value < 0 Then
                MsgBox("Kredit limit tidak boleh minus.", MsgBoxStyle.Information, "Pesan")
                txtKreditLimit.Focus()
                Return False
            End If


            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Enter steps through the fields in order: Kode, Nama, Kontak, AL1, AL2, Telp, Fax, then the
    ''' group lookup and Terms.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then txtNama.Focus()
    End Sub
    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then txtKontak.Focus()
    End Sub
    Private Sub txtKontak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKontak.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL1.Focus()
    End Sub
    Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL2.Focus()
    End Sub
    Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then txtTelp.Focus()
    End Sub
    Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then txtFax.Focus()
    End Sub
    Private Sub txtFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then luLokasi.Focus()
    End Sub
    ''' <summary>
    ''' Entering the group field opens its drop-down list straight away.
    ''' </summary>
    Private Sub luLokasi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles luLokasi.GotFocus
        luLokasi.ShowPopup()
    End Sub
    ''' <summary>
    ''' Enter moves on only once a group has been chosen, so an empty group cannot be skipped with
    ''' the keyboard.
    ''' </summary>
    Private Sub luLokasi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles luLokasi.KeyDown
        If e.KeyCode = Keys.Enter Then
            If luLokasi.Text <> "" Then txtTerms.Focus()
        End If

    End Sub
    Private Sub txtHP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHP.KeyDown
        If e.KeyCode = Keys.Enter Then txtEmail.Focus()
    End Sub
    Private Sub txtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then txtNPWP.Focus()
    End Sub
    Private Sub txtNoSeri_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoSeri.KeyDown
        If e.KeyCode = Keys.Enter Then cboHutang.Focus()
    End Sub
    Private Sub cboHutang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHutang.KeyDown
        If e.KeyCode = Keys.Enter Then txtTerms.Focus()
    End Sub
    Private Sub txtTerms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerms.KeyDown
        ' Enter here calls SimpanData directly rather than cmdSimpan_Click, so after a save the
        ' frmPrompt grid is not refreshed and no new record is started.
        If e.KeyCode = Keys.Enter Then SimpanData()
    End Sub
    Private Sub txtDisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then txtKreditLimit.Focus()
    End Sub
    Private Sub txtKreditLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKreditLimit.KeyDown
        ' This is the same direct save as in Terms, also skipping the refresh and new record that
        ' the Simpan button adds.
        If e.KeyCode = Keys.Enter Then SimpanData()
    End Sub
    ''' <summary>
    ''' Refreshes the calling list with its current search text, so changes saved here show there.
    ''' </summary>
    Private Sub frmPromptSupplier_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call frmPrompt.RefreshGrid(frmPrompt.txtCari.Text)
        frmPrompt.cboCari.Focus()
    End Sub
    ''' <summary>
    ''' In the browse state Escape closes the form; otherwise it abandons the edit by returning to
    ''' the browse state and clearing. F4 and F12 press Tambah and Simpan only while those buttons
    ''' are enabled, and Shift+L opens frmPromptLokasi inside frmPrompt.
    ''' </summary>
    Private Sub frmPromptSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.L Then
            frmPromptLokasi.MdiParent = frmPrompt
            frmPromptLokasi.Show()
            frmPromptLokasi.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The form opens with no record and the group list loaded.
    ''' </summary>
    Private Sub frmPromptSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetIconToolbar()
        RefreshLokasi()
    End Sub
    Private Sub frmPromptSupplier_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub
    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        Call tambah()
    End Sub
    ''' <summary>
    ''' After the permission check, switches to the editing state with Ubah and Hapus off, an empty
    ''' form, bEdit False and the first debt option selected, then proposes a code.
    ''' </summary>
    Sub tambah()
        If cekPermission(iLevelUser, "M7", eTipeProses.Tambah) = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        Call ClearForm()
        bEdit = False
        cboHutang.SelectedIndex = 0

        Dim oDS As New DataSet

        ' Takes the largest all-digit KODE and adds one. For example, codes 00007, 00012 and A01
        ' give MAX 12, so 13, shown as "00013". With no numeric codes, IFNULL makes it 1, shown as
        ' "00001".
        oDS = GetDataSet("MSUPPLIER", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSUPPLIER WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CInt(oDS.Tables("MSUPPLIER").Rows(0).Item("KODE")).ToString("00000")
        txtKode.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' After the permission check, the user's level is compared case-insensitively with up to three
    ''' levels set in MSYSTEM, and an empty setting is skipped. If none match and the user is not
    ''' ADMINISTRATOR, the shared bAuthorized flag is used once and reset. The flag is either
    ''' already set or set by frmAuthorized. A second edit therefore asks again.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Ubah) = False Then Exit Sub
        ' Upper bound 2 gives three elements, indices 0 to 2, all starting False.
        Dim bLevelAuthorized(2) As Boolean
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED").ToString.ToUpper <> "" Then bLevelAuthorized(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2").ToString.ToUpper <> "" Then bLevelAuthorized(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3").ToString.ToUpper <> "" Then bLevelAuthorized(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3").ToString.ToUpper)
        If bLevelAuthorized(0) = False And bLevelAuthorized(1) = False And bLevelAuthorized(2) = False Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bAuthorized = False Then
                    frmAuthorized.lblInfo.Text = "Master is Locked for your user level."
                    frmAuthorized.ShowDialog()
                    If bAuthorized = False Then Exit Sub
                    bAuthorized = False
                Else
                    bAuthorized = False
                End If
            End If
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        ' The code is locked while editing because it is the key in the UPDATE's WHERE clause.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' After a successful save, the list is refreshed and a new record is started at once. A
        ' refused save keeps what was typed.
        Call SimpanData()
        ' Only setTombol(True) at the end of a successful SimpanData re-enables cmdTambah. While
        ' editing it is off, so it serves as the success signal.
        If Not cmdTambah.Enabled Then Exit Sub
        Call frmPrompt.RefreshGrid("")
        Call tambah()
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The lookup lists NAMA before KODE, so sValues(1) holds the chosen supplier's code.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1,AL2,BATAS_KREDIT FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat", "Alamat2", "Saldo Hutang"}, False, New String() {},
                         New Integer() {300, 50, 100, 100, 150}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            setTombol(True)
            Call ClearForm()
            Call RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, the delete is refused while the code appears as SUPP in any of the four
    ''' tables checked below. Only when none match is the row deleted and the form returned to the
    ''' browse state.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Hapus) = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TBELIA", "SUPP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TRETURBELIA", "SUPP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("THUTANGDAGANGAWAL", "SUPP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPERSEDIAANAWALA", "SUPP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MSUPPLIER WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Prints the MSUPPLIER.repx layout from the Report folder under the application's startup
    ''' path.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Cetak) = False Then Exit Sub
        ' A bound of -1 declares zero-length arrays, so no field filters are passed to the report.
        Dim sField(-1), sValue(-1) As String
        Call ShowReportRibbon(Application.StartupPath & "\Report\MSUPPLIER.repx", "", sField, sValue, "Print Master Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub


    ''' <summary>
    ''' Group names are indented three spaces for each SUB_INDEX level above 2, so the list reads as
    ''' a tree. sValues(2) is the KODE2 column, the group code.
    ''' </summary>
    Private Sub luLokasi_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        If ShowPrompt("Prompt Kelompok Supplier", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPSUPPLIER",
                  "MKLPSUPPLIER", New String() {"Kelompok Supplier", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            luLokasi.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the lookup to a fresh read of MKLPSUPPLIER in which the code is both shown and
    ''' stored. It shows two columns in a 450-wide popup, and typing auto-completes on the code
    ''' column. The columns are cleared first so a repeat call does not add them twice.
    ''' </summary>
    Public Sub RefreshLokasi()
        Try
            Dim BS As BindingSource
            Dim oDS As New DataSet
            Dim oDA As New MySqlDataAdapter("SELECT KODE,NAMA FROM MKLPSUPPLIER", CN)
            oDA.Fill(oDS, "LOKASI")
            BS = New BindingSource(oDS, "LOKASI")

            luLokasi.Properties.Columns.Clear()
            luLokasi.Properties.DataSource = BS
            luLokasi.Properties.DisplayMember = "KODE"
            luLokasi.Properties.ValueMember = "KODE"
            luLokasi.Properties.PopupWidth = 450
            Dim colKode As LookUpColumnInfo = New LookUpColumnInfo("KODE", 100, "Lokasi")
            Dim colNama As LookUpColumnInfo = New LookUpColumnInfo("NAMA", 350, "Nama")
            With luLokasi.Properties.Columns
                .Add(colKode)
                .Add(colNama)
            End With
            luLokasi.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            luLokasi.Properties.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the read-only group name in step with the code, whether it was picked, typed, or set
    ''' by RefreshData or ClearForm.
    ''' </summary>
    Private Sub luLokasi_EditValueChanged(sender As Object, e As EventArgs) Handles luLokasi.EditValueChanged
        txtNamaKlp.Text = GetFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(luLokasi.Text) & "'", "NAMA")
    End Sub

    Private Sub txtFax_EditValueChanged(sender As Object, e As EventArgs) Handles txtFax.EditValueChanged

    End Sub

    ''' <summary>
    ''' Opens the same group form as Shift+L, inside frmPrompt.
    ''' </summary>
    Private Sub HyperLinkEdit1_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        frmPromptLokasi.MdiParent = frmPrompt
        frmPromptLokasi.Show()
        frmPromptLokasi.Focus()
    End Sub
End Class
