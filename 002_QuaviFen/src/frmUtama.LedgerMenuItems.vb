' Handles clicks on the bar items of the main ribbon form, either by opening other windows or by
' switching which side panels are visible. Most handlers run the same sequence on a form reached
' by its name: make this form its MdiParent, call Show, then call Focus. That opens the window, or
' brings it forward, inside this form's MDI client area. A few items open a form modally with
' ShowDialog instead, which blocks input to this form until that dialog closes. One handler
' toggles GroupControl3 and hides GroupControl5 and panelAdministrator, so those panels share
' visibility state with any other code that changes them.
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraBars
Imports MySql.Data.MySqlClient
Imports QuaviFen.ProjClass
Imports System.Net.Dns
Imports DevExpress.XtraEditors

Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Toggles GroupControl3 alone. The first click reveals it, makes panelMenus visible too, and
    ''' hides GroupControl5 and panelAdministrator so that only this group is showing. The next
    ''' click hides GroupControl3 again.
    ''' </summary>
    Private Sub BarButtonItem170_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem170.ItemClick
        ' In WinForms, Control.Visible reads False whenever the control or any of its parents is
        ' hidden. So this branch also runs when GroupControl3's own flag is True but a container
        ' above it is hidden.
        If GroupControl3.Visible = False Then
            panelMenus.Visible = True
            GroupControl3.Visible = True
            GroupControl5.Visible = False
            panelAdministrator.Visible = False
        Else
            ' Only GroupControl3 is hidden here. panelMenus stays visible, and GroupControl5 and
            ' panelAdministrator stay hidden. Closing the group therefore does not bring back the
            ' panels the opening branch hid.
            GroupControl3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This dialog is modal and has no owner argument. The call returns only after the dialog
    ''' closes, and the ribbon form cannot take input in the meantime.
    ''' </summary>
    Private Sub BarButtonItem176_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem176.ItemClick
        frmFixGudangKosong.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlike the dialog above, this one gets Me as its owner. An owned dialog stays in front of
    ''' this form and is centred on it when its StartPosition is CenterParent.
    ''' </summary>
    Private Sub BarButtonItem184_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem184.ItemClick
        frmGantiKlpBarang.ShowDialog(Me)
    End Sub

    Private Sub BarButtonItem185_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem185.ItemClick
        ' MdiParent has to be set before Show, so the form opens as a child inside this window
        ' rather than as a separate top-level window. WinForms throws ArgumentException here if
        ' this form is not an MDI container. Focus comes after Show because a form that is not yet
        ' visible cannot take focus. On a repeat click, with the child already open, Show changes
        ' nothing and Focus brings the existing window to the front.
        frmLapRekapTerimaServiceSupplier.MdiParent = Me
        frmLapRekapTerimaServiceSupplier.Show()
        frmLapRekapTerimaServiceSupplier.Focus()
    End Sub

    Private Sub BarButtonItem186_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem186.ItemClick
        frmLapRekapGantiServicePelanggan.MdiParent = Me
        frmLapRekapGantiServicePelanggan.Show()
        frmLapRekapGantiServicePelanggan.Focus()
    End Sub

    Private Sub BarButtonItem197_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem197.ItemClick
        ' Show is non-modal, so the handler returns at once. Several child windows, this one
        ' included, can be open and switched between at the same time.
        frmTransferGudangTerima.MdiParent = Me
        frmTransferGudangTerima.Show()
        frmTransferGudangTerima.Focus()
    End Sub

    Private Sub BarButtonItem198_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem198.ItemClick
        ' This opens a child window that is a separate object from panelAdministrator. In this
        ' file, only the GroupControl3 toggle changes panelAdministrator, and it only ever hides
        ' it.
        frmMenuAdministrator.MdiParent = Me
        frmMenuAdministrator.Show()
        frmMenuAdministrator.Focus()
    End Sub

    Private Sub BarButtonItem199_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem199.ItemClick
        frmRubahPelangganTransaksi.MdiParent = Me
        frmRubahPelangganTransaksi.Show()
        frmRubahPelangganTransaksi.Focus()
    End Sub

    Private Sub BarButtonItem200_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem200.ItemClick
        frmLapLabaRugiSupplier.MdiParent = Me
        frmLapLabaRugiSupplier.Show()
        frmLapLabaRugiSupplier.Focus()
    End Sub

    Private Sub BarButtonItem187_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem187.ItemClick
        ' VB identifiers are case-insensitive, so the mixed casing of frMPERKIRAAN, and of
        ' frMSUBPERKIRAAN further down, refers to the same symbol however it is spelled elsewhere.
        frMPERKIRAAN.MdiParent = Me
        frMPERKIRAAN.Show()
        frMPERKIRAAN.Focus()
    End Sub

    Private Sub BarButtonItem201_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem201.ItemClick
        frmLapRekapPotongNota2Pelanggan.MdiParent = Me
        frmLapRekapPotongNota2Pelanggan.Show()
        frmLapRekapPotongNota2Pelanggan.Focus()
    End Sub

    Private Sub BarButtonItem202_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem202.ItemClick
        frmLapRekapPotongNota2Supp.MdiParent = Me
        frmLapRekapPotongNota2Supp.Show()
        frmLapRekapPotongNota2Supp.Focus()
    End Sub

    Private Sub BarButtonItem208_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem208.ItemClick
        ' Handlers are bound by their Handles clause, not by where they sit in the file. This
        ' handler for item 208 fires only for BarButtonItem208, even though it comes before the
        ' handler for 207. Each Handles clause needs a WithEvents field of that exact name on the
        ' form, or the class does not compile.
        frmParSysGL.MdiParent = Me
        frmParSysGL.Show()
        frmParSysGL.Focus()
    End Sub

    Private Sub BarButtonItem207_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem207.ItemClick
        frmPostingGL.MdiParent = Me
        frmPostingGL.Show()
        frmPostingGL.Focus()
    End Sub

    Private Sub BarButtonItem188_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem188.ItemClick
        ' This uses the same open-or-bring-forward sequence. Because the form is reached through
        ' one name, repeated clicks reuse that object instead of stacking new copies of the
        ' window.
        frmFormNeraca.MdiParent = Me
        frmFormNeraca.Show()
        frmFormNeraca.Focus()
    End Sub

    Private Sub BarButtonItem189_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem189.ItemClick
        frmFormLabaRugi.MdiParent = Me
        frmFormLabaRugi.Show()
        frmFormLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem190_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem190.ItemClick

    End Sub

    Private Sub BarButtonItem191_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem191.ItemClick
        frmNeracaSaldo.MdiParent = Me
        frmNeracaSaldo.Show()
        frmNeracaSaldo.Focus()
    End Sub

    Private Sub BarButtonItem192_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem192.ItemClick
        ' The form is opened as a child, so it stays confined to this form's client area. It is
        ' also closed along with the children when this parent form closes.
        frmFixedAsset.MdiParent = Me
        frmFixedAsset.Show()
        frmFixedAsset.Focus()
    End Sub

    Private Sub BarButtonItem193_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem193.ItemClick
        frmJurnalUmum.MdiParent = Me
        frmJurnalUmum.Show()
        frmJurnalUmum.Focus()
    End Sub

    Private Sub BarButtonItem194_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem194.ItemClick
        frmJurnalBerulang.MdiParent = Me
        frmJurnalBerulang.Show()
        frmJurnalBerulang.Focus()
    End Sub

    Private Sub BarButtonItem195_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem195.ItemClick
        frmLapNeracaPercobaan.MdiParent = Me
        frmLapNeracaPercobaan.Show()
        frmLapNeracaPercobaan.Focus()
    End Sub

    Private Sub BarButtonItem196_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem196.ItemClick
        frmLapBukuBesar.MdiParent = Me
        frmLapBukuBesar.Show()
        frmLapBukuBesar.Focus()
    End Sub

    Private Sub BarButtonItem203_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem203.ItemClick
        frmLapTRLabaRugi.MdiParent = Me
        frmLapTRLabaRugi.Show()
        frmLapTRLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem204_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem204.ItemClick
        frmLapSNLabaRugi.MdiParent = Me
        frmLapSNLabaRugi.Show()
        frmLapSNLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem205_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem205.ItemClick
        frmLapGLLabaRugi.MdiParent = Me
        frmLapGLLabaRugi.Show()
        frmLapGLLabaRugi.Focus()
    End Sub

    Private Sub BarButtonItem206_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem206.ItemClick
        frmLapGLNeracaSaldo.MdiParent = Me
        frmLapGLNeracaSaldo.Show()
        frmLapGLNeracaSaldo.Focus()
    End Sub

    Private Sub BarButtonItem209_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem209.ItemClick
        ' The order of the three calls matters here as everywhere in this file. Focus before Show
        ' would return without activating anything. Show before MdiParent would first display the
        ' form outside this window.
        frmSettingAkunMaster.MdiParent = Me
        frmSettingAkunMaster.Show()
        frmSettingAkunMaster.Focus()
    End Sub

    Private Sub BarButtonItem210_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem210.ItemClick
        frMSUBPERKIRAAN.MdiParent = Me
        frMSUBPERKIRAAN.Show()
        frMSUBPERKIRAAN.Focus()
    End Sub

    Private Sub PictureEdit1_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit1.EditValueChanged

    End Sub

    Private Sub BarButtonItem212_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem212.ItemClick
        frmKasMasukGL.MdiParent = Me
        frmKasMasukGL.Show()
        frmKasMasukGL.Focus()
    End Sub

    Private Sub BarButtonItem213_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem213.ItemClick
        frmKasKeluarGL.MdiParent = Me
        frmKasKeluarGL.Show()
        frmKasKeluarGL.Focus()
    End Sub

    Private Sub BarButtonItem218_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem218.ItemClick
        frmTransferDataSiscom.MdiParent = Me
        frmTransferDataSiscom.Show()
        frmTransferDataSiscom.Focus()
    End Sub

    Private Sub BarButtonItem139_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem139.ItemClick
        ' The four handlers starting here open forms named with Awal, and each uses the same
        ' child-window pattern. Their position after the handler for item 218 does not affect
        ' which bar item triggers them.
        frmLapPersediaanAwal.MdiParent = Me
        frmLapPersediaanAwal.Show()
        frmLapPersediaanAwal.Focus()
    End Sub

    Private Sub BarButtonItem140_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem140.ItemClick
        frmLapRekapAwal.MdiParent = Me
        frmLapRekapAwal.Show()
        frmLapRekapAwal.Focus()
    End Sub

    Private Sub BarButtonItem219_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem219.ItemClick
        frmLapHutangAwal.MdiParent = Me
        frmLapHutangAwal.Show()
        frmLapHutangAwal.Focus()
    End Sub

    Private Sub BarButtonItem220_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem220.ItemClick
        frmLapPiutangAwal.MdiParent = Me
        frmLapPiutangAwal.Show()
        frmLapPiutangAwal.Focus()
    End Sub

    Private Sub BarButtonItem211_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem211.ItemClick
        ' The caption is set before ShowDialog so that the placeholder dialog shows the name of
        ' this menu entry. Nothing here resets it afterwards, so the dialog keeps this caption
        ' until another assignment changes it.
        frmUnderConstruction.Text = "Lap. Jurnal Trading"
        frmUnderConstruction.ShowDialog()
    End Sub

    Private Sub BarButtonItem215_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem215.ItemClick
        frmLapAktivaTetap.MdiParent = Me
        frmLapAktivaTetap.Show()
        frmLapAktivaTetap.Focus()
    End Sub

    Private Sub BarButtonItem214_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem214.ItemClick
        frmLapJurnalUmum.MdiParent = Me
        frmLapJurnalUmum.Show()
        frmLapJurnalUmum.Focus()
    End Sub

    Private Sub BarButtonItem216_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem216.ItemClick
        frmLapJurnalBerulang.MdiParent = Me
        frmLapJurnalBerulang.Show()
        frmLapJurnalBerulang.Focus()
    End Sub

    Private Sub BarButtonItem217_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem217.ItemClick
        frmLapKasGL.MdiParent = Me
        frmLapKasGL.Show()
        frmLapKasGL.Focus()
    End Sub

    Private Sub BarButtonItem221_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem221.ItemClick
        ' Opened non-modally like the others, so this form's own code decides whether other
        ' windows may be used while its work runs. This handler adds no waiting or locking of its
        ' own.
        frmHitungUlangHargaTGudang.MdiParent = Me
        frmHitungUlangHargaTGudang.Show()
        frmHitungUlangHargaTGudang.Focus()
    End Sub

    Private Sub BarButtonItem222_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem222.ItemClick
        frmLapLabaRugiPembelian2.MdiParent = Me
        frmLapLabaRugiPembelian2.Show()
        frmLapLabaRugiPembelian2.Focus()
    End Sub

    Private Sub BarButtonItem223_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem223.ItemClick
        frmProsesLRDitahan.MdiParent = Me
        frmProsesLRDitahan.Show()
        frmProsesLRDitahan.Focus()
    End Sub

    Private Sub BarButtonItem224_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem224.ItemClick
        frmLapPiutangDagang2.MdiParent = Me
        frmLapPiutangDagang2.Show()
        frmLapPiutangDagang2.Focus()
    End Sub

    Private Sub BarButtonItem225_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem225.ItemClick
        frmDaftarImeiBeliGrid.MdiParent = Me
        frmDaftarImeiBeliGrid.Show()
        frmDaftarImeiBeliGrid.Focus()
    End Sub

    Private Sub BarButtonItem226_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem226.ItemClick
        frmDataMasterBarangkeExcel.MdiParent = Me
        frmDataMasterBarangkeExcel.Show()
        frmDataMasterBarangkeExcel.Focus()
    End Sub

    Private Sub BarButtonItem227_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem227.ItemClick
        frmLogistik.MdiParent = Me
        frmLogistik.Show()
        frmLogistik.Focus()
    End Sub

    Private Sub BarButtonItem228_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem228.ItemClick
        frmLapLogistik.MdiParent = Me
        frmLapLogistik.Show()
        frmLapLogistik.Focus()
    End Sub

    Private Sub BarButtonItem229_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem229.ItemClick
        frmLapRekapLogistik.MdiParent = Me
        frmLapRekapLogistik.Show()
        frmLapRekapLogistik.Focus()
    End Sub

    Private Sub BarButtonItem230_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem230.ItemClick
        ' The progress window is shown without a modal loop, then closed right after the grid
        ' form's Show and Focus return. Show raises the child's Load event synchronously on this
        ' thread, so the progress window stays up only for the time that loading takes. If the
        ' grid form is already open, Load does not run again, and the progress window opens and
        ' closes almost at once.
        frmProgress2.Show()
        frmHistorisSNGrid.MdiParent = Me
        frmHistorisSNGrid.Show()
        frmHistorisSNGrid.Focus()
        ' Close is reached only if the calls above return normally. An exception thrown while the
        ' grid form loads leaves frmProgress2 open.
        frmProgress2.Close()
    End Sub

    Private Sub BarButtonItem231_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem231.ItemClick
        frmProsesBundle.MdiParent = Me
        frmProsesBundle.Show()
        frmProsesBundle.Focus()
    End Sub

    Private Sub BarButtonItem232_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem232.ItemClick
        frmLapStockBundle.MdiParent = Me
        frmLapStockBundle.Show()
        frmLapStockBundle.Focus()
    End Sub

    Private Sub BarButtonItem233_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem233.ItemClick
        ' This name has no frm prefix but is used as it stands and opened the same way. It needs
        ' MdiParent assigned before Show, like every child here.
        FormMBarcode2.MdiParent = Me
        FormMBarcode2.Show()
        FormMBarcode2.Focus()
    End Sub

    Private Sub BarButtonItem234_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem234.ItemClick
        ' CheckTglJualdariBeli also lacks the usual prefix. It follows the identical MdiParent,
        ' Show, Focus order, so the same rules about ordering and repeat clicks apply.
        CheckTglJualdariBeli.MdiParent = Me
        CheckTglJualdariBeli.Show()
        CheckTglJualdariBeli.Focus()
    End Sub

    Private Sub BarButtonItem235_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem235.ItemClick
        frmUpdateHargaStock.MdiParent = Me
        frmUpdateHargaStock.Show()
        frmUpdateHargaStock.Focus()
    End Sub

    Private Sub BarButtonItem236_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem236.ItemClick
        frmLapPenjualanKirimExpedisi.MdiParent = Me
        frmLapPenjualanKirimExpedisi.Show()
        frmLapPenjualanKirimExpedisi.Focus()
    End Sub

    Private Sub BarButtonItem237_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem237.ItemClick
        ' Clicking again while this grid is open only re-focuses it. Any filter or data already in
        ' the grid is whatever that form's own code left there, because this handler passes it
        ' nothing.
        frmDaftarImeiJualGrid.MdiParent = Me
        frmDaftarImeiJualGrid.Show()
        frmDaftarImeiJualGrid.Focus()
    End Sub

    Private Sub BarButtonItem238_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem238.ItemClick
        frmMJasaKirim.MdiParent = Me
        frmMJasaKirim.Show()
        frmMJasaKirim.Focus()
    End Sub

    Private Sub BarButtonItem240_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem240.ItemClick
        ' None of these handlers pass arguments or set properties on the child other than
        ' MdiParent. Each opened form must therefore gather its own data and settings when it
        ' loads.
        frmImportShopee.MdiParent = Me
        frmImportShopee.Show()
        frmImportShopee.Focus()
    End Sub
End Class
