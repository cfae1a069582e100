' Drives the keyboard flow and toolbar commands of a form that records supplier return receipts as
' a header row in TTERIMARETUR2A with detail rows shown in GridView1. Pressing Enter walks the
' header fields in order: reference, date, supplier, then the branch field when bAdaToko is set.
' The last step validates and saves the header, reloads the grid and moves focus into it. The
' enabled state of the toolbar buttons carries the form's mode: an enabled cmdSimpan means unsaved
' input, and an enabled cmdTambah means the idle state, so the function keys and Escape test these
' flags before acting. Add and edit start Timer1, and every path that saves or cancels stops it
' again; cancelling and closing release the record lock.
Imports BELREVEX.CELLULAR
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmTerimaRetur2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every user value put into the SQL strings in this form passes through here, so it can sit
    ''' inside a single-quoted literal without a quote in it ending the literal early. A Nothing
    ''' input becomes an empty string rather than reaching EscapeString.
    ''' </summary>
    Private Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

#Region "Data Procedure"
    ''' <summary>
    ''' Resets the form to its idle browse state: it releases the record lock, locks the inputs,
    ''' restores the default buttons and clears the fields. When cmdSimpan is still enabled, unsaved
    ''' input exists, so the reset only happens after the user confirms. When cmdSimpan is disabled,
    ''' it resets without asking.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        ' These lines run even when the user answers No, so the timer stops in either case.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

#End Region

#Region "Transaction Procedure"

    Private Sub txtFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 always opens the branch lookup. Index 1 of sValues matches KODE, the second
            ' column of the lookup query, so the field receives the code rather than the name.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtToko.Text = sValues(1)
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch field reopens the lookup instead of saving. Any text lets Enter go
            ' on to validate, save the header and move into the grid. Focus lands on the second
            ' visible column.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                    txtToko.Text = sValues(1)
                Else
                    Exit Sub
                End If
            Else
                If DataIsValid() = True Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                Else
                    Exit Sub
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    ''' <summary>
    ''' The header date only moves on with Enter or cancels with Escape.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTerm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTerm.GotFocus, txtTerm.EditValueChanged
        ' The due date is the document date plus the term in days, for example 10 Jan with a term
        ' of 30 gives 9 Feb. It is recalculated when the term field gets focus and when the term
        ' changes.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtTerm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTerm.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    ''' <summary>
    ''' With an empty or unknown code, or a code for an inactive supplier, Enter opens the
    ''' active-supplier lookup and stays on the field, so a second Enter is needed to move on. A
    ''' valid code continues either to the branch field or, when there is no branch field, straight
    ''' to saving the header. This mirrors the branch field's Enter handling.
    ''' </summary>
    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "' AND AKTIF=1") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master) Then
                    ' Setting the text raises txtSupp_EditValueChanged first, which fills the
                    ' supplier name. The next line then overwrites the term with the supplier's
                    ' TERM, whether or not a term was already entered.
                    txtSupp.Text = sValues(1)
                    txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "'", "TERM"))
                Else
                    Exit Sub
                End If
            Else
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = True Then
                        SimpanData()
                        RefreshGrid(txtFaktur.Text, "")
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1)
                    Else
                        Exit Sub
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always reopens the lookup, even with a valid code already in the field. It then
            ' shows ShowPopUpHutang for the chosen supplier.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master) Then
                txtSupp.Text = sValues(1)
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "'", "TERM"))
                ShowPopUpHutang()
            Else
                Exit Sub
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    ''' <summary>
    ''' Enter here goes to the term field, whose focus handler recalculates the due date.
    ''' </summary>
    Private Sub dtTgl2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTerm.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Any key pressed with Ctrl held is ignored here, so Ctrl combinations reach the form or
        ' the editor untouched.
        If e.Control = True Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs each time the form becomes active, putting focus back on the add button.
    ''' </summary>
    Private Sub frmTerimaRetur2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()

    End Sub


    ''' <summary>
    ''' Releases the lock on the shown document when the form closes, unless no document number is
    ''' loaded.
    ''' </summary>
    Private Sub frmTerimaRetur2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
        End If

    End Sub

    ''' <summary>
    ''' Escape works in priority order. First it hides the print panel if that is open; otherwise,
    ''' in the idle state (cmdTambah enabled), it closes the form. When neither applies, it cancels
    ''' the current document, but only while printing is enabled.
    ''' </summary>
    Private Sub frmTerimaRetur2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                Else
                    If cmdCetak.Enabled = True Then
                        Call Batal()
                        cmdCetak.Enabled = False
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel toggles only when the grid has more than one row. Hiding it clears
            ' the search text and reloads the grid without a filter.
            If GridView1.RowCount > 1 Then
                If panelSearch.Visible = False Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    RefreshGrid(txtFaktur.Text, "")
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each function key fires its toolbar button only while that button is enabled.
            ' PerformClick runs the same click handler, including its permission checks.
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
            Else
                Exit Sub
            End If
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows edit history only for a document that already exists in the header
            ' table. A new, unsaved number is ignored.
            If bValidFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'") = False Then
                Exit Sub
            End If
            ShowInfoUserEdit(eJTrans.TerimaRetur, txtFaktur.Text)
        End If

    End Sub

    ''' <summary>
    ''' The branch label and fields start hidden and appear only when bAdaToko is set. Every
    ''' branch-dependent path elsewhere in the form checks that same flag.
    ''' </summary>
    Private Sub frmTerimaRetur2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetLookUpGD()
        LockedControl(False)
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        cmdCetak.Enabled = False
        lblCetak.Text = ""
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If


    End Sub

    Private Sub frmTerimaRetur2_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    ''' <summary>
    ''' The main panel fills the form, leaving a 20-pixel margin and room for PanelControl2 below
    ''' it. The grid takes the form height minus 360; for example, a form 800 pixels tall gives a
    ''' grid 440 pixels tall.
    ''' </summary>
    Private Sub frmTerimaRetur2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        grdGrid.Height = Me.Height - 360

    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Starting a new document needs the add permission for "RS2". Leaving the form unchanged
        ' on refusal keeps the idle buttons active.
        If cekPermission(iLevelUser, "RS2", eTipeProses.Tambah) = False Then Exit Sub
        setTombol(False)

        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()
        ' With bEdit False, choosing a supplier fills the term from the supplier master while the
        ' term is still 0.
        bEdit = False
        dtTgl.DateTime = Now
        dtTgl2.DateTime = Now
        dtJTGL.DateTime = Now
        lblCetak.Text = "0"
        ' The number comes from GetAutoNumber for the date just set to now, so the date must be
        ' assigned before this call.
        txtFaktur.Text = GetAutoNumber(eJTrans.TerimaRetur2, dtTgl.DateTime).ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' An enabled cmdSimpan marks unsaved input, so closing asks for confirmation in that case.
    ''' Otherwise the form closes at once, and FormClosing releases the lock.
    ''' </summary>
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Editing is refused, in this order, when LockTransaksi reports the document's date as locked,
    ''' when the user lacks edit permission, when any payment voucher references the document, or
    ''' when any debit note references it. Only after all these checks pass is the record locked. A
    ''' refusal therefore never leaves a lock behind.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True) = True Then
            Exit Sub
        End If

        If cekPermission(iLevelUser, "RS2", eTipeProses.Edit) = False Then Exit Sub
        Dim ds As New DataSet
        Dim str As String = ""

        ds = GetDataSet("TPEMBAYARANB", "SELECT A.VOUCHER,A.TGL FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1

                ' Builds one line per voucher with its date shown as dd/MM/yyyy, so the message
                ' lists every payment that blocks the edit.
                str = str & "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf

            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & str, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        Dim ds2 As New DataSet
        Dim str2 As String = ""

        ds2 = GetDataSet("TNOTADEBETB", "SELECT A.VOUCHER,A.TGL FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If ds2.Tables("TNOTADEBETB").Rows.Count > 0 Then
            For i As Integer = 0 To ds2.Tables("TNOTADEBETB").Rows.Count - 1

                str2 = str2 & "VOUCHER : " & ds2.Tables("TNOTADEBETB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds2.Tables("TNOTADEBETB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf

            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada notadebet." & vbCrLf & str2, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        ' When bFakturLocked reports the document as already locked, editing stops here. Otherwise
        ' the form takes the lock itself before switching into edit mode.
        If bFakturLocked(eJTrans.TerimaRetur2, txtFaktur.Text) = False Then
            LOCKED(eJTrans.TerimaRetur2, txtFaktur.Text)
        Else
            Exit Sub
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
        ' During an edit the supplier field becomes read-only and loses its lookup button, and the
        ' branch field is disabled. The saved supplier and branch therefore cannot change.
        txtSupp.Properties.ReadOnly = True
        txtSupp.Properties.Buttons(0).Visible = False
        txtToko.Enabled = False
        txtRef.Focus()
        Timer1.Enabled = True

        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If
        ' Stamps the header with the current user name and a yyyy/MM/dd HH:mm:ss timestamp at the
        ' moment editing starts, before anything is saved.
        ExecuteSQL("UPDATE TTERIMARETUR2A SET LAST_USER_PRINT='" & SqlEscape(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'")

    End Sub

    ''' <summary>
    ''' After a successful save the form returns to browse mode with printing enabled and focused,
    ''' the lock released and Timer1 stopped. If validation fails, nothing changes and the user
    ''' stays in entry mode.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If DataIsValid() = True Then

            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            UNLOCKED(eJTrans.TerimaRetur, txtFaktur.Text)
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
        Else
            Exit Sub

        End If
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode without a branch field, the list shows only documents of the
        ' current branch sToko. With a branch field, or in single-branch mode, it shows every
        ' branch.
        If bMultiCabang Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & SqlEscape(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMARETUR2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        End If

        ' When bONLINE is set, the list is narrowed to documents dated within the last three
        ' months.
        If bONLINE Then
            sSQL = sSQL & "AND A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If

        ' The list is sorted by BUKTI descending, so the highest document numbers come first. The
        ' chosen document's number, sValues(0), is loaded through RefreshData.
        If ShowPrompt("Prompt Terima Service Supplier", sSQL, "TTERIMARETUR2A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, IIf(bAdaToko, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaRetur2) = True Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
            GroupControl2.Visible = False
        Else
            Exit Sub
        End If

    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True) = True Then
            Exit Sub
        End If

        If cekPermission(iLevelUser, "RS2", eTipeProses.Hapus) = False Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' A header with detail rows in TTERIMARETUR2B cannot be deleted; the items must be
            ' removed first. Only the header row is deleted here.
            If bValidFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='" & SqlEscape(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)

            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        ' The paper type is reset to the first option on every print attempt, before any check can
        ' stop it.
        cboTipeKertas.SelectedIndex = 0

        If cekPermission(iLevelUser, "RS2", eTipeProses.Cetak) = False Then Exit Sub
        ' Users other than ADMINISTRATOR are also checked with LockTransaksi using 15 instead of
        ' 1. Administrators skip that check.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(15, txtFaktur.Text, dtTgl.DateTime, True) = True Then
                Exit Sub
            End If
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        Else
            panelMedia.Visible = False
            PanelTipeCetak.Visible = True
            ' Centres the print panel on the form. For example, a form 1000 wide with a panel 400
            ' wide puts the panel's left edge at 500 - 200 = 300.
            PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton9.Focus()
            ' The printed store details come from the entered branch when bAdaToko is set, and
            ' from the current branch sToko otherwise.
            If bAdaToko = True Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the code is set here; txtSupp_EditValueChanged then fills the name and, for a new
    ''' document, the term.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master) Then
            txtSupp.Text = sValues(1)
        End If

    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' The name is looked up among active suppliers only, so an inactive or unknown code leaves
        ' the name as whatever GetFieldValue returns for a missing row.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "' AND AKTIF=1", "NAMA").ToString
        If bEdit = False Then
            ' The term is taken from the supplier only for a new document whose term is still 0,
            ' so a term the user already typed is kept. For example, a new document with term 0
            ' and a supplier whose TERM is 30 gets a term of 30. The term's change handler then
            ' moves the due date 30 days past the document date.
            If txtTerm.Value = 0 Then
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupp.Text) & "'", "TERM"))
            End If
        End If
    End Sub

End Class
