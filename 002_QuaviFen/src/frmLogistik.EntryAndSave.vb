' Drives entry and saving of a logistics invoice header stored in TLOGISTIKA, with the sender and
' receiver chosen from active rows of MPELANGGAN. Pressing Enter moves focus from the invoice
' number through reference, date and sender to the receiver, and Escape on any of these fields
' cancels through Batal. Enter on the last needed field runs DataIsValid, then SimpanData, then
' reloads the grid. The bEdit flag is set False by cmdTambah_Click and True by cmdTabel_Click, and
' it decides whether validation treats the invoice as new or existing. sValues carries the row
' chosen in any ShowPrompt picker, and leaving a fee field calls HitungTotal, which rewrites NETTO
' from the detail lines plus the fees.
Imports BELREVEX.CELLULAR

Partial Public Class frmLogistik
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when every check passes. On a failure it shows a message, focuses the
    ''' control at fault and returns False. Checks run in a fixed order: trial limit, future date,
    ''' backdating window, invoice number, sender, then receiver, so only the first failing one is
    ''' reported. If an exception occurs, its message is shown, and because the Catch returns no
    ''' value the function yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode, saving is refused once TLOGISTIKA already holds more than 50 headers.
            ' cmdTambah_Click runs the same count before a new entry is even started.
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TLOGISTIKA"
                Dim dsCek = New DataSet
                dsCek = GetDataSet("TLOGISTIKA", sSQL)
                If CDbl(dsCek.Tables("TLOGISTIKA").Rows(0).Item("JUMLAH")) > 50 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                    Return False
                End If
            End If
            ' Formatting and re-parsing the picked date strips its time of day. Any time on
            ' today's date therefore passes, and only a later calendar day fails against Now.
            If CDate(dtTgl.DateTime.ToString("yyyy/M/dd")) > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back the date may go. A value of 1 allows today only, a
            ' larger value allows that value minus one days back, and 0 or less skips both blocks
            ' so the date is not limited backwards.
            Dim freeDays As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If freeDays = 1 Then
                ' After this decrement freeDays is 0, which also keeps the next block from
                ' running. Example: a date one day back gives a difference of 1, which exceeds 0
                ' and is refused.
                freeDays -= 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > freeDays Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the window is measured from the TGL_INPUT value that
                    ' SimpanData stored on the first insert, not from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TLOGISTIKA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")) > freeDays Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            If freeDays > 1 Then
                ' Example: a MUNDUR_TGL of 3 becomes a limit of 2. A date two days back passes,
                ' while a date three days back gives 3, which exceeds 2 and is refused; the
                ' message shows the reduced figure.
                freeDays -= 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > freeDays Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & freeDays & "hari " & "(H-" & freeDays & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TLOGISTIKA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")) > freeDays Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & freeDays & "hari " & "(H-" & freeDays & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' Only a new entry needs an invoice number that is non-empty and not already in
            ' TLOGISTIKA. In edit mode the number names the row being changed, so it is not
            ' checked.
            If bEdit = False Then
                If txtFaktur.Text = "" Then
                    MsgBox("No. Invoice tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtFaktur.Focus()
                    Return False
                Else
                    If bValidFieldValue("TLOGISTIKA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                        MsgBox("No. Invoice sudah pernah diinput.", MsgBoxStyle.Information, "Pesan")
                        txtFaktur.Focus()
                        Return False
                    End If
                End If
            End If
            ' Sender and receiver must each be non-empty and match a customer code with AKTIF=1.
            ' An inactive code is rejected the same way as an unknown one.
            If txtPengirim.Text = "" Then
                MsgBox("Pengirim tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPengirim.Focus()
                Return False
            ElseIf bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1") = False Then
                MsgBox("Salah pengisian di kolom Pengirim.", MsgBoxStyle.Information, "Pesan")
                txtPengirim.Focus()
                Return False
            End If
            If txtPenerima.Text = "" Then
                MsgBox("Penerima tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPenerima.Focus()
                Return False
            ElseIf bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1") = False Then
                MsgBox("Salah pengisian di kolom Penerima.", MsgBoxStyle.Information, "Pesan")
                txtPenerima.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Recalculates the invoice total and writes it straight into NETTO of the saved header. It
    ''' therefore does nothing until SimpanData has inserted the header row.
    ''' </summary>
    Public Sub HitungTotal()
        If bValidFieldValue("TLOGISTIKA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = False Then Exit Sub
        Dim ds = New DataSet
        Dim qty As Double = 0
        Dim total As Double = 0
        ' The nested IFNULL makes an invoice with no detail rows, or with only null JUMLAH values,
        ' sum to 0 instead of null.
        ds = GetDataSet("TLOGISTIKB", "SELECT IFNULL(SUM(IFNULL(JUMLAH,0)),0) AS TOTAL FROM TLOGISTIKB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        If ds.Tables("TLOGISTIKB").Rows.Count > 0 Then
            qty = ds.Tables("TLOGISTIKB").Rows(0).Item("TOTAL")
        End If

        ' Example: details summing to 100000, plus txtForklift 5000, txtPacking 0, txtAngkutan
        ' 20000 and txtAdm 2500, give 127500. Changing this value also refreshes txtTerbilang
        ' through txtJumlah_EditValueChanged.
        txtJumlah.Value = qty + CDbl(txtForklift.Value) + CDbl(txtPacking.Value) + CDbl(txtAngkutan.Value) + CDbl(txtAdm.Value)

        ' The total is written with the invariant culture, so the decimal separator is a dot
        ' whatever the machine's regional settings are.
        ExecuteSQL("UPDATE TLOGISTIKA SET NETTO='" & txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
    End Sub

    ''' <summary>
    ''' Enter moves to the next field in entry order and Escape abandons the entry through Batal;
    ''' the plain KeyDown handlers below follow this same pattern.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPengirim.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter with an empty or unknown sender opens the customer picker instead of moving on. The
    ''' picker's second column is KODE, so sValues(1) is the code, and setting the text fills the
    ''' name and address through txtPengirim_EditValueChanged.
    ''' </summary>
    Private Sub txtPengirim_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPengirim.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim Prompt As Boolean
            If txtPengirim.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1") = False Then
                Prompt = ShowPrompt("Prompt Pengirim", "SELECT A.NAMA,A.KODE,A.AL1,B.NAMA AS WILAYAH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE WHERE A.AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Wilayah"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350, 100}, New Boolean() {True, True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")
                If Prompt Then txtPengirim.Text = sValues(1)
            Else
                ' A valid code flagged PELANGGAN_UMUM sends focus to the name field, which the
                ' EditValueChanged handler has made editable. Any other customer skips straight to
                ' the receiver.
                If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "'", "PELANGGAN_UMUM", "") Then
                    txtNamaPengirim.Focus()
                Else
                    txtPenerima.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the picker, even when a valid code is already entered.
            Dim Prompt As Boolean
            Prompt = ShowPrompt("Prompt Pengirim", "SELECT A.NAMA,A.KODE,A.AL1,B.NAMA AS WILAYAH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE WHERE A.AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Wilayah"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350, 100}, New Boolean() {True, True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")
            If Prompt Then txtPengirim.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtNamaPengirim_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNamaPengirim.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAlamatPengirim.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtAlamatPengirim_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAlamatPengirim.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPenerima.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the sender handler, except that a valid receiver not flagged PELANGGAN_UMUM ends the
    ''' entry. The header is validated and saved here, because there is no name or address to type.
    ''' </summary>
    Private Sub txtPenerima_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPenerima.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim Prompt As Boolean
            If txtPenerima.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1") = False Then
                Prompt = ShowPrompt("Prompt Penerima", "SELECT A.NAMA,A.KODE,A.AL1,B.NAMA AS WILAYAH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE WHERE A.AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Wilayah"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350, 100}, New Boolean() {True, True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")
                If Prompt Then txtPenerima.Text = sValues(1)
            Else
                If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "'", "PELANGGAN_UMUM", "") Then
                    txtNamaPenerima.Focus()
                Else
                    ' After a save the grid is reloaded for this invoice and focus lands on its
                    ' second visible column, so the grid needs at least two visible columns.
                    If DataIsValid() Then
                        SimpanData()
                        RefreshGrid(txtFaktur.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim Prompt As Boolean
            Prompt = ShowPrompt("Prompt Penerima", "SELECT A.NAMA,A.KODE,A.AL1,B.NAMA AS WILAYAH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE WHERE A.AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Wilayah"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350, 100}, New Boolean() {True, True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")
            If Prompt Then txtPenerima.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtNamaPenerima_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNamaPenerima.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAlamatPenerima.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' For a PELANGGAN_UMUM receiver, this is the field where Enter validates and saves, followed
    ''' by the same grid steps as txtPenerima_KeyDown.
    ''' </summary>
    Private Sub txtAlamatPenerima_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtAlamatPenerima.KeyDown
        If e.KeyCode = Keys.Enter Then
            If DataIsValid() Then
                SimpanData()
                RefreshGrid(txtFaktur.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' The form opens with its inputs locked and printing disabled until a record is started or
    ''' loaded.
    ''' </summary>
    Private Sub frmLogistik_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
    End Sub

    ''' <summary>
    ''' Each Escape press backs out one layer. It first hides the print panel. Otherwise, if
    ''' cmdTambah is enabled it closes the form, and if instead cmdCetak is enabled it cancels and
    ''' disables printing.
    ''' </summary>
    Private Sub frmLogistik_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        End If
    End Sub

    Private Sub txtJumlah_EditValueChanged(sender As Object, e As EventArgs) Handles txtJumlah.EditValueChanged
        ' Runs whenever the total changes, including the writes HitungTotal makes, so the text
        ' follows txtJumlah.
        txtTerbilang.Text = TERBILANG(txtJumlah.Value).ToString & " #"
    End Sub

    ''' <summary>
    ''' Starts a new entry: the trial count is checked first, then the buttons are switched, the
    ''' controls are unlocked and cleared, and bEdit is set False so DataIsValid treats the invoice
    ''' number as new.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If bTrial Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TLOGISTIKA"
            Dim dsCek = New DataSet
            dsCek = GetDataSet("TLOGISTIKA", sSQL)
            If CDbl(dsCek.Tables("TLOGISTIKA").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        LockedControl(True)
        ClearForm()
        ' Name and address stay read-only until a PELANGGAN_UMUM customer is chosen; the
        ' EditValueChanged handlers then unlock them.
        Me.txtNamaPengirim.Properties.ReadOnly = True
        Me.txtAlamatPengirim.Properties.ReadOnly = True
        Me.txtNamaPenerima.Properties.ReadOnly = True
        Me.txtAlamatPenerima.Properties.ReadOnly = True
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"

        txtFaktur.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The button on the sender editor opens the same picker as F1.
    ''' </summary>
    Private Sub txtPengirim_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPengirim.ButtonClick
        Dim Prompt As Boolean
        Prompt = ShowPrompt("Prompt Pengirim", "SELECT A.NAMA,A.KODE,A.AL1,B.NAMA AS WILAYAH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE WHERE A.AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Wilayah"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350, 100}, New Boolean() {True, True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "")
        If Prompt Then txtPengirim.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Fills the name and address from the customer master whenever the sender code changes. An
    ''' unknown or inactive code clears both.
    ''' </summary>
    Private Sub txtPengirim_EditValueChanged(sender As Object, e As EventArgs) Handles txtPengirim.EditValueChanged
        ' The Boolean result is turned into a string and converted back to Boolean by the If, so
        ' the test acts as a plain Boolean check.
        If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1").ToString Then
            txtNamaPengirim.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1", "NAMA", "").ToString
            Dim wilayah As String = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1", "KLP", "").ToString
            ' The address is built as AL1, a carriage return and a space, then AL2 and a closing
            ' carriage return.
            txtAlamatPengirim.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1", "AL1", "").ToString & Chr(13) & " " & GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "' AND AKTIF=1", "AL2", "").ToString & Chr(13)
            ' Only PELANGGAN_UMUM customers get an editable name and address. The text left in
            ' these boxes, not the master values, is what SimpanData stores.
            If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPengirim.Text) & "'", "PELANGGAN_UMUM", "") Then
                Me.txtNamaPengirim.Properties.ReadOnly = False
                Me.txtAlamatPengirim.Properties.ReadOnly = False
            Else
                Me.txtNamaPengirim.Properties.ReadOnly = True
                Me.txtAlamatPengirim.Properties.ReadOnly = True
            End If
        Else
            txtNamaPengirim.Text = ""
            txtAlamatPengirim.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Applies the same filling and locking as the sender handler to the receiver fields.
    ''' </summary>
    Private Sub txtPenerima_EditValueChanged(sender As Object, e As EventArgs) Handles txtPenerima.EditValueChanged
        If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1").ToString Then
            txtNamaPenerima.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1", "NAMA", "").ToString
            Dim wilayah As String = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1", "KLP", "").ToString
            txtAlamatPenerima.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1", "AL1", "").ToString & Chr(13) & " " & GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "' AND AKTIF=1", "AL2", "").ToString & Chr(13)
            If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPenerima.Text) & "'", "PELANGGAN_UMUM", "") Then
                Me.txtNamaPenerima.Properties.ReadOnly = False
                Me.txtAlamatPenerima.Properties.ReadOnly = False
            Else
                Me.txtNamaPenerima.Properties.ReadOnly = True
                Me.txtAlamatPenerima.Properties.ReadOnly = True
            End If
        Else
            txtNamaPenerima.Text = ""
            txtAlamatPenerima.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each fee field recalculates the total when it loses focus, so NETTO reflects the last fee
    ''' the user left.
    ''' </summary>
    Private Sub txtForklift_LostFocus(sender As Object, e As EventArgs) Handles txtForklift.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtPacking_LostFocus(sender As Object, e As EventArgs) Handles txtPacking.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtAngkutan_LostFocus(sender As Object, e As EventArgs) Handles txtAngkutan.LostFocus
        HitungTotal()
    End Sub

    Private Sub txtAdm_LostFocus(sender As Object, e As EventArgs) Handles txtAdm.LostFocus
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Lists saved headers for reopening. In online mode only headers from the last three months by
    ''' TGL are offered, newest invoice numbers first.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL" & _
                ",A.NPENGIRIM,A.NPENERIMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
        If bONLINE Then
            sSQL &= "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        Dim Prompt As Boolean
        Prompt = ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", New String() {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {120, 120, 100, 200, 200, 100, 60, 100, 100}, New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik, "", "")
        ' sValues(0) is the BUKTI column, which holds the invoice number that RefreshData loads.
        ' Setting bEdit True makes DataIsValid skip the invoice-number check and measure
        ' backdating from TGL_INPUT.
        If Prompt Then
            bEdit = True
            RefreshData(sValues(0))
            Me.txtNamaPengirim.Properties.ReadOnly = True
            Me.txtAlamatPengirim.Properties.ReadOnly = True
            Me.txtNamaPenerima.Properties.ReadOnly = True
            Me.txtAlamatPenerima.Properties.ReadOnly = True
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling backslashes and then
    ''' single quotes. Example: A'B\C becomes A''B\\C. A value of Nothing gives an empty string.
    ''' </summary>
    Private Shared Function EscapeSql(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Saves the header: the first save inserts it with the creating user and time, a later one
    ''' updates it with the editing user and time. NETTO is kept up to date by HitungTotal.
    ''' </summary>
    Private Sub SimpanData()
        ' Parameters are bound by position from the ExecuteSQLParam argument list: @p0 is the
        ' invoice number, @p15 the user and @p16 the current time. ICETAK starts at 0 on insert.
        Dim sQuery As String = "INSERT INTO TLOGISTIKA(NO_FAKTUR,REF,TGL,PENGIRIM,NPENGIRIM,AL_PENGIRIM,PENERIMA,NPENERIMA,AL_PENERIMA,KET,FORKLIFT,PACKING,ANGKUTAN,ADM,NETTO,ICETAK,USER_NAME,TGL_INPUT) " &
                               "VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,0,@p15,@p16)"
        ' An invoice number that already exists switches to an update, so saving the same header
        ' again rewrites its row.
        If bValidFieldValue("TLOGISTIKA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
            ' The update reuses the same argument list, so @p15 and @p16 go into USER_EDIT and LOE
            ' here instead of USER_NAME and TGL_INPUT. The creator and input time written on
            ' insert are left unchanged.
            sQuery = "UPDATE TLOGISTIKA SET REF=@p1,TGL=@p2,PENGIRIM=@p3,NPENGIRIM=@p4,AL_PENGIRIM=@p5,PENERIMA=@p6,NPENERIMA=@p7,AL_PENERIMA=@p8,KET=@p9," &
                     "FORKLIFT=@p10,PACKING=@p11,ANGKUTAN=@p12,ADM=@p13,NETTO=@p14,USER_EDIT=@p15,LOE=@p16 WHERE NO_FAKTUR=@p0"
        End If
        ' NETTO is saved from txtJumlah as it stands at this moment; HitungTotal writes it again
        ' whenever a fee field loses focus.
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, txtPengirim.Text, txtNamaPengirim.Text, txtAlamatPengirim.Text,
                        txtPenerima.Text, txtNamaPenerima.Text, txtAlamatPenerima.Text, txtKet.Text, txtForklift.Value, txtPacking.Value,
                        txtAngkutan.Value, txtAdm.Value, txtJumlah.Value, sUserName, Now)
    End Sub

End Class
