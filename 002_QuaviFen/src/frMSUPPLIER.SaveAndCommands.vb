' Maintains supplier master records in the MSUPPLIER table: adding, editing, deleting, browsing
' and printing them from a keyboard-driven form. A save first runs DataIsValid, then SimpanData
' builds an INSERT or UPDATE from the form controls and reloads the record through RefreshData.
' The bEdit flag decides which statement is built, and setTombol switches the toolbar between
' browse and entry states. The Enter key moves focus along a fixed field chain ending in a save,
' and form-level function keys fire toolbar buttons only while they are enabled.
Imports System.IO.File
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frMSUPPLIER
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for embedding inside single quotes in MySQL text; a Nothing input is turned
    ''' into an empty string first, so the result is never Nothing.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Formats with the invariant culture so the SQL always gets a dot decimal separator; for
    ''' example 12.5 becomes "12.5" even where the current culture would write "12,5".
    ''' </summary>
    Private Function SqlNum(ByVal dValue As Decimal) As String
        Return dValue.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Runs validation, writes the record, recalculates the supplier's credit figures and reloads
    ''' the form; any exception is reported in a message box and leaves the form in its current
    ''' state.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If DataIsValid() = False Then Exit Sub
            ' With multiple branches but no branch field on the form, the current sToko is copied
            ' into txtToko so the branch used below is sToko in either case.
            If bMultiCabang = True Then
                If bAdaToko = False Then
                    txtToko.Text = sToko
                End If
            End If
            If bEdit = False Then
                ' AKTIF is written as 1 on insert, so a new supplier always starts active;
                ' chkAktif is only read on update.
                sSQL = "INSERT INTO MSUPPLIER(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,NOSERI,KLP,HUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF,CABANG) VALUES("
                ' Apostrophes in name, contact and address fields are replaced with backticks
                ' before escaping, so "O'Neil" is stored as "O`Neil".
                sSQL &= "'" & SqlText(txtKode.Text) & "','" & SqlText(txtNama.Text.Replace("'", "`")) & "','" & SqlText(txtKontak.Text.Replace("'", "`")) & "','" & _
                    SqlText(txtAL1.Text.Replace("'", "`")) & "','" & SqlText(txtAL2.Text.Replace("'", "`")) & "','" & SqlText(txtTelp.Text) & "',"
                sSQL &= "'" & SqlText(txtFax.Text) & "','" & SqlText(txtHP.Text) & "','" & SqlText(txtEmail.Text) & "','" & SqlText(txtNPWP.Text) & "','" & _
                    SqlText(txtNoSeri.Text) & "','" & SqlText(txtKlp.Text) & "',"
                ' HUTANG stores the combo position plus one: the first entry (index 0) is saved as
                ' 1, the second as 2.
                sSQL &= "" & cboHutang.SelectedIndex + 1 & "," & SqlNum(txtTerms.Value) & "," & _
                    SqlNum(txtDisc.Value) & "," & SqlNum(txtKreditLimit.Value) & "," & SqlNum(txtBatasKredit.Value) & ",1,'" & _
                    SqlText(CStr(IIf(bAdaToko, txtToko.Text, sToko))) & "')"
                ExecuteSQL(sSQL)
            Else
                ' KODE is not in the SET list; it only identifies the row in the WHERE clause,
                ' which matches cmdUbah making txtKode read-only.
                sSQL = "UPDATE MSUPPLIER SET NAMA='" & SqlText(txtNama.Text.Replace("'", "`")) & "',KONTAK='" & SqlText(txtKontak.Text.Replace("'", "`")) & _
                    "',AL1='" & SqlText(txtAL1.Text.Replace("'", "`")) & "',AL2='" & SqlText(txtAL2.Text.Replace("'", "`")) & "',TELP='" & SqlText(txtTelp.Text) & "',"
                sSQL &= "FAX='" & SqlText(txtFax.Text) & "',HP='" & SqlText(txtHP.Text) & "',EMAIL='" & SqlText(txtEmail.Text) & "',NPWP='" & SqlText(txtNPWP.Text) & "',NOSERI='" & SqlText(txtNoSeri.Text) & _
                    "',KLP='" & SqlText(txtKlp.Text) & "',HUTANG='" & cboHutang.SelectedIndex + 1 & _
                    "',TERM=" & SqlNum(txtTerms.Value) & ",DISC=" & SqlNum(txtDisc.Value) & ",KREDIT_LIMIT=" & SqlNum(txtKreditLimit.Value) & _
                    ",BATAS_KREDIT=" & SqlNum(txtBatasKredit.Value) & ",CABANG='" & SqlText(CStr(IIf(bAdaToko, txtToko.Text, sToko))) & "',AKTIF=" & IIf(chkAktif.Checked, 1, 0) & " "
                sSQL &= "WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' Resetting bEdit here means the next save inserts unless edit mode is entered
                ' again.
                bEdit = False
            End If
            ' Runs after the INSERT or UPDATE has been sent, so an exception from here on is
            ' reported while the new or changed row stays in the table.
            UpdateBatasKreditSupplier(txtKode.Text)
            RefreshData(txtKode.Text)
            setTombol(True)
            RefreshData(txtKode.Text)
            cmdTambah.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failure shows a message, focuses the
    ''' offending control and returns False. An exception is shown and the function falls through to
    ''' its default False, so a failed lookup also blocks the save.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate-code check applies only to inserts; on edit the code is read-only and
            ' matches its own row.
            If bEdit = False Then
                If bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtKode.Text) & "'") = True Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            ' Name must not be empty.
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
                ' The group code must match a KODE in MKLPSUPPLIER; a non-empty but unknown code
                ' is rejected here.
                If bValidFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(txtKlp.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom Kelompok.", MsgBoxStyle.Information, "Pesan")
                    txtKlp.Focus()
                    Return False
                End If
            End If
            ' Only the credit limit is checked for a negative value; terms, discount and the other
            ' credit field pass through unchecked.
            If txtKreditLimit.Value < 0 Then
                MsgBox("Kredit limit tidak boleh minus.", MsgBoxStyle.Information, "Pesan")
                txtKreditLimit.Focus()
                Return False
            End If
            ' The branch field is validated only when the branch controls are visible (bAdaToko),
            ' mirroring the visibility set in the Load handler.
            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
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
    ''' Each Enter handler from here on moves focus to the next field in the chain Kode, Nama,
    ''' Kontak, AL1, AL2, Telp, Fax, HP, Email, NPWP, Klp, NoSeri, Hutang, Terms, Disc, KreditLimit.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKontak.Focus()
        End If
    End Sub

    Private Sub txtKontak_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKontak.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1.Focus()
        End If
    End Sub

    Private Sub txtAL1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2.Focus()
        End If
    End Sub

    Private Sub txtAL2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
        End If
    End Sub

    Private Sub txtTelp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFax.Focus()
        End If
    End Sub

    Private Sub txtFax_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFax.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHP.Focus()
        End If
    End Sub

    Private Sub txtHP_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtHP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtEmail.Focus()
        End If
    End Sub

    Private Sub txtEmail_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNPWP.Focus()
        End If
    End Sub

    Private Sub txtNPWP_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNPWP.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter advances to txtNoSeri only when the group code is non-empty and found in MKLPSUPPLIER;
    ''' otherwise it opens the lookup and focus stays here so the chosen code can be confirmed with
    ''' Enter. F1 always opens the lookup.
    ''' </summary>
    Private Sub txtKlp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlp.Text = "" Or bValidFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(txtKlp.Text) & "'") = False Then
                ' The CASE indents group names by three spaces per level above SUB_INDEX 2, so
                ' level 3 gets 3 spaces and level 7 gets 15; rows with any other SUB_INDEX give a
                ' NULL name.
                If ShowPrompt("Prompt Kelompok Supplier", _
                              "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " & _
                              "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " & _
                              "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " & _
                              "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " & _
                              "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                              "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA," & _
                              "INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPSUPPLIER", _
                              "MKLPSUPPLIER", _
                              New String() {"Kelompok Supplier", "Inisial", "Kode", "Index"}, _
                              False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, _
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

                    ' Index 2 matches KODE AS KODE2, the third column of the prompt's SELECT list.
                    txtKlp.Text = sValues(2)

                End If
            Else
                txtNoSeri.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Supplier", _
                               "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA " & _
                               "WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " & _
                               "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) " & _
                               "WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) " & _
                               "WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                               "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA," & _
                               "INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPSUPPLIER", _
                               "MKLPSUPPLIER", _
                               New String() {"Kelompok Supplier", "Inisial", "Kode", "Index"}, _
                               False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 50, 100, 0}, New Boolean() {True, True, True, False}, _
                               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

                txtKlp.Text = sValues(2)

            End If
        End If
    End Sub

    Private Sub txtNoSeri_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNoSeri.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHutang.Focus()
        End If
    End Sub

    Private Sub cboHutang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboHutang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerms.Focus()
        End If
    End Sub

    Private Sub txtTerms_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTerms.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
        End If
    End Sub

    Private Sub txtDisc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKreditLimit.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter here saves directly when there is no branch field; otherwise focus moves to txtToko,
    ''' which saves on a valid Enter.
    ''' </summary>
    Private Sub txtKreditLimit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKreditLimit.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", _
                           "MCABANG", _
                           New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, _
                           New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, _
                           enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

                ' Index 4 is the position of KODE in the SELECT list NAMA, AL1, AL2, TELP, KODE,
                ' NPWP.
                txtToko.Text = sValues(4)

            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Same pattern as the group field: an empty or unknown branch code opens the lookup
            ' instead of saving, and a known one triggers a save.
            If txtToko.Text = "" Or bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") = False Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP FROM MCABANG", _
                              "MCABANG", _
                              New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, True, _
                              New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, New Boolean() {True, True, True, True, True, True}, _
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

                    txtToko.Text = sValues(4)

                End If
            Else
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMSUPPLIER_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes the form while in browse state (cmdTambah enabled); during entry it cancels
    ''' instead, clearing the form and restoring the buttons.
    ''' </summary>
    Private Sub frMSUPPLIER_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMSUPPLIER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        ' All branch controls are hidden first and shown again only when bAdaToko is set, so the
        ' form's layout depends only on that flag.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        LabelControl8.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
            LabelControl8.Visible = True
        End If
    End Sub

    Private Sub frMSUPPLIER_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Clears the form, defaults the payable combo to its first entry and proposes the next numeric
    ''' supplier code.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Tambah, "") = False Then
            Exit Sub
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        cboHutang.SelectedIndex = 0
        ShowPopUpHutang()
        Dim oData As New DataSet
        ' Only codes made entirely of digits (optionally with a leading minus) are counted, so
        ' alphanumeric codes never affect numbering; an empty table gives IFNULL(NULL,0)+1 = 1.
        oData = GetDataSet("MSUPPLIER", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSUPPLIER WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The number is zero-padded to five digits: 41 becomes "00041". A value above 99999 is
        ' written in full without truncation.
        txtKode.Text = CInt(oData.Tables("MSUPPLIER").Rows(0).Item("KODE")).ToString("00000")
        txtKode.Focus()
    End Sub

    ''' <summary>
    ''' Leaves entry mode without saving: buttons back to browse state, fields cleared, focus on the
    ''' add button.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Edit, "") = False Then
            Exit Sub
        End If
        ' Three flags, one per AUTHORIZED, AUTHORIZED2 and AUTHORIZED3 setting in MSYSTEM; a blank
        ' setting leaves its flag False.
        Dim authorised(2) As Boolean

        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
            authorised(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
        End If
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
            authorised(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
        End If
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
            authorised(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
        End If
        ' Users matching none of the settings, except the ADMINISTRATOR user name, need
        ' bAuthorized. An existing True value is used once and reset; otherwise the dialog must
        ' set it before editing continues, and it is reset afterwards so each edit asks again.
        If authorised(0) = False And authorised(1) = False And authorised(2) = False Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bAuthorized = False Then
                    My.Forms.frmAuthorized.lblInfo.Text = "Master is Locked for your user level."
                    My.Forms.frmAuthorized.ShowDialog()
                    If bAuthorized = False Then Exit Sub
                    bAuthorized = False
                Else
                    bAuthorized = False
                End If
            End If
        End If

        setTombol(False)
        cmdUbah.Enabled = False
        ' The code becomes read-only because the UPDATE in SimpanData locates the row by this
        ' value.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As System.EventArgs) Handles cmdTabel.Click
        ' A missing branch is shown as '00'; the Cabang column's display flag follows bAdaToko.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1,AL2,BATAS_KREDIT,IFNULL(CABANG,'00') AS CABANG FROM MSUPPLIER ", _
                           "MSUPPLIER", _
                           New String() {"Nama", "Kode", "Alamat", "Alamat2", "Saldo Hutang", "Cabang"}, False, _
                           New String() {}, New Integer() {300, 50, 350, 100, 150, 60}, New Boolean() {True, True, True, True, True, IIf(bAdaToko, True, False)}, _
                           enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

            setTombol(True)
            ClearForm()
            ' Index 1 is KODE in the prompt's SELECT list, which is the key RefreshData loads.
            RefreshData(sValues(1))
            cmdTambah.Focus()

        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Hapus, "") = False Then
            Exit Sub
        End If
        ' After confirmation, the code checks five transaction tables for this supplier's code in
        ' SUPP, in order, and stops at the first match with a message, so the DELETE runs only for
        ' a supplier with no rows in any of them.
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TBELIA", "SUPP='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TRETURBELIA", "SUPP='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("THUTANGDAGANGAWAL", "SUPP='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPERSEDIAANAWALA", "SUPP='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TTERIMARETURA", "SUPP='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MSUPPLIER WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M7", eTipeProses.Cetak, "") = False Then
            Exit Sub
        End If
        ' Upper bound -1 gives empty arrays, so the report gets no caption or value parameters.
        Dim sFieldCaption(-1) As String
        Dim sFieldValue(-1) As String

        ' The report layout is loaded from Report\MSUPPLIER.repx under the application's startup
        ' folder.
        ShowReportRibbon(Application.StartupPath & "\Report\MSUPPLIER.repx", "", sFieldCaption, sFieldValue, _
            "Print Master Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

End Class
