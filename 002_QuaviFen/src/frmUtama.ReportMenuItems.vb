' Opens child windows from bar item clicks and, on a timer, checks a per-user database flag to
' raise a popup window. Most click handlers follow the same pattern. Each takes a form's Visual
' Basic default instance, sets this form as its MDI parent, shows it and focuses it. Repeated
' clicks therefore bring the same window forward instead of stacking copies. Which item runs which
' handler is set only by each Handles clause, and several method names carry an item name
' different from the item they handle. The timer handler reads the shared sUserName value and the
' bAdaPopup flag, and uses the flag so the popup opens once rather than on every tick where the
' database flag is set.
Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Laporan"
    ''' <summary>
    ''' frmLapRekapJual is the default instance, so every click reaches the same object. MdiParent
    ''' is set before Show so the window appears inside this form's MDI client area from its first
    ''' paint. On a second click the form is already visible and Show changes nothing. Once the user
    ''' closes it, the instance is disposed, and the next reference creates a fresh form in its
    ''' initial state.
    ''' </summary>
    Private Sub BarButtonItem13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        frmLapRekapJual.MdiParent = Me
        frmLapRekapJual.Show()
        ' Focus comes after Show because a form that is not yet visible cannot take focus. On a
        ' repeat click, Focus is what brings an already open window back to the front.
        frmLapRekapJual.Focus()
    End Sub

    ''' <summary>
    ''' frmLapTukarSNJual has its own default instance, so it can be open at the same time as the
    ''' window from the handler above. Each report window is reused independently of the others.
    ''' </summary>
    Private Sub BarButtonItem14_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        frmLapTukarSNJual.MdiParent = Me
        frmLapTukarSNJual.Show()
        frmLapTukarSNJual.Focus()
    End Sub

    Private Sub BarButtonItem15_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem15.ItemClick
        frmLapPenjualanKanvaser.MdiParent = Me
        frmLapPenjualanKanvaser.Show()
        frmLapPenjualanKanvaser.Focus()
    End Sub

    Private Sub BarButtonItem16_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem16.ItemClick
        frmLapRekapJualKanvaser.MdiParent = Me
        frmLapRekapJualKanvaser.Show()
        frmLapRekapJualKanvaser.Focus()
    End Sub

    Private Sub BarButtonItem18_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem18.ItemClick
        frmLapReturPembelian.MdiParent = Me
        frmLapReturPembelian.Show()
        frmLapReturPembelian.Focus()
    End Sub

    Private Sub BarButtonItem19_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem19.ItemClick
        frmLapRekapReturBeli.MdiParent = Me
        frmLapRekapReturBeli.Show()
        frmLapRekapReturBeli.Focus()
    End Sub

    Private Sub BarButtonItem20_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem20.ItemClick
        frmLapReturPenjualan.MdiParent = Me
        frmLapReturPenjualan.Show()
        frmLapReturPenjualan.Focus()
    End Sub

    Private Sub BarButtonItem21_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem21.ItemClick
        frmLapRekapReturJual.MdiParent = Me
        frmLapRekapReturJual.Show()
        frmLapRekapReturJual.Focus()
    End Sub

    Private Sub BarButtonItem22_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem22.ItemClick
        frmLapRefundPembelian.MdiParent = Me
        frmLapRefundPembelian.Show()
        frmLapRefundPembelian.Focus()
    End Sub

    Private Sub BarButtonItem23_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem23.ItemClick
        frmLapRefundPenjualan.MdiParent = Me
        frmLapRefundPenjualan.Show()
        frmLapRefundPenjualan.Focus()
    End Sub

    Private Sub BarButtonItem24_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem24.ItemClick
        frmLapHutangDagang.MdiParent = Me
        frmLapHutangDagang.Show()
        frmLapHutangDagang.Focus()
    End Sub

    Private Sub BarButtonItem32_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem32.ItemClick
        frmLapPiutangDagang.MdiParent = Me
        frmLapPiutangDagang.Show()
        frmLapPiutangDagang.Focus()
    End Sub

    Private Sub BarButtonItem25_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem25.ItemClick
        frmLapRekapHutangDagang.MdiParent = Me
        frmLapRekapHutangDagang.Show()
        frmLapRekapHutangDagang.Focus()
    End Sub

    Private Sub BarButtonItem33_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem33.ItemClick
        frmLapRekapPiutangDagang.MdiParent = Me
        frmLapRekapPiutangDagang.Show()
        frmLapRekapPiutangDagang.Focus()
    End Sub

    Private Sub BarButtonItem26_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem26.ItemClick
        frmLapKartuHutang.MdiParent = Me
        frmLapKartuHutang.Show()
        frmLapKartuHutang.Focus()
    End Sub

    Private Sub BarButtonItem34_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem34.ItemClick
        frmLapKartuPiutang.MdiParent = Me
        frmLapKartuPiutang.Show()
        frmLapKartuPiutang.Focus()
    End Sub

    Private Sub BarButtonItem27_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem27.ItemClick
        frmLapUmurHutang.MdiParent = Me
        frmLapUmurHutang.Show()
        frmLapUmurHutang.Focus()
    End Sub

    Private Sub BarButtonItem35_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem35.ItemClick
        frmLapUmurPiutang.MdiParent = Me
        frmLapUmurPiutang.Show()
        frmLapUmurPiutang.Focus()
    End Sub

    Private Sub BarButtonItem30_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem30.ItemClick
        frmLapPembayaran.MdiParent = Me
        frmLapPembayaran.Show()
        frmLapPembayaran.Focus()
    End Sub

    Private Sub BarButtonItem36_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem36.ItemClick
        frmLapPenerimaan.MdiParent = Me
        frmLapPenerimaan.Show()
        frmLapPenerimaan.Focus()
    End Sub

    Private Sub BarButtonItem31_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem31.ItemClick
        frmLapNotaDebet.MdiParent = Me
        frmLapNotaDebet.Show()
        frmLapNotaDebet.Focus()
    End Sub

    Private Sub BarButtonItem37_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem37.ItemClick
        frmLapNotaKredit.MdiParent = Me
        frmLapNotaKredit.Show()
        frmLapNotaKredit.Focus()
    End Sub

    ''' <summary>
    ''' The method name does not match the item it serves: this runs for L5A. When tracing a click,
    ''' search by the Handles clause rather than by method names.
    ''' </summary>
    Private Sub BarButtonItem40_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L5A.ItemClick
        ' Only this handler closes the RadialMenu1 popup, and it does so before the report is
        ' shown. Closing it first keeps the popup from staying open over the new child window.
        RadialMenu1.HidePopup()
        frmLapPersediaanAkhir.MdiParent = Me
        frmLapPersediaanAkhir.Show()
        frmLapPersediaanAkhir.Focus()
    End Sub

    Private Sub BarButtonItem41_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L6.ItemClick
        frmLapMutasiPersediaan.MdiParent = Me
        frmLapMutasiPersediaan.Show()
        frmLapMutasiPersediaan.Focus()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs for L18A. The item actually named BarButtonItem38 is wired to
    ''' BarButtonItem38_ItemClick_1 at the end of the class.
    ''' </summary>
    Private Sub BarButtonItem38_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L18A.ItemClick
        frmLapLabaRugi.MdiParent = Me
        frmLapLabaRugi.Show()
        frmLapLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem39_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L18B.ItemClick
        frmLapRekapLabaRugi.MdiParent = Me
        frmLapRekapLabaRugi.Show()
        frmLapRekapLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem67_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles T26.ItemClick
        frmGenerateKeuangan.MdiParent = Me
        frmGenerateKeuangan.Show()
        frmGenerateKeuangan.Focus()
    End Sub

    ''' <summary>
    ''' frmLapPersediaanAkhir2 is a separate default instance from the one opened by L5A, so both
    ''' windows can be open side by side. Closing one does not affect the other.
    ''' </summary>
    Private Sub BarButtonItem68_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L5B.ItemClick
        frmLapPersediaanAkhir2.MdiParent = Me
        frmLapPersediaanAkhir2.Show()
        frmLapPersediaanAkhir2.Focus()
    End Sub

    Private Sub BarButtonItem69_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L7.ItemClick
        frmProsesBarang.MdiParent = Me
        frmProsesBarang.Show()
        frmProsesBarang.Focus()
    End Sub

    Private Sub BarButtonItem70_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem70.ItemClick
        frmLapPembelianDetil.MdiParent = Me
        frmLapPembelianDetil.Show()
        frmLapPembelianDetil.Focus()
    End Sub

    Private Sub BarButtonItem71_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem71.ItemClick
        frmLapDaftarImeiBeli.MdiParent = Me
        frmLapDaftarImeiBeli.Show()
        frmLapDaftarImeiBeli.Focus()
    End Sub

    ''' <summary>
    ''' frmPOS2 gets no MdiParent, so it opens as a separate top-level window. It can be moved
    ''' outside this form and is not arranged with the MDI children. Show and Focus still act on one
    ''' default instance, so a second click only reactivates the open window.
    ''' </summary>
    Private Sub BarButtonItem72_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles T25.ItemClick
        frmPOS2.Show()
        frmPOS2.Focus()
    End Sub

    Private Sub BarButtonItem73_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem73.ItemClick
        frmLapPenjualanDetil.MdiParent = Me
        frmLapPenjualanDetil.Show()
        frmLapPenjualanDetil.Focus()
    End Sub

    Private Sub BarButtonItem74_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem74.ItemClick
        frmLapDaftarImeiJual.MdiParent = Me
        frmLapDaftarImeiJual.Show()
        frmLapDaftarImeiJual.Focus()
    End Sub

    ''' <summary>
    ''' frmLapPOS opens inside the main window as an MDI child, unlike frmPOS2 on T25, which stays
    ''' outside it.
    ''' </summary>
    Private Sub BarButtonItem75_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L20.ItemClick
        frmLapPOS.MdiParent = Me
        frmLapPOS.Show()
        frmLapPOS.Focus()
    End Sub

    Private Sub BarButtonItem76_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L21.ItemClick
        frmLapRekapPOS.MdiParent = Me
        frmLapRekapPOS.Show()
        frmLapRekapPOS.Focus()
    End Sub

    Private Sub BarButtonItem77_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L8.ItemClick
        ' frmLapPenjualanTerlaris2 and frmLapPenjualanTerlaris, opened by L11, are different
        ' forms. Each keeps its own default instance and can be open at once.
        frmLapPenjualanTerlaris2.MdiParent = Me
        frmLapPenjualanTerlaris2.Show()
        frmLapPenjualanTerlaris2.Focus()
    End Sub

    Private Sub BarButtonItem78_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L9.ItemClick
        frmLapBarangTidakBergerak.MdiParent = Me
        frmLapBarangTidakBergerak.Show()
        frmLapBarangTidakBergerak.Focus()
    End Sub

    Private Sub BarButtonItem79_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L10.ItemClick
        frmLapGrafikJualBulanan.MdiParent = Me
        frmLapGrafikJualBulanan.Show()
        frmLapGrafikJualBulanan.Focus()
    End Sub

    Private Sub BarButtonItem80_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L11.ItemClick
        frmLapPenjualanTerlaris.MdiParent = Me
        frmLapPenjualanTerlaris.Show()
        frmLapPenjualanTerlaris.Focus()
    End Sub

    ''' <summary>
    ''' frmTerimaRetur sits in this region alongside the reports and is opened the same way. Because
    ''' it is an MDI child, it closes together with the main window.
    ''' </summary>
    Private Sub BarButtonItem81_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles T21.ItemClick
        frmTerimaRetur.MdiParent = Me
        frmTerimaRetur.Show()
        frmTerimaRetur.Focus()
    End Sub

    Private Sub BarButtonItem82_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles T22.ItemClick
        frmGantiRetur.MdiParent = Me
        frmGantiRetur.Show()
        frmGantiRetur.Focus()
    End Sub

    Private Sub BarButtonItem85_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem85.ItemClick
        frmLapSisaReturSupplier.MdiParent = Me
        frmLapSisaReturSupplier.Show()
        frmLapSisaReturSupplier.Focus()
    End Sub

    Private Sub BarButtonItem86_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem86.ItemClick
        frmLapGantiRetur.MdiParent = Me
        frmLapGantiRetur.Show()
        frmLapGantiRetur.Focus()
    End Sub

    Private Sub BarButtonItem83_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem83.ItemClick
        frmLapTerimaRetur.MdiParent = Me
        frmLapTerimaRetur.Show()
        frmLapTerimaRetur.Focus()
    End Sub

    Private Sub BarButtonItem84_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem84.ItemClick
        frmLapRekapTerimaRetur.MdiParent = Me
        frmLapRekapTerimaRetur.Show()
        frmLapRekapTerimaRetur.Focus()
    End Sub

    Private Sub BarButtonItem87_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem87.ItemClick
        frmLapRekapGantiRetur.MdiParent = Me
        frmLapRekapGantiRetur.Show()
        frmLapRekapGantiRetur.Focus()
    End Sub

    Private Sub BarButtonItem88_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem88.ItemClick
        frmLapSisaReturPelanggan.MdiParent = Me
        frmLapSisaReturPelanggan.Show()
        frmLapSisaReturPelanggan.Focus()
    End Sub

    Private Sub BarButtonItem91_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L12.ItemClick
        frmLapJatuhTempo.MdiParent = Me
        frmLapJatuhTempo.Show()
        frmLapJatuhTempo.Focus()
    End Sub

    Private Sub BarButtonItem93_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem93.ItemClick
        frmLapKasHarian.MdiParent = Me
        frmLapKasHarian.Show()
        frmLapKasHarian.Focus()
    End Sub

    Private Sub BarButtonItem94_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem94.ItemClick
        frmLapTransaksi.MdiParent = Me
        frmLapTransaksi.Show()
        frmLapTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem95_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L16A.ItemClick
        frmLapKasMasuk.MdiParent = Me
        frmLapKasMasuk.Show()
        frmLapKasMasuk.Focus()
    End Sub

    Private Sub BarButtonItem96_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L16B.ItemClick
        frmLapKasKeluar.MdiParent = Me
        frmLapKasKeluar.Show()
        frmLapKasKeluar.Focus()
    End Sub

    Private Sub BarButtonItem97_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L17A.ItemClick
        frmLapMutasiKas.MdiParent = Me
        frmLapMutasiKas.Show()
        frmLapMutasiKas.Focus()
    End Sub

    Private Sub BarButtonItem98_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles L17B.ItemClick
    End Sub

    ''' <summary>
    ''' This handler's name matches its item, T23. As an MDI child, frmKasMasuk receives FormClosing
    ''' when the main form closes, and cancelling the close there also stops the main form from
    ''' closing.
    ''' </summary>
    Private Sub T23_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T23.ItemClick
        frmKasMasuk.MdiParent = Me
        frmKasMasuk.Show()
        frmKasMasuk.Focus()
    End Sub

    ''' <summary>
    ''' Same rule as T23: frmKasKeluar is reused across clicks and rebuilt only after the user has
    ''' closed it.
    ''' </summary>
    Private Sub T24_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T24.ItemClick
        frmKasKeluar.MdiParent = Me
        frmKasKeluar.Show()
        frmKasKeluar.Focus()
    End Sub
#End Region

    Private Sub Timer2_Tick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread at each Timer2 interval, so a slow lookup here delays all input to the
    ''' application. DoEvents first processes queued input and paint messages before the database
    ''' call below blocks the thread.
    ''' </summary>
    Private Sub Timer2_Tick_1(sender As Object, e As EventArgs) Handles Timer2.Tick
        System.Windows.Forms.Application.DoEvents()
        ' The condition targets the MLOGIN row for sUserName. Each backslash is doubled, then each
        ' single quote is doubled, so the name stays one quoted literal: ab'c\d becomes
        ' UID='ab''c\\d'. The value read from POPUP_HP is converted to text, and only the exact
        ' string "1" counts as set.
        If BELREVEX.CELLULAR.GetFieldValue("MLOGIN", "UID='" & Replace(Replace(sUserName, "\", "\\"), "'", "''") & "'", "POPUP_HP", "").ToString = "1" Then
            ' bAdaPopup stays True after the first show. While it is set, each later tick still
            ' queries the database but never opens a second popup.
            If bAdaPopup = False Then
                ' Show(Me) makes frmPopupHP an owned, modeless window rather than an MDI child. It
                ' stays above this form, minimizes with it, and leaves the timer and menus
                ' running.
                frmPopupHP.Show(Me)
                ' The flag is set only after Show returns. If Show throws, bAdaPopup remains False
                ' and the next tick tries again.
                bAdaPopup = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for the item actually named BarButtonItem38. The _1 suffix only keeps this method's
    ''' name distinct from the earlier handler that serves L18A.
    ''' </summary>
    Private Sub BarButtonItem38_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem38.ItemClick
        frmTransferData.MdiParent = Me
        frmTransferData.Show()
        frmTransferData.Focus()
    End Sub
End Class
