' Manages the header of a receipt of money from a supplier, stored in TTERIMAUANGA, through the
' toolbar commands and keyboard shortcuts. Tambah starts a new numbered receipt and Ubah takes an
' edit lock on an existing one. Enter moves the focus along the fields and ends by saving the
' header, or Simpan saves it. Both saves run DataIsValid before the header is upserted by
' SimpanData. Batal, Simpan, Hapus and closing the form release the lock keyed by txtFaktur, so
' the number must stay in place until after the unlock runs. The shared flags bEdit, bAdaToko and
' cmdSimpan.Enabled decide which checks and prompts apply.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient

Partial Public Class frmTerimaUangSupplier
    Inherits XtraForm

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure. Each failure shows a
    ''' message, moves the focus to the field at fault and returns False. The order is: trial limit,
    ''' supplier, branch, future date, then the backdating limit from MSYSTEM.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode, saving is blocked once the header table holds more than 1500 rows.
            ' Row 1501 and later are refused.
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TTERIMAUANGA"
                Dim myDs As DataSet = New DataSet
                myDs = GetDataSet("TTERIMAUANGA", sSQL)
                If CDbl(myDs.Tables("TTERIMAUANGA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            ' Only checks that the supplier code exists in MSUPPLIER, without the AKTIF=1 filter
            ' used by the supplier prompt.
            If bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    ' The head-office code in sTokoPusat is accepted without a lookup, so it need
                    ' not exist in MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' Compares the full date and time with Now, so a later time today counts as in the
            ' future.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back the date may go. A value of 1 becomes 0 and allows only
            ' today. A value of n greater than 1 allows n-1 days back. For example, with 3 and
            ' today the 10th, the 8th passes (difference 2) and the 7th fails (difference 3). A
            ' value of 0 or less skips both checks.
            Dim iMundur As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundur = 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then  ''sdh diedit diceck dgn tanggal hari ini
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else 'kalo di edit cek dg tgl faktur di input
                    ' When editing, the limit is measured from the stored TGL_INPUT of this
                    ' receipt, not from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' After the first block, a value of 1 has already dropped to 0, so this block runs
            ' only for settings of 2 or more.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then  ''sdh diedit diceck dgn tanggal hari ini
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari " & "(H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else 'kalo di edit cek dg tgl faktur di input
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari " & "(H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            ' After the message the function falls out of the Try without a Return, so it yields
            ' the default False and the save is skipped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' The edit lock is released using the number still in txtFaktur, so it must run before
    ''' ClearForm. The auto-refresh timer is reset whatever the answer.
    ''' </summary>
    ''' <summary>
    ''' Writes the receipt header to TTERIMAUANGA: the first save inserts it with its creator and
    ''' input date, later saves update it with the editor. The lines are kept by the grid.
    ''' </summary>
    Private Sub SimpanData()
        ' Uses MySQL INSERT ... ON DUPLICATE KEY UPDATE on NO_FAKTUR. On a new number it stores
        ' the creator in USER_NAME and TGL_INPUT=NOW(). On an existing number it keeps both and
        ' writes the current user to USER_EDIT. CABANG comes from txtToko only when branches are
        ' shown, otherwise from sToko.
        Try
            ExecuteSQLParam("INSERT INTO TTERIMAUANGA(NO_FAKTUR,REF,CABANG,TGL,SUPP,KET,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,NOW()) " &
                "ON DUPLICATE KEY UPDATE REF=@p1,CABANG=@p2,TGL=@p3,SUPP=@p4,KET=@p5,USER_EDIT=@p6", txtFaktur.Text, txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtSupp.Text, txtKet.Text, sUserName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Called from Escape in the entry fields and the form. It asks for confirmation only while
    ''' Simpan is enabled, meaning the form is in unsaved add or edit mode.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.TerimaUang, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.TerimaUang, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Enter moves the focus in a fixed order: number, reference, date, supplier, then branch when
    ''' bAdaToko is set.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1, or Enter on an empty field, opens the branch list and copies its second column, KODE,
    ''' into the field.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                    New String() {"Nama", "Kode", "Alamat"}, False, _
                    New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                    New String() {"Nama", "Kode", "Alamat"}, False, _
                    New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Enter on a filled branch saves the header right away so the grid lines can be
                ' typed under this number. The focus then goes to the second visible grid column.
                If DataIsValid() Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Up and Down are marked handled so the arrow keys do not reach the date editor.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty supplier, or one not found among active suppliers, opens the
            ' active-supplier list instead of moving on.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                    New String() {"Nama", "Kode", "Alamat"}, True, _
                    New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                ' With a branch field, Enter moves on to it and the save happens there. Without
                ' one, the header is validated and saved here, then the focus goes to the grid.
                If bAdaToko Then
                    txtToko.Focus()
                Else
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
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", _
                    New String() {"Nama", "Kode", "Alamat"}, True, _
                    New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter does nothing in the notes field. Escape cancels unless Ctrl is held.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each time the form is activated, the focus returns to Tambah.
    ''' </summary>
    Private Sub frmTerimaUangSupplier_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Releases the edit lock on the shown number when the form closes by any route.
    ''' </summary>
    Private Sub frmTerimaUangSupplier_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            UNLOCKED(eJTrans.TerimaUang, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Form-level shortcuts. Each function key clicks its toolbar button only while that button is
    ''' enabled, so it follows the same mode rules as the mouse.
    ''' </summary>
    Private Sub frmTerimaUangSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape first closes the print panel. Otherwise it closes the form when idle (Tambah
            ' enabled), or cancels when a record is shown for printing.
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False      'panel cetak
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Closing it clears
            ' the text and reloads the grid.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then      'SearchInGrid
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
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
        ElseIf e.Control And (e.KeyCode = Keys.I) Then
            bDariForm = True
            frmSN()
        ElseIf e.Control And (e.KeyCode = Keys.E) Then
            bDariForm = True
        ElseIf e.Control And (e.KeyCode = Keys.Right) Then                                               'CTRL + Right
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And (e.KeyCode = Keys.Left) Then                                               'CTRL + Left
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Shift And (e.KeyCode = Keys.F1) Then
            ' Edit history is shown only for a number that already exists in TTERIMAUANGA.
            If Not bValidFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then Exit Sub
            ShowInfoUserEdit(eJTrans.TerimaUang, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Starts in idle mode with printing off. The branch label and fields stay hidden unless
    ''' bAdaToko is set.
    ''' </summary>
    Private Sub frmTerimaUangSupplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the main panel 20 pixels inside the form and below PanelControl2. The grid gets the
    ''' form height minus 305.
    ''' </summary>
    Private Sub frmTerimaUangSupplier_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 305
    End Sub

    ''' <summary>
    ''' Needs the "RS4" permission for a new entry. Tambah turns off navigation and record commands
    ''' while the new receipt is open.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If cekPermission(iLevelUser, "RS4", eTipeProses.Baru, "") = False Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False

        LockedControl(True)
        ' ClearForm runs before the date and number are set, so the new values are not wiped.
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        lblCetak.Text = "0"
        ' The number is generated from the date just set, so the current date feeds the
        ' autonumber.
        txtFaktur.Text = GetAutoNumber(eJTrans.TerimaUang, dtTgl.DateTime, "").ToString
        txtRef.Focus()

        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the buttons and the form without releasing a lock or stopping Timer1, unlike Batal.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Asks before closing only while Simpan is enabled, meaning there are unsaved changes.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Editing is refused when LockTransaksi reports the period as closed, when the user lacks
    ''' "RS4" edit rights, or when a debit note already references this number.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "RS4", eTipeProses.Edit, "") = False Then Exit Sub
        Dim myDs As DataSet = New DataSet
        Dim sVoucher As String = ""
        ' Lists each debit-note voucher and date joined to this receipt, so the message tells the
        ' user what blocks the edit.
        myDs = GetDataSet("TNOTADEBETB", "SELECT A.VOUCHER,A.TGL FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If myDs.Tables("TNOTADEBETB").Rows.Count > 0 Then
            For i As Integer = 0 To myDs.Tables("TNOTADEBETB").Rows.Count - 1
                sVoucher = sVoucher & "VOUCHER : " & myDs.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(myDs.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada nota debet." & vbCrLf & sVoucher, MsgBoxStyle.Information, "Pesan")
        Else
            ' Takes the edit lock only if no one else holds it. When the receipt is already
            ' locked, the method exits with the buttons unchanged.
            If bFakturLocked(eJTrans.TerimaUang, txtFaktur.Text) = False Then
                LOCKED(eJTrans.TerimaUang, txtFaktur.Text)
            Else
                Exit Sub
            End If

            setTombol(False)
            bEdit = True
            cmdCetak.Enabled = False
            cmdUbah.Enabled = False
            cmdHapus.Enabled = False
            cmdTabel.Enabled = False
            cmdPrev.Enabled = False
            cmdNext.Enabled = False
            LockedControl(True)
            ' The branch cannot change during an edit, although SimpanData still writes CABANG
            ' from the field.
            txtToko.Enabled = False

            dtTgl.Focus()

            Timer1.Enabled = True

            If iLevelUser.ToUpper <> "ADMIN" Then

            End If

            ' Records the editing user in LAST_USER_PRINT and the edit time in LOE, formatted as
            ' yyyy/MM/dd HH:mm:ss.
            ExecuteSQL("UPDATE TTERIMAUANGA SET LAST_USER_PRINT='" & MySqlHelper.EscapeString(If(sUserName, "")) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        End If
    End Sub

    ''' <summary>
    ''' Validates before doing anything. On failure the form stays in edit mode with the lock held.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = False Then Exit Sub
        SimpanData()
        ' The lock is released after the save and before RefreshData reloads the stored record
        ' into the form.
        UNLOCKED(eJTrans.TerimaUang, txtFaktur.Text)
        RefreshData(txtFaktur.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)
        cmdCetak.Focus()
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' With multiple branches and bAdaToko set, all receipts are listed. Without bAdaToko, the list
    ''' is limited to sToko. In single-branch mode, bONLINE limits the list to the last three
    ''' months.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMAUANGA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & MySqlHelper.EscapeString(If(sToko, "")) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMAUANGA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        ' The list is sorted by number, newest first. Picking a row loads it by its first column,
        ' BUKTI, and enables printing.
        If ShowPrompt("Prompt Terima Uang Supplier", sSQL, "TTERIMAUANGA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, _
                         New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaUang, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deleting needs an open period and "RS4" delete rights. It is refused while any payment row
    ''' in TPEMBAYARANB references this number.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, True, False) = True Then Exit Sub
        If cekPermission(iLevelUser, "RS4", eTipeProses.Hapus, "") = False Then Exit Sub
        Dim myDs As DataSet = New DataSet
        Dim sVoucher As String = ""
        myDs = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'")
        If myDs.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i As Integer = 0 To myDs.Tables("TPEMBAYARANB").Rows.Count - 1
                sVoucher = sVoucher & "VOUCHER : " & myDs.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(myDs.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & sVoucher, MsgBoxStyle.Information, "Pesan")
        Else
            If MsgBox("No Nota '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' After confirmation, the header can be deleted only once all its lines in
                ' TTERIMAUANGB are gone.
                If bValidFieldValue("TTERIMAUANGB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
                    MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                Else
                    ' Only the header row is deleted here. No line rows can remain, because of the
                    ' check above.
                    sSQL = "DELETE FROM TTERIMAUANGA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                    ExecuteSQL(sSQL)
                    LockedControl(False)
                    setTombol(True)
                    ClearForm()
                    cmdTambah.Focus()
                End If
            End If
        End If
    End Sub

End Class
