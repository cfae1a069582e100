' Edits purchase down-payment records in TUMBELI; the form is in browse mode or entry mode, and
' bEdit tells an insert from an update. New entries start in cmdTambah_Click, which numbers the
' entry and opens the fields. Existing entries come from the cmdTabel_Click list and are shown by
' RefreshData; cmdUbah_Click then locks one for editing, and cmdHapus_Click deletes it unless a
' payment already uses it. Enter moves through the fields in order and ends by clicking save,
' which calls SimpanData, then DataIsValid, then the write. After the write it recounts the
' supplier's credit and reloads the entry. Printing goes through PanelCetak and one of two report
' buttons.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports BELREVEX

Public Class frmUangMukaBeli
    ''' <summary>
    ''' True only between cmdUbah_Click and a save; SimpanData reads it to choose UPDATE over INSERT
    ''' and resets it afterwards, and cmdTambah_Click clears it for new entries.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so A'B becomes A''B; Nothing becomes an empty string so callers can
    ''' concatenate without a null check.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives browse mode: add and list are on, edit, delete and save are off, and entry fields
    ''' are disabled. False gives the reverse, which is entry mode. Callers adjust single buttons
    ''' afterwards, so call this first.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)

        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

        'Kontrol Data Entry
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' Resets every entry field. Clearing the code boxes also fires their EditValueChanged
    ''' handlers, which refresh the matching name boxes through a lookup.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""

        dtTgl.Text = ""
        txtSupp.Text = ""
        txtTipeBayar.Text = ""
        txtTipeBayar2.Text = ""

        txtNamaSupp.Text = ""
        txtSaldo.Value = 0

        txtKet.Text = ""
        txtKet2.Text = ""
        txtKet3.Text = ""
        txtKet4.Text = ""

    End Sub

    ''' <summary>
    ''' The argument goes straight to Enabled, so True makes the fields editable; setTombol passes
    ''' Not bCheck for that reason.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)

        txtFaktur.Enabled = bLocked
        txtRef.Enabled = bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Enabled = bLocked
        dtTgl.Enabled = bLocked
        txtSupp.Enabled = bLocked
        txtNamaSupp.Enabled = bLocked
        txtTipeBayar.Enabled = bLocked
        txtTipeBayar2.Enabled = bLocked
        txtSaldo.Enabled = bLocked
        txtKet.Enabled = bLocked
        txtKet2.Enabled = bLocked
        txtKet3.Enabled = bLocked
        txtKet4.Enabled = bLocked

    End Sub

    ''' <summary>
    ''' Loads one TUMBELI row by invoice number into the form. The supplier, payment-type and branch
    ''' names are not set here; the EditValueChanged handlers of the code boxes fill them. If no row
    ''' matches, the form is cleared instead.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim ds As DataSet
        Try

            sSQL = "SELECT * FROM TUMBELI WHERE NO_FAKTUR='" & SqlText(sKey) & "'"
            ds = New DataSet
            ds = GetDataSet("TUMBELI", sSQL)

            ' Only the first row is read; NO_FAKTUR is used as the record key throughout this
            ' form.
            If ds.Tables("TUMBELI").Rows.Count > 0 Then

                txtFaktur.Text = ds.Tables("TUMBELI").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TUMBELI").Rows(0).Item("REF").ToString
                txtToko.Text = ds.Tables("TUMBELI").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = ds.Tables("TUMBELI").Rows(0).Item("TGL")

                txtSupp.Text = ds.Tables("TUMBELI").Rows(0).Item("SUPP").ToString
                txtTipeBayar.Text = ds.Tables("TUMBELI").Rows(0).Item("TIPE_BAYAR").ToString
                txtTipeBayar2.Text = ds.Tables("TUMBELI").Rows(0).Item("TIPE_BAYAR2").ToString

                ' CDbl needs NILAI to convert to a number; a failed conversion lands in the Catch
                ' below, with the earlier fields already filled.
                txtSaldo.Value = CDbl(ds.Tables("TUMBELI").Rows(0).Item("NILAI"))

                txtKet.Text = ds.Tables("TUMBELI").Rows(0).Item("KET").ToString
                txtKet2.Text = ds.Tables("TUMBELI").Rows(0).Item("KET2").ToString
                txtKet3.Text = ds.Tables("TUMBELI").Rows(0).Item("KET3").ToString
                txtKet4.Text = ds.Tables("TUMBELI").Rows(0).Item("KET4").ToString

                ' These are enabled even in browse mode, so a loaded entry can be edited or
                ' deleted right away.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

            Else
                ClearForm()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in screen order and stops at the first failure, showing a message and
    ''' focusing the field at fault. If an exception is caught, the function ends without a Return
    ''' and so yields False, the Boolean default, which makes SimpanData stop.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            ' The supplier must exist in MSUPPLIER; unlike the Enter handler and the name lookup,
            ' this check does not require AKTIF=1.
            If Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If txtTipeBayar.Text = "" Then
                MsgBox("Tipe Bayar Uang Muka tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            ' The down-payment type must have TIPE '6', the same filter the payment-type prompt
            ' uses.
            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "' AND TIPE='6'") Then
                MsgBox("Salah pengisian di kolom Tipe Bayar Uang Muka.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            ' A row in MLOGIN_TIPEBAYAR for this user and code rejects the code; the prompts use
            ' the same table as an exclusion list (LEFT JOIN ... B.KODE IS NULL).
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlText(sUserName) & "' AND KODE='" & SqlText(txtTipeBayar.Text) & "'") Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            If txtTipeBayar2.Text = "" Then
                MsgBox("Ambil Dari Tipe Bayar tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            End If

            ' The source payment type must be any type other than TIPE '6', the reverse of the
            ' check on the first payment type.
            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "' AND TIPE<>'6'") Then
                MsgBox("Salah pengisian di kolom Ambil Dari Tipe bayar.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            End If

            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlText(sUserName) & "' AND KODE='" & SqlText(txtTipeBayar2.Text) & "'") Then
                MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar2.Focus()
                Return False
            End If

            ' Branch checks apply only when bAdaToko is set; otherwise SimpanData writes sToko and
            ' ignores the branch box.
            If bAdaToko Then

                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code sTokoPusat is accepted without being looked up in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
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
    ''' Checks the entry and writes it to TUMBELI: a new down payment takes the cash positions of
    ''' both payment types (INPOS_TB, INPOS_TB2), an edited one keeps its payment types and
    ''' positions. Then the supplier's credit is counted again and the form shows the saved entry.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            ' Parameter slots: 0 number, 1 ref, 2 branch, 3 date, 4 supplier, 5 and 6 payment
            ' types, 7 amount, 8 to 11 notes, 12 and 13 INPOS values. The If operator evaluates
            ' only the chosen branch, so GetInposTB runs only for new entries; IIf evaluates both
            ' of its arguments either way.
            Dim p() As Object = {txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtSupp.Text, txtTipeBayar.Text, txtTipeBayar2.Text, txtSaldo.Value, txtKet.Text, txtKet2.Text, txtKet3.Text, txtKet4.Text, If(bEdit, "", GetInposTB(txtTipeBayar.Text, dtTgl.DateTime)), If(bEdit, "", GetInposTB(txtTipeBayar2.Text, dtTgl.DateTime))}
            If Not bEdit Then
                ExecuteSQLParam("INSERT INTO TUMBELI(NO_FAKTUR,REF,CABANG,TGL,SUPP,TIPE_BAYAR,TIPE_BAYAR2,NILAI,KET,KET2,KET3,KET4,INPOS_TB,INPOS_TB2) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13)", p)
            Else
                ' The UPDATE names only p0, p1, p3, p4 and p7 to p11, so CABANG, both payment
                ' types and both INPOS columns keep their stored values; cmdUbah_Click disables
                ' those fields to match.
                ExecuteSQLParam("UPDATE TUMBELI SET REF=@p1,TGL=@p3,SUPP=@p4,NILAI=@p7,KET=@p8,KET2=@p9,KET3=@p10,KET4=@p11 WHERE NO_FAKTUR=@p0", p)
            End If
            ' Runs after either write so the supplier's credit reflects the new or changed amount.
            UpdateBatasKreditSupplier(txtSupp.Text)
            bEdit = False
            setTombol(True)
            ' Reloads from the database, so the screen shows what was stored rather than what was
            ' typed.
            RefreshData(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub


    ''' <summary>
    ''' Enter moves to the branch box only when branches are in use, because the branch controls are
    ''' hidden otherwise (see the Load handler).
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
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
    ''' moves to the date. The prompt's sValues(1) is KODE, the second column in its SELECT.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", _
                           "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                           "MCABANG", _
                           New String() {"Nama", "Kode", "Alamat"}, _
                           False, _
                           New String() {"NAMA"}, _
                           New Integer() {200, 100, 200}, _
                           New Boolean() {True, True, True}, _
                           enumMaster.BUKAN_MASTER, _
                           eJTrans.Master, _
                           "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", _
                           "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                           "MCABANG", _
                           New String() {"Nama", "Kode", "Alamat"}, _
                           False, _
                           New String() {"NAMA"}, _
                           New Integer() {200, 100, 200}, _
                           New Boolean() {True, True, True}, _
                           enumMaster.BUKAN_MASTER, _
                           eJTrans.Master, _
                           "", "") Then txtToko.Text = sValues(1)
            Else
                dtTgl.Focus()
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The supplier list shows only active suppliers (AKTIF=1); sValues(1) is the KODE column.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", _
                            "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                            "MSUPPLIER", _
                            New String() {"Nama", "Kode", "Alamat"}, _
                            True, _
                            New String() {"NAMA"}, _
                            New Integer() {250, 100, 230}, _
                            New Boolean() {True, True, True}, _
                            enumMaster.SUPPLIER, _
                            eJTrans.Master, _
                            "", "") Then txtSupp.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Enter moves on only when the code names an active supplier; an empty, unknown or inactive
    ''' code opens the list instead. F1 opens the list unconditionally.
    ''' </summary>
    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1") Then
                If ShowPrompt("Prompt Supplier", _
                             "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                             "MSUPPLIER", _
                             New String() {"Nama", "Kode", "Alamat"}, _
                             True, _
                             New String() {"NAMA"}, _
                             New Integer() {250, 100, 230}, _
                             New Boolean() {True, True, True}, _
                             enumMaster.SUPPLIER, _
                             eJTrans.Master, _
                             "", "") Then txtSupp.Text = sValues(1)
            Else
                txtTipeBayar.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", _
                            "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", _
                            "MSUPPLIER", _
                            New String() {"Nama", "Kode", "Alamat"}, _
                            True, _
                            New String() {"NAMA"}, _
                            New Integer() {250, 100, 230}, _
                            New Boolean() {True, True, True}, _
                            enumMaster.SUPPLIER, _
                            eJTrans.Master, _
                            "", "") Then txtSupp.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter accepts any code found in MTIPEBAYAR regardless of TIPE. The TIPE '6' rule and the
    ''' per-user block are enforced later in DataIsValid, while the list itself offers only TIPE '6'
    ''' codes the user is not blocked from.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar.Text = sValues(1)
            Else
                txtTipeBayar2.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE='6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Keeps the name box in step with the code; a code that is not found gives the default "".
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same flow as the first payment-type box, but the list offers only codes with TIPE other than
    ''' '6', matching DataIsValid.
    ''' </summary>
    Private Sub txtTipeBayar2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar2.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar2.Text = sValues(1)
            Else
                txtSaldo.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar2.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", _
                              "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE A.TIPE<>'6' AND B.KODE IS NULL", _
                              "MTIPEBAYAR", _
                              New String() {"Nama", "Kode"}, _
                              False, _
                              New String() {"KODE"}, _
                              New Integer() {300, 100}, _
                              New Boolean() {True, True}, _
                              enumMaster.TIPEBAYAR, _
                              eJTrans.Master, _
                              "", "") Then txtTipeBayar2.Text = sValues(1)
    End Sub

    Private Sub txtTipeBayar2_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar2.EditValueChanged
        txtNamaTipeBayar2.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSaldo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSaldo.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet2.Focus()
        End If
    End Sub

    Private Sub txtKet2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet3.Focus()
        End If
    End Sub

    Private Sub txtKet3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the last note saves through the save button, so the same path runs as with a mouse
    ''' click or F12.
    ''' </summary>
    Private Sub txtKet4_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet4.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdSimpan.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Calls UNLOCKED with eJTrans.HutangDagang and the shown invoice number on every close,
    ''' including closes that follow an Escape that already called it.
    ''' </summary>
    Private Sub frmUangMukaBeli_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Escape first closes the print panel if it is open. Otherwise it closes the form in browse
    ''' mode, or cancels entry mode back to an empty browse form. F4 to F12 mirror the toolbar
    ''' buttons only while they are enabled; Shift is not checked for those keys, so Shift+F5 acts
    ''' like F5.
    ''' </summary>
    Private Sub frmUangMukaBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)

            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                Else
                    setTombol(True)
                    Call ClearForm()
                    cmdTambah.Focus()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Shift = True And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows edit info only for a number that already exists in TUMBELI.
            If bValidFieldValue("TUMBELI", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
                ShowInfoUserEdit(eJTrans.UangMukaBeli, txtFaktur.Text)
            End If
        ElseIf e.Shift = True And e.KeyCode = Keys.F10 Then
            ' Unposting needs four things: a saved entry, ledger rows in TNERACATRADING under the
            ' same NOBUK, UNPOST = "1" on the user's MLOGIN row, and a Yes answer. It then deletes
            ' those ledger rows and leaves TUMBELI untouched.
            If bValidFieldValue("TUMBELI", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
                If bValidFieldValue("TNERACATRADING", "NOBUK='" & SqlText(txtFaktur.Text) & "'") Then
                    If GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "UNPOST", "").ToString = "1" Then
                        If MsgBox("Faktur " & txtFaktur.Text & " akan di Unpost dari GL?", _
                                  MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then

                            sSQL = "DELETE FROM TNERACATRADING WHERE NOBUK='" & SqlText(txtFaktur.Text) & "' "
                            ExecuteSQL(sSQL)

                            MsgBox("Unpost berhasil", MsgBoxStyle.Information)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse mode with printing off; the branch controls are shown only when bAdaToko is
    ''' set.
    ''' </summary>
    Private Sub frmUangMukaBeli_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmdTambah.Focus()

        Call SetIconToolbar()
        Call setTombol(True)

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

    Private Sub frmUangMukaBeli_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Permission for this screen is checked under key "TF2" with the TAMBAH action before anything
    ''' changes.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click

        If Not cekPermission(iLevelUser, "TF2", eTipeProses.TAMBAH, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False

        Call ClearForm()

        bEdit = False

        dtTgl.DateTime = Now
        ' The number comes from GetAutoNumber for the UangMukaBeli type and the date just set, so
        ' it is made before any user edit to the date.
        txtFaktur.Text = GetAutoNumber(eJTrans.UangMukaBeli, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here. An entry referenced by TPEMBAYARANB.UANG_MUKA is refused before the
    ''' permission check. Then the lock is taken only if bFakturLocked reports it free; otherwise
    ''' the method exits and the form stays in browse mode.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click

        If bValidFieldValue("TPEMBAYARANB", "UANG_MUKA='" & SqlText(txtFaktur.Text) & "'") Then
            MsgBox("Tidak bisa diubah karena sudah digunakan di Pembayaran", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not cekPermission(iLevelUser, "TF2", eTipeProses.UBAH, "") Then Exit Sub

        If Not bFakturLocked(eJTrans.UangMukaBeli, txtFaktur.Text) Then
            LOCKED(eJTrans.UangMukaBeli, txtFaktur.Text)
        Else
            Exit Sub
        End If

        setTombol(False)
        bEdit = True
        cmdUbah.Enabled = False
        cmdTabel.Enabled = False


        ' These fields, and the branch box below, are disabled because the UPDATE in SimpanData
        ' does not write them.
        txtTipeBayar.Enabled = False
        txtTipeBayar2.Enabled = False

        txtRef.Focus()

        txtToko.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves, then calls UNLOCKED with eJTrans.HutangDagang and the number, and makes list and
    ''' print available.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()

        UNLOCKED(eJTrans.HutangDagang, txtFaktur.Text)

        cmdTabel.Enabled = True
        cmdCetak.Enabled = True
        cmdCetak.Focus()

    End Sub

    ''' <summary>
    ''' With bMultiToko, the list shows all entries when branches are in use, or only the current
    ''' branch sToko when they are not. Without it, bONLINE limits the list to the current month and
    ''' year; in month 3, for example, the filter reads MONTH(A.TGL)='3'.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiToko Then
            sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI " & _
                        "FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & _
                        "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE " & _
                        IIf(bAdaToko, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,C.NAMA,A.NILAI " & _
                        "FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & _
                        "INNER JOIN MTIPEBAYAR C ON A.TIPE_BAYAR=C.KODE "
            If bONLINE Then
                sSQL &= "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
            End If
        End If

        ' The fifth argument reduces to bAdaToko itself. The list is ordered by NO_FAKTUR DESC, so
        ' the newest numbers come first.
        If ShowPrompt("Prompt Uang Muka Pembelian", _
                              sSQL, _
                              "TUMBELI", _
                              New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cara Bayar", "Saldo"}, _
                              IIf(bAdaToko = False, False, True), _
                              New String() {"NO_FAKTUR DESC"}, _
                              New Integer() {150, 100, 100, 200, 120, 120}, _
                              New Boolean() {True, True, True, True, True, True}, _
                              enumMaster.BUKAN_MASTER, _
                              eJTrans.Master, _
                              "", "") Then
            ' sValues(0) is NO_FAKTUR, the first column of the list query.
            Call RefreshData(sValues(0))

            cmdTambah.Focus()
            cmdCetak.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Confirmation comes before the usage check, so a used entry is refused only after the user
    ''' has said Yes.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click

        If Not cekPermission(iLevelUser, "TF2", eTipeProses.HAPUS, "") Then Exit Sub

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            If bValidFieldValue("TPEMBAYARANB", "UANG_MUKA='" & SqlText(txtFaktur.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di Pembayaran", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM TUMBELI WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)


            ' Uses the supplier still on screen, so this has to run before ClearForm empties
            ' txtSupp.
            Call UpdateBatasKreditSupplier(txtSupp.Text)

            setTombol(True)
            Call ClearForm()
            cmdTambah.Focus()
            cmdCetak.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Handles txtSupp even though its name says otherwise. It looks the name up only among active
    ''' suppliers, so an inactive supplier's name shows blank.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", _
                            "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                            "MCABANG", _
                            New String() {"Nama", "Kode", "Alamat"}, _
                            False, _
                            New String() {"NAMA"}, _
                            New Integer() {200, 100, 200}, _
                            New Boolean() {True, True, True}, _
                            enumMaster.BUKAN_MASTER, _
                            eJTrans.Master, _
                            "", "") Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed code, or "" when MCABANG has no match.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' Centers the print panel on the form. The Double results are converted to Integer for
        ' Point; a width of 801 with a 300-wide panel gives 250.5, which rounds to 250.
        PanelCetak.Location = New Point(Me.Width / 2 - PanelCetak.Width / 2, Me.Height / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub txtKet4_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet4.EditValueChanged

    End Sub

    ''' <summary>
    ''' The two report buttons differ only in the first Boolean passed to ShowReportRibbon, False
    ''' here and True in SimpleButton2_Click; both require the CETAK permission under "TF2".
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If Not cekPermission(iLevelUser, "TF2", eTipeProses.CETAK, "") Then Exit Sub
        Dim sFM(), sValue() As String
        ' ReDim with upper bound 7 gives eight slots. sFM holds report parameter names and sValue
        ' holds their values, paired by index.
        ReDim sFM(7)
        ReDim sValue(7)

        sFM(0) = "NamaPerusahaan"
        sFM(1) = "AL1"
        sFM(2) = "AL2"
        sFM(3) = "Telp"
        sFM(4) = "Fax"
        sFM(5) = "sSUPP"
        sFM(6) = "sUANG"
        sFM(7) = "sTIPEBAYAR"

        sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sValue(1) = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
        sValue(2) = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
        sValue(3) = GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
        sValue(4) = GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
        sValue(5) = txtNamaSupp.Text
        ' TERBILANG turns the amount into text; any "#" characters are removed and the result is
        ' trimmed before it goes to sUANG.
        sValue(6) = TERBILANG(txtSaldo.Value).Replace("#", "").Trim
        ' Shown as "[code] name", for example "[K1] Kas" for code K1 named Kas.
        sValue(7) = "[" & txtTipeBayar.Text & "] " & txtNamaTipeBayar.Text

        ' The report file is loaded from the Report folder beside the executable and filtered to
        ' the shown invoice number.
        Call ShowReportRibbon(Application.StartupPath & "\Report\FUMBeli.repx", _
                                "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                                sFM, _
                                sValue, _
                                "Print Bukti Pembayaran Uang Muka", _
                                False, True, "", "", _
                                Nothing, Nothing, eJTrans.Master, "", False, 1.0, _
                                eTipeKertas.HalfContinousForm, "", "", Nothing)

        PanelCetak.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the same eight parameters as SimpleButton1_Click; only the first Boolean to
    ''' ShowReportRibbon differs.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If Not cekPermission(iLevelUser, "TF2", eTipeProses.CETAK, "") Then Exit Sub
        Dim sFM(), sValue() As String
        ReDim sFM(7)
        ReDim sValue(7)

        sFM(0) = "NamaPerusahaan"
        sFM(1) = "AL1"
        sFM(2) = "AL2"
        sFM(3) = "Telp"
        sFM(4) = "Fax"
        sFM(5) = "sSUPP"
        sFM(6) = "sUANG"
        sFM(7) = "sTIPEBAYAR"

        sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sValue(1) = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
        sValue(2) = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
        sValue(3) = GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
        sValue(4) = GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
        sValue(5) = txtNamaSupp.Text
        sValue(6) = TERBILANG(txtSaldo.Value).Replace("#", "").Trim
        sValue(7) = "[" & txtTipeBayar.Text & "] " & txtNamaTipeBayar.Text

        Call ShowReportRibbon(Application.StartupPath & "\Report\FUMBeli.repx", _
                                "[NO_FAKTUR] = '" & txtFaktur.Text & "'", _
                                sFM, _
                                sValue, _
                                "Print Bukti Pembayaran Uang Muka", _
                                True, True, "", "", _
                                Nothing, Nothing, eJTrans.Master, "", False, 1.0, _
                                eTipeKertas.HalfContinousForm, "", "", Nothing)

        PanelCetak.Visible = False
    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub

End Class
