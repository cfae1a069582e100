' Extends the main ribbon form with one batch routine and a set of event handlers.
' ResetDataNewGantiRetur reads every serial row from the TGANTIRETURA/B/C join. For each one it
' looks up the lowest-RECNUM TRETURJUALC row with the same KLP, KODE and PELANGGAN whose ID_FLAG
' is not 2, writes the pair into TGANTIRETURB2, and flags the matched row so it cannot be paired
' again, reporting progress through frmProgress. Most other handlers open a child form inside this
' MDI parent. The txtGD handlers share one prompt query, and setting txtGD.Text from the prompt
' fires EditValueChanged, which fills txtNamaGD.
Imports BELREVEX.CELLULAR
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Pairs each outgoing serial with at most one unused incoming row and records the pair.
    ''' Nothing is deleted from TGANTIRETURB2 here, so each call adds one row per serial returned by
    ''' the first query.
    ''' </summary>
    Private Sub ResetDataNewGantiRetur()
        Try
            ' Gives one result row per TGANTIRETURC serial, carrying the header's PELANGGAN and
            ' all item columns from B; KLP, KODE, NAMA, HARGA and GD are read below. The inner
            ' joins drop B rows with no C serial and headers with no detail rows.
            sSQL = "SELECT A.PELANGGAN,B.*,C.SN AS SN_C FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM "
            ' Ordering by invoice then serial fixes which outgoing row claims a match first when
            ' several rows share the same KLP, KODE and PELANGGAN.
            sSQL = sSQL + "ORDER BY B.NO_FAKTUR,C.SN"
            Dim DS As New DataSet
            DS = GetDataSet("TGANTIRETURA", sSQL)
            ' With no rows, the progress form is never shown and no statements run.
            If DS.Tables("TGANTIRETURA").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Checking Database Table :"
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Properties.Minimum = 0
                ' Maximum equals the row count and each row calls PerformStep once with Step 1, so
                ' the bar reaches 100% on the last row. For example, 40 rows advance the bar 2.5%
                ' per row.
                frmProgress.PB.Properties.Maximum = DS.Tables("TGANTIRETURA").Rows.Count
                frmProgress.PB.Properties.PercentView = True
                For i As Integer = 0 To DS.Tables("TGANTIRETURA").Rows.Count - 1
                    Dim NO_FAKTUR As String = DS.Tables("TGANTIRETURA").Rows(i)("NO_FAKTUR").ToString
                    Dim PELANGGAN As String = DS.Tables("TGANTIRETURA").Rows(i)("PELANGGAN").ToString
                    Dim SN_KELUAR As String = DS.Tables("TGANTIRETURA").Rows(i)("SN_C").ToString
                    Dim KLP_KELUAR As String = DS.Tables("TGANTIRETURA").Rows(i)("KLP").ToString
                    Dim KODE_KELUAR As String = DS.Tables("TGANTIRETURA").Rows(i)("KODE").ToString
                    Dim NAMA_KELUAR As String = DS.Tables("TGANTIRETURA").Rows(i)("NAMA").ToString
                    ' GetINPOS receives KLP and KODE joined by a dot, so KLP "A" with KODE "001"
                    ' is passed as "A.001".
                    Dim INPOS_KELUAR As String = GetINPOS(KLP_KELUAR & "." & KODE_KELUAR)
                    ' HARGA is converted without a null check. A row with no price raises an
                    ' exception that the handler reports. The loop stops at that row, and rows
                    ' already inserted and flagged stay as they are.
                    Dim HARGA_KELUAR As Double = DS.Tables("TGANTIRETURA").Rows(i)("HARGA")
                    Dim GD_KELUAR As String = DS.Tables("TGANTIRETURA").Rows(i)("GD").ToString

                    ' When the lookup below finds nothing, these defaults are what get inserted on
                    ' the RETUR side: empty strings and a price of 0.
                    Dim SN_MASUK As String = ""
                    Dim KLP_MASUK As String = ""
                    Dim KODE_MASUK As String = ""
                    Dim INPOS_MASUK As String = ""
                    Dim NAMA_MASUK As String = ""
                    Dim HARGA_MASUK As Double = 0
                    Dim RECNUM As String = ""
                    ' Returns at most one row. ID_FLAG<>2 excludes rows already paired by earlier
                    ' iterations or earlier calls, and ORDER BY C.RECNUM LIMIT 1 takes the lowest
                    ' remaining one. Example: two outgoing rows of the same KLP and KODE for one
                    ' PELANGGAN, with unflagged return rows RECNUM 5 and 7. The first iteration
                    ' takes 5 and flags it, so the second finds 7. Each value is passed through
                    ' MySqlHelper.EscapeString before being placed inside quotes.
                    sSQL = "SELECT C.SN,B.KLP,B.KODE,B.NAMA,B.HARGA,C.RECNUM FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM WHERE B.KLP='" & MySqlHelper.EscapeString(KLP_KELUAR) & "' AND B.KODE='" & MySqlHelper.EscapeString(KODE_KELUAR) & "' AND C.ID_FLAG<>2 AND A.PELANGGAN='" & MySqlHelper.EscapeString(PELANGGAN) & "' ORDER BY C.RECNUM LIMIT 1"
                    Dim DSCEK As New DataSet
                    DSCEK = GetDataSet("TRETURJUALA", sSQL)
                    If DSCEK.Tables("TRETURJUALA").Rows.Count > 0 Then
                        SN_MASUK = DSCEK.Tables("TRETURJUALA").Rows(0)("SN").ToString
                        KLP_MASUK = DSCEK.Tables("TRETURJUALA").Rows(0)("KLP").ToString
                        KODE_MASUK = DSCEK.Tables("TRETURJUALA").Rows(0)("KODE").ToString
                        INPOS_MASUK = GetINPOS(KLP_MASUK & "." & KODE_MASUK)
                        NAMA_MASUK = DSCEK.Tables("TRETURJUALA").Rows(0)("NAMA").ToString
                        ' Like HARGA_KELUAR, this is assigned straight from the column, so a
                        ' matched row without a price ends the loop through the handler.
                        HARGA_MASUK = DSCEK.Tables("TRETURJUALA").Rows(0)("HARGA")
                        RECNUM = DSCEK.Tables("TRETURJUALA").Rows(0)("RECNUM").ToString
                    End If
                    ' The looked-up TRETURJUAL row fills the *_RETUR columns, and the current
                    ' outgoing row fills the *_GANTI columns, including its GD.
                    sSQL = "INSERT INTO TGANTIRETURB2(NO_FAKTUR,SN_RETUR,KLP_RETUR,KODE_RETUR,INPOS_RETUR,NAMA_RETUR,HARGA_RETUR,"
                    sSQL = sSQL + "SN_GANTI,KLP_GANTI,KODE_GANTI,INPOS_GANTI,NAMA_GANTI,HARGA_GANTI,GD_GANTI) VALUES ("
                    ' Prices are formatted with InvariantCulture, so the decimal separator is a
                    ' dot whatever the machine's regional settings are. For example, 1500.5 is
                    ' written as '1500.5' and not '1500,5' as some locales would produce.
                    sSQL = sSQL + "'" & MySqlHelper.EscapeString(NO_FAKTUR) & "','" & MySqlHelper.EscapeString(SN_MASUK) & "','" & MySqlHelper.EscapeString(KLP_MASUK) & "','" & MySqlHelper.EscapeString(KODE_MASUK) & "','" & MySqlHelper.EscapeString(INPOS_MASUK) & "','" & MySqlHelper.EscapeString(NAMA_MASUK) & "','" & HARGA_MASUK.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',"
                    sSQL = sSQL + "'" & MySqlHelper.EscapeString(SN_KELUAR) & "','" & MySqlHelper.EscapeString(KLP_KELUAR) & "','" & MySqlHelper.EscapeString(KODE_KELUAR) & "','" & MySqlHelper.EscapeString(INPOS_KELUAR) & "','" & MySqlHelper.EscapeString(NAMA_KELUAR) & "','" & HARGA_KELUAR.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & MySqlHelper.EscapeString(GD_KELUAR) & "')"
                    ExecuteSQL(sSQL)
                    ' Setting ID_FLAG=2 before the next iteration is what stops the lookup from
                    ' handing the same return row to two outgoing serials. The insert and this
                    ' update are separate calls.
                    ExecuteSQL("UPDATE TRETURJUALC SET ID_FLAG=2 WHERE RECNUM='" & MySqlHelper.EscapeString(RECNUM) & "'")
                    ' Shows the zero-based index i, so the first row displays as "0. " followed by
                    ' its invoice and serial. Update() forces each control to repaint immediately,
                    ' so the change is visible while the loop is still running.
                    frmProgress.lblInfo.Text = i & ". " & NO_FAKTUR & " - " & SN_KELUAR
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' The progress form is closed here as well, because an exception skips the Close after
            ' the loop.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the pattern the ribbon handlers below follow: the form's default instance is made an
    ''' MDI child of this form, shown, then focused. Because a default instance is reused while it
    ''' is open, a repeat click brings the same form forward instead of creating a second copy.
    ''' </summary>
    Private Sub BarButtonItem141_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem141.ItemClick
        frmLapPoinSupplier.MdiParent = Me
        frmLapPoinSupplier.Show()
        frmLapPoinSupplier.Focus()
    End Sub

    Private Sub BarButtonItem143_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem143.ItemClick
        frmLapPoinPelanggan.MdiParent = Me
        frmLapPoinPelanggan.Show()
        frmLapPoinPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem134_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem134.ItemClick
        frmCekStockMinus.MdiParent = Me
        frmCekStockMinus.Show()
        frmCekStockMinus.Focus()
    End Sub

    Private Sub BarButtonItem142_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem142.ItemClick
        frmLapLabaRugiPembelian.MdiParent = Me
        frmLapLabaRugiPembelian.Show()
        frmLapLabaRugiPembelian.Focus()
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The prompt lists KODE and NAMA from MGUDANG but excludes rows whose TIPE is '1'. IFNULL
        ' maps a NULL TIPE to '0', so those rows are still listed. sValues(0) is read only when
        ' ShowPrompt returns True, and assigning txtGD.Text fires txtGD_EditValueChanged.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt as the editor button; any other key passes through
            ' untouched.
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Looks up NAMA for the current KODE on every text change, so txtNamaGD keeps up with
        ' txtGD both while the user types and after a pick from the prompt. The text is escaped
        ' before being quoted in the condition.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub BarButtonItem145_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem145.ItemClick
        frmLapFormatPersediaan.MdiParent = Me
        frmLapFormatPersediaan.Show()
        frmLapFormatPersediaan.Focus()
    End Sub

    Private Sub BarButtonItem144_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem144.ItemClick
        frmLapMinimalStock.MdiParent = Me
        frmLapMinimalStock.Show()
        frmLapMinimalStock.Focus()
    End Sub

    Private Sub BarButtonItem146_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem146.ItemClick
        frmTukarTambah.MdiParent = Me
        frmTukarTambah.Show()
        frmTukarTambah.Focus()
    End Sub

    Private Sub BarButtonItem147_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem147.ItemClick
        frmLapTukarTambah.MdiParent = Me
        frmLapTukarTambah.Show()
        frmLapTukarTambah.Focus()
    End Sub

    Private Sub BarButtonItem148_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem148.ItemClick
        frmPengambilanPoin.MdiParent = Me
        frmPengambilanPoin.Show()
        frmPengambilanPoin.Focus()
    End Sub

    Private Sub RibbonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RibbonControl.Click

    End Sub

    Private Sub BarButtonItem149_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem149.ItemClick
        frmLapPotongNotaPelanggan.MdiParent = Me
        frmLapPotongNotaPelanggan.Show()
        frmLapPotongNotaPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem150_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem150.ItemClick
        frmLapPotongNotaSupplier.MdiParent = Me
        frmLapPotongNotaSupplier.Show()
        frmLapPotongNotaSupplier.Focus()
    End Sub

    Private Sub BarButtonItem151_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem151.ItemClick
        frmLapSwapImeiService.MdiParent = Me
        frmLapSwapImeiService.Show()
        frmLapSwapImeiService.Focus()
    End Sub

    Private Sub BarButtonItem152_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem152.ItemClick
        frmLapKembaliExternal.MdiParent = Me
        frmLapKembaliExternal.Show()
        frmLapKembaliExternal.Focus()
    End Sub

    Private Sub BarButtonItem153_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem153.ItemClick
        frmLapServiceSelesai.MdiParent = Me
        frmLapServiceSelesai.Show()
        frmLapServiceSelesai.Focus()
    End Sub

    Private Sub BarButtonItem154_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem154.ItemClick
        frmLapRejectService.MdiParent = Me
        frmLapRejectService.Show()
        frmLapRejectService.Focus()
    End Sub

    Private Sub BarEditItem2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarEditItem2.EditValueChanged
        ' The choice is saved before the Select Case, so any value is stored, even one that none
        ' of the cases handle. The application key combines sID with the first command-line
        ' argument, so the setting is kept separately for each value of that argument.
        SaveSetting(sID & CommandLineArgs(0), "Setup", "Bahasa", BarEditItem2.EditValue.ToString)
        ' Only the three listed names change BAHASA and call SetBahasa; any other value leaves the
        ' current language in place.
        Select Case BarEditItem2.EditValue.ToString
            Case "Indonesian"
                BAHASA = eBahasa.ID
                SetBahasa()
            Case "English"
                BAHASA = eBahasa.EN
                SetBahasa()
            Case "Mandarin"
                BAHASA = eBahasa.MD
                SetBahasa()
        End Select
    End Sub

    Private Sub RepositoryItemComboBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RepositoryItemComboBox1.KeyPress
        ' Marking every key press as handled blocks typing in the combo editor, so its value can
        ' change only by picking an item from the list.
        e.Handled = True
    End Sub

    Private Sub BarButtonItem155_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem155.ItemClick
        frmPotongNota2Supp.MdiParent = Me
        frmPotongNota2Supp.Show()
        frmPotongNota2Supp.Focus()
    End Sub

    Private Sub BarButtonItem156_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem156.ItemClick
        frmPotongNota2Pelanggan.MdiParent = Me
        frmPotongNota2Pelanggan.Show()
        frmPotongNota2Pelanggan.Focus()
    End Sub

    Private Sub BarButtonItem157_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem157.ItemClick
        ' Unlike the other handlers, this one opens its form modally with ShowDialog rather than
        ' as an MDI child, so the main form waits until the dialog is closed.
        frmProsesBarcodeMasterBarang.ShowDialog()
    End Sub

    Private Sub BarButtonItem158_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem158.ItemClick
        frmSQLQuery.MdiParent = Me
        frmSQLQuery.Show()
        frmSQLQuery.Focus()
    End Sub

    Private Sub BarButtonItem159_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem159.ItemClick
        frmReturPembelian2.MdiParent = Me
        frmReturPembelian2.Show()
        frmReturPembelian2.Focus()
    End Sub

    Private Sub BarButtonItem160_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem160.ItemClick
        frmTerimaRetur2.MdiParent = Me
        frmTerimaRetur2.Show()
        frmTerimaRetur2.Focus()
    End Sub

    Private Sub BarButtonItem161_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem161.ItemClick
        frmReturPenjualan2.MdiParent = Me
        frmReturPenjualan2.Show()
        frmReturPenjualan2.Focus()
    End Sub

    Private Sub BarButtonItem162_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem162.ItemClick
        frmGantiRetur2.MdiParent = Me
        frmGantiRetur2.Show()
        frmGantiRetur2.Focus()
    End Sub

    Private Sub BarButtonItem164_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem164.ItemClick
        frmGantiUangPelanggan.MdiParent = Me
        frmGantiUangPelanggan.Show()
        frmGantiUangPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem163_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem163.ItemClick
        frmTerimaUangSupplier.MdiParent = Me
        frmTerimaUangSupplier.Show()
        frmTerimaUangSupplier.Focus()
    End Sub

    ''' <summary>
    ''' The order of handlers in this file does not follow the item numbers; each one is bound to
    ''' its ribbon item by its Handles clause, not by its position.
    ''' </summary>
    Private Sub BarButtonItem181_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem181.ItemClick
        frmRubahSalesTransaksi.MdiParent = Me
        frmRubahSalesTransaksi.Show()
        frmRubahSalesTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem165_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem165.ItemClick
        frmLapStockReturServiceSupp.MdiParent = Me
        frmLapStockReturServiceSupp.Show()
        frmLapStockReturServiceSupp.Focus()
    End Sub

    Private Sub BarButtonItem166_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem166.ItemClick
        frmLapStockReturServicePelanggan.MdiParent = Me
        frmLapStockReturServicePelanggan.Show()
        frmLapStockReturServicePelanggan.Focus()
    End Sub

    Private Sub BarButtonItem179_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem179.ItemClick
        frmLapSaldoPotongNotaSupplier.MdiParent = Me
        frmLapSaldoPotongNotaSupplier.Show()
        frmLapSaldoPotongNotaSupplier.Focus()
    End Sub

    Private Sub BarButtonItem180_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem180.ItemClick
        frmLapSaldoPotongNotaPelanggan.MdiParent = Me
        frmLapSaldoPotongNotaPelanggan.Show()
        frmLapSaldoPotongNotaPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem167_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem167.ItemClick
        frmLapReturServiceSupp.MdiParent = Me
        frmLapReturServiceSupp.Show()
        frmLapReturServiceSupp.Focus()
    End Sub

    Private Sub BarButtonItem168_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem168.ItemClick
        frmLapRekapReturServiceSupp.MdiParent = Me
        frmLapRekapReturServiceSupp.Show()
        frmLapRekapReturServiceSupp.Focus()
    End Sub

    Private Sub BarButtonItem169_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem169.ItemClick
        frmLapTerimaServiceSupplier.MdiParent = Me
        frmLapTerimaServiceSupplier.Show()
        frmLapTerimaServiceSupplier.Focus()
    End Sub

    Private Sub BarButtonItem173_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem173.ItemClick
        frmLapReturServicePelanggan.MdiParent = Me
        frmLapReturServicePelanggan.Show()
        frmLapReturServicePelanggan.Focus()
    End Sub

    Private Sub BarButtonItem174_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem174.ItemClick
        frmLapRekapReturServicePelanggan.MdiParent = Me
        frmLapRekapReturServicePelanggan.Show()
        frmLapRekapReturServicePelanggan.Focus()
    End Sub

    Private Sub BarButtonItem175_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem175.ItemClick
        frmLapGantiServicePelanggan.MdiParent = Me
        frmLapGantiServicePelanggan.Show()
        frmLapGantiServicePelanggan.Focus()
    End Sub

    Private Sub BarButtonItem171_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem171.ItemClick
        frmLapPotongNota2Supp.MdiParent = Me
        frmLapPotongNota2Supp.Show()
        frmLapPotongNota2Supp.Focus()
    End Sub

    Private Sub BarButtonItem177_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem177.ItemClick
        frmLapPotongNota2Pelanggan.MdiParent = Me
        frmLapPotongNota2Pelanggan.Show()
        frmLapPotongNota2Pelanggan.Focus()
    End Sub

    Private Sub BarButtonItem172_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem172.ItemClick
        frmLapTerimaUangService.MdiParent = Me
        frmLapTerimaUangService.Show()
        frmLapTerimaUangService.Focus()
    End Sub

    ''' <summary>
    ''' A new menu entry of this kind needs its own handler with the same three steps and a Handles
    ''' clause naming its item.
    ''' </summary>
    Private Sub BarButtonItem178_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem178.ItemClick
        frmLapGantiUangService.MdiParent = Me
        frmLapGantiUangService.Show()
        frmLapGantiUangService.Focus()
    End Sub

End Class
