' Maintains the branch records in the MCABANG table through add, edit, delete, lookup and print
' actions on one form. cmdTambah proposes the next numeric code and unlocks the fields, while
' cmdTabel picks a record through a prompt and RefreshData loads it and sets bEdit. cmdUbah
' unlocks a loaded record. SimpanData validates the fields, then inserts or updates depending on
' bEdit, and resets the form to its idle state. setTombol switches the form between that idle
' state and the editing state, and the form-level KeyDown maps function keys onto whichever
' buttons are enabled.
Imports BELREVEX.CELLULAR
Public Class frmCabang
    ''' <summary>
    ''' True when the fields show an existing record, which makes SimpanData update instead of
    ''' insert and makes DataIsValid skip the duplicate-code check.
    ''' </summary>
    Dim bEdit As Boolean = False

    Private Sub SetIconToolbar()
        ' Every button takes its picture from frmUtama's shared list at a fixed index, 1 through
        ' 7, so reordering that list changes these icons.
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives the idle state: only Tambah is enabled and the fields are read-only. False
    ''' enables Ubah, Hapus and Simpan and makes the fields editable, so callers that start an edit
    ''' switch Ubah or Hapus back off afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' LockedControl expects the opposite sense, since True there means editable.
        LockedControl(Not bCheck)
    End Sub
    Private Sub ClearForm()
        ' Clears the displayed values only; bEdit and the button states are left as they are, so
        ' callers set those themselves.
        txtKode.Text = "" : txtNama.Text = "" : txtAL1.Text = "" : txtAL2.Text = "" : txtTelp.Text = "" : txtNpwp.Text = ""
        txtFakturFooter.Text = "" : txtFooterGanti.Text = "" : txtFooterService.Text = "" : txtFooterService2.Text = ""
        cmdTambah.Focus()
    End Sub
    Private Sub LockedControl(ByVal bLocked As Boolean)
        ' txtKode is absent here, so its read-only state never changes through this method.
        txtNama.Properties.ReadOnly = Not bLocked : txtAL1.Properties.ReadOnly = Not bLocked : txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked : txtNpwp.Properties.ReadOnly = Not bLocked : txtFakturFooter.Properties.ReadOnly = Not bLocked
        txtFooterGanti.Properties.ReadOnly = Not bLocked : txtFooterService.Properties.ReadOnly = Not bLocked : txtFooterService2.Properties.ReadOnly = Not bLocked
    End Sub
    Private Function SqlKode(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function
    Private Function SqlText(ByVal sValue As String) As String
        ' Apostrophes are turned into backticks before escaping, so stored names and addresses
        ' never contain a straight quote. SqlKode keeps them, so codes are escaped without
        ' altering their text.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue.Replace("'", "`"))
    End Function
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MCABANG WHERE KODE='" & SqlKode(sKey) & "'"
            Dim MyData As New DataSet
            MyData = GetDataSet("MCABANG", sSQL)
            ' An unknown key clears the fields but leaves bEdit and the buttons unchanged.
            If MyData.Tables("MCABANG").Rows.Count > 0 Then
                txtKode.Text = MyData.Tables("MCABANG").Rows(0).Item("KODE").ToString
                txtNama.Text = MyData.Tables("MCABANG").Rows(0).Item("NAMA").ToString
                txtAL1.Text = MyData.Tables("MCABANG").Rows(0).Item("AL1").ToString
                txtAL2.Text = MyData.Tables("MCABANG").Rows(0).Item("AL2").ToString
                txtTelp.Text = MyData.Tables("MCABANG").Rows(0).Item("TELP").ToString
                txtNpwp.Text = MyData.Tables("MCABANG").Rows(0).Item("NPWP").ToString
                txtFakturFooter.Text = MyData.Tables("MCABANG").Rows(0).Item("FOOTER").ToString
                txtFooterGanti.Text = MyData.Tables("MCABANG").Rows(0).Item("FOOTER_GANTI").ToString
                txtFooterService.Text = MyData.Tables("MCABANG").Rows(0).Item("FOOTER_SERVICE").ToString
                txtFooterService2.Text = MyData.Tables("MCABANG").Rows(0).Item("FOOTER_SERVICE2").ToString
                ' Tambah stays enabled and the fields stay read-only, so a loaded record is only
                ' viewed until Ubah is pressed.
                cmdUbah.Enabled = True : cmdHapus.Enabled = True
                bEdit = True
            Else
                Call ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 16, "Error")
        End Try
    End Sub
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            If Not bEdit Then
                sSQL = "INSERT INTO MCABANG(KODE,NAMA,AL1,AL2,TELP,NPWP,TGL,FOOTER,FOOTER_GANTI,FOOTER_SERVICE,FOOTER_SERVICE2) VALUES("
                sSQL = sSQL & "'" & SqlKode(txtKode.Text) & "','" & SqlText(txtNama.Text) & "','" & SqlText(txtAL1.Text) & "','" & SqlText(txtAL2.Text) & "',"
                ' TGL is stamped with today's date as yyyy/MM/dd on insert and again on every
                ' update.
                sSQL = sSQL & "'" & SqlText(txtTelp.Text) & "','" & SqlText(txtNpwp.Text) & "','" & Now.ToString("yyyy/MM/dd") & "','" & SqlText(txtFakturFooter.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtFooterGanti.Text) & "','" & SqlText(txtFooterService.Text) & "','" & SqlText(txtFooterService2.Text) & "')"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MCABANG SET NAMA='" & SqlText(txtNama.Text) & "',AL1='" & SqlText(txtAL1.Text) & "',AL2='" & SqlText(txtAL2.Text) & "',"
                sSQL = sSQL & "TELP='" & SqlText(txtTelp.Text) & "',NPWP='" & SqlText(txtNpwp.Text) & "',TGL='" & Now.ToString("yyyy/MM/dd") & "',FOOTER='" & SqlText(txtFakturFooter.Text) & "',FOOTER_GANTI='" & SqlText(txtFooterGanti.Text) & "',"
                ' KODE is not changed on update; it only picks the row to change.
                sSQL = sSQL & "FOOTER_SERVICE='" & SqlText(txtFooterService.Text) & "',FOOTER_SERVICE2='" & SqlText(txtFooterService2.Text) & "' WHERE KODE='" & SqlKode(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' The insert branch needs no reset because bEdit is already False there.
                bEdit = False
            End If
            ' Runs only if the statement did not throw, because an exception jumps straight to the
            ' Catch and leaves the form in edit mode with the entered values kept.
            setTombol(True) : Call ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, 16, "Error")
        End Try
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", 64, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate check runs only for new records, because an edited record already owns
            ' its code.
            If Not bEdit Then
                If bValidFieldValue("MCABANG", "KODE='" & SqlKode(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", 64, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", 64, "Pesan")
                txtNama.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, 16, "Error")
        End Try
        ' Reached only after an exception, so a failed check blocks saving.
        Return False
    End Function

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL1.Focus()
    End Sub

    Private Sub txtAL1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL2.Focus()
    End Sub
    Private Sub txtAL2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then txtTelp.Focus()
    End Sub
    Private Sub txtTelp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then txtNpwp.Focus()
    End Sub
    Private Sub txtNpwp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNpwp.KeyDown
        If e.KeyCode = Keys.Enter Then txtFakturFooter.Focus()
    End Sub
    Private Sub txtFakturFooter_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFakturFooter.KeyDown
        If e.KeyCode = Keys.Enter Then txtFooterGanti.Focus()
    End Sub
    Private Sub txtFooterGanti_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFooterGanti.KeyDown
        If e.KeyCode = Keys.Enter Then txtFooterService.Focus()
    End Sub
    Private Sub txtFooterService_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFooterService.KeyDown
        If e.KeyCode = Keys.Enter Then txtFooterService2.Focus()
    End Sub
    Private Sub txtFooterService2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFooterService2.KeyDown
        ' Enter moves through the fields in tab-like order, and on the last field it saves, but
        ' only if Simpan is enabled.
        If e.KeyCode = Keys.Enter Then cmdSimpan.PerformClick()
    End Sub


    Private Sub frmCabang_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frmCabang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form when idle, which includes a record loaded for viewing. During an
        ' add or edit it discards the input and returns to idle.
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True) : Call ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key acts only when its button is enabled, so shortcuts follow the same
            ' state rules as the mouse.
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

    Private Sub frmCabang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts in the idle state with the fields read-only.
        cmdTambah.Focus() : Call SetIconToolbar() : Call setTombol(True)
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Every action except viewing and exiting first checks the user's level against permission
        ' "M0" for its own kind of operation.
        If Not cekPermission(iLevelUser, "M0", eTipeProses.tambahProses, "") Then Exit Sub

        ' Ubah and Hapus are switched off again because setTombol(False) turned them on, leaving
        ' only Simpan for a new record.
        setTombol(False) : cmdUbah.Enabled = False : cmdHapus.Enabled = False
        Call ClearForm() : bEdit = False

        Dim MyData As New DataSet
        ' Takes the highest all-digit KODE plus one, so codes with letters are ignored. With "01",
        ' "07" and "AB" stored, MAX gives 7 and the next code is 8. An empty table gives 0+1 =
        ' 1.
        MyData = GetDataSet("MCABANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MCABANG WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The number is padded to at least two digits, so 8 becomes "08", while 123 stays "123".
        txtKode.Text = CInt(MyData.Tables("MCABANG").Rows(0).Item("KODE")).ToString("00")

        txtNama.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True) : Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M0", eTipeProses.ubahProses, "") Then Exit Sub

        ' Hapus stays enabled during an edit, so the record can still be deleted from here.
        setTombol(False) : cmdUbah.Enabled = False
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Call SimpanData()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' The prompt excludes the code "00", so that record can't be loaded or edited through this
        ' form.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,AL1,AL2,TELP,KODE,NPWP " & _
                      "FROM MCABANG WHERE KODE<>'00'", "MCABANG", _
                      New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode", "NPWP"}, _
                      True, New String() {}, New Integer() {300, 200, 200, 75, 60, 80}, _
                      New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Index 4 is the fifth column of the SELECT list, KODE, so reordering the columns
            ' changes which value is loaded.
            Call RefreshData(sValues(4))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M0", eTipeProses.hapusProses, "") Then Exit Sub
        ' 36 is the Yes/No buttons with a question icon, and 6 is the Yes answer.
        If MsgBox("Anda yakin ingin menghapus data di atas?", 36, "Perhatian") = 6 Then
            ' A branch still referenced by any MLOGIN row is refused before the DELETE runs.
            If bValidFieldValue("MLOGIN", "CABANG='" & SqlKode(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena Toko sudah digunakan di master User.", 64, "Pesan") : Exit Sub
            End If
            sSQL = "DELETE FROM MCABANG WHERE KODE='" & SqlKode(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True) : ClearForm() : cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M0", eTipeProses.cetak, "") Then Exit Sub

        Dim sNFormulaKey() As String = {}
        Dim sNFormulaValues() As String = {}
        ' The report layout is loaded from the Report folder next to the executable, with no
        ' formula keys or values passed.
        Call ShowReportRibbon(Application.StartupPath & "\Report\MCABANG.repx", "", sNFormulaKey, sNFormulaValues, "Print Master Toko", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
End Class
