' Drives the MPELANGGAN master form. Toolbar buttons and their function-key shortcuts create,
' edit, delete, print and browse records, and prompt dialogs look up related codes. setTombol and
' ClearForm are called together to return the form to its browsing state, and the Escape key
' checks whether cmdTambah is enabled to tell browsing from editing. Lookups read the shared
' sValues array that ShowPrompt fills, and each code box refills its name box whenever it changes.
' Navigation numbers every code in a temporary table and steps by ID, and the refresh buttons call
' UpdateBatasKreditPelanggan for one code or for all of them.
Imports BELREVEX.CELLULAR

Partial Public Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frMPELANGGAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape has two meanings. When cmdTambah is enabled the form is browsing and Escape
        ' closes it; otherwise an add or edit is in progress and Escape abandons it by restoring
        ' the buttons and clearing the fields.
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                Call setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each shortcut clicks its button only when that button is enabled, so the keyboard
            ' follows the same state rules as the mouse.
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
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If Me.cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If Me.cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        End If
    End Sub

    Private Sub frMPELANGGAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        Call setTombol(True)
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        LabelControl9.Visible = False
        ' The four store-related controls are hidden first and shown again only when bAdaToko is
        ' set.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
            LabelControl9.Visible = True
        End If
    End Sub
    Private Sub frMPELANGGAN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' The permission check runs before any state changes, so a refused user leaves the form
        ' exactly as it was.
        If cekPermission(iLevelUser, "M10", eTipeProses.Tambah, "") = False Then Exit Sub
        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        Call ClearForm()
        bEdit = False

        ' Defaults are set only after ClearForm, so the clearing cannot wipe them.
        ' ShowPopUpPiutang then runs against the first cboPiutang entry.
        cboPiutang.SelectedIndex = 0
        cboTipePelanggan.SelectedIndex = 0
        Call ShowPopUpPiutang()
        chkAktif.Checked = True

        Dim ds As New DataSet
        ' Only codes made up entirely of digits, with an optional leading minus, take part. The
        ' highest one cast to an integer, plus one, becomes the next code, and IFNULL yields 1
        ' when there are none. For example, codes 00041 and A12 give 42, which is formatted as
        ' 00042.
        ds = GetDataSet("MPELANGGAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MPELANGGAN WHERE KODE REGEXP '^-?[0-9]+$'")
        Dim kd As String = ""
        ' The five-digit string is compared as a number. From 99999 upward kd stays empty and the
        ' user must type a code; below that the padded number is used.
        If CInt(ds.Tables("MPELANGGAN").Rows(0)("KODE")).ToString("00000") >= 99999 Then
        Else
            kd = CInt(ds.Tables("MPELANGGAN").Rows(0)("KODE")).ToString("00000")
        End If

        txtKode.Text = kd

        'bukan txtmyid krn kode tdk autoincrement
        txtKode.Focus()


    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.Ubah, "") = False Then Exit Sub
        ' Each of the three flags becomes true only when the matching MSYSTEM AUTHORIZED value is
        ' non-empty and equals the user level, ignoring case.
        Dim bAuth(2) As Boolean
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then bAuth(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then bAuth(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then bAuth(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
        If bAuth(0) = False And bAuth(1) = False And bAuth(2) = False Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                ' With no matching level and a user other than ADMINISTRATOR, an earlier
                ' authorization in bAuthorized is accepted, or else the dialog must set it. In
                ' both paths the flag is reset to False, so each authorization covers a single
                ' edit.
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

        Call setTombol(False)
        cmdUbah.Enabled = False


        ' The code box is made read-only during an edit, so the record's key cannot change. The
        ' name box gets the focus instead.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()

    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        Dim arField() As String = {"Nama", "Kode", "Alamat", "Alamat2", "Saldo Piutang", "Cabang"}
        Dim arLebar() As Integer = {300, 50, 350, 100, 150, 60}
        ' The last flag, for the Cabang column, follows bAdaToko, the same setting that shows the
        ' store fields in Load.
        Dim arSembunyi() As Boolean = {True, True, True, True, True, IIf(bAdaToko, True, False)}
        Dim arJudulCari() As String = {"NAMA"}
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1,AL2,BATAS_KREDIT,IFNULL(CABANG,'') AS CABANG FROM MPELANGGAN ", "MPELANGGAN", arField, False, arJudulCari, arLebar, arSembunyi, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Call setTombol(True)
            Call ClearForm()
            ' sValues(1) is KODE because KODE is the second column of the prompt query.
            Call RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.Hapus, "") = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Deletion is refused if the code appears in any of TJUALA, TRETURJUALA or
            ' TPIUTANGDAGANGAWAL, checked in that order; the first hit shows the message and
            ' stops.
            If bValidFieldValue("TJUALA", "PELANGGAN='" + EscapeSql(txtKode.Text) + "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TRETURJUALA", "PELANGGAN='" + EscapeSql(txtKode.Text) + "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TPIUTANGDAGANGAWAL", "PELANGGAN='" + EscapeSql(txtKode.Text) + "'") Then
                MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MPELANGGAN WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            Call setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If cekPermission(iLevelUser, "M10", eTipeProses.Print, "") = False Then Exit Sub
        Dim sField() As String = {}
        Dim sValue() As String = {}
        ' The report layout is loaded from the Report folder under the application's startup path.
        ' The field and value arrays are passed empty.
        Call ShowReportRibbon(Application.StartupPath + "\Report\MPELANGGAN.repx", "", sField, sValue, "Print Master Pelanggan",
                              False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtKlp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlp.ButtonClick
        Dim arField() As String = {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}
        Dim arLebar() As Integer = {200, 50, 100, 0}
        Dim arSembunyi() As Boolean = {True, True, True, False}
        Dim arJudulCari() As String = {"INISIAL", "SUB_INDEX"}
        ' The CASE indents NAMA by three spaces for each SUB_INDEX level above 2, so level 4 gets
        ' six spaces. A SUB_INDEX outside 2 to 7 yields a null name.
        If ShowPrompt("Prompt Kelompok Pelanggan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", arField, False, arJudulCari, arLebar, arSembunyi, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(2) is the KODE2 column, the third column of the query.
            txtKlp.Text = sValues(2)
        End If
    End Sub

    Private Sub txtKlp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlp.EditValueChanged
        ' Every edit repeats the lookup; a code with no match gives the empty default, which
        ' clears the name box.
        txtNamaKlp.Text = GetFieldValue("MKLPPELANGGAN", "KODE='" + EscapeSql(txtKlp.Text) + "'", "NAMA", "")
    End Sub
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        Dim arField() As String = {"Kode", "Nama"}
        Dim arLebar() As Integer = {100, 200}
        Dim arSembunyi() As Boolean = {True, True}
        Dim arJudulCari() As String = {"NAMA"}
        If ShowPrompt("Prompt Salesman", "SELECT KODE,NAMA FROM MSALESMAN", "MSALESMAN", arField, False, arJudulCari, arLebar, arSembunyi, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(0)
        End If
    End Sub
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" + EscapeSql(txtSalesman.Text) + "'", "NAMA", "")
    End Sub
    Private Sub txtKlpHarga_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpHarga.EditValueChanged
        ' Unlike the other lookups, this one matches KODE_HARGA and reads NAMA_HARGA.
        txtNamaKlpHarga.Text = GetFieldValue("MKLPHARGA", "KODE_HARGA='" + EscapeSql(txtKlpHarga.Text) + "'", "NAMA_HARGA", "")
    End Sub

    Private Sub txtKreditLimit_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKreditLimit.EditValueChanged
    End Sub

    Private Sub GetNavigation(KODE As String, bNext As Boolean)
        Try
            ' With no current code there is nothing to step from, so the first row the database
            ' returns is loaded instead.
            If KODE = "" Then
                sSQL = "SELECT KODE FROM MPELANGGAN LIMIT 1"
                Dim ds4 As New DataSet
                ds4 = GetDataSet("MPELANGGAN", sSQL)
                If ds4.Tables("MPELANGGAN").Rows.Count > 0 Then
                    RefreshData(ds4.Tables("MPELANGGAN").Rows(0)("KODE").ToString)
                End If
                Exit Sub
            End If
            'CREATE TEMPORARY TABLE
            Dim sConString As String = ""
            ' A dedicated connection is built from the stored settings, with the password
            ' decrypted, because a MySQL temporary table exists only in the session that created
            ' it. Every statement for NAVIGATION must use this CnStr.
            sConString = "Server=" + GetSetting(sID + CL, "Database", "Server", "") + ";"
            sConString += "Port=" + GetSetting(sID + CL, "Database", "Port", "3306") + ";"
            sConString += "User ID=" + GetSetting(sID + CL, "Database", "User", "") + ";"
            sConString += "Password=" + Decrypt_Word(GetSetting(sID + CL, "Database", "Password", "")) + ";"
            sConString += "Database=" + GetSetting(sID + CL, "Database", "Database", "") & ""

            Dim CnStr As New MySql.Data.MySqlClient.MySqlConnection(sConString)
            CnStr.Open()
            Try
            ' AUTO_INCREMENT numbers the codes 1, 2, 3 and so on in insert order, which gives each
            ' code a neighbour at ID plus or minus one.
            sSQL = "CREATE TEMPORARY TABLE NAVIGATION(ID INT NOT NULL AUTO_INCREMENT,KODE VARCHAR(20) NULL,PRIMARY KEY(ID))" & vbCrLf
            ExecuteSQL_Single(CnStr, sSQL)

            'TEMPORARY TABLE
            sSQL = "INSERT INTO NAVIGATION(KODE)" & vbCrLf
            sSQL += "SELECT KODE FROM MPELANGGAN "
            ExecuteSQL_Single(CnStr, sSQL)

            Dim ds As New DataSet
            ' If the current code is not found in NAVIGATION, nothing is loaded and no message is
            ' shown.
            ds = GetDataSetSingle(CnStr, "NAVIGATION", "SELECT * FROM NAVIGATION WHERE KODE='" + EscapeSql(KODE) + "'")
            If ds.Tables("NAVIGATION").Rows.Count > 0 Then
                Dim dsNavi As New DataSet
                If bNext Then
                    ' Example: if the current code sits at ID 5, next reads ID 6 and previous
                    ' reads ID 4. A missing neighbour leads to the end-of-data messages.
                    dsNavi = GetDataSetSingle(CnStr, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" + CStr(CInt(ds.Tables("NAVIGATION").Rows(0)("ID")) + 1) + " ")
                Else
                    dsNavi = GetDataSetSingle(CnStr, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" + CStr(CInt(ds.Tables("NAVIGATION").Rows(0)("ID")) - 1) + " ")
                End If

                If dsNavi.Tables("FAKTUR").Rows.Count > 0 Then
                    RefreshData(dsNavi.Tables("FAKTUR").Rows(0)("KODE").ToString)
                Else
                    If bNext Then
                        MsgBox("Data Terakhir", MsgBoxStyle.Information)
                    Else
                        MsgBox("Data Awal", MsgBoxStyle.Information)
                    End If
                End If
            End If
            Finally
                ' The table is dropped and the connection closed in Finally, so both happen even
                ' when a query fails. Errors still reach the outer Catch.
                ExecuteSQL_Single(CnStr, "DROP TEMPORARY TABLE IF EXISTS NAVIGATION")
                CnStr.Close()
            End Try

        Catch ex As Exception
            ' Any failure, including the connection failing to open, ends in a message box rather
            ' than an unhandled exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pesan")
        End Try
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Call GetNavigation(txtKode.Text, True)
    End Sub
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Call GetNavigation(txtKode.Text, False)
    End Sub

    Private Sub cmdRefreshPiutang_Click(sender As Object, e As EventArgs) Handles cmdRefreshPiutang.Click
        If txtKode.Text <> "" Then
            ' The balance is recomputed first and then reloaded, so the form shows the new value.
            UpdateBatasKreditPelanggan(txtKode.Text)
            RefreshData(txtKode.Text)
        End If
    End Sub
    Private Sub cmdRefreshAllPiutang_Click(sender As Object, e As EventArgs) Handles cmdRefreshAllPiutang.Click

        If MsgBox("Proses ini akan memperbaharui sisa piutang untuk semua pelanggan. Apakah proses akan dilanjutkan?",
                  MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Proses Refresh Sisa Hutang :") = MsgBoxResult.Yes Then
            sSQL = "SELECT KODE,NAMA FROM MPELANGGAN"
            Dim ds As New DataSet
            ds = GetDataSet("MPELANGGAN", sSQL)
            If ds.Tables("MPELANGGAN").Rows.Count > 0 Then
                ' The progress maximum equals the row count and each customer advances it by one
                ' step. The Update calls repaint the label and bar because the loop runs on the UI
                ' thread without yielding.
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = ds.Tables("MPELANGGAN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                For K As Integer = 0 To ds.Tables("MPELANGGAN").Rows.Count - 1
                    Dim kodepelanggan As String = ds.Tables("MPELANGGAN").Rows(K)("KODE").ToString
                    Dim namapelanggan As String = ds.Tables("MPELANGGAN").Rows(K)("NAMA").ToString
                    frmProgress.lblInfo.Text = namapelanggan
                    frmProgress.lblInfo.Update()
                    UpdateBatasKreditPelanggan(kodepelanggan)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Function EscapeSql(ByVal value As String) As String
        ' Nothing becomes an empty string. Backslashes are doubled because MySQL treats them as
        ' escapes by default, and single quotes are doubled so they stay inside the literal. For
        ' example, O'Ra\x becomes O''Ra\\x.
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
