' Ribbon click handlers on the main form that open tool, service, finance and history screens,
' plus one stock lookup prompt and a picture reset. Most handlers follow one pattern: set the
' target form's MdiParent to this form, Show it, then Focus it, so it opens as a child window
' inside the main frame. Because each target is referenced through its default instance, a click
' while that form is still open reuses the same window instead of creating another. A few handlers
' differ: some open modal dialogs with ShowDialog, some open owned windows with Show(Me), and one
' picks between two about boxes. The stock prompt builds its SQL from the shared sToko and
' sTokoPusat values, and RibbonControl_ItemPress reacts to every ribbon press while bKoneksi is
' false.
Option Explicit On

Imports BELREVEX.CELLULAR
Imports DevExpress.XtraBars

Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Lists every item in MBARANG with its summed stock and hands the query to ShowPromptBarang.
    ''' The branch test sToko = sTokoPusat is evaluated four times, three times in the SQL and once
    ''' in the column flags. All four must agree, or the grid columns and the query columns drift
    ''' apart.
    ''' </summary>
    Private Sub BarButtonItem39_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem39.ItemClick
        ' The LEFT JOIN with IFNULL(B.STOCK,0) keeps items that have no MGUDANGDETIL rows, and
        ' they show 0 stock. For a branch, the filter sits in the ON clause rather than in a WHERE
        ' clause, so items with no stock at that branch still appear with 0. For example, with
        ' sToko "X" different from sTokoPusat, the query gains ",'X' AS CABANG", "AND
        ' 'X'=B.CABANG" and ",B.CABANG" in GROUP BY. At head office none are added, and stock is
        ' summed over all branches. The outer SELECT * over TBA exposes PERSEDIAAN and CABANG as
        ' plain column names.
        sSQL = "SELECT * FROM " & _
               "(SELECT A.NAMA,A.BARCODE,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " _
               & IIf(sToko = sTokoPusat, "", ",'" & sToko & "' AS CABANG") & " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " _
                 & IIf(sToko = sTokoPusat, "", "AND '" & sToko & "'=B.CABANG") _
                 & " GROUP BY A.NAMA,A.BARCODE,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" _
                 & IIf(sToko = sTokoPusat, "", ",B.CABANG") & ") TBA "

        ' The caption, width and flag arrays are positional and must stay in the same order as the
        ' SELECT columns. Eleven entries cover the ten fixed columns plus CABANG. If a column is
        ' added or moved, all three arrays must change with it. The last flag uses the same
        ' head-office test that decides whether CABANG exists, and shows it only where it exists.
        ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
            New String() {"Nama Barang", "Barcode", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, _
            New Integer() {380, 120, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, False)

    End Sub

    Private Sub BarButtonItem40_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem40.ItemClick
        ' MdiParent is assigned before Show, so the form first appears inside the main frame
        ' rather than as a separate top-level window. Focus then moves input to it, which also
        ' brings an already open child in front of the others. The handlers below repeat this
        ' three-step pattern.
        frmLapHistorisSN.MdiParent = Me
        frmLapHistorisSN.Show()
        frmLapHistorisSN.Focus()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which ribbon item runs this code. Here a
    ''' method named after BarButtonItem41 is wired to L19. Several handlers below are named the
    ''' same way, so search by the item in Handles when tracing a menu entry.
    ''' </summary>
    Private Sub BarButtonItem41_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles L19.ItemClick
        frmProsesPelanggan.MdiParent = Me
        frmProsesPelanggan.Show()
        frmProsesPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        ' sKANTOR selects which of two about boxes is used. If the chosen box is already visible,
        ' Activate brings it forward instead of calling Show again. Otherwise Show(Me) opens it as
        ' a window owned by the main form, not as an MDI child, so it stays above the main form.
        If sKANTOR = eKANTOR.BELREVEX Then
            If frmAbout.Visible Then frmAbout.Activate() Else frmAbout.Show(Me)
        Else
            If frmAbout2.Visible Then frmAbout2.Activate() Else frmAbout2.Show(Me)
        End If
    End Sub

    Private Sub BarButtonItem41_ItemClick_2(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem41.ItemClick
        frmShowPassword.MdiParent = Me
        frmShowPassword.Show()
        frmShowPassword.Focus()
    End Sub

    Private Sub BarButtonItem67_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem67.ItemClick
        frmLockTransaksi.MdiParent = Me
        frmLockTransaksi.Show()
        frmLockTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem68_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem68.ItemClick
        frmTabelTransaksi.MdiParent = Me
        frmTabelTransaksi.Show()
        frmTabelTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem69_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem69.ItemClick
        frmLapHutangDagangDetil.MdiParent = Me
        frmLapHutangDagangDetil.Show()
        frmLapHutangDagangDetil.Focus()
    End Sub

    Private Sub BarButtonItem72_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem72.ItemClick
        frmLapPiutangDagangDetil.MdiParent = Me
        frmLapPiutangDagangDetil.Show()
        frmLapPiutangDagangDetil.Focus()
    End Sub

    Private Sub BarButtonItem82_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem82.ItemClick
        ' The same employee form is also opened by M15 further down, so both entries lead to one
        ' shared default instance.
        frMKARYAWAN.MdiParent = Me
        frMKARYAWAN.Show()
        frMKARYAWAN.Focus()
    End Sub

    ''' <summary>
    ''' This handler is wired to M13 even though its name says BarButtonItem100. The handler that
    ''' BarButtonItem100 really triggers is BarButtonItem100_ItemClick_1 below.
    ''' </summary>
    Private Sub BarButtonItem100_ItemClick(sender As Object, e As ItemClickEventArgs) Handles M13.ItemClick
        FormMBarcode.MdiParent = Me
        FormMBarcode.Show()
        FormMBarcode.Focus()
    End Sub

    Private Sub BarButtonItem101_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem101.ItemClick
        frmHistorisTransaksi.MdiParent = Me
        frmHistorisTransaksi.Show()
        frmHistorisTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem102_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem102.ItemClick
        frmHitungUlangHPP.MdiParent = Me
        frmHitungUlangHPP.Show()
        frmHitungUlangHPP.Focus()
    End Sub

    Private Sub BarButtonItem100_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem100.ItemClick
        frmProsesRefreshSN.MdiParent = Me
        frmProsesRefreshSN.Show()
        frmProsesRefreshSN.Focus()
    End Sub

    ''' <summary>
    ''' This handler has no body. When SimpleButton3_Click sets SelectedIndex, this event is raised
    ''' but does nothing here.
    ''' </summary>
    Private Sub cboSizeMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSizeMode.SelectedIndexChanged
    End Sub

    Private Sub BarButtonItem75_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem75.ItemClick
        frmUpdateHPPElektrik.MdiParent = Me
        frmUpdateHPPElektrik.Show()
        frmUpdateHPPElektrik.Focus()
    End Sub

    Private Sub BarButtonItem76_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles TF6.ItemClick
        frmTagihanCollector.MdiParent = Me
        frmTagihanCollector.Show()
        frmTagihanCollector.Focus()
    End Sub

    Private Sub BarButtonItem76_ItemClick_2(sender As Object, e As ItemClickEventArgs) Handles L22.ItemClick
        frmLapKomisiSales.MdiParent = Me
        frmLapKomisiSales.Show()
        frmLapKomisiSales.Focus()
    End Sub

    Private Sub BarButtonItem103_ItemClick(sender As Object, e As ItemClickEventArgs) Handles L23.ItemClick
        frmLapRekapKomisiSales.MdiParent = Me
        frmLapRekapKomisiSales.Show()
        frmLapRekapKomisiSales.Focus()
    End Sub

    Private Sub BarButtonItem76_ItemClick_3(sender As Object, e As ItemClickEventArgs) Handles M14.ItemClick
        frmBlacklist.MdiParent = Me
        frmBlacklist.Show()
        frmBlacklist.Focus()
    End Sub

    Private Sub RibbonControl_ItemPress(sender As Object, e As ItemClickEventArgs) Handles RibbonControl.ItemPress
        ' This only shows a message and cancels nothing, so the pressed item's own click handler
        ' is not blocked by this check. The message appears on each ribbon press for as long as
        ' bKoneksi stays false.
        If Not bKoneksi Then
            MsgBox("SYSTEM OFFLINE")
        End If
    End Sub

    Private Sub BarButtonItem76_ItemClick_4(sender As Object, e As ItemClickEventArgs) Handles M15.ItemClick
        ' M15 reaches the same frMKARYAWAN instance as BarButtonItem82 above, so whichever item is
        ' clicked second just refocuses the open window.
        frMKARYAWAN.MdiParent = Me
        frMKARYAWAN.Show()
        frMKARYAWAN.Focus()
    End Sub


    Private Sub BarButtonItem103_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles TS1.ItemClick
        frmService.MdiParent = Me
        frmService.Show()
        frmService.Focus()
    End Sub

    Private Sub BarButtonItem104_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS2.ItemClick
        frmPengerjaanService.MdiParent = Me
        frmPengerjaanService.Show()
        frmPengerjaanService.Focus()
    End Sub

    Private Sub BarButtonItem105_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS3.ItemClick
        frmKirimService.MdiParent = Me
        frmKirimService.Show()
        frmKirimService.Focus()
    End Sub

    Private Sub BarButtonItem106_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS4.ItemClick
        frmPotongNotaService.MdiParent = Me
        frmPotongNotaService.Show()
        frmPotongNotaService.Focus()
    End Sub

    ''' <summary>
    ''' TS4B opens the supplier variant, next to TS4, which opens the service variant of the same
    ''' kind of screen.
    ''' </summary>
    Private Sub BarButtonItem107_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS4B.ItemClick
        frmPotongNotaSupplier.MdiParent = Me
        frmPotongNotaSupplier.Show()
        frmPotongNotaSupplier.Focus()
    End Sub

    Private Sub BarButtonItem108_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS5.ItemClick
        frmSwapStockService.MdiParent = Me
        frmSwapStockService.Show()
        frmSwapStockService.Focus()
    End Sub

    Private Sub BarButtonItem109_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS6.ItemClick
        frmKembaliService.MdiParent = Me
        frmKembaliService.Show()
        frmKembaliService.Focus()
    End Sub

    Private Sub BarButtonItem110_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS7.ItemClick
        frmPengembalianService.MdiParent = Me
        frmPengembalianService.Show()
        frmPengembalianService.Focus()
    End Sub

    Private Sub BarButtonItem111_ItemClick(sender As Object, e As ItemClickEventArgs) Handles TS8.ItemClick
        frmRejectService.MdiParent = Me
        frmRejectService.Show()
        frmRejectService.Focus()
    End Sub

    Private Sub BarButtonItem112_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem112.ItemClick
        ' ShowDialog opens the form modally, so the main form is blocked until the dialog closes.
        ' No MdiParent is set here because an MDI child cannot be shown modally.
        frmStatusService.ShowDialog()
    End Sub

    Private Sub BarButtonItem114_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem114.ItemClick
        frmLapHistorisSNService.MdiParent = Me
        frmLapHistorisSNService.Show()
        frmLapHistorisSNService.Focus()
    End Sub

    Private Sub BarButtonItem113_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem113.ItemClick
        frmLapStockService2.MdiParent = Me
        frmLapStockService2.Show()
        frmLapStockService2.Focus()
    End Sub

    Private Sub BarButtonItem115_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem115.ItemClick
        frmLapServiceMasuk.MdiParent = Me
        frmLapServiceMasuk.Show()
        frmLapServiceMasuk.Focus()
    End Sub

    Private Sub BarButtonItem116_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem116.ItemClick
        frmLapKerjaTeknisi.MdiParent = Me
        frmLapKerjaTeknisi.Show()
        frmLapKerjaTeknisi.Focus()
    End Sub

    Private Sub BarButtonItem117_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem117.ItemClick
        frmLapServiceExternal.MdiParent = Me
        frmLapServiceExternal.Show()
        frmLapServiceExternal.Focus()
    End Sub

    Private Sub L24_ItemClick(sender As Object, e As ItemClickEventArgs) Handles L24.ItemClick
        frmLapLabaRugiService.MdiParent = Me
        frmLapLabaRugiService.Show()
        frmLapLabaRugiService.Focus()
    End Sub

    Private Sub BarButtonItem76_ItemClick_5(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem76.ItemClick
        ' Show(Me) makes the verification form an owned, modeless window outside the MDI area. It
        ' stays above the main form without blocking it.
        frmKodeVerifikasi.Show(Me)
    End Sub

    Private Sub BarButtonItem103_ItemClick_2(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem103.ItemClick
        frmProsesSupplier.MdiParent = Me
        frmProsesSupplier.Show()
        frmProsesSupplier.Focus()
    End Sub

    Private Sub BarButtonItem104_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem104.ItemClick
        frmHitungUlangStock.MdiParent = Me
        frmHitungUlangStock.Show()
        frmHitungUlangStock.Focus()
    End Sub

    Private Sub BarButtonItem105_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem105.ItemClick
        frmMenuAdmin.MdiParent = Me
        frmMenuAdmin.Show()
        frmMenuAdmin.Focus()
    End Sub

    Private Sub BarButtonItem106_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem106.ItemClick
        frmUangMukaBeli.MdiParent = Me
        frmUangMukaBeli.Show()
        frmUangMukaBeli.Focus()
    End Sub

    Private Sub BarButtonItem107_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem107.ItemClick
        frmUangMukaJual.MdiParent = Me
        frmUangMukaJual.Show()
        frmUangMukaJual.Focus()
    End Sub

    Private Sub BarButtonItem108_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem108.ItemClick
        frmGiro.MdiParent = Me
        frmGiro.Show()
        frmGiro.Focus()
    End Sub

    Private Sub BarButtonItem109_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem109.ItemClick
        frmGiro2.MdiParent = Me
        frmGiro2.Show()
        frmGiro2.Focus()
    End Sub

    Private Sub BarButtonItem110_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem110.ItemClick
        frmLapUMukaBeli.MdiParent = Me
        frmLapUMukaBeli.Show()
        frmLapUMukaBeli.Focus()
    End Sub


    Private Sub BarButtonItem125_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem125.ItemClick
        ' Opened modally, so the user must close this dialog before returning to the main form.
        frmMultiCabang.ShowDialog()
    End Sub

    Private Sub BarButtonItem126_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem126.ItemClick
        frmCabang.MdiParent = Me
        frmCabang.Show()
        frmCabang.Focus()
    End Sub

    Private Sub BarButtonItem127_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem127.ItemClick
        frmHistorisDeleteSN.MdiParent = Me
        frmHistorisDeleteSN.Show()
        frmHistorisDeleteSN.Focus()
    End Sub

    Private Sub BarButtonItem128_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem128.ItemClick
        frmHistorisDeleteKeuangan.MdiParent = Me
        frmHistorisDeleteKeuangan.Show()
        frmHistorisDeleteKeuangan.Focus()
    End Sub


    Private Sub BarButtonItem129_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem129.ItemClick
        frmHistorisHutangPiutang.MdiParent = Me
        frmHistorisHutangPiutang.Show()
        frmHistorisHutangPiutang.Focus()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Both picture boxes receive picDummy's image, and the size mode combo moves to index 1.
        ' UpdateGambar is called with the current user name last, after these resets are already
        ' in place.
        picSetting.Image = picDummy.Image
        picMain.Image = picDummy.Image
        cboSizeMode.SelectedIndex = 1
        UpdateGambar(sUserName)
    End Sub

    Private Sub BarButtonItem130_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem130.ItemClick
        ' Shown modally like frmMultiCabang, so nothing else on the main form responds until it
        ' closes.
        frmStockOpnameChoose.ShowDialog()
    End Sub

    Private Sub BarButtonItem131_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem131.ItemClick
        frmLapHistorisSNAll.MdiParent = Me
        frmLapHistorisSNAll.Show()
        frmLapHistorisSNAll.Focus()
    End Sub

    Private Sub BarButtonItem132_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem132.ItemClick
        frmReIndexImei.MdiParent = Me
        frmReIndexImei.Show()
        frmReIndexImei.Focus()
    End Sub
    ''' <summary>
    ''' This follows the same MDI pattern as the item above, but it opens a separate form, so both
    ''' windows can be open side by side.
    ''' </summary>
    Private Sub BarButtonItem133_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem133.ItemClick
        frmReIndexImeiService.MdiParent = Me
        frmReIndexImeiService.Show()
        frmReIndexImeiService.Focus()
    End Sub


    ''' <summary>
    ''' Where a handler sits in the file does not affect the ribbon. Only the Handles clause ties it
    ''' to BarButtonItem124.
    ''' </summary>
    Private Sub BarButtonItem124_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem124.ItemClick
        frmLapGiro.MdiParent = Me
        frmLapGiro.Show()
        frmLapGiro.Focus()
    End Sub

End Class
