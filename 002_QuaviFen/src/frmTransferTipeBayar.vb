' Records a transfer of an amount from a source payment type (the "Dari" fields, suffix _d) to a
' destination payment type (the "Ke" fields, suffix _s) in TTRANSFER_TIPEBAYAR, and lets the user
' add, edit, delete, browse and print these transfers. setTombol switches the form between a
' browse state, with inputs locked and only add and table enabled, and an entry state with inputs
' open. The shared field bEdit is set by cmdTambah (False) and cmdUbah (True). It decides whether
' SimpanData inserts or updates, and which date DataIsValid measures backdating from. Editing
' takes a lock on the transfer number with LOCKED, which is released by UNLOCKED on save, on
' Escape and when the form closes.
Imports BELREVEX.CELLULAR
Partial Public Class frmTransferTipeBayar
    ''' <summary>
    ''' False while a new transfer is being entered, True after cmdUbah. Only cmdTambah sets it back
    ''' to False, so the value stays the same across Escape and table browsing until the next add or
    ''' edit.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Doubles each backslash, then each single quote, so the value can sit inside a single-quoted
    ''' SQL literal. For example, O'Neil becomes O''Neil and a\b becomes a\\b. Nothing is returned
    ''' unchanged.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Every toolbar button takes its picture from the image list on frmUtama. Indices 1 to 7
    ''' follow the button order add, edit, delete, table, print, save, exit.
    ''' </summary>
    Private Sub SetIconToolbar()
        With Me
            .cmdTambah.ImageList = frmUtama.ToolbarImageList2
            .cmdTambah.ImageIndex = 1
            .cmdUbah.ImageList = frmUtama.ToolbarImageList2
            .cmdUbah.ImageIndex = 2
            .cmdHapus.ImageList = frmUtama.ToolbarImageList2
            .cmdHapus.ImageIndex = 3
            .cmdTabel.ImageList = frmUtama.ToolbarImageList2
            .cmdTabel.ImageIndex = 4
            .cmdCetak.ImageList = frmUtama.ToolbarImageList2
            .cmdCetak.ImageIndex = 5
            .cmdSimpan.ImageList = frmUtama.ToolbarImageList2
            .cmdSimpan.ImageIndex = 6
            .cmdKeluar.ImageList = frmUtama.ToolbarImageList2
            .cmdKeluar.ImageIndex = 7
        End With
    End Sub

    ''' <summary>
    ''' True gives the browse state: add and table are on, edit, delete and save are off, and inputs
    ''' are read-only. False gives the reverse. Print is not touched here, so callers enable or
    ''' disable cmdCetak themselves. Several callers also override single buttons right after this
    ''' call.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        Me.cmdTambah.Enabled = bCheck
        Me.cmdTabel.Enabled = bCheck
        Me.cmdUbah.Enabled = Not bCheck
        Me.cmdHapus.Enabled = Not bCheck
        Me.cmdSimpan.Enabled = Not bCheck
        ' Passes the inverse, because LockedControl(True) makes the fields editable. In the browse
        ' state (bCheck True) the inputs therefore become read-only.
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' The two name boxes are not cleared here. Emptying each code fires its EditValueChanged
    ''' handler, which looks the name up again with an empty code. txtLinkLR goes back to its first
    ''' entry.
    ''' </summary>
    Private Sub ClearForm()
        With Me
            .txtFaktur.Text = ""
            .txtRef.Text = ""
            .dtTgl.Text = ""
            .txtTipeBayar_d.Text = ""
            .txtSaldoTipeBayar.Value = 0
            .txtTipeBayar_s.Text = ""
            .txtNilaiTransfer.Value = 0
            .txtLinkLR.SelectedIndex = 0
            .txtKet.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' A True bLocked means editable: ReadOnly is set to Not bLocked, and the lookup button of each
    ''' code field is shown. The number and both name boxes are read-only in every state, because
    ''' they come from GetAutoNumber and MTIPEBAYAR lookups rather than from typing.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        With Me
            .txtFaktur.Properties.ReadOnly = True
            .txtRef.Properties.ReadOnly = Not bLocked
            .txtTipeBayar_d.Properties.ReadOnly = Not bLocked
            .txtTipeBayar_d.Properties.Buttons(0).Visible = bLocked
            .txtTipeBayar_s.Properties.ReadOnly = Not bLocked
            .txtTipeBayar_s.Properties.Buttons(0).Visible = bLocked
            .txtNamaTipeBayar_d.Properties.ReadOnly = True
            .txtNamaTipeBayar_s.Properties.ReadOnly = True
            .dtTgl.Properties.ReadOnly = Not bLocked
            .txtNilaiTransfer.Properties.ReadOnly = Not bLocked
            .txtLinkLR.Properties.ReadOnly = Not bLocked
            .txtKet.Properties.ReadOnly = Not bLocked
        End With
    End Sub

    ''' <summary>
    ''' Loads one transfer by its number into the form and enables edit and delete. If no row
    ''' matches, the form is cleared. Any exception, such as a failed date conversion, is shown in a
    ''' message box, and fields filled before the failure keep their new values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTRANSFER_TIPEBAYAR WHERE NO_FAKTUR='" & EscapeSql(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TTRANSFER_TIPEBAYAR", sSQL)
            If ds.Tables("TTRANSFER_TIPEBAYAR").Rows.Count > 0 Then
                With Me
                    .txtFaktur.Text = ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("NO_FAKTUR").ToString
                    .txtRef.Text = ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("REF").ToString
                    ' CDate throws if TGL is DBNull. The exception is caught below.
                    .dtTgl.DateTime = CDate(ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("TGL"))
                    .txtTipeBayar_d.Text = ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("TIPE_BAYAR_D").ToString
                    .txtTipeBayar_s.Text = ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("TIPE_BAYAR_S").ToString
                    ' This must follow the line that sets the source code, because the balance is
                    ' read for the code currently in txtTipeBayar_d.
                    .txtSaldoTipeBayar.Value = GetSaldoTipeBayar(.txtTipeBayar_d.Text)
                    .txtNilaiTransfer.Value = CDbl(ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("NILAI"))
                    ' LINK_LR is stored as the list index written as text by SimpanData, so CInt
                    ' turns it back into SelectedIndex. For example, "1" selects the second entry.
                    .txtLinkLR.SelectedIndex = CInt(ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("LINK_LR"))
                    .txtKet.Text = ds.Tables("TTRANSFER_TIPEBAYAR").Rows(0)("KET").ToString
                    .cmdUbah.Enabled = True
                    .cmdHapus.Enabled = True
                End With
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message, focusing the
    ''' offending control and returning False. True is returned only at the end. If an exception
    ''' occurs, its message is shown and the function ends without a Return, so it yields the
    ''' Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtTipeBayar_d.Text = "" Then
                MsgBox("Dari Tipe bayar tidak boleh kosong.", vbInformation, "Pesan")
                txtTipeBayar_d.Focus()
                Return False
            End If
            ' The source code must exist as a KODE in MTIPEBAYAR.
            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_d.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Dari Tipe Bayar.", vbInformation, "Pesan")
                txtTipeBayar_d.Focus()
                Return False
            End If
            ' A row in MLOGIN_TIPEBAYAR for this user and code rejects the code. This is the same
            ' pairing the lookup prompts leave out with their LEFT JOIN ... WHERE B.KODE IS NULL,
            ' so rows in that table act as exclusions for the user.
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & EscapeSql(sUserName) & "' AND KODE='" & EscapeSql(txtTipeBayar_d.Text) & "'") Then
                MsgBox("Dari Tipe bayar tidak terdaftar untuk user anda.", vbInformation, "Pesan")
                txtTipeBayar_d.Focus()
                Return False
            End If
            ' The destination code gets the same three checks as the source: not empty, present in
            ' MTIPEBAYAR, and not excluded for the user.
            If txtTipeBayar_s.Text = "" Then
                MsgBox("Ke Tipe bayar tidak boleh kosong.", vbInformation, "Pesan")
                txtTipeBayar_s.Focus()
                Return False
            End If
            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_s.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Dari Tipe Bayar.", vbInformation, "Pesan")
                txtTipeBayar_s.Focus()
                Return False
            End If
            If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & EscapeSql(sUserName) & "' AND KODE='" & EscapeSql(txtTipeBayar_s.Text) & "'") Then
                MsgBox("Ke Tipe bayar tidak terdaftar untuk user anda.", vbInformation, "Pesan")
                txtTipeBayar_s.Focus()
                Return False
            End If
            ' Zero is rejected as well as negative amounts.
            If txtNilaiTransfer.Value <= 0 Then
                MsgBox("Nilai Transfer tidak boleh kosong atau minus.", vbInformation, "Pesan")
                txtNilaiTransfer.Focus()
                Return False
            End If
            ' The balance limit applies only when MSYSTEM.LIMIT_TIPEBAYAR reads exactly "0". For
            ' example, a balance of 500,000 with a transfer of 600,000 gives -100,000 and is
            ' rejected, while a transfer of exactly 500,000 gives 0 and passes. The balance is the
            ' value last loaded into txtSaldoTipeBayar.
            If CType(GetFieldValue("MSYSTEM", "", "LIMIT_TIPEBAYAR", ""), String).ToString = "0" Then
                If txtSaldoTipeBayar.Value - txtNilaiTransfer.Value < 0 Then
                    MsgBox("Saldo " & txtNamaTipeBayar_d.Text & " tidak mencukupi." & vbCrLf & _
                           "Saldo Tersisa = " & txtSaldoTipeBayar.Value.ToString("#,##0"), vbInformation, "Pesan")
                    txtTipeBayar_s.Focus()
                    Return False
                End If
            End If

            ' Formatting to yyyy/M/dd and parsing back with CDate drops the time part. Comparing
            ' that with Now, which has a time, lets any date up to today pass and rejects
            ' tomorrow.
            If CDate(dtTgl.DateTime.ToString("yyyy/M/dd")) > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbInformation, "Pesan")
                Me.dtTgl.Focus() : Return False
            End If
            ' MUNDUR_TGL sets how far back the date may go. At 1, iHari becomes 0 and no
            ' backdating is allowed. At n greater than 1, n-1 days are allowed. For example, 3
            ' gives iHari 2, so a date two days back gives DateDiff 2 and passes, but three days
            ' back gives 3 and fails. At 0 or less, neither block runs and any past date is
            ' accepted. Because the first block lowers iHari to 0, the two blocks never both run.
            Dim iHari As Integer = CType(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""), Integer)
            If iHari = 1 Then '--tidak bisa mundur berapapun
                iHari = iHari - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", vbInformation, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                Else
                    ' In edit mode the baseline is the TGL stored for this number, not today. An
                    ' existing transfer can therefore move back at most iHari days from its saved
                    ' date.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTRANSFER_TIPEBAYAR", "NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'", "TGL", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", vbInformation, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                End If
            End If
            If iHari > 1 Then
                iHari = iHari - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & (iHari) & "hari (H-" & (iHari) & "), dari tanggal hari ini.", vbInformation, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTRANSFER_TIPEBAYAR", "NO_FAKTUR='" & EscapeSql(Me.txtFaktur.Text) & "'", "TGL", ""))) > iHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & (iHari) & "hari (H-" & (iHari) & "), dari tanggal input faktur.", vbInformation, "Pesan")
                        dtTgl.Focus() : Return False
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Validates the transfer, then writes it to TTRANSFER_TIPEBAYAR: a new transfer gets the next
    ''' position of each payment type (GetInposTB); an edited one keeps its positions and accounts
    ''' and rewrites the reference, date, amount, link and note.
    ''' </summary>
    Private Sub SimpanData()
        ' Nothing is written unless the checks pass, even when SimpanData is reached by a path
        ' other than the save button.
        If Not DataIsValid() Then Exit Sub
        Dim sInposD As String = "", sInposS As String = ""
        ' Positions are computed only for a new transfer, from each code and the chosen date,
        ' before the connection is opened. An edit leaves the stored positions and codes alone
        ' because the UPDATE does not name them.
        If Not bEdit Then
            sInposD = GetInposTB(txtTipeBayar_d.Text, dtTgl.DateTime)
            sInposS = GetInposTB(txtTipeBayar_s.Text, dtTgl.DateTime)
        End If
        ' OpenConnection returns a "code;message" string. A code of "0" or "1" shows the message
        ' part and returns without writing. Any other code goes on to use the shared connection
        ' CN.
        Dim ResultStr() As String = OpenConnection().Split(";"c)
        Select Case ResultStr(0)
            Case "0", "1"
                MsgBox(ResultStr(1))
                Return
        End Select
        Try
            ' Values are bound as parameters rather than joined into the SQL. The six added first
            ' are used by both the INSERT and the UPDATE, and the rest only by the INSERT.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("", CN)
                cmd.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
                cmd.Parameters.AddWithValue("@REF", txtRef.Text)
                cmd.Parameters.AddWithValue("@TGL", dtTgl.DateTime)
                cmd.Parameters.AddWithValue("@NILAI", txtNilaiTransfer.Value)
                ' Stored as the index text, which RefreshData reads back with CInt.
                cmd.Parameters.AddWithValue("@LINK_LR", txtLinkLR.SelectedIndex.ToString)
                cmd.Parameters.AddWithValue("@KET", txtKet.Text)
                If Not bEdit Then
                    ' sToko fills the CABANG column of a new row.
                    cmd.Parameters.AddWithValue("@CABANG", sToko)
                    cmd.Parameters.AddWithValue("@TIPE_BAYAR_D", txtTipeBayar_d.Text)
                    cmd.Parameters.AddWithValue("@TIPE_BAYAR_S", txtTipeBayar_s.Text)
                    cmd.Parameters.AddWithValue("@INPOS_TB_D", sInposD)
                    cmd.Parameters.AddWithValue("@INPOS_TB_S", sInposS)
                    cmd.CommandText = "INSERT INTO TTRANSFER_TIPEBAYAR(CABANG,NO_FAKTUR,REF,TGL,TIPE_BAYAR_D,TIPE_BAYAR_S,NILAI,LINK_LR,KET,INPOS_TB_D,INPOS_TB_S) " &
                                      "VALUES (@CABANG,@NO_FAKTUR,@REF,@TGL,@TIPE_BAYAR_D,@TIPE_BAYAR_S,@NILAI,@LINK_LR,@KET,@INPOS_TB_D,@INPOS_TB_S)"
                Else
                    cmd.CommandText = "UPDATE TTRANSFER_TIPEBAYAR SET REF=@REF,TGL=@TGL,NILAI=@NILAI,LINK_LR=@LINK_LR,KET=@KET WHERE NO_FAKTUR=@NO_FAKTUR"
                End If
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        Finally
            ' The shared connection is closed whether or not the statement succeeded. A failure is
            ' only shown here and is not reported to the caller, so cmdSimpan_Click goes on to
            ' reset the buttons either way.
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in order: reference, date, source, destination, amount, link,
    ''' note, and then save.
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl.Focus()
    End Sub

    ''' <summary>
    ''' Up and Down are marked handled so these keys do not reach the date editor's own key
    ''' handling.
    ''' </summary>
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar_d.Focus()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA and KODE for codes not excluded for this user. After a True return,
    ''' sValues(1) holds the second column, KODE.
    ''' </summary>
    Private Sub txtTipeBayar_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_d.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                      "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                      "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                      False, New String() {"KODE"}, New Integer() {300, 100}, _
                      New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtTipeBayar_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' On Enter, an empty or unknown code opens the lookup, and a known code moves focus to the
    ''' destination. F1 always opens the lookup. The per-user exclusion is not checked on this path
    ''' and is left to DataIsValid.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar_d.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(Me.txtTipeBayar_d.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                                "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                                "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                                False, New String() {"KODE"}, New Integer() {300, 100}, _
                                New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtTipeBayar_d.Text = sValues(1)
                End If
            Else
                txtTipeBayar_s.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                          "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                          "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                          False, New String() {"KODE"}, New Integer() {300, 100}, _
                          New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtTipeBayar_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as for the source, but it fills the destination code.
    ''' </summary>
    Private Sub txtTipeBayar_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_s.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                      "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                      "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                      False, New String() {"KODE"}, New Integer() {300, 100}, _
                      New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtTipeBayar_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the source handler: Enter with a known code moves on to the amount, and F1 always
    ''' opens the lookup.
    ''' </summary>
    Private Sub txtTipeBayar_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar_s.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(Me.txtTipeBayar_s.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                               "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                               "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                               False, New String() {"KODE"}, New Integer() {300, 100}, _
                               New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtTipeBayar_s.Text = sValues(1)
                End If
            Else
                txtNilaiTransfer.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A " & _
                         "LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' " & _
                         "WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, _
                         False, New String() {"KODE"}, New Integer() {300, 100}, _
                         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtTipeBayar_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtNilaiTransfer_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilaiTransfer.KeyDown
        If e.KeyCode = Keys.Enter Then txtLinkLR.Focus()
    End Sub

    Private Sub txtLinkLR_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLinkLR.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet.Focus()
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Enter in the note field ends the entry chain by clicking save.
        If e.KeyCode = Keys.Enter Then cmdSimpan.PerformClick()
    End Sub

    ''' <summary>
    ''' Releases the lock on whatever number is shown when the form closes, whether or not this form
    ''' took that lock.
    ''' </summary>
    Private Sub frmTransferTipeBayar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        UNLOCKED(ModuleProject.eJTrans.TransferTipeBayar, txtFaktur.Text)
    End Sub

    ''' <summary>
    ''' Escape in the browse state (add enabled) closes the form. In the entry state it acts as
    ''' cancel: it releases the lock, returns to the browse state and clears the fields. F4 to F12
    ''' click the matching toolbar button only when that button is enabled.
    ''' </summary>
    Private Sub frmTransferTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            UNLOCKED(ModuleProject.eJTrans.TransferTipeBayar, txtFaktur.Text)
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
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
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts in the browse state with print disabled until a transfer is loaded from the table or
    ''' saved.
    ''' </summary>
    Private Sub frmTransferTipeBayar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
    End Sub

    Private Sub frmTransferTipeBayar_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Permission is checked under code "T27" for the add action. Edit, delete and print below
        ' use the same code with their own action.
        If cekPermission(iLevelUser, "T27", eTipeProses.Tambah, "") = False Then Exit Sub
        setTombol(False) : cmdUbah.Enabled = False : cmdHapus.Enabled = False : cmdCetak.Enabled = False
        Call ClearForm() : bEdit = False
        ' The number is generated from today's date at the moment of this click. Changing the date
        ' later does not generate a new number.
        dtTgl.DateTime = Now
        txtFaktur.Text = GetAutoNumber(eJTrans.TransferTipeBayar, dtTgl.DateTime, "")
        txtRef.Focus()
    End Sub

    ''' <summary>
    ''' Returns to the browse state and clears the form, like Escape, but without releasing a lock.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "T27", eTipeProses.Ubah, "") = False Then Exit Sub
        ' If the number is already locked, the handler exits with no message. Otherwise it takes
        ' the lock, which is released by save, Escape or closing the form.
        If bFakturLocked(eJTrans.TransferTipeBayar, txtFaktur.Text) = False Then
            LOCKED(eJTrans.TransferTipeBayar, txtFaktur.Text)
        Else
            Exit Sub
        End If
        setTombol(False) : bEdit = True : cmdUbah.Enabled = False : cmdTabel.Enabled = False : cmdCetak.Enabled = False : cmdHapus.Enabled = False
        ' The codes are made read-only and their lookup buttons hidden, because the UPDATE in
        ' SimpanData never changes TIPE_BAYAR_D or TIPE_BAYAR_S.
        Me.txtTipeBayar_d.Properties.ReadOnly = True : Me.txtTipeBayar_d.Properties.Buttons(0).Visible = False
        Me.txtTipeBayar_s.Properties.ReadOnly = True : Me.txtTipeBayar_s.Properties.Buttons(0).Visible = False
        txtRef.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        ' The form is not cleared after saving, so the saved transfer stays on screen and table
        ' and print are enabled to reprint it at once.
        SimpanData() : setTombol(True) : UNLOCKED(ModuleProject.eJTrans.TransferTipeBayar, txtFaktur.Text) : cmdTabel.Enabled = True : cmdCetak.Enabled = True
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' Lists transfers with the date formatted as dd/mm/yyyy. sValues(0) of the chosen row is
        ' NO_FAKTUR, which RefreshData then loads.
        sSQL = "SELECT A.NO_FAKTUR,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.TIPE_BAYAR_D,A.TIPE_BAYAR_S,A.NILAI,A.KET " & _
               "FROM TTRANSFER_TIPEBAYAR A "
        ' When bONLINE is set, the list is limited to the current month and year.
        If bONLINE Then sSQL += "WHERE MONTH(A.TGL)='" & Now.Month & "' AND YEAR(A.TGL)='" & Now.Year & "' "
        ' CBool(IIf(Not bAdaToko, False, True)) passes the same value as bAdaToko. Rows are
        ' ordered by NO_FAKTUR descending, with one width per listed column.
        If ShowPrompt("Prompt Transfer Kas/Bank", sSQL, "TKAS", New String() {"No. Faktur", "Ref", "Tanggal", "Dari Tipe Bayar", "Ke Tipe Bayar", "Nilai", "Ket"}, _
                      CBool(IIf(Not bAdaToko, False, True)), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 200, 100, 80, 80, 120, 250}, _
                      {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            RefreshData(sValues(0))
            cmdTambah.Focus()
            cmdCetak.Enabled = True
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        ' Deletion needs the "T27" delete permission, then two confirmations, then a level check
        ' against MSYSTEM.
        If cekPermission(iLevelUser, "T27", eTipeProses.Hapus, "") = False Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then

                Dim ptl(2) As Boolean : Dim lvl(2) As String
                lvl(0) = "" : lvl(1) = "" : lvl(2) = ""
                ' AUTHORIZED, AUTHORIZED2 and AUTHORIZED3 are each compared with iLevelUser,
                ' ignoring case, and only when they are not empty. For example, AUTHORIZED "ADMIN"
                ' with the others empty lets level "admin" delete.
                If Not CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), String).ToString.ToUpper = "" Then
                    ptl(0) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), String).ToString.ToUpper
                    lvl(0) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), String).ToString.ToUpper
                End If
                If Not CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED2", ""), String).ToString.ToUpper = "" Then
                    ptl(1) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED2", ""), String).ToString.ToUpper
                    lvl(1) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), String).ToString.ToUpper
                End If
                If Not CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED3", ""), String).ToString.ToUpper = "" Then
                    ptl(2) = iLevelUser.ToUpper = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED3", ""), String).ToString.ToUpper
                    lvl(2) = CType(GetFieldValue("MSYSTEM", "", "AUTHORIZED", ""), String).ToString.ToUpper
                End If
                Dim sLvl As String = ""
                If Not lvl(0) = "" Then sLvl &= lvl(0) & ","
                If Not lvl(1) = "" Then sLvl &= lvl(1) & ","
                If Not lvl(2) = "" Then sLvl &= lvl(2) & ","
                ' The delete is refused unless at least one comparison matched, which includes the
                ' case where all three settings are empty.
                If Not ptl(0) And Not ptl(1) And Not ptl(2) Then
                    MsgBox("Hanya level yang di daftarkan di parameter system yang bisa hapus data.", vbInformation, "Pesan")
                    Exit Sub
                End If
                ' Removes the row by number and returns to the browse state with the form cleared.
                sSQL = "DELETE FROM TTRANSFER_TIPEBAYAR WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "';"
                ExecuteSQL(sSQL)
                Call setTombol(True)
                Call ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs a lookup on every change of the code, including the change ClearForm makes, and shows
    ''' NAMA for the code now in the field.
    ''' </summary>
    Private Sub txtTipeBayar_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_d.EditValueChanged
        txtNamaTipeBayar_d.Text = CType(GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_d.Text) & "'", "NAMA", ""), String).ToString
    End Sub

    Private Sub txtTipeBayar_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_s.EditValueChanged
        txtNamaTipeBayar_s.Text = CType(GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_s.Text) & "'", "NAMA", ""), String).ToString
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        ' Shows panelMedia and centres PanelCetak on the form. For example, an 800x600 form with a
        ' 300x200 panel puts the panel at (250, 200). The panel's buttons do the printing.
        If cekPermission(iLevelUser, "T27", eTipeProses.Cetak, "") = False Then Exit Sub
        panelMedia.Visible = True
        Me.PanelCetak.Location = New Point(CInt(Me.Width / 2 - PanelCetak.Width / 2), CInt(Me.Height / 2 - PanelCetak.Height / 2))
        Me.PanelCetak.Visible = True
    End Sub

    ''' <summary>
    ''' The balance is reloaded when the source code field loses focus and when a transfer is loaded. DataIsValid checks the
    ''' amount against this value.
    ''' </summary>
    Private Sub txtTipeBayar_LostFocus(sender As Object, e As EventArgs) Handles txtTipeBayar_d.LostFocus
        txtSaldoTipeBayar.Value = GetSaldoTipeBayar(Me.txtTipeBayar_d.Text)
    End Sub

    ''' <summary>
    ''' Hides the panel, then fills the report variables named in aVar with the values in aValue at
    ''' the same position. The last value writes the amount in words with TERBILANG.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        PanelCetak.Visible = False
        Dim aVar() As String = {"Judul", "NamaPerusahaan", "Alamat2", "Alamat2_2", "Telp2", "Fax2", "lblTerbilang"}
        Dim aValue() As String = {"BUKTI TRANSFER KAS/BANK", CType(GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", ""), String).ToString, _
                                  CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", ""), String).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", ""), String).ToString, _
                                  CType(GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", ""), String).ToString, CType(GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", ""), String).ToString, _
                                  ":  " & TERBILANG(txtNilaiTransfer.Value)}
        ' The report is filtered to the number shown. This call differs from SimpleButton5 only in
        ' its sixth argument, True here and False there.
        ShowReportRibbon(Application.StartupPath & "\Report\FTransferKasBank.repx", "[NO_FAKTUR]='" & txtFaktur.Text & "'", aVar, aValue, "Print Bukti Transfer Kas/Bank", True, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub


    ''' <summary>
    ''' Same report, variables and filter as SimpleButton6, with the sixth argument to
    ''' ShowReportRibbon set to False.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        PanelCetak.Visible = False
        Dim aVar() As String = {"Judul", "NamaPerusahaan", "Alamat2", "Alamat2_2", "Telp2", "Fax2", "lblTerbilang"}
        Dim aValue() As String = {"BUKTI TRANSFER KAS/BANK", CType(GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", ""), String).ToString, _
                                  CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", ""), String).ToString, CType(GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", ""), String).ToString, _
                                  CType(GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", ""), String).ToString, CType(GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", ""), String).ToString, _
                                  ":  " & TERBILANG(txtNilaiTransfer.Value)}
        ShowReportRibbon(Application.StartupPath & "\Report\FTransferKasBank.repx", "[NO_FAKTUR]='" & txtFaktur.Text & "'", aVar, aValue, "Print Bukti Transfer Kas/Bank", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
End Class
