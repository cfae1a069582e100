' Runs the toolbar, keyboard shortcuts and detail grid of a form that records money given back to
' customers against returned items. Header rows live in TGANTIUANGA and detail rows in
' TGANTIUANGB. Add and Edit put the form into an editing state by locking the toolbar and
' unlocking the inputs, and Save returns it to browsing. While editing, Timer1 runs and the faktur
' is marked with LOCKED until Save calls UNLOCKED. The grid handlers share the bEscGrid and
' bPromptGrid flags, which tell the next ValidateRow to reject a row once without checking it.
' Deleting a detail row also undoes its link in TRETURJUAL2C, recalculates stock and updates the
' customer's credit limit.
Imports System.Data.SqlClient
Imports DevExpress
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports BELREVEX
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports System.Data.DataSet
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient

Partial Public Class frmGantiUangPelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every query in this form is built by concatenating text inside single quotes, so each user
    ''' or grid value passes through here. Nothing becomes an empty string, and
    ''' MySqlHelper.EscapeString backslash-escapes quotes and other special characters so a value
    ''' cannot close the literal early.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Esc acts in priority order: it first closes the print panel if that is open. Otherwise it
    ''' closes the form when Add is enabled, which means the form is browsing. Otherwise it cancels
    ''' the current edit and disables printing. Each function key clicks its toolbar button only
    ''' when that button is enabled, so shortcuts follow the same mode rules as the mouse.
    ''' </summary>
    Private Sub frmGantiUangPelanggan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Keyboard jalan pintas ESC,F3,F4,F5,F6,F7,F8,F12
        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            ElseIf cmdTambah.Enabled Then
                Me.Close()
            Else
                Batal()
                cmdCetak.Enabled = False
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            ' The search panel only toggles when the grid has more than one row. Hiding it clears
            ' the search text and reloads the grid for the current faktur with no filter.
            If GridView1.RowCount > 1 Then
                If Not panelSearch.Visible Then
                    panelSearch.Visible = True
                    txtSearch.Focus()
                Else
                    panelSearch.Visible = False
                    txtSearch.Text = ""
                    Call RefreshGrid(txtFaktur.Text, "")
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
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then cmdNext.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then cmdPrev.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            ' Shift+F1 shows edit history only for a faktur whose header row already exists in
            ' TGANTIUANGA. An unsaved number exits silently.
            If Not CELLULAR.bValidFieldValue("TGANTIUANGA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then Exit Sub
            ShowInfoUserEdit(eJTrans.GantiUang, txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' The form opens in browse mode with inputs locked and Print disabled until a record is
    ''' loaded. The store fields stay hidden unless bAdaToko is set.
    ''' </summary>
    Private Sub frmGantiUangPelanggan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'PROSES SAAT LOAD FORM
        SetLookUpGD()
        Call LockedControl(False)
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

    Private Sub frmGantiUangPelanggan_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        PanelControl1.Width = Me.Width - 20
        PanelControl1.Height = Me.Height - PanelControl2.Height - 20
        ' The grid height follows the form height with a fixed 305-pixel offset for the header
        ' controls above and below it.
        grdGrid.Height = Me.Height - 305
    End Sub

    ''' <summary>
    ''' Add requires the TAMBAH permission. It disables every navigation and record button, clears
    ''' the form and draws a new faktur number from GetAutoNumber for today's date. Timer1 runs
    ''' until Save turns it off.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        '=====================
        'TOMBOL TAMBAH DIKLIK
        '=====================
        If Not CELLULAR.cekPermission(iLevelUser, "RS8", CELLULAR.eTipeProses.TAMBAH, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        Call LockedControl(True)
        Call ClearForm()

        bEdit = False

        dtTgl.DateTime = Now
        dTBELI_d.DateTime = Now
        dTBELI_s.DateTime = Now
        lblCetak.Text = "0"
        txtFaktur.Text = GetAutoNumber(eJTrans.GantiUang, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Cancel returns the toolbar to browse state and clears the inputs. It does not change lock
    ''' state or Timer1.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '==================
        'TOMBOL BATAL DIKLIK
        '==================
        setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        '====================
        'TOMBOL KELUAR DIKLIK
        '====================
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Edit is refused when LockTransaksi returns True or the EDIT permission is missing. It is
    ''' also refused when a credit note already points at this faktur. Every linked voucher is
    ''' listed, one line each, for example "VOUCHER : V001 ,TGL : 05/03/2024".
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        '=================
        'TOMBOL EDIT DIKLIK
        '=================
        If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not CELLULAR.cekPermission(iLevelUser, "RS8", CELLULAR.eTipeProses.EDIT, "") Then Exit Sub
        Dim ds As System.Data.DataSet = New System.Data.DataSet
        Dim data As String = ""
        ds = CELLULAR.GetDataSet("TNOTAKREDITB", "SELECT A.VOUCHER,A.TGL FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER WHERE B.NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' GROUP BY VOUCHER,TGL")
        If ds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TNOTAKREDITB").Rows.Count - 1
                data = data & "VOUCHER : " & ds.Tables("TNOTAKREDITB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTAKREDITB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf

            Next
            MsgBox("'" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada nota kredit." & vbCrLf & data, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        ' If another session holds the faktur, Edit stops here. Otherwise LOCKED marks it, and
        ' only Save releases it through UNLOCKED.
        If bFakturLocked(eJTrans.GantiUang, txtFaktur.Text) Then
            Exit Sub
        Else
            Call LOCKED(eJTrans.GantiUang, txtFaktur.Text)
        End If

        setTombol(False)
        bEdit = True

        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        cmdTabel.Enabled = False
        Call LockedControl(True)
        ' The store code stays disabled while editing, so an existing transaction cannot move to
        ' another store.
        txtToko.Enabled = False
        dtTgl.Focus()

        Timer1.Enabled = True

        ' Starting an edit stamps the header with the current user and a LOE timestamp, even if
        ' the edit is never saved.
        CELLULAR.ExecuteSQL("UPDATE TGANTIUANGA SET LAST_USER_PRINT='" & EscapeSql(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")

    End Sub

    ''' <summary>
    ''' Save stops without side effects if DataIsValid fails. Otherwise it writes the data, reloads
    ''' this faktur's grid, releases the lock and returns the buttons and inputs to browse state.
    ''' Timer1 stops and the AutoRefresh indicator is hidden.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        '===================
        'TOMBOL SIMPAN DIKLIK
        '===================

        If Not DataIsValid() Then Exit Sub
        Call SimpanData()
        Call RefreshGrid(txtFaktur.Text, "")
        Call UNLOCKED(eJTrans.GantiUang, txtFaktur.Text)
        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        Call LockedControl(False)
        cmdCetak.Focus()

        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' The lookup query depends on configuration. Multi-branch setups without bAdaToko see only
    ''' rows for the current CABANG. Single-branch online setups see only the last three months.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        '===================
        'TOMBOL TABEL DIKLIK
        '===================
        If ModulGlobal.bMultiCabang Then
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIUANGA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not ModulGlobal.bAdaToko, "WHERE A.CABANG='" & EscapeSql(ModulGlobal.sToko) & "' ", "")
        Else
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIUANGA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ModulGlobal.bONLINE Then CELLULAR.sSQL &= "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        End If
        ' ShowPrompt returns True when a row is picked. sValues(0) then holds the first query
        ' column, BUKTI, which RefreshData loads into the form.
        If ModulGlobal.ShowPrompt("Prompt Ganti Uang Pelanggan", CELLULAR.sSQL, "TGANTIUANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.GantiUang, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Delete follows the same lock and permission gates as Edit. It is refused when TNOTAKREDITB
    ''' has any row for this faktur.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        '===================
        'TOMBOL HAPUS DIKLIK
        '===================
        If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not CELLULAR.cekPermission(iLevelUser, "RS8", CELLULAR.eTipeProses.HAPUS, "") Then Exit Sub
        Dim ds As System.Data.DataSet = New System.Data.DataSet
        Dim data As String = ""
        ds = CELLULAR.GetDataSet("TNOTAKREDITB", "SELECT * FROM TNOTAKREDITB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        If ds.Tables("TNOTAKREDITB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TNOTAKREDITB").Rows.Count - 1
                data = data & "VOUCHER : " & ds.Tables("TNOTAKREDITB").Rows(i).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TNOTAKREDITB").Rows(i).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf

            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada penerimaan." & vbCrLf & data, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        If MsgBox("No Nota '" & txtFaktur.Text & "' akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
            ' The header can only be deleted once no detail rows remain in TGANTIUANGB. Items must
            ' first be removed one by one from the grid, where each removal also reverses its
            ' stock and return links.
            If bValidFieldValue("TGANTIUANGB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
                MsgBox("Hapus Barang dahulu.", vbInformation, "Pesan")
                Exit Sub
            End If
            CELLULAR.sSQL = "DELETE FROM TGANTIUANGA WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The paper type resets to the first choice on every print. The lock check is skipped only
    ''' when the user name is ADMINISTRATOR, compared without regard to case.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        '===================
        'TOMBOL CETAK DIKLIK
        '===================
        If Not CELLULAR.cekPermission(iLevelUser, "RS8", CELLULAR.eTipeProses.CETAK, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If

        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
        Else
            panelMedia.Visible = True

            ' This centres the panel on the form. For example, a form 800 wide and a panel 300
            ' wide give x = 400 - 150 = 250. The Double results are converted to Integer for the
            ' Point.
            PanelCetak.Location = New System.Drawing.Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
            PanelCetak.Visible = True
            SimpleButton2.Focus()
            ' Store attributes for the printout come from the faktur's store when stores are in
            ' use, otherwise from the session store sToko.
            If bAdaToko Then
                GetAttributToko(txtToko.Text)
            Else
                GetAttributToko(sToko)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only active customers are offered. The prompt columns are NAMA, KODE, AL1, so sValues(1) is
    ''' the customer code written to txtPelanggan, which in turn refreshes the name.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        '=============================================================
        'PROSES SAAT TOMBOL PENCARIAN SUPLIER DI KLIK
        '=============================================================
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' An unknown or inactive code gives an empty name, because the lookup default is "".
    ''' </summary>
    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        '===========================================================
        'TAMPILKAN NAMA SUPPLIER SAAT KODE SUPPLIER DI EDIT(TEXT)
        '===========================================================
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Row deletion only works while editing, with more than one grid row and a focused row that is
    ''' not the new-item row. All cell values are read before any SQL runs, because RefreshGrid
    ''' later changes which row is focused.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount > 1 Then
            If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                If MsgBox("Apakah anda yakin ingin menghapus barang ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
                    Dim sGudang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    Dim sSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString
                    Dim sStatusSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "INPOS").ToString
                    Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    ' If the serial number's INPOS in STATUS_SN no longer matches the value loaded
                    ' in the grid, the serial changed elsewhere. StatusSN is then called and
                    ' nothing is deleted.
                    If sStatusSN <> GetFieldValue("STATUS_SN", "SN='" & EscapeSql(sSN) & "'", "INPOS", "").ToString Then
                        StatusSN(sSN, "", False)
                        Exit Sub
                    End If
                    ' The detail row is removed by RECNUM within this faktur. Then every
                    ' TRETURJUAL2C return line that was replaced by this faktur and serial has its
                    ' replacement fields reset to empty, zero or NULL.
                    CELLULAR.sSQL = "DELETE FROM TGANTIUANGB WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND RECNUM='" & EscapeSql(sRECNUM) & "'"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                    CELLULAR.sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='',IMEI_GANTI='',HARGA_GANTI=0,KLP_GANTI='',KODE_GANTI='',NAMA_GANTI='',TGL_GANTI=NULL,REF_GANTI='' WHERE BUKTI_GANTI='" & EscapeSql(txtFaktur.Text) & "' AND IMEI_GANTI='" & EscapeSql(sSN) & "'"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                    RefreshGrid(txtFaktur.Text, "")

                    ' After the grid reloads, the serial's final status, the stock for store,
                    ' warehouse group and item, and the customer's credit limit are recalculated
                    ' in that order.
                    UpdateStatusAkhirSN(sSN)

                    CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(sToko) & "','" & EscapeSql(sGudang) & "','" & EscapeSql(sKode) & "')")

                    Call UpdateBatasKreditPelanggan(txtPelanggan.Text)


                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' TOTAL for the focused row is (HARGA_LAMA - HARGA) * QTY. For example, 1,500,000 old price,
    ''' 1,200,000 new price and quantity 2 give 600,000. A NULL or non-numeric cell makes CDbl
    ''' throw; the message is shown and TOTAL keeps its previous value.
    ''' </summary>
    Private Sub HitTotalGrid()
        '========================================================================
        'PROSES PERHITUNGAN TOTAL
        'Total = (Harga Lama-Harga)*Qty
        '========================================================================
        Try
            Dim dTotal As Double = ((CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")) - CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any error raised in this handler is skipped silently.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        '================================================================
        'PROSES JIKA KOLOM FOCUS DI GRID BERPINDAH
        '================================================================
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            ' Leaving the SN column while it is empty forces focus back to SN and opens the item
            ' prompt. bPromptGrid is set so the next ValidateRow, raised while the prompt fills
            ' the row, rejects that row once instead of validating half-filled values.
            Case "SN"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("SN")
                    Call PromptBRG()
                    bPromptGrid = True
                End If

        End Select
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's own error dialog for rejected rows. The MsgBox calls in
        ' ValidateRow become the only feedback, and an invalid row simply stays in edit.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        '=================================================================
        'PROSES KETIKA ADA KEYBOARD TERTEKAN DI GRIDVIEW
        '=================================================================
        If GridView1.RowCount > 0 Then
            ' Delete removes the focused detail row through DeleteGrid.
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.Escape Then
                ' Esc sets bEscGrid so the ValidateRow raised when the row loses focus discards it
                ' once. Focus only moves on to txtKet when no cell editor is open, so the first
                ' Esc can close an editor.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then
                    txtKet.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        '==================================================================
        'PROSES SAAT ADA KOLOM YANG TIDAK BERISI ATAU UNTUK MENYIMPAN DATA
        '==================================================================
        If Not CELLULAR.bValidFieldValue("TGANTIUANGA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim gridView As DevExpress.XtraGrid.Views.Base.ColumnView = sender
        ' Each flag is cleared as it is used, so it rejects exactly one validation pass.
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
        Else
            If bPromptGrid Then
                bPromptGrid = False
                e.Valid = False
            Else
                ' The checks run per column, so a rule applies only when the view contains that
                ' column. An empty or NULL NAMA rejects the row and moves focus to NAMA.
                For Each column As GridColumn In GridView1.Columns
                    If column.FieldName = "NAMA" Then
                        If IsDBNull(gridView.GetRowCellValue(e.RowHandle, "NAMA")) Or gridView.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                            e.Valid = False
                            MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                            GridView1.FocusedColumn = GridView1.Columns("NAMA")
                            Exit Sub
                        End If
                    End If
                    If column.FieldName = "QTY" Then
                        ' A NULL quantity or one below 1 is replaced with 1. For example, both 0
                        ' and 0.5 become 1. The row then stays valid rather than being rejected.
                        If IsDBNull(gridView.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(gridView.GetRowCellValue(e.RowHandle, "QTY").ToString) < 1 Then
                            gridView.SetRowCellValue(e.RowHandle, "QTY", 1)
                        End If
                    End If
                Next
                ' TOTAL is computed only after QTY has been corrected, so a row saved with a
                ' missing quantity gets (HARGA_LAMA - HARGA) * 1.
                Call HitTotalGrid()

            End If
        End If
    End Sub

End Class
