' Runs a single-record form for creating, viewing, editing, deleting and printing customer rows in
' the MPELANGGAN table. Tambah clears the form and proposes the next five-digit code, and cmdTabel
' loads an existing row through RefreshData. SimpanData checks the entries with DataIsValid, then
' sends an INSERT or an UPDATE depending on bEdit, and reloads the row. setTombol switches between
' browse mode, where only Tambah is enabled and the fields are read-only, and edit mode. Closing
' the form refreshes the grid on frmPrompt.
Imports BELREVEX

Public Class frmPromptPelanggan
    ''' <summary>
    ''' True while the form shows a row loaded by RefreshData. It makes SimpanData send an UPDATE
    ''' instead of an INSERT, and makes DataIsValid skip the duplicate-code check. Tambah and a
    ''' completed update set it back to False.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an empty string, so
    ''' callers can pass control text without a null check.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Every toolbar button takes its icon from the same frmUtama image list. Indices 1 to 7 follow
    ''' the button order Tambah, Ubah, Hapus, Tabel, Cetak, Simpan, Keluar. Only the form's Load
    ''' handler calls this.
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
    ''' True gives browse mode: Tambah is enabled, Ubah, Hapus and Simpan are disabled, and the
    ''' fields are locked. False gives the reverse. Tambah and cmdUbah_Click then disable some of
    ''' these buttons again themselves.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' Resets every entry, sets the combo to no selection and sets the numeric editors to 0. It
    ''' does not touch chkAktif or bEdit, so callers set bEdit themselves.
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
        txtKlp.Text = ""
        txtNamaKlp.Text = ""
        txtSalesman.Text = ""
        txtKlpHarga.Text = ""
        luWilayah.Text = ""
        luSalesman.Text = ""
        cboPiutang.SelectedIndex = -1
        txtTerms.Value = 0
        txtDisc.Value = 0
        txtKreditLimit.Value = 0
        txtBatasKredit.Value = 0

        Me.cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' The argument works opposite to its name: True makes the fields editable and shows the lookup
    ''' buttons on txtKlp, txtSalesman and txtKlpHarga. txtNamaKlp and txtBatasKredit stay read-only
    ''' in both modes because only code fills them.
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


        txtKlp.Properties.ReadOnly = Not bLocked
        txtKlp.Properties.Buttons(0).Visible = bLocked
        txtNamaKlp.Properties.ReadOnly = True

        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked

        txtKlpHarga.Properties.ReadOnly = Not bLocked
        txtKlpHarga.Properties.Buttons(0).Visible = bLocked

        luWilayah.Properties.ReadOnly = Not bLocked
        luSalesman.Properties.ReadOnly = Not bLocked
        cboPiutang.Properties.ReadOnly = Not bLocked
        txtTerms.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtKreditLimit.Properties.ReadOnly = Not bLocked
        txtBatasKredit.Properties.ReadOnly = True
    End Sub

    ''' <summary>
    ''' Reads one MPELANGGAN row by exact KODE. When the row is found, it fills the controls,
    ''' enables Ubah and Hapus, sets bEdit and locks the code field. When no row is found, it calls
    ''' ClearForm instead. A NULL in PIUTANG, AKTIF or a numeric column makes the conversion throw,
    ''' and the catch shows the message with the controls only partly filled.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MPELANGGAN WHERE KODE='" & SqlStr(sKey) & "'"
            Dim DS As New DataSet
            DS = CELLULAR.GetDataSet("MPELANGGAN", sSQL)

            If DS.Tables("MPELANGGAN").Rows.Count > 0 Then
                txtKode.Text = DS.Tables("MPELANGGAN").Rows(0).Item("KODE").ToString
                txtNama.Text = DS.Tables("MPELANGGAN").Rows(0).Item("NAMA").ToString
                txtKontak.Text = DS.Tables("MPELANGGAN").Rows(0).Item("KONTAK").ToString
                txtAL1.Text = DS.Tables("MPELANGGAN").Rows(0).Item("AL1").ToString
                txtAL2.Text = DS.Tables("MPELANGGAN").Rows(0).Item("AL2").ToString
                txtTelp.Text = DS.Tables("MPELANGGAN").Rows(0).Item("TELP").ToString
                txtFax.Text = DS.Tables("MPELANGGAN").Rows(0).Item("FAX").ToString
                txtHP.Text = DS.Tables("MPELANGGAN").Rows(0).Item("HP").ToString
                txtEmail.Text = DS.Tables("MPELANGGAN").Rows(0).Item("EMAIL").ToString
                txtNPWP.Text = DS.Tables("MPELANGGAN").Rows(0).Item("NPWP").ToString
                luWilayah.Text = DS.Tables("MPELANGGAN").Rows(0).Item("KLP").ToString
                luSalesman.Text = DS.Tables("MPELANGGAN").Rows(0).Item("SALESMAN").ToString
                txtKlpHarga.Text = DS.Tables("MPELANGGAN").Rows(0).Item("KLP_HARGA").ToString
                ' PIUTANG is stored 1-based but the combo index is 0-based. A stored 2 selects
                ' index 1, and SimpanData adds the 1 back.
                cboPiutang.SelectedIndex = CInt(DS.Tables("MPELANGGAN").Rows(0).Item("PIUTANG")) - 1
                ' The value passes through CDbl before CDec, so whatever numeric type the column
                ' returns converts to the Decimal the editors hold.
                txtTerms.Value = CDec(CDbl(DS.Tables("MPELANGGAN").Rows(0).Item("TERM")))
                txtDisc.Value = CDec(CDbl(DS.Tables("MPELANGGAN").Rows(0).Item("DISC")))
                txtKreditLimit.Value = CDec(CDbl(DS.Tables("MPELANGGAN").Rows(0).Item("KREDIT_LIMIT")))
                txtBatasKredit.Value = CDec(CDbl(DS.Tables("MPELANGGAN").Rows(0).Item("BATAS_KREDIT")))
                ' Only a stored 1 ticks the box. Any other number leaves it clear.
                If CInt(DS.Tables("MPELANGGAN").Rows(0).Item("AKTIF")) = 1 Then
                    chkAktif.Checked = True
                Else
                    chkAktif.Checked = False
                End If
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
                ' Locking the code keeps the key that the later UPDATE's WHERE clause uses equal
                ' to the loaded row's key.
                txtKode.Properties.ReadOnly = True
            Else
                ClearForm()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form. It validates the entries, writes the row, runs UpdateBatasKreditPelanggan
    ''' for this code, returns to browse mode and reloads the row. If validation fails or an
    ''' exception occurs, setTombol(True) is never reached, so cmdTambah stays disabled and
    ''' cmdSimpan_Click treats that as a failed save.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub

            ' The INSERT always writes AKTIF as 1 whatever chkAktif shows. Only the UPDATE branch
            ' reads the checkbox.
            If bEdit = False Then
                sSQL = "INSERT INTO MPELANGGAN(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,SALESMAN,KLP,PIUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,KLP_HARGA,AKTIF) VALUES("
                sSQL = sSQL & "'" & SqlStr(txtKode.Text) & "','" & SqlStr(txtNama.Text) & "','" & SqlStr(txtKontak.Text) & "','" & SqlStr(txtAL1.Text) & "','" & SqlStr(txtAL2.Text) & "','" & SqlStr(txtTelp.Text) & "',"
                sSQL = sSQL & "'" & SqlStr(txtFax.Text) & "','" & SqlStr(txtHP.Text) & "','" & SqlStr(txtEmail.Text) & "','" & SqlStr(txtNPWP.Text) & "','" & SqlStr(luSalesman.Text) & "','" & SqlStr(luWilayah.Text) & "',"
                ' Decimals are formatted with InvariantCulture so the separator is always a dot. A
                ' discount of 2,5 under a comma locale is written as 2.5 and does not split into
                ' two SQL values.
                sSQL = sSQL & cboPiutang.SelectedIndex + 1 & "," & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlStr(txtKlpHarga.Text) & "',1)"

                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MPELANGGAN SET NAMA='" & SqlStr(txtNama.Text) & "',KONTAK='" & SqlStr(txtKontak.Text) & "',AL1='" & SqlStr(txtAL1.Text) & "',AL2='" & SqlStr(txtAL2.Text) & "',TELP='" & SqlStr(txtTelp.Text) & "',"
                sSQL = sSQL & "FAX='" & SqlStr(txtFax.Text) & "',HP='" & SqlStr(txtHP.Text) & "',EMAIL='" & SqlStr(txtEmail.Text) & "',NPWP='" & SqlStr(txtNPWP.Text) & "',SALESMAN='" & SqlStr(luSalesman.Text) & "',KLP='" & SqlStr(luWilayah.Text) & "',PIUTANG='" & cboPiutang.SelectedIndex + 1 & "',TERM=" & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KREDIT_LIMIT=" & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BATAS_KREDIT=" & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KLP_HARGA='" & SqlStr(txtKlpHarga.Text) & "', "
                sSQL = sSQL & "AKTIF=" & IIf(chkAktif.Checked, 1, 0) & " WHERE KODE='" & SqlStr(txtKode.Text) & "'"

                ExecuteSQL(sSQL)
                bEdit = False
            End If
            ' This runs after the row is written and before the reload, so RefreshData shows any
            ' change it makes to this customer's row.
            Call UpdateBatasKreditPelanggan(txtKode.Text)
            RefreshData(txtKode.Text)

            ' setTombol(True) disables Ubah and Hapus, and the second RefreshData enables them
            ' again. This order leaves the saved record shown in browse mode with Ubah and Hapus
            ' usable and bEdit True.
            setTombol(True)
            RefreshData(txtKode.Text)

            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order. The first one that fails shows a message, focuses the
    ''' offending control and returns False. If an exception is caught, the function ends without a
    ''' Return, so Visual Basic gives it the default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If

            ' Only new rows are checked against existing codes. During an edit the code is
            ' read-only and already exists.
            If Not bEdit Then
                If bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtKode.Text) & "'") Then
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

            ' The group code is required and must be a KODE in MKLPPELANGGAN. The group control's
            ' text is what SimpanData stores as KLP.
            If luWilayah.Text = "" Then
                MsgBox("Kelompok tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                luWilayah.Focus()
                Return False
            Else
                If Not bValidFieldValue("MKLPPELANGGAN", "KODE='" & SqlStr(luWilayah.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom Kelompok.", MsgBoxStyle.Information, "Pesan")
                    luWilayah.Focus()
                    Return False
                End If
            End If

            ' Salesman and price group are optional. When filled in, each must exist in its master
            ' table, and MKLPHARGA is matched on KODE_HARGA.
            If luSalesman.Text <> "" Then
                If Not bValidFieldValue("MSALESMAN", "KODE='" & SqlStr(luSalesman.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom salesman.", MsgBoxStyle.Information, "Pesan")
                    luSalesman.Focus()
                    Return False
                End If
            End If

            If txtKlpHarga.Text <> "" Then
                If Not bValidFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlStr(txtKlpHarga.Text) & "'") Then
                    MsgBox("Salah pengisian di kolom kelompok harga.", MsgBoxStyle.Information, "Pesan")
                    txtKlpHarga.Focus()
                    Return False
                End If
            End If

            ' Zero is allowed. Only negative credit limits are refused.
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
    ''' Enter moves focus along Kode, Nama, Kontak, AL1, AL2, Telp, Fax, the group lookup, the
    ''' salesman lookup and Terms. Pressing Enter in Terms saves the record.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKontak.Focus()
        End If
    End Sub

    Private Sub txtKontak_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKontak.KeyDown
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
            luWilayah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opening the popup on focus shows the group list as soon as the Enter chain arrives from Fax.
    ''' </summary>
    Private Sub luWilayah_GotFocus(sender As Object, e As EventArgs) Handles luWilayah.GotFocus
        luWilayah.ShowPopup()
    End Sub

    ''' <summary>
    ''' An empty group keeps focus here, because DataIsValid would refuse it anyway.
    ''' </summary>
    Private Sub luWilayah_KeyDown(sender As Object, e As KeyEventArgs) Handles luWilayah.KeyDown
        If e.KeyCode = Keys.Enter Then
            If luWilayah.Text <> "" Then luSalesman.Focus()
        End If
    End Sub

    Private Sub luSalesman_GotFocus(sender As Object, e As EventArgs) Handles luSalesman.GotFocus
        luSalesman.ShowPopup()
    End Sub

    Private Sub luSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles luSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            If luSalesman.Text <> "" Then txtTerms.Focus()
        End If
    End Sub

    Private Sub txtHP_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtEmail.Focus()
        End If
    End Sub

    Private Sub txtEmail_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNPWP.Focus()
        End If
    End Sub

    Private Sub txtNPWP_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNPWP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter on an empty or unknown group code opens the picker instead of moving on. A
    ''' valid code moves focus to txtSalesman. F1 always opens the picker.
    ''' </summary>
    Private Sub txtKlp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlp.Text = "" Or bValidFieldValue("MKLPPELANGGAN", "KODE='" & SqlStr(txtKlp.Text) & "'") = False Then
                ' The query indents each name by its SUB_INDEX level. Level 2 gets no spaces and
                ' each further level adds three, so SUB_INDEX 4 gets six spaces. Any other level
                ' yields a NULL name. sValues(2) is the third column, KODE2, which holds the KODE.
                If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlp.Text = sValues(2)
                End If
            Else
                txtSalesman.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlp.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpHarga.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' sValues(0) is the first column, KODE, so the field receives the salesman code rather
            ' than the name.
            If ShowPrompt("prompt Salesman", "SELECT KODE,NAMA FROM MSALESMAN", "MSALESMAN", New String() {"Kode", "Nama"}, False, New String() {"NAMA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKlpHarga_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpHarga.ButtonClick
        ' DISTINCT makes each identical code and name pair appear only once in the picker, and
        ' sValues(0) returns KODE_HARGA.
        If ShowPrompt("Prompt Kelompok Harga", "SELECT DISTINCT KODE_HARGA,NAMA_HARGA FROM MKLPHARGA", "MKLPHARGA", New String() {"Kode", "Nama"}, False, New String() {"KODE_HARGA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpHarga.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboPiutang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Harga", "SELECT DISTINCT KODE_HARGA,NAMA_HARGA FROM MKLPHARGA", "MKLPHARGA", New String() {"Kode", "Nama"}, False, New String() {"KODE_HARGA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpHarga.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboPiutang_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPiutang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerms.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter here saves straight away, so Disc and the credit limit keep whatever values they
    ''' already hold.
    ''' </summary>
    Private Sub txtTerms_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTerms.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        End If
    End Sub

    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKreditLimit.Focus()
        End If
    End Sub

    Private Sub txtKreditLimit_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKreditLimit.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the frmPrompt search with its current text so that grid shows rows added, changed or
    ''' deleted here.
    ''' </summary>
    Private Sub frmPromptPelanggan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        frmPrompt.RefreshGrid(frmPrompt.txtCari.Text)
        frmPrompt.txtCari.Focus()
    End Sub

    ''' <summary>
    ''' In browse mode, where Tambah is enabled, Escape closes the form. In edit mode, Escape
    ''' cancels back to browse and clears the form. F4 and F12 click a button only when it is
    ''' enabled, so the shortcuts follow the current mode. Shift+W and Shift+S open the group and
    ''' salesman forms as MDI children of frmPrompt.
    ''' </summary>
    Private Sub frmPromptPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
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

        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.W Then
            frmPromptWilayah.MdiParent = frmPrompt
            frmPromptWilayah.Show()
            frmPromptWilayah.Focus()
        ElseIf e.Shift And e.KeyCode = Keys.S Then
            frmPromptSalesman.MdiParent = frmPrompt
            frmPromptSalesman.Show()
            frmPromptSalesman.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The two lookup lists are read only here. Rows added elsewhere appear only after
    ''' RefreshWilayah or RefreshSalesman runs again.
    ''' </summary>
    Private Sub frmPromptPelanggan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetIconToolbar()

        Call RefreshWilayah()
        Call RefreshSalesman()
    End Sub

    Private Sub frmPromptPelanggan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        Call Tambah()
    End Sub

    ''' <summary>
    ''' Stops unless the user level may save under "M10". It switches to edit mode for a new row,
    ''' defaults PIUTANG to the first entry, which stores 1, and proposes a code.
    ''' </summary>
    Public Sub Tambah()
        If cekPermission(iLevelUser, "M10", eTipeProses.Disimpan, "") = False Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        cboPiutang.SelectedIndex = 0

        Dim MS As New DataSet
        ' Only all-digit codes count toward the maximum. An empty table gives IFNULL 0, plus 1,
        ' which is "00001". If the highest code is 00042, the next is 43, shown as "00043".
        MS = GetDataSet("MPELANGGAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MPELANGGAN WHERE KODE REGEXP '^-?[0-9]+$'")

        Dim ssTemp As String = ""

        ' If the next number reaches 99999, the loop takes the first unused code from 00001
        ' upward. If every code is used, the field is left at "99999" and DataIsValid's duplicate
        ' check refuses the insert.
        If CDbl(CInt(MS.Tables("MPELANGGAN").Rows(0).Item("KODE")).ToString("00000")) >= 99999 Then
            For a As Integer = 1 To 99999
                ssTemp = a.ToString("00000")
                If bValidFieldValue("MPELANGGAN", "KODE='" & ssTemp & "'") = False Then
                    Exit For
                End If
            Next
        Else
            ssTemp = CInt(MS.Tables("MPELANGGAN").Rows(0).Item("KODE")).ToString("00000")
        End If
        txtKode.Text = ssTemp
        txtKode.Focus()

    End Sub

    ''' <summary>
    ''' Does the same cancel steps as Escape in edit mode.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' After the permission check, the user level is compared case-insensitively with the
    ''' AUTHORIZED, AUTHORIZED2 and AUTHORIZED3 fields in MSYSTEM, and an empty field never matches.
    ''' If no field matches and the user is not ADMINISTRATOR, editing needs bAuthorized. A True
    ''' value already present is consumed. Otherwise frmAuthorized is shown and editing continues
    ''' only if it sets bAuthorized to True, which is then reset, so each edit needs a new
    ''' authorization.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.Diubah, "") = False Then Exit Sub

        Dim bAuth(2) As Boolean
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then bAuth(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then bAuth(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then bAuth(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)

        If bAuth(0) = False And bAuth(1) = False And bAuth(2) = False Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bAuthorized = False Then
                    frmAuthorized.lblInfo.Text = "Master is Locked for your user level."
                    frmAuthorized.ShowDialog()
                    If bAuthorized = False Then
                        Exit Sub
                    Else
                        bAuthorized = False
                    End If
                Else
                    bAuthorized = False
                End If
            End If
        End If

        ' bEdit is still True from RefreshData, so the save that follows sends an UPDATE. The code
        ' stays locked because it is the WHERE key.
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' After a successful save, the frmPrompt grid is refreshed and Tambah prepares the next
        ' code, so the form stays in entry mode. A refused save keeps what was typed.
        SimpanData()
        ' cmdTambah is enabled again only after SimpanData reaches setTombol(True), so its state
        ' tells whether the save went through.
        If Not cmdTambah.Enabled Then Exit Sub
        frmPrompt.RefreshGrid("")
        Call Tambah()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' sValues(1) is the second column, KODE, and it selects the row to load. The form returns
        ' to browse mode first, and RefreshData then enables Ubah and Hapus.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1,AL2,BATAS_KREDIT FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Alamat2", "Saldo Piutang"}, False, New String() {"NAMA"}, New Integer() {300, 50, 100, 100, 150}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            setTombol(True)
            ClearForm()
            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The deletion is refused if this code appears as PELANGGAN in TJUALA, TRETURJUALA or
    ''' TPIUTANGDAGANGAWAL. The tables are checked in that order and the first match stops the
    ''' delete.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.Dihapus, "") = False Then Exit Sub

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TJUALA", "PELANGGAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TRETURJUALA", "PELANGGAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPIUTANGDAGANGAWAL", "PELANGGAN='" & SqlStr(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MPELANGGAN WHERE KODE='" & SqlStr(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.DiCetak, "") = False Then Exit Sub

        ' Bounds of -1 make both arrays empty, so the report runs with no filter fields or values.
        Dim sFn(-1) As String
        Dim sV(-1) As String

        ShowReportRibbon(Application.StartupPath & "\Report\MPELANGGAN.repx", "", sFn, sV, "Print Master Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtKlp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlp.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Shows the group name for every change to the code. An unknown code gets the empty default.
    ''' luWilayah also writes txtNamaKlp, so whichever control changed last decides the name shown.
    ''' </summary>
    Private Sub txtKlp_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlp.EditValueChanged
        txtNamaKlp.Text = GetFieldValue("MKLPPELANGGAN", "KODE='" & SqlStr(txtKlp.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT KODE,NAMA FROM MSALESMAN", "MSALESMAN", New String() {"Kode", "Nama"}, False, New String() {"NAMA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Shows the salesman name for the code in this box. luSalesman also writes txtNamaSalesman.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "")

    End Sub

    Private Sub txtKlpHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpHarga.EditValueChanged
        txtNamaKlpHarga.Text = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & SqlStr(txtKlpHarga.Text) & "'", "NAMA_HARGA", "")

    End Sub

    Private Sub txtKreditLimit_EditValueChanged(sender As Object, e As EventArgs) Handles txtKreditLimit.EditValueChanged

    End Sub

    ''' <summary>
    ''' Loads the group codes and names from MKLPPELANGGAN through the shared connection CN. KODE is
    ''' both the displayed and the bound value, so luWilayah.Text holds the code that SimpanData
    ''' saves as KLP. Clearing the columns first keeps repeated calls from adding duplicate columns.
    ''' AutoComplete searches the first column, KODE.
    ''' </summary>
    Public Sub RefreshWilayah()
        Try
            Dim viewGrid As BindingSource
            Dim ds As New DataSet
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT KODE,NAMA FROM MKLPPELANGGAN", CN)
            da.Fill(ds, "WILAYAH")
            viewGrid = New BindingSource(ds, "WILAYAH")

            luWilayah.Properties.Columns.Clear()
            luWilayah.Properties.DataSource = viewGrid
            luWilayah.Properties.DisplayMember = "KODE"
            luWilayah.Properties.ValueMember = "KODE"
            luWilayah.Properties.PopupWidth = 450

            Dim column As DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection
            column = luWilayah.Properties.Columns
            column.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 100, "Wilayah"))
            column.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            luWilayah.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            luWilayah.Properties.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works like RefreshWilayah but loads from MSALESMAN. The displayed KODE is what SimpanData
    ''' stores in SALESMAN.
    ''' </summary>
    Public Sub RefreshSalesman()
        Try
            Dim viewGrid As BindingSource
            Dim ds As New DataSet
            Dim da As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT KODE,NAMA FROM MSALESMAN", CN)
            da.Fill(ds, "SALESMAN")
            viewGrid = New BindingSource(ds, "SALESMAN")

            luSalesman.Properties.Columns.Clear()
            luSalesman.Properties.DataSource = viewGrid
            luSalesman.Properties.DisplayMember = "KODE"
            luSalesman.Properties.ValueMember = "KODE"
            luSalesman.Properties.PopupWidth = 450

            Dim column As DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection
            column = luSalesman.Properties.Columns
            column.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 100, "Salesman"))
            column.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            luSalesman.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            luSalesman.Properties.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtFax_EditValueChanged(sender As Object, e As EventArgs) Handles txtFax.EditValueChanged

    End Sub

    Private Sub luWilayah_EditValueChanged(sender As Object, e As EventArgs) Handles luWilayah.EditValueChanged
        txtNamaKlp.Text = GetFieldValue("MKLPPELANGGAN", "KODE='" & SqlStr(luWilayah.Text) & "'", "NAMA", "")
    End Sub

    Private Sub luSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles luSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(luSalesman.Text) & "'", "NAMA", "")

    End Sub

    ''' <summary>
    ''' Does the same as Shift+W in frmPromptPelanggan_KeyDown.
    ''' </summary>
    Private Sub HyperLinkEdit1_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        frmPromptWilayah.MdiParent = frmPrompt
        frmPromptWilayah.Show()
        frmPromptWilayah.Focus()
    End Sub

    ''' <summary>
    ''' Does the same as Shift+S in frmPromptPelanggan_KeyDown.
    ''' </summary>
    Private Sub HyperLinkEdit2_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit2.OpenLink
        frmPromptSalesman.MdiParent = frmPrompt
        frmPromptSalesman.Show()
        frmPromptSalesman.Focus()
    End Sub
End Class
