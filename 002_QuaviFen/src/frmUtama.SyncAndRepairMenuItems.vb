' Handlers for ribbon buttons on the main window, each of which either opens a working form or
' runs a repair routine. Most handlers take the project's default instance of a form through
' My.Forms, make it an MDI child of this window, show it and give it focus, so a second click
' brings the same open form forward rather than creating another. The till form opened by
' BarButtonItem80 is the one form shown without a parent, and BarButtonItem247 opens nothing but
' calls FixInposTipeBayar directly.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.TileBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Printing
Imports DevExpress.XtraPrinting
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' My.Forms returns the existing instance while it is open and builds a new one after it has
    ''' been closed and disposed, so the parent is set again on every click; MdiParent must be
    ''' assigned before Show for the form to open inside this window.
    ''' </summary>
    Private Sub BarButtonItem244_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem244.ItemClick
        With My.Forms.frmPelangganPerUser
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem245_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem245.ItemClick
        With My.Forms.frmTransferTipeBayar
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem246_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem246.ItemClick
        With My.Forms.frmProsesReindexImeiService
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem247_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem247.ItemClick
        ' Unlike its neighbours this button opens no form; the work is whatever FixInposTipeBayar
        ' does, called directly from the click.
        FixInposTipeBayar()
    End Sub

    Private Sub BarButtonItem248_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem248.ItemClick
        With My.Forms.frmRefreshNettoPenjualan
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem249_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem249.ItemClick
        With My.Forms.frmDaftarImeiBeliJual
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem250_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem250.ItemClick
        With My.Forms.frmLapTransferGudangMarkUP
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem251_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem251.ItemClick
        With My.Forms.frmLapPersediaanGudang
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem252_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem252.ItemClick
        With My.Forms.frmLapPenjualanSupplier
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem77_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem77.ItemClick
        ' Same pattern as the other menu handlers: reopening the synchronisation form while it is
        ' still open reuses that window.
        With My.Forms.frmSinkronisasi
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem78_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem78.ItemClick
        With My.Forms.frmMonitorSaldoEfektif
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    Private Sub BarButtonItem79_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem79.ItemClick
        With My.Forms.frmLapRekapJualSupplier
            .MdiParent = Me
            .Show()
            .Focus()
        End With
    End Sub

    ''' <summary>The older till (TPOSA/TPOSB, listed by "Laporan POS") opens as T25 opens frmPOS2, outside the main window.</summary>
    Private Sub BarButtonItem80_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem80.ItemClick
        ' With no MdiParent set, the till opens as a separate top-level window that can sit
        ' outside the main window, yet it still shares the single My.Forms instance.
        With My.Forms.frmPOS
            .Show()
            .Focus()
        End With
    End Sub

End Class
