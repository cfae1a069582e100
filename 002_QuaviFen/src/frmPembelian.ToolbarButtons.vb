' Runs the toolbar and grid actions of a purchase invoice form. It reads and writes the header
' table TBELIA, the detail table TBELIB and the serial table TBELIC through MySQL statements built
' as strings. cmdTambah and cmdUbah put the form into edit mode by disabling the navigation
' buttons and starting Timer1. cmdSimpan recalculates detail quantities and totals, saves, and
' restores the buttons, while cmdTabel loads an existing invoice through a prompt. The shared
' bEdit flag separates new entries from edits, and cmdSimpan.Enabled marks unsaved work when the
' form closes and when a row is deleted.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports MySql.Data.MySqlClient
Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Starts a new invoice after the permission check and, in trial mode, a row count on TBELIA.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click

        If Not cekPermission(iLevelUser, "T3", eTipeProses.Tambah, "") Then Exit Sub
        Dim ds As DataSet
        If bTrial Then
            sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TBELIA"
            ds = New DataSet
            ds = GetDataSet("TBELIA", sSQL)
            ' The test is strictly greater than 50, so a count of 50 still lets a new invoice
            ' start and a count of 51 blocks it.
            If CDbl(ds.Tables("TBELIA").Rows(0).Item("JUMLAH")) > 50 Then
                MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 50 transaksi saja.")
                Exit Sub
            End If
        End If

        ' Disables navigation, printing and editing so that the only way out of the new entry is
        ' through saving.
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
        ' A DEFAULT_PPN of 1 or 2 locks both tax fields and presets the percentage from PPN_BELI;
        ' any other value leaves them editable with whatever ClearForm left.
        Select Case CInt(GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", ""))
            Case 1, 2
                txtPpnPersen.Properties.ReadOnly = True
                txtPpn.Properties.ReadOnly = True
                txtPpnPersen.Value = CInt(GetFieldValue("MSYSTEM", "", "PPN_BELI", ""))
        End Select
        ' The invoice number is generated from the invoice date just set above, so the date must
        ' be assigned first.
        txtFaktur.Text = GetAutoNumber(eJTrans.FakturPembelian, dtTgl.DateTime, "").ToString
        txtRef.Focus()
        Timer1.Enabled = True

    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' cmdSimpan stays enabled while an entry is in progress, so it is used here to decide whether
    ''' to ask before closing.
    ''' </summary>
    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Edit is refused when LockTransaksi reports the invoice as locked, when permission fails, or,
    ''' with AD8 set to 1, when the invoice came from bundle processing.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T3", eTipeProses.Ubah, "") Then Exit Sub
        If GetFieldValue("MSYSTEM", "", "AD8", "").ToString = "1" Then
            If txtRef.Text = "PROSES-BUNDLE" Then
                MsgBox("Pembelian dari Hasil Proses Bundle tidak dapat di ubah.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
        End If
        ' Only non-administrator users go through the payment check and the per-invoice lock;
        ' administrators skip both.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            Dim ds As New DataSet
            Dim s As String = ""
            ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "'")
            If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
                ' Builds one line per payment, with its voucher and date as dd/MM/yyyy, so the
                ' message lists every payment that blocks the edit.
                For n As Integer = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                    s &= "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(n).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(n).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
                Next
                MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di ubah karena sudah ada pembayaran." & vbCrLf & s, MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            ' When bFakturLocked reports the invoice as already taken the edit stops; otherwise
            ' LOCKED claims it, and cmdSimpan calls UNLOCKED after a full save.
            If Not bFakturLocked(eJTrans.FakturPembelian, txtFaktur.Text) Then
                LOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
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
        ' The branch field stays disabled during an edit, so an existing invoice cannot be moved
        ' to another branch.
        txtToko.Enabled = False
        txtRef.Focus()
        Timer1.Enabled = True
        If iLevelUser.ToUpper <> "ADMINISTRATOR" Then
        End If

        ' Unlike a new entry, only DEFAULT_PPN 1 locks the tax fields here, and the percentage is
        ' left as loaded.
        If GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", "").ToString = "1" Then
            txtPpnPersen.Properties.ReadOnly = True
            txtPpn.Properties.ReadOnly = True
        End If
        ' Stamps the invoice with the current user name and a yyyy/MM/dd HH:mm:ss timestamp when
        ' editing starts.
        ExecuteSQL("UPDATE TBELIA SET LAST_USER_PRINT='" & Esc(sUserName) & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "'")
    End Sub

    ''' <summary>
    ''' Saves the invoice. Totals are computed before validation so that DataIsValid sees current
    ''' figures.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        HitungTotal()
        If Not DataIsValid() Then Exit Sub
        If Not CekQtyNol() Then Exit Sub
        ' For serial-tracked rows (TRACKING 1), QTY is replaced by the count of serials in TBELIC
        ' linked through RECNUM_BARANG. For example, a row with three serial rows gets QTY 3,
        ' whatever was typed.
        sSQL = "SELECT * FROM TBELIB WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "' AND TRACKING='1'"
        Dim ds As New DataSet
        ds = GetDataSet("TBELIB", sSQL)
        If ds.Tables("TBELIB").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.Text = "Please wait..."
            frmProgress.lblInfo.Text = "Hitung Ulang QTY :"
            ' The progress bar advances one step per tracked row, from 0 up to the row count.
            frmProgress.PB.Properties.Maximum = ds.Tables("TBELIB").Rows.Count
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Step = 1
            For n As Integer = 0 To ds.Tables("TBELIB").Rows.Count - 1
                Dim qty As Double
                qty = CDbl(GetFieldValue("TBELIC", "RECNUM_BARANG='" & Esc(ds.Tables("TBELIB").Rows(n).Item("RECNUM").ToString) & "'", "COUNT(SN)", ""))
                ExecuteSQL("UPDATE TBELIB SET QTY=" & qty & " WHERE RECNUM='" & Esc(ds.Tables("TBELIB").Rows(n).Item("RECNUM").ToString) & "'")
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            RefreshGrid(txtFaktur.Text, "")
            frmProgress.Close()
        End If

        ' DEFAULT_PPN decides below whether the row total is rebuilt from HARGA*QTY or from the
        ' stored TOTAL.
        Dim iPPN As Integer = CInt(GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", ""))
        ' NILAI_DISC is the sum of the per-unit discounts times QTY, and MySQL applies the SET
        ' items left to right, so TOTAL is set first from the previous NILAI_DISC. With discounts 2000 and
        ' 500, QTY 4 and HARGA 50000, that gives NILAI_DISC 10000 and TOTAL 190000. With
        ' DEFAULT_PPN 2 the base is the stored TOTAL plus the previous NILAI_DISC instead of HARGA*QTY.
        ExecuteSQL("UPDATE TBELIB SET TOTAL=" & IIf(iPPN = 2, "TOTAL+IFNULL(NILAI_DISC,0)", "(HARGA*QTY)") & "-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "'")
        ' Totals and grid are refreshed again because the updates above changed QTY, TOTAL and
        ' NILAI_DISC in the database.
        HitungTotal()
        RefreshGrid(txtFaktur.Text, "")
        ' An existing header needs every detail row to have a positive QTY; only the first
        ' offending row's item name, looked up by KLP and KODE, is reported.
        If bValidFieldValue("TBELIA", "NO_FAKTUR='" & Esc(txtFaktur.Text) & "'") Then
            'validasi qty barang
            sSQL = "SELECT * FROM TBELIB WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "' AND QTY<=0"
            Dim ds2 As New DataSet
            ds2 = GetDataSet("TBELIB", sSQL)
            If ds2.Tables("TBELIB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan data, karena barang '" & GetFieldValue("MBARANG", "KLP='" & Esc(ds2.Tables("TBELIB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & Esc(ds2.Tables("TBELIB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty yg dibeli.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            SimpanData()
        Else
            ' A header saved for the first time returns early with the form still in edit mode, so
            ' detail rows can be entered before the final save.
            SimpanData()
            RefreshGrid(txtFaktur.Text, "")
            MsgBox("Header berhasil disimpan.", vbInformation + vbOKOnly, "Message")
            Exit Sub
        End If
        CekQtyT1()
        ' Releases the invoice claimed in cmdUbah, then restores the browsing buttons and stops
        ' Timer1.
        UNLOCKED(eJTrans.FakturPembelian, txtFaktur.Text)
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
    ''' Opens a prompt over existing invoices, newest number first.
    ''' </summary>
    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If bMultiCabang Then
            ' NETTO carries the real value only when bHideHPP is True; otherwise the column is a
            ' constant 0. With several branches the list is limited to the current branch unless
            ' bAdaToko is set.
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") &
                    ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko, "", "WHERE A.CABANG='" & Esc(sToko) & "' ")
        Else
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") &
                    ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TBELIA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            ' In online mode without multiple branches, only invoices dated within the last three
            ' months are listed.
            If bONLINE Then
                sSQL &= "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            End If
        End If
        If ShowPrompt("Prompt Pembelian", sSQL, "TBELIA",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"},
                      IIf(bAdaToko, False, True),
                      New String() {"BUKTI DESC"},
                      New Integer() {150, 100, 100, 200, 100, 60, 150, 150},
                      New Boolean() {True, True, True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.FakturPembelian, "", "") Then
            bEdit = True
            ' sValues(0) is used as the invoice number, matching BUKTI as the first column, just
            ' as sValues(1) matches KODE in the supplier prompt.
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()
            panelHistorisHutang.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes only the header, which requires the invoice to be unlocked, permitted, not from
    ''' bundle processing and unpaid.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T3", eTipeProses.Hapus, "") Then Exit Sub
        If GetFieldValue("MSYSTEM", "", "AD8", "").ToString = "1" Then
            If txtRef.Text = "PROSES-BUNDLE" Then
                MsgBox("Pembelian dari Hasil Proses Bundle tidak dapat dihapus.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
        End If

        ' Unlike cmdUbah, the payment check here applies to every user, administrators included.
        Dim ds As New DataSet
        Dim s As String = ""
        ds = GetDataSet("TPEMBAYARANB", "SELECT * FROM TPEMBAYARANB WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "'")
        If ds.Tables("TPEMBAYARANB").Rows.Count > 0 Then
            For n As Integer = 0 To ds.Tables("TPEMBAYARANB").Rows.Count - 1
                s &= "VOUCHER : " & ds.Tables("TPEMBAYARANB").Rows(n).Item("VOUCHER").ToString & " ,TGL : " & Format(CDate(ds.Tables("TPEMBAYARANB").Rows(n).Item("TGL").ToString), "dd/MM/yyyy").ToString & " " & vbCrLf
            Next
            MsgBox("Transaksi '" & txtFaktur.Text & "' tidak bisa di hapus karena sudah ada pembayaran." & vbCrLf & s, MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If

        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            ' Detail rows and then serials must already be gone, so removing an invoice means
            ' emptying its grid first.
            If bValidFieldValue("TBELIB", "NO_FAKTUR='" & Esc(txtFaktur.Text) & "'") Then MsgBox("Hapus Barang dahulu.", vbInformation + vbOKOnly, "Pesan") : Exit Sub
            If bValidFieldValue("TBELIC", "NO_FAKTUR='" & Esc(txtFaktur.Text) & "'") Then MsgBox("Hapus Serial Number dahulu.", vbInformation + vbOKOnly, "Pesan") : Exit Sub
            sSQL = "DELETE FROM TBELIA WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
            LockedControl(False)
            'kembali ke modus baru
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Opens the print options panel centred on the form after the permission, lock and empty-grid
    ''' checks.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        If Not cekPermission(iLevelUser, "T3", eTipeProses.Cetak, "") Then Exit Sub
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(1, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then MsgBox("Tidak ada detil yang bisa di cetak.", vbInformation + vbOKOnly, "Message") : Exit Sub

        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        ' Centres the panel. For example, a form 800 wide with a panel 300 wide puts the left edge
        ' at 400 - 150 = 250.
        PanelCetak.Location = New Point((Me.Width / 2) - (PanelCetak.Width / 2), (Me.Height / 2) - (PanelCetak.Height / 2))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
        ' Store attributes come from the invoice's branch field when bAdaToko is set, otherwise
        ' from the current branch sToko.
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If

    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Lists only active suppliers; sValues(1) is the KODE column, the second in the query.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER",
                     New String() {"Nama", "Kode", "Alamat"},
                     True,
                     New String() {"NAMA"},
                     New Integer() {250, 100, 350},
                     New Boolean() {True, True, True},
                     enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
            ' Setting the text raises txtSupp_EditValueChanged, which fills the supplier name and
            ' term.
            txtSupp.Text = sValues(1)
            ShowPopUpHutang()
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        ' An inactive or unknown code yields an empty name, which hides the debt history panel
        ' below.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & Esc(txtSupp.Text) & "'" & " AND AKTIF=1", "NAMA", "").ToString
        If Not bEdit Then
            ' The supplier's default term is copied only for a new invoice whose term is still 0,
            ' so a term already typed or loaded is kept.
            If txtTerm.Value = 0 Then
                txtTerm.Value = CInt(GetFieldValue("MSUPPLIER", "KODE='" & Esc(txtSupp.Text) & "'", "TERM", ""))
            End If
        End If

        If txtNamaSupp.Text <> "" Then
            ShowPopUpHutang()
        Else
            panelHistorisHutang.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Removes the focused detail row. It runs only in edit mode, with at least two grid rows and
    ''' not on the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()
        If Not cmdSimpan.Enabled Then Exit Sub
        If Not GridView1.RowCount > 1 Then Exit Sub
        If (GridView1.IsNewItemRow(GridView1.FocusedRowHandle)) Then
            Exit Sub
        End If
        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
            ' A serial-tracked row cannot be removed while TBELIC still has serials linked to its
            ' RECNUM.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim ds As New DataSet
                ds = GetDataSet("TBELIC", "SELECT * FROM TBELIC WHERE NO_FAKTUR='" & Esc(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & Esc(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If ds.Tables("TBELIC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If
            ' Row values are captured before the delete, because RefreshGrid below reloads the
            ' grid and the focused row changes.
            Dim klp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim kode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim gd = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            Dim qty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            Dim tracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim harga As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            Dim total As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
            Dim RowId = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            If tracking = "2" Then 'NON SN
                'TEST STOCK
                Dim s As Double = GetStock(klp, kode, gd)
                ' For non-serial items (TRACKING 2), removing the purchase must not drive stock
                ' below zero. For example, stock 3 and row QTY 5 give -2, and the delete is
                ' refused.
                If s - qty < 0 Then
                    MsgBox("Tidak bisa hapus. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If
            sSQL = "DELETE FROM TBELIB WHERE NO_FAKTUR='" & Esc(txtFaktur.Text) & "' AND RECNUM='" & Esc(RowId) & "'"
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()
            ' For TRACKING 2 or 4, the warehouse stock rows for the item are deleted first, and
            ' sp_HitungStock is then called for the current branch and item.
            If tracking = "2" Or tracking = "4" Then
                'delete dulu di table stock
                sSQL = "DELETE FROM MGUDANGDETIL WHERE KLP='" & Esc(klp) & "' AND KODE='" & Esc(kode) & "' AND GD='" & Esc(gd) & "'"
                ExecuteSQL(sSQL)
                ExecuteSQL("CALL sp_HitungStock('" & Esc(sToko) & "','" & Esc(klp) & "','" & Esc(kode) & "')")
            End If
            ' The supplier's credit limit is updated after the row and its total are gone.
            UpdateBatasKreditSupplier(txtSupp.Text)
        End If

    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes it with MySqlHelper.EscapeString so the
    ''' value can sit inside the single-quoted SQL literals used throughout the form.
    ''' </summary>
    Private Shared Function Esc(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
