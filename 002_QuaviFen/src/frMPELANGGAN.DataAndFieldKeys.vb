' Loads, validates and saves customer master rows in MPELANGGAN, and drives keyboard movement
' through the entry form. RefreshData fills the controls from one row and sets bEdit. SimpanData
' reads bEdit to choose between INSERT and UPDATE, and DataIsValid, which runs first, reads it to
' decide whether a duplicate-code check is needed. All SQL is built by string concatenation, with
' text values passed through SqlText. Enter-key handlers move focus in a fixed order that ends in
' a save, and F1 or an unknown code opens a lookup prompt whose chosen row is read back from
' sValues.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR

Partial Public Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes; for example O'Neil\x becomes O''Neil\\x.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        ' Nothing gives an empty literal instead of failing on Replace.
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Loads one customer by code into the controls. SimpanData also calls it after writing, so the
    ''' form ends up showing the stored values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' TIPE may be NULL in the table; IFNULL turns it into 1, so the index arithmetic below
            ' selects the first entry of cboTipePelanggan.
            sSQL = "SELECT KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,KLP,SALESMAN,KLP_HARGA,PIUTANG,TERM,DISC,IFNULL(TIPE,1) AS TIPE,KREDIT_LIMIT,SALDO_PIUTANG,BATAS_KREDIT,CABANG,AKTIF,PELANGGAN_UMUM,WAJIB_ISI_KTP "
            sSQL = sSQL + "FROM MPELANGGAN WHERE KODE='" + SqlText(sKey) + "'"
            Dim MyData As New DataSet
            MyData = GetDataSet("MPELANGGAN", sSQL)

            ' A code with no row clears the form rather than leaving the previous customer's
            ' values; this branch itself does not set bEdit.
            If MyData.Tables("MPELANGGAN").Rows.Count > 0 Then
                txtKode.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("KODE").ToString
                txtNama.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("NAMA").ToString
                txtKontak.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("KONTAK").ToString
                txtAL1.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("AL1").ToString
                txtAL2.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("AL2").ToString
                txtTelp.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("TELP").ToString
                txtFax.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("FAX").ToString
                txtHP.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("HP").ToString
                txtEmail.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("EMAIL").ToString
                txtNPWP.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("NPWP").ToString
                txtKlp.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("KLP").ToString
                txtSalesman.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("SALESMAN").ToString
                txtKlpHarga.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("KLP_HARGA").ToString
                ' PIUTANG and TIPE are stored 1-based while combo indexes are 0-based, so a stored
                ' PIUTANG of 2 selects index 1; SimpanData adds the 1 back.
                cboPiutang.SelectedIndex = CInt(MyData.Tables("MPELANGGAN").Rows(0).Item("PIUTANG")) - 1
                ' CDbl, CInt and CBool throw on a NULL column. The Catch then shows the message,
                ' and every control after the failing one keeps whatever it held.
                txtTerms.Value = CDbl(MyData.Tables("MPELANGGAN").Rows(0).Item("TERM"))
                txtDisc.Value = CDbl(MyData.Tables("MPELANGGAN").Rows(0).Item("DISC"))
                cboTipePelanggan.SelectedIndex = CInt(MyData.Tables("MPELANGGAN").Rows(0).Item("TIPE")) - 1
                txtKreditLimit.Value = CDbl(MyData.Tables("MPELANGGAN").Rows(0).Item("KREDIT_LIMIT"))
                txtSaldoPiutang.Value = CDbl(MyData.Tables("MPELANGGAN").Rows(0).Item("SALDO_PIUTANG"))
                txtBatasKredit.Value = CDbl(MyData.Tables("MPELANGGAN").Rows(0).Item("BATAS_KREDIT"))
                txtToko.Text = MyData.Tables("MPELANGGAN").Rows(0).Item("CABANG").ToString
                ' Called only after the receivable combo and the credit amounts are filled, so it
                ' sees the loaded values.
                ShowPopUpPiutang()

                If CBool(MyData.Tables("MPELANGGAN").Rows(0).Item("AKTIF")) Then
                    chkAktif.Checked = True
                Else
                    chkAktif.Checked = False
                End If


                ' WAJIB_ISI_KTP is read only for a general customer; otherwise chkIsiKTP keeps its
                ' current state.
                If CBool(MyData.Tables("MPELANGGAN").Rows(0).Item("PELANGGAN_UMUM")) Then
                    chkPelangganUmum.Checked = True
                    chkIsiKTP.Checked = CBool(MyData.Tables("MPELANGGAN").Rows(0).Item("WAJIB_ISI_KTP"))
                Else
                    chkPelangganUmum.Checked = False
                End If

                ' Marks the form as showing a saved record. Edit and delete are enabled, and bEdit
                ' makes the next save an UPDATE and skips the duplicate-code check.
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

    Private Sub SimpanData()
        Try
            ' Nothing is written unless every check passes; DataIsValid has already shown a
            ' message and focused the failing control.
            If Not DataIsValid() Then Exit Sub

            ' In multi-branch mode without bAdaToko, the branch box is overwritten with sToko, so
            ' it shows the value the CABANG column will receive.
            If bMultiCabang Then
                If Not bAdaToko Then txtToko.Text = sToko
            End If

            If Not bEdit Then
                ' New rows always get AKTIF=1 whatever chkAktif shows; only the UPDATE branch
                ' writes the checkbox.
                sSQL = "INSERT INTO MPELANGGAN(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,SALESMAN,KLP,PIUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,KLP_HARGA,AKTIF,CABANG,PELANGGAN_UMUM,WAJIB_ISI_KTP,TIPE) VALUES("
                ' Name, contact and address have apostrophes turned into backticks before SqlText,
                ' so quote doubling never applies to them. Phone, email and code fields keep their
                ' apostrophes, which SqlText doubles.
                sSQL = sSQL & "'" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text.Replace("'", "`")) & "','" & SqlText(txtKontak.Text.Replace("'", "`")) & "','" & SqlText(txtAL1.Text.Replace("'", "`")) & "','" & SqlText(txtAL2.Text.Replace("'", "`")) & "','" & SqlText(txtTelp.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtFax.Text) & "','" & SqlText(txtHP.Text) & "','" & SqlText(txtEmail.Text) & "','" & SqlText(txtNPWP.Text) & "','" & SqlText(txtSalesman.Text) & "','" & SqlText(txtKlp.Text) & "',"
                ' Numbers are formatted with the invariant culture so the decimal separator is
                ' always a dot. Under a culture that uses a comma, 2.5 would otherwise be written
                ' as 2,5 and split into two values in the list. Combo indexes are stored plus one,
                ' and CABANG is txtToko only when bAdaToko is set, otherwise sToko.
                sSQL = sSQL & cboPiutang.SelectedIndex + 1 & "," & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlText(txtKlpHarga.Text) & "',1,'" & SqlText(CStr(IIf(bAdaToko, txtToko.Text, sToko))) & "','" & IIf(chkPelangganUmum.Checked, 1, 0) & "','" & IIf(chkIsiKTP.Checked, 1, 0) & "','" & cboTipePelanggan.SelectedIndex + 1 & "')"
                ExecuteSQL(sSQL)
            Else
                ' Every column except KODE is rewritten; KODE is only used in the WHERE clause to
                ' pick the row.
                sSQL = "UPDATE MPELANGGAN SET NAMA='" & SqlText(txtNama.Text.Replace("'", "`")) & "',KONTAK='" & SqlText(txtKontak.Text.Replace("'", "`")) & "',AL1='" & SqlText(txtAL1.Text.Replace("'", "`")) & "',AL2='" & SqlText(txtAL2.Text.Replace("'", "`")) & "',TELP='" & SqlText(txtTelp.Text) & "',"
                sSQL = sSQL & "FAX='" & SqlText(txtFax.Text) & "',HP='" & SqlText(txtHP.Text) & "',EMAIL='" & SqlText(txtEmail.Text) & "',NPWP='" & SqlText(txtNPWP.Text) & "',SALESMAN='" & SqlText(txtSalesman.Text) & "',KLP='" & SqlText(txtKlp.Text) & "',PIUTANG='" & cboPiutang.SelectedIndex + 1 & "',TERM=" & txtTerms.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KREDIT_LIMIT=" & txtKreditLimit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",BATAS_KREDIT=" & txtBatasKredit.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KLP_HARGA='" & SqlText(txtKlpHarga.Text) & "',CABANG='" & SqlText(CStr(IIf(bAdaToko, txtToko.Text, sToko))) & "',AKTIF=" & IIf(chkAktif.Checked, 1, 0) & ",PELANGGAN_UMUM=" & IIf(chkPelangganUmum.Checked, 1, 0) & ",WAJIB_ISI_KTP=" & IIf(chkIsiKTP.Checked, 1, 0) & ",TIPE='" & cboTipePelanggan.SelectedIndex + 1 & "' "
                sSQL = sSQL + "WHERE KODE='" + SqlText(txtKode.Text) + "'"
                ExecuteSQL(sSQL)

                ' bEdit is cleared here, but the RefreshData call below finds the row again and
                ' sets it back to True.
                bEdit = False
            End If

            ' Runs after the write so it works on the stored row. The reload then shows values as
            ' saved; for example, a name typed with an apostrophe comes back with a backtick.
            UpdateBatasKreditPelanggan(txtKode.Text)
            RefreshData(txtKode.Text)

            setTombol(True)
            RefreshData(txtKode.Text)
            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, which shows a message, focuses
    ''' the control and returns False. If a database check throws, the Catch shows the error and the
    ''' function ends without Return, so it yields the Boolean default of False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If

            'CEK APAKAH DATA SUDAH ADA SEBELUMNYA
            If Not bEdit Then
                ' The duplicate check runs only for new records; when editing, the row is expected
                ' to exist already.
                If bValidFieldValue("MPELANGGAN", "KODE='" + SqlText(txtKode.Text) + "'") Then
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

            If txtKlp.Text = "" Then
                MsgBox("Kelompok tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKlp.Focus()
                Return False
            Else
                ' A non-empty group code must also exist in MKLPPELANGGAN.
                If Not bValidFieldValue("MKLPPELANGGAN", "KODE='" + SqlText(txtKlp.Text) + "'") Then
                    MsgBox("Salah pengisian di kolom Kelompok.", MsgBoxStyle.Information, "Pesan")
                    txtKlp.Focus()
                    Return False
                End If
            End If

            ' Salesman is optional; only a non-empty code is looked up in MSALESMAN.
            If txtSalesman.Text = "" Then
            Else
                If Not bValidFieldValue("MSALESMAN", "KODE='" + SqlText(txtSalesman.Text) + "'") Then
                    MsgBox("Salah pengisian di kolom salesman.", MsgBoxStyle.Information, "Pesan")
                    txtSalesman.Focus()
                    Return False
                End If
            End If


            If txtKlpHarga.Text <> "" Then
                ' Price group is optional and is matched on KODE_HARGA rather than KODE.
                If Not bValidFieldValue("MKLPHARGA", "KODE_HARGA='" + SqlText(txtKlpHarga.Text) + "'") Then
                    MsgBox("Salah pengisian di kolom kelompok harga.", MsgBoxStyle.Information, "Pesan")
                    txtKlpHarga.Focus()
                    Return False
                End If
            End If

            ' Only negative credit limits are rejected; zero passes.
            If txtKreditLimit.Value < 0 Then
                MsgBox("Kredit limit tidak boleh minus.", MsgBoxStyle.Information, "Pesan")
                txtKreditLimit.Focus()
                Return False
            End If

            ' Branch is required and checked against MCABANG only when bAdaToko is set; otherwise
            ' SimpanData supplies sToko.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If Not bValidFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'") Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function


    ''' <summary>
    ''' Enter moves focus along a fixed chain: code, name, contact, two address lines, phone, fax,
    ''' mobile, email, NPWP, group, salesman, price group, receivable, terms, discount, customer
    ''' type and credit limit, then branch or save.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKontak.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtKontak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKontak.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFax.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtFax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHP.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtHP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtEmail.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNPWP.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtNPWP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNPWP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlp.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtKlp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter advances to salesman only when the group code already exists. An empty or
            ' unknown code opens the lookup instead and focus stays here, so a second Enter is
            ' needed to move on. Or does not short-circuit, so the existence query also runs for
            ' an empty code.
            If txtKlp.Text = "" Or Not bValidFieldValue("MKLPPELANGGAN", "KODE='" + SqlText(txtKlp.Text) + "'") Then
                ' The lookup indents each group name by three spaces per SUB_INDEX level above 2,
                ' so the list reads as a tree; for example, SUB_INDEX 4 gives six leading spaces.
                ' A SUB_INDEX outside 2 to 7 matches no WHEN and shows NULL.
                If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    ' sValues(2) lines up with KODE2, the third selected column, so the field gets
                    ' the group code rather than the indented name.
                    txtKlp.Text = sValues(2)
                End If
            Else
                txtSalesman.Focus()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same lookup unconditionally, even when a valid code is already present.
            If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", New String() {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlp.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpHarga.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            ' sValues(0) lines up with KODE, the first selected column.
            If ShowPrompt("prompt Salesman", "SELECT KODE,NAMA FROM MSALESMAN", "MSALESMAN", New String() {"Kode", "Nama"}, False, New String() {"NAMA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKlpHarga_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpHarga.ButtonClick
        ' This is the same price-group lookup as F1 in txtKlpHarga_KeyDown. DISTINCT lists a code
        ' and name pair only once even if several rows repeat it.
        If ShowPrompt("Prompt Kelompok Harga", "SELECT DISTINCT KODE_HARGA,NAMA_HARGA FROM MKLPHARGA", "MKLPHARGA", New String() {"Kode", "Nama"}, False, New String() {"KODE_HARGA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpHarga.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpHarga_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboPiutang.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Harga", "SELECT DISTINCT KODE_HARGA,NAMA_HARGA FROM MKLPHARGA", "MKLPHARGA", New String() {"Kode", "Nama"}, False, New String() {"KODE_HARGA"}, New Integer() {100, 200}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpHarga.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboPiutang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboPiutang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerms.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtTerms_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerms.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtDisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipePelanggan.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cboTipePelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipePelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKreditLimit.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtKreditLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKreditLimit.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without bAdaToko the branch field is skipped, so Enter on credit limit saves
            ' directly through cmdSimpan.
            If bAdaToko Then
                txtToko.Focus()
            Else
                cmdSimpan.PerformClick()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                ' sValues(4) lines up with KODE, the fifth selected column; the name listed first
                ' is only for display.
                txtToko.Text = sValues(4)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            ' This mirrors the group field: Enter saves only when the branch code exists in
            ' MCABANG; otherwise the lookup opens and no save happens.
            If txtToko.Text = "" Or Not bValidFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'") Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", "MCABANG", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(4)
                End If
            Else
                cmdSimpan.PerformClick()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub frMPELANGGAN_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each time the form is activated, focus returns to cmdTambah, so focus in any field is
        ' lost when switching back.
        cmdTambah.Focus()
    End Sub
End Class
