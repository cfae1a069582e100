' Maintains TUMJUAL records, each holding an amount from a customer in MPELANGGAN, two
' payment-type codes, an optional branch and four note lines, and prints a receipt for the record
' shown. The toolbar drives a two-state cycle kept by setTombol. In browse mode cmdTabel picks a
' record through ShowPrompt and RefreshData fills the fields. In edit mode, entered from
' cmdTambah_Click or cmdUbah_Click, the inputs are enabled and bEdit decides whether SimpanData
' inserts or updates once DataIsValid passes. Lookup prompts hand back the picked row in the
' shared sValues array, and globals such as sUserName, bAdaToko and sToko shape queries and
' validation.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Public Class frmUangMukaJual
    ''' <summary>
    ''' Chooses the write in SimpanData: False inserts a new row, True updates the row keyed by
    ''' txtFaktur. Only cmdUbah_Click sets it True; cmdTambah_Click and SimpanData reset it to
    ''' False.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Makes a value usable inside a single-quoted SQL literal for the string-built queries in this
    ''' form, and turns Nothing into an empty string instead of failing. MySqlHelper.EscapeString
    ''' backslash-escapes quotes, so a code such as AB'C stays inside its literal.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Every toolbar button takes its image from the main form's shared ToolbarImageList2, at
    ''' indices 1 to 7 in button order, so reordering that list changes these icons.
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

    'mengaktifkan tombol process
    Private Sub setTombol(ByVal bCheck As Boolean)
        ' True gives browse mode: add and table are enabled, edit, delete and save are disabled,
        ' and the inputs are disabled. False gives the reverse for edit mode. LockedControl
        ' receives Not bCheck because its argument is the Enabled value itself. Callers that need
        ' a narrower state, such as cmdUbah_Click, adjust the buttons after this call.
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    '    'mengosongkan isi form untuk kebutuhan tambah data
    Private Sub ClearForm()
        ' txtNamaTipeBayar and txtNamaTipeBayar2 are not set here; they follow their codes through
        ' the EditValueChanged handlers as the codes are blanked. dtTgl is left empty, so a new
        ' entry gets its date from cmdTambah_Click after this call.
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtPelanggan.Text = ""
        txtTipeBayar.Text = ""
        txtTipeBayar2.Text = ""
        txtNamaPelanggan.Text = ""
        txtSaldo.Value = 0.0
        txtKet.Text = ""
        txtKet2.Text = ""
        txtKet3.Text = ""
        txtKet4.Text = ""
    End Sub

    '    ' mengatur enable dan disable object
    Private Sub LockedControl(ByVal bLocked As Boolean)
        ' The argument goes straight to Enabled, so True opens the fields for input. The name
        ' boxes are toggled along with their codes even though lookups fill them.
        txtFaktur.Enabled = bLocked
        txtRef.Enabled = bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Enabled = bLocked
        dtTgl.Enabled = bLocked
        txtPelanggan.Enabled = bLocked
        txtNamaPelanggan.Enabled = bLocked
        txtTipeBayar.Enabled = bLocked
        txtTipeBayar2.Enabled = bLocked
        txtSaldo.Enabled = bLocked
        txtKet.Enabled = bLocked
        txtKet2.Enabled = bLocked
        txtKet3.Enabled = bLocked
        txtKet4.Enabled = bLocked
    End Sub

    '    ' isi data ke dalam window
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' Loads only the first matching row, keyed by NO_FAKTUR. When nothing matches, the
            ' form is cleared instead and cmdUbah and cmdHapus keep whatever state they already
            ' had.
            sSQL = "SELECT * FROM TUMJUAL WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TUMJUAL", sSQL)
            If ds.Tables("TUMJUAL").Rows.Count > 0 Then
                ' Setting the code fields fires their EditValueChanged handlers, which fill the
                ' customer, payment-type and branch names, so those names are not read from the
                ' row.
                txtFaktur.Text = ds.Tables("TUMJUAL").Rows(0)!NO_FAKTUR.ToString
                txtRef.Text = ds.Tables("TUMJUAL").Rows(0)!REF.ToString
                txtToko.Text = ds.Tables("TUMJUAL").Rows(0)!CABANG.ToString
                dtTgl.DateTime = ds.Tables("TUMJUAL").Rows(0)!TGL
                txtPelanggan.Text = ds.Tables("TUMJUAL").Rows(0)!PELANGGAN.ToString
                txtTipeBayar.Text = ds.Tables("TUMJUAL").Rows(0)!TIPE_BAYAR.ToString
                txtTipeBayar2.Text = ds.Tables("TUMJUAL").Rows(0)!TIPE_BAYAR2.ToString
                ' CDbl needs a numeric NILAI. A conversion failure jumps to the Catch, leaving
                ' earlier fields filled and the later ones still holding their previous values.
                txtSaldo.Value = CDbl(ds.Tables("TUMJUAL").Rows(0)!NILAI)
                txtKet.Text = ds.Tables("TUMJUAL").Rows(0)!KET.ToString
                txtKet2.Text = ds.Tables("TUMJUAL").Rows(0)!KET2.ToString
                txtKet3.Text = ds.Tables("TUMJUAL").Rows(0)!KET3.ToString
                txtKet4.Text = ds.Tables("TUMJUAL").Rows(0)!KET4.ToString
                ' Edit and delete become available only after a record has actually been found.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            ' Errors are shown but not rethrown, so a caller such as cmdTabel_Click carries on
            ' with its next steps.
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    'periksa validasi data sebelum disimpan
    'jika fungsi mengembalikan nilai TRUE berarti data valid
    ''' <summary>
    ''' Saves the down payment once DataIsValid passes: a new one (bEdit False) is inserted with the
    ''' balance-order numbers (INPOS_TB, INPOS_TB2) of its two payment types, an edited one is
    ''' updated. The form then returns to browse mode and keeps the record shown for printing.
    ''' </summary>
    Private Sub SimpanData()
        ' On a validation failure the form stays in edit mode, with focus on the field DataIsValid
        ' rejected.
        If Not DataIsValid() Then Exit Sub
        ' Position fixes the @p numbers: REF @p0, branch @p1, TGL @p2, customer @p3, amount @p4,
        ' the four notes @p5 to @p8, NO_FAKTUR @p9, and the two payment types @p10 and @p11. The
        ' branch is the typed code when bAdaToko is on and the global sToko otherwise.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtPelanggan.Text, txtSaldo.Value, txtKet.Text, txtKet2.Text,
                                  txtKet3.Text, txtKet4.Text, txtFaktur.Text, txtTipeBayar.Text, txtTipeBayar2.Text}
        If Not bEdit Then
            ' For an insert the two GetInposTB results are appended as @p12 and @p13, giving 14
            ' values for the 14 placeholders, and ICETAK is written as 0.
            ExecuteSQLParam("INSERT INTO TUMJUAL(REF,CABANG,TGL,PELANGGAN,NILAI,KET,KET2,KET3,KET4,NO_FAKTUR,TIPE_BAYAR,TIPE_BAYAR2,INPOS_TB,INPOS_TB2,ICETAK) " &
                            "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,0)",
                            oNilai.Concat({GetInposTB(txtTipeBayar.Text, dtTgl.DateTime), GetInposTB(txtTipeBayar2.Text, dtTgl.DateTime)}).ToArray)
        Else
            ' The UPDATE uses only @p0 to @p9, so TIPE_BAYAR, TIPE_BAYAR2 and the INPOS values
            ' stay as inserted. This matches cmdUbah_Click disabling both payment-type fields.
            ExecuteSQLParam("UPDATE TUMJUAL SET REF=@p0,CABANG=@p1,TGL=@p2,PELANGGAN=@p3,NILAI=@p4,KET=@p5,KET2=@p6,KET3=@p7,KET4=@p8 WHERE NO_FAKTUR=@p9", oNilai)
        End If
        ' These two steps run only after validation passed, because the early Exit Sub skips them.
        bEdit = False
        setTombol(True)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, focusing that field. First the
    ''' customer must be filled and exist in MPELANGGAN. The first payment type must be filled,
    ''' exist with TIPE '6' and not be listed for the user, and the second likewise but with TIPE
    ''' other than '6'. The branch is checked last. If an exception occurs, the message is shown and
    ''' the function ends without a Return, so it yields the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", vbInformation, "Pesan")
                txtPelanggan.Focus()
                Return False
            ElseIf Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", vbInformation, "Pesan")
                txtPelanggan.Focus()
                Return False
            ElseIf txtTipeBayar.Text = "" Then
                MsgBox("Tipe Bayar Uang Muka tidak boleh kosong.", vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Return False
            ElseIf Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "' AND TIPE='6'") Then
                MsgBox("Salah pengisian di kolom Tipe Bayar Uang Muka.", vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Return False
            ElseIf bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlText(sUserName) & "' AND KODE='" & SqlText(txtTipeBayar.Text) & "'") Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Return False
            ElseIf txtTipeBayar2.Text = "" Then
                MsgBox("Terima ke Tipe Bayar tidak boleh kosong.", vbInformation, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            ElseIf Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "' AND TIPE<>'6'") Then
                MsgBox("Salah pengisian di kolom Terima ke Tipe bayar.", vbInformation, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            ElseIf bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlText(sUserName) & "' AND KODE='" & SqlText(txtTipeBayar2.Text) & "'") Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", vbInformation, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            Else
                ' The branch is checked only when branch entry is on. The code in sTokoPusat is
                ' accepted without a lookup, and any other code must exist in MCABANG.
                If bAdaToko Then
                    If txtToko.Text = "" Then
                        MsgBox("Cabang tidak boleh kosong.", vbInformation, "Pesan")
                        txtToko.Focus()
                        Return False
                    ElseIf txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", vbInformation, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter moves through the fields in this order: Ref, branch (only when bAdaToko), date,
    ''' customer, first payment type, second payment type, amount, the four notes, and finally Save.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch list. Enter opens it only when the box is empty, and otherwise
    ''' moves on without checking the code, leaving that to DataIsValid. KODE is the second column
    ''' of the prompt, so sValues(1) is the picked code.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        'IF tombol yang ditekan adl Enter, maka fokus berpindah ke kontrol
        'TxtSupp
        If e.KeyCode = Keys.Enter Then txtPelanggan.Focus()
    End Sub

    ''' <summary>
    ''' The picker lists only customers with AKTIF=1, in the column order NAMA, KODE, AL1, so
    ''' sValues(1) is the customer code.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                     New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        'IF tombol yang ditekan adl Enter DAN Textbox kosong
        If e.KeyCode = Keys.Enter Then
            ' Or evaluates both sides, so the MPELANGGAN lookup runs even for an empty box. A
            ' non-empty code that exists there, active or not, moves focus on. Otherwise the
            ' picker opens and focus stays, so Enter must be pressed again after a pick.
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                txtTipeBayar.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", _
                     New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'") Then
                ' The existence check accepts any MTIPEBAYAR code whatever its TIPE, while the
                ' picker offers only TIPE '6' codes not blocked for sUserName in MLOGIN_TIPEBAYAR.
                ' DataIsValid applies the full rule at save.
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE='6' AND B.KODE IS NULL", "MTIPEBAYAR", _
                New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
                New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                txtTipeBayar2.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE='6' AND B.KODE IS NULL", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE='6' AND B.KODE IS NULL", "MTIPEBAYAR", _
        New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
        New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the shown payment-type name in step with the code on every change, whether typed,
    ''' picked or loaded by RefreshData. An unknown code yields the empty default.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same flow as txtTipeBayar_KeyDown, except the picker offers codes whose TIPE is not
            ' '6', which is the set DataIsValid requires for the receiving type.
            If txtTipeBayar2.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", "MTIPEBAYAR", _
                New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
                New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                    txtTipeBayar2.Text = sValues(1)
                End If
            Else
                txtSaldo.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar2.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar2.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & sUserName & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", "MTIPEBAYAR", _
                    New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, _
                    New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar2.EditValueChanged
        txtNamaTipeBayar2.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSaldo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaldo.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet.Focus()
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet2.Focus()
    End Sub

    Private Sub txtKet2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet2.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet3.Focus()
    End Sub

    Private Sub txtKet3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet3.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet4.Focus()
    End Sub

    Private Sub txtKet4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet4.KeyDown
        ' Enter on the last note saves through the same path as the Save button, including
        ' validation.
        If e.KeyCode = Keys.Enter Then cmdSimpan.PerformClick()
    End Sub

    Private Sub frmUangMukaJual_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, passing the shown faktur number to UNLOCKED. With a cleared form
        ' that number is empty.
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
    End Sub

    Private Sub frmUangMukaJual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape steps back one level. It hides the print panel if shown, closes the form in
        ' browse mode, and otherwise abandons the entry and returns to a cleared browse mode. F4
        ' to F7 and F12 press their toolbar buttons only while those buttons are enabled, so the
        ' shortcuts follow the same mode rules.
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(ModuleProject.eJTrans.HutangDagang, txtFaktur.Text)
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            '' Tombol untuk menambah data
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            '' Tombol untuk mengubah data
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            '' Tombol untuk menghapus data
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            '' Tombol untuk tampil Table
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            '' Tombol untuk berkas simpan
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows edit info only for a faktur that is already saved in TUMJUAL.
            If Not bValidFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then Exit Sub
            'Menampilkan info user
            ShowInfoUserEdit(eJTrans.UangMukaJual, txtFaktur.Text)
        ElseIf e.Shift And e.KeyCode = Keys.F10 Then
            ' Shift+F10 deletes the faktur's TNERACATRADING rows only under four conditions: the
            ' faktur is saved, such rows exist, the user's MLOGIN.UNPOST is "1", and the user
            ' confirms. The TUMJUAL row itself is kept.
            If Not bValidFieldValue("TUMJUAL", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then Exit Sub
            If Not bValidFieldValue("TNERACATRADING", "NOBUK='" & SqlText(txtFaktur.Text) & "'") Then Exit Sub
            If GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "UNPOST", "").ToString = "1" Then
                'hapus data
                If MsgBox("Faktur " & txtFaktur.Text & " akan di Unpost dari GL?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing) = vbYes Then
                    sSQL = "DELETE FROM TNERACATRADING WHERE NOBUK='" & SqlText(txtFaktur.Text) & "' "
                    ExecuteSQL(sSQL)
                    MsgBox("Unpost berhasil", vbInformation + vbOKOnly, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub frmUangMukaJual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts in browse mode with printing off, because nothing is loaded yet. The branch
        ' controls are shown only when bAdaToko is on, which matches the branch rules in
        ' DataIsValid, SimpanData and txtRef_KeyDown.
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    Private Sub frmUangMukaJual_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' After the TF3 add-permission check, the form switches to edit mode and is cleared before
        ' the date is set, since ClearForm blanks dtTgl. The faktur number is generated from that
        ' date and is not recomputed if the date is changed later.
        If cekPermission(iLevelUser, "TF3", eTipeProses.Tambah, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.UangMukaJual, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' Editing is refused once a TPENERIMAANB row references this faktur in UANG_MUKA. Next the
        ' TF3 edit permission is checked, then the record lock. If bFakturLocked reports the
        ' faktur locked, the sub exits silently; otherwise LOCKED takes the lock.
        If bValidFieldValue("TPENERIMAANB", "UANG_MUKA='" & SqlText(txtFaktur.Text) & "'") Then
            MsgBox("Tidak bisa diubah karena sudah digunakan di Penerimaan", MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If
        If cekPermission(iLevelUser, "TF3", eTipeProses.Edit, "") = False Then Exit Sub
        If Not bFakturLocked(eJTrans.UangMukaJual, txtFaktur.Text) Then
            LOCKED(eJTrans.UangMukaJual, txtFaktur.Text)
        Else
            Exit Sub
        End If
        'DETIL TASKS
        'mengatur button
        'jika btnTambah.Enabled = TRUE
        'dan btnUbah.Enabled = FALSE
        'dan btnHapus.Enabled = FALSE
        'dan cmbSimpan.Enabled = TRUE
        'jika btnTambah.Enabled = FALSE
        'dan btnUbah.Enabled = TRUE
        'dan btnHapus.Enabled = TRUE
        'dan btnSimpan.Enabled = FALSE
        setTombol(False)
        ' Beyond setTombol(False), table browsing is disabled and the payment types are frozen,
        ' and below the branch box is too, so the update can change only the remaining fields.
        ' cmdHapus stays enabled from setTombol.
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False
        txtTipeBayar.Enabled = False
        txtTipeBayar2.Enabled = False
        'fokuskan ke txtRef
        txtRef.Focus()
        txtToko.Enabled = False
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
        ' The steps after SimpanData run unconditionally. UNLOCKED gets the faktur number, table
        ' browsing and printing are enabled, and focus moves to Print.
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
        'tombolcmdTabel.Enabled
        cmdTabel.Enabled = True
        cmdCetak.Enabled = True
        cmdCetak.Focus()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode the list covers every branch when bAdaToko is on, and only sToko's
        ' rows otherwise. Without multi-branch, bONLINE limits the list to rows dated in the
        ' current month and year of Now. The inner joins drop rows whose customer or first payment
        ' type is missing from the master tables.
        If bMultiToko Then
            'mengisi variabel sSQL
            sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
                IIf(bAdaToko, "", "WHERE CABANG='" & sToko & "' ")
        Else
            'Jika client/server atau single user, maka query tidak memakai cabang
            'mengisi variabel sSQL
            sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE "
            If bONLINE Then sSQL = sSQL & "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
        End If
        ' NO_FAKTUR is the first column, so sValues(0) is the picked key passed to RefreshData.
        ' The list is sorted by NO_FAKTUR descending.
        If ShowPrompt("Prompt Uang Muka Penjualan", sSQL, "TUMJUAL", _
                   New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cara Bayar", "Saldo"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 120, 120}, _
                   New Boolean() {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            '*** Menampilkan data pada controlnya
            RefreshData(sValues(0))
            cmdTambah.Focus()
            cmdCetak.Enabled = True
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        ' The order is TF3 delete permission, then confirmation, then the TPENERIMAANB usage
        ' check, so a record in use is refused only after the user confirms.
        ' UpdateBatasKreditSupplier is called with the customer code still in the form, which is
        ' why ClearForm comes after it.
        If cekPermission(iLevelUser, "TF3", eTipeProses.Hapus, "") = False Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = vbYes Then
            If bValidFieldValue("TPENERIMAANB", "UANG_MUKA='" & SqlText(txtFaktur.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di Penerimaan", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TUMJUAL WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            UpdateBatasKreditSupplier(txtPelanggan.Text)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdCetak.Enabled = False
        End If
    End Sub

    '    'ketika nilai txtKodeSupp berubah
    '    'tampilkan nama supplier pada txtNamaSupp
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Only active customers get a name here. An inactive code that passes DataIsValid
        ' therefore shows a blank name, and that blank name is what the receipt prints as sSUPP.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' The branch name follows the code on every change, and unknown codes give the empty
        ' default.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        'di tengah tampilan form
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub txtKet4_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKet4.EditValueChanged

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Prints the receipt after a TF3 print-permission check, filtering FUMJual.repx to the
        ' shown NO_FAKTUR. Values pair with SParam by position. First come the company name, two
        ' address lines, phone and fax from MSYSTEM. Then come the customer name, the amount in
        ' words from TERBILANG with "#" removed and trimmed, and the first payment type as "[code]
        ' name".
        If Not cekPermission(iLevelUser, "TF3", eTipeProses.Cetak, "") Then Exit Sub
        Dim SParam() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sSUPP", "sUANG", "sTIPEBAYAR"}
        Dim SValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString, _
                                  txtNamaPelanggan.Text, _
                                  TERBILANG(txtSaldo.Value).Replace("#", "").Trim, _
                                  "[" & txtTipeBayar.Text & "] " & txtNamaTipeBayar.Text}
        ShowReportRibbon(Application.StartupPath & "\Report\FUMJual.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                        SParam, SValue, "Print Bukti Penerimaan Uang Muka", False, True, "", "", Nothing, Nothing, _
                        ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' Identical to SimpleButton1_Click except that ShowReportRibbon's sixth argument is True
        ' instead of False. Any change to the parameters or report path must be made in both.
        If Not cekPermission(iLevelUser, "TF3", eTipeProses.Cetak, "") Then Exit Sub
        Dim SParam() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sSUPP", "sUANG", "sTIPEBAYAR"}
        Dim SValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, _
                                  GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString, _
                                  txtNamaPelanggan.Text, _
                                  TERBILANG(txtSaldo.Value).Replace("#", "").Trim, _
                                  "[" & txtTipeBayar.Text & "] " & txtNamaTipeBayar.Text}
        ShowReportRibbon(Application.StartupPath & "\Report\FUMJual.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                        SParam, SValue, "Print Bukti Penerimaan Uang Muka", True, True, "", "", Nothing, Nothing, _
                        ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub
End Class
