' Runs the keyboard flow, life-cycle events and toolbar commands of a return-replacement entry
' form. The current txtFaktur.Text is the key shared by every query, with the header in
' TGANTIRETURA, item lines in TGANTIRETURB and serial numbers in TGANTIRETURC. Add creates a new
' number. Enter on a valid salesman, when there is no store field, saves the header and moves
' focus to the item grid. Save recounts tracked quantities, recalculates line totals, then either
' stores the header or finalizes the record and releases its lock. Edit takes that lock, and
' closing the form releases it, but only after every line has a positive quantity.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Text
Imports System.Linq
Imports DevExpress.XtraPrinting
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI

Partial Public Class frmGantiRetur
    Inherits XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value stays inside a quoted SQL literal, and
    ''' turns Nothing into an empty string. For example, O'Neil becomes O''Neil and a\b becomes
    ''' a\\b. The backslash step matters because these queries use MySQL syntax (IFNULL,
    ''' DATE_FORMAT), where a backslash starts an escape inside a string.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Enter with an empty or unknown customer code opens the customer lookup instead of moving on.
    ''' A known code continues to the next field. F1 always opens the lookup, and Escape cancels the
    ''' entry through Batal.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'") = False Then
                ' sValues(1) is the Kode column because the prompt lists Nama, Kode, Alamat.
                ' Picking a customer also copies that customer's SALESMAN and TERM from
                ' MPELANGGAN, but focus stays here, so a second Enter is what validates and
                ' advances.
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, QuaviFen.enumMaster.PELANGGAN, eJTrans.Master) Then
                    txtPelanggan.Text = sValues(1)
                    txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "SALESMAN").ToString
                    txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "TERM"))
                End If
            Else
                ' Compared case-insensitively with MSYSTEM.KODE_UMUM. The general customer code
                ' opens panelPelangganUmum, captioned with the current customer name, so a walk-in
                ' name can be typed.
                If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM").ToString.ToUpper Then
                    panelPelangganUmum.Visible = True
                    panelPelangganUmum.Text = txtNamaPelanggan.Text
                    txtNamaUmum.Focus()
                Else
                    txtSalesman.Focus()
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 230}, {True, True, True}, QuaviFen.enumMaster.PELANGGAN, eJTrans.Master) Then
                txtPelanggan.Text = sValues(1)
                txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "SALESMAN").ToString
                txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "TERM"))
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' An empty or unknown salesman code opens the salesman lookup. A valid code leads to the store
    ''' field when bAdaToko is set. Otherwise this is where the header is first written: validate,
    ''' SimpanData, reload the grid for this faktur, then start item entry.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSalesman.Text = "" Or bValidFieldValue("MSALESMAN", "KODE='" & EscapeSql(txtSalesman.Text) & "'") = False Then
                If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, True, {"NAMA"}, {250, 100}, {True, True}, QuaviFen.enumMaster.SALESMAN, eJTrans.Master) Then
                    txtSalesman.Text = sValues(1)
                End If
            Else
                If bAdaToko Then
                    Me.txtToko.Focus()
                Else
                    If Not DataIsValid() Then Return
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    Me.grdGrid.Focus()
                    ' Index 1 is the second visible grid column, so the grid needs at least two
                    ' visible columns here.
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", {"Nama", "Kode"}, True, {"NAMA"}, {250, 100}, {True, True}, QuaviFen.enumMaster.SALESMAN, eJTrans.Master) Then
                txtSalesman.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the term field, giving a fixed keyboard order through the header.
    ''' </summary>
    Private Sub dtTgl2_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Discount, freight, VAT percent, other costs and remarks form an Enter chain in that order.
    ''' Escape in any of them cancels the entry.
    ''' </summary>
    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtOngkos.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtOngkos_KeyDown(sender As Object, e As KeyEventArgs) Handles txtOngkos.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtPpnPersen.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtPpnPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpnPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtLain2.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtPpn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPpn.KeyDown

    End Sub
    Private Sub txtLain2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLain2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtKet.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Any key pressed with Ctrl is ignored here, so Ctrl+Escape does not cancel. Enter has no
    ''' action, which makes this field the end of the Enter chain.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.Control Then Exit Sub
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Each time the form is activated, focus returns to the Add button.
    ''' </summary>
    Private Sub frmGantiRetur_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' With no faktur loaded, closing proceeds without checks. Otherwise the close is cancelled
    ''' while any line has QTY at or below zero. Only a passing check releases the GantiRetur lock
    ''' on this faktur.
    ''' </summary>
    Private Sub frmGantiRetur_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text = "" Then Exit Sub
        If Not CekQtyNol() Then
            e.Cancel = True
            Exit Sub
        End If
        UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Returns False when any TGANTIRETURB line of the current faktur has QTY &lt;= 0. Only the
    ''' first such row is named in the message, by looking up its MBARANG name from KLP and KODE. A
    ''' query exception also returns False after showing its text, so a failing query blocks both
    ''' closing and saving.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Dim oDs As New DataSet
        Try
            sSQL = "SELECT * FROM TGANTIRETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND QTY<=0"
            oDs = GetDataSet("TGANTIRETURB", sSQL)
            If oDs.Tables("TGANTIRETURB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & EscapeSql(oDs.Tables("TGANTIRETURB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & EscapeSql(oDs.Tables("TGANTIRETURB").Rows(0).Item("KODE").ToString) & "'", "NAMA").ToString & "' tidak ada Qty.", vbInformation, "Pesan")
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Escape works through the open panels in a fixed priority order, starting with the customer
    ''' panel. When no panel applies, it closes the form if the toolbar is idle (Add enabled), or
    ''' cancels a viewed record if only Print is enabled.
    ''' </summary>
    Private Sub frmGantiRetur_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If panelPelangganUmum.Visible = True Then
                panelPelangganUmum.Visible = False
                txtSalesman.Focus()
            Else
                If PanelTipeCetak.Visible = True Then
                    PanelCetak.Visible = False
                ElseIf panelMedia.Visible = True Then
                    PanelTipeCetak.Visible = True
                ElseIf panelSN.Visible = True Then
                    panelMedia.Visible = True
                ElseIf PanelCetak.Visible = True Then
                    PanelCetak.Visible = False
                ElseIf cmdTambah.Enabled = True Then
                    Me.Close()
                ElseIf cmdCetak.Enabled = True Then
                    Batal()
                    Me.cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' F3 toggles the search panel, but only when the grid has more than one row. Closing
            ' the panel clears the search text and reloads the full grid for this faktur.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text)
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key clicks its toolbar button only while that button is enabled, so
            ' shortcuts obey the same state as the mouse.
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
        ElseIf e.Control And e.KeyCode = Keys.I Then
            bDariForm = True
            frmSN()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            bDariForm = True
            frmEdit()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows who edited the record, and only when a header row for this faktur
            ' exists.
            If bValidFieldValue("TGANTIRETURA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = False Then Exit Sub
            ShowInfoUserEdit(eJTrans.GantiRetur, txtFaktur.Text)
        End If
    End Sub
    ''' <summary>
    ''' Starts in the idle state: toolbar reset, printing disabled and the print panel hidden. The
    ''' store controls appear only when bAdaToko is set, and the POIN grid column only when bAdaPoin
    ''' is set. Timer2 is then started.
    ''' </summary>
    Private Sub frmGantiRetur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        Me.cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        Me.cmdCetak.Enabled = False
        lblCetak.Text = ""
        PanelCetak.Visible = False
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        If bAdaPoin Then
            GridView1.Columns("POIN").Visible = True
        Else
            GridView1.Columns("POIN").Visible = False
        End If
        Timer2.Enabled = True
    End Sub
    Private Sub frmGantiRetur_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        ' The grid keeps a fixed 386-pixel margin, so a 900-pixel-high form gives a 514-pixel
        ' grid.
        grdGrid.Height = Me.Height - 386
    End Sub
    ''' <summary>
    ''' Requires Add permission on T22 before changing anything. It then disables editing and
    ''' navigation of other records, clears the form, marks a new record (bEdit False), sets every
    ''' date to now, sets the print count to "0" and resets both due-date flags.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "T22", BELREVEX.CELLULAR.eTipeProses.Add) Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The number comes from GetAutoNumber using dtTgl, so the date must be set before this
        ' call.
        txtFaktur.Text = GetAutoNumber(eJTrans.GantiRetur, dtTgl.DateTime).ToString
        txtRef.Focus()
        Timer1.Enabled = True
        bJatuhTempo = False
        bJatuhTempo2 = False
    End Sub
    ''' <summary>
    ''' Returns the toolbar to its idle state, clears the form and puts focus back on Add.
    ''' </summary>
    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        Me.cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        ' An enabled Save button is treated as unsaved work, so the user is asked before closing.
        ' FormClosing still applies its zero-quantity check afterwards.
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Guards run in order: the period lock via LockTransaksi(16, …), then Edit permission. For any
    ''' user other than ADMINISTRATOR (compared in upper case), two more guards apply: a refusal if
    ''' TPENERIMAANB holds a receipt for this faktur, and the record lock. The administrator skips
    ''' both the receipt check and the lock.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If ModuleProject.LockTransaksi(16, txtFaktur.Text, dtTgl.DateTime) Then Exit Sub
        If Not cekPermission(iLevelUser, "T22", BELREVEX.CELLULAR.eTipeProses.Edit) Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim oDs As New DataSet
            Dim sTxt As String = ""
            'CEK PENERIMAAN
            oDs = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
            If oDs.Tables("TPENERIMAANB").Rows.Count > 0 Then
                For i As Integer = 0 To oDs.Tables("TPENERIMAANB").Rows.Count - 1
                    ' Each receipt adds one line with its voucher and its date, converted with
                    ' CDate and shown as dd/MM/yyyy.
                    sTxt = sTxt & "VOUCHER : " & oDs.Tables("TPENERIMAANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(oDs.Tables("TPENERIMAANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & sTxt, vbInformation, "Pesan")
                Exit Sub
            End If
            ' Stops if another session already holds the lock. Otherwise it takes the lock, which
            ' Save or form closing releases later.
            If bFakturLocked(eJTrans.GantiRetur, txtFaktur.Text) = False Then
                LOCKED(eJTrans.GantiRetur, txtFaktur.Text)
            Else
                Exit Sub
            End If
        End If
        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        LockedControl(True)
        ' The store cannot be changed once the record exists.
        Me.txtToko.Enabled = False
        txtRef.Focus()
        Timer1.Enabled = True
        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If
        ' Stamps the header with the current user and time (yyyy/MM/dd HH:mm:ss) as soon as
        ' editing starts, before anything is saved.
        ExecuteSQL("UPDATE TGANTIRETURA SET LAST_USER_PRINT='" & EscapeSql(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
    End Sub
    ''' <summary>
    ''' Totals and validation run first. CekQtyNol therefore checks the quantities already stored,
    ''' before the serial-number recount below.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        If Not CekQtyNol() Then Exit Sub
        Dim oDs As New DataSet
        sSQL = "SELECT * FROM TGANTIRETURB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND TRACKING='1'"
        oDs = GetDataSet("TGANTIRETURB", sSQL)
        If oDs.Tables("TGANTIRETURB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            frmProgress.PB.Properties.Maximum = oDs.Tables("TGANTIRETURB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            Dim dQty As Double = 0
            For i As Integer = 0 To oDs.Tables("TGANTIRETURB").Rows.Count - 1
                ' For tracked lines, QTY becomes the count of TGANTIRETURC rows whose
                ' RECNUM_BARANG equals the line's RECNUM. For example, three scanned serials give
                ' QTY 3, whatever was typed.
                dQty = GetFieldValue("TGANTIRETURC", "RECNUM_BARANG='" & EscapeSql(oDs.Tables("TGANTIRETURB").Rows(i).Item("RECNUM").ToString) & "'", "COUNT(SN)")
                ExecuteSQL("UPDATE TGANTIRETURB SET QTY=" & dQty & " WHERE RECNUM='" & EscapeSql(oDs.Tables("TGANTIRETURB").Rows(i).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text)
            frmProgress.Close()
        End If
        ' NILAI_DISC is the sum of the three unit discounts, nulls counted as 0, times QTY. MySQL
        ' applies single-table UPDATE assignments left to right, so TOTAL uses the new NILAI_DISC.
        ' Example: HARGA 100, QTY 2, discounts 5, 3, null give NILAI_DISC 16 and TOTAL 184.
        ExecuteSQL("UPDATE TGANTIRETURB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        HitungTotal()
        RefreshGrid(txtFaktur.Text)
        ' The first Save, with no header row yet, only stores the header and keeps the form in
        ' edit mode. Once the header exists, Save also runs CekQtyT1, releases the lock and
        ' returns the toolbar to browse state.
        If bValidFieldValue("TGANTIRETURA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = False Then
            SimpanData()
            RefreshGrid(txtFaktur.Text)
            MsgBox("Header berhasil disimpan.", vbInformation, "Message")
        Else
            SimpanData()
            CekQtyT1()
            UNLOCKED(eJTrans.GantiRetur, txtFaktur.Text)
            cmdSimpan.Enabled = False
            cmdCetak.Enabled = True
            cmdTambah.Enabled = True
            cmdTabel.Enabled = True
            cmdHapus.Enabled = True
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
            LockedControl(False)
            cmdCetak.Focus()
            Timer1.Enabled = False 'time refresh dihidupin waktu lock  transaksi 
            AutoRefresh.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Lists only headers with JFORM=1. With bMultiCabang set and no store field, the list is
    ''' limited to the current branch sToko.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIRETURA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 " & IIf(bAdaToko, "", "AND A.CABANG='" & EscapeSql(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIRETURA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.JFORM=1 "
        End If
        ' In online mode, only records dated within the last three months are offered.
        If bONLINE Then
            sSQL = sSQL & "AND A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        If ShowPrompt("Prompt Ganti Retur", sSQL, "TGANTIRETURA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), {"BUKTI DESC"}, {150, 100, 100, 200, 100, 60, 150, 150}, {True, True, True, True, True, True, True, True}, QuaviFen.enumMaster.BUKAN_MASTER, eJTrans.GantiRetur) Then
            ' sValues(0) is the BUKTI column, the faktur number, which RefreshData loads. The list
            ' is sorted by BUKTI descending.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            Me.cmdTambah.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same period-lock and permission guards as Edit. Unlike Edit, the receipt check here
    ''' applies to every user, the administrator included.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If ModuleProject.LockTransaksi(16, txtFaktur.Text, dtTgl.DateTime) Then Exit Sub
        If Not cekPermission(iLevelUser, "T22", BELREVEX.CELLULAR.eTipeProses.Delete) Then Exit Sub
        'CEK PENERIMAAN
        Dim oDs As New DataSet
        Dim sTxt As String = ""
        oDs = GetDataSet("TPENERIMAANB", "SELECT * FROM TPENERIMAANB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        If oDs.Tables("TPENERIMAANB").Rows.Count > 0 Then
            For i As Integer = 0 To oDs.Tables("TPENERIMAANB").Rows.Count - 1
                sTxt = sTxt & "VOUCHER : " & oDs.Tables("TPENERIMAANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(oDs.Tables("TPENERIMAANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada penerimaan." & vbCrLf & sTxt, vbInformation, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            ' The header is deleted only after all item rows and then all serial-number rows of
            ' this faktur are gone, so details must be removed first.
            If bValidFieldValue("TGANTIRETURB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", vbInformation, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TGANTIRETURC", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Serial Number dahulu.", vbInformation, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            Me.cmdTambah.Focus()
        End If
    End Sub

End Class
