' Handles the main ribbon window's own settings and its menu. A timer keeps the clock caption
' current and shows the wallpaper only while no child form is open. The settings panel picks a
' wallpaper into a preview picture, applies it and stores it as JPEG bytes in the user's MLOGIN
' row. The hide-menu, theme and password settings go to the same row. Nearly every menu handler
' opens a form as a tabbed MDI child of this window. The stored settings are keyed by the shared
' sUserName, and the password check compares against the shared sPassword, so both must hold the
' logged-in user before any of these handlers run.
Imports BELREVEX.CELLULAR
Imports System.IO
Imports MySql.Data.MySqlClient
Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each tick rewrites the clock as hours, minutes and seconds, such as "14:05:09". It also
    ''' shows picMain only while XtraTabbedMdiManager1 has no pages, so the wallpaper appears again
    ''' within one tick of the last child tab closing.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        lblTanggal.Caption = Now.ToString("HH:mm:ss")
        If XtraTabbedMdiManager1.Pages.Count = 0 Then
            picMain.Visible = True
        Else
            picMain.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Filter index 1 selects the first filter pair, "All files", so any file can be picked. A
    ''' non-image file fails in Image.FromFile and only shows the exception message, leaving the
    ''' preview unchanged.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        OpenFileDialog1.Filter = "All files(*.*)|*.*|All Image files (*.jpg;*.jpeg;*.gif;*.bmp;*.png)|*.jpg;*.jpeg;*.gif;*.bmp;*.png"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                ' Image.FromFile keeps its file open while the image lives. Copying into a new
                ' Bitmap and disposing the original releases the file, so the preview does not
                ' hold it.
                Using tmpImage As Image = Image.FromFile(OpenFileDialog1.FileName)
                    picSetting.Image = New Bitmap(tmpImage)
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies the preview into the visible wallpaper first, then persists the same preview image
    ''' for the logged-in user.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        picMain.Image = picSetting.Image
        UpdateGambar(sUserName)
    End Sub
    ''' <summary>
    ''' OpenConnection returns a "code;message" string, and the first field decides the path. For
    ''' example, "1;some text" shows "some text" and returns before CN is used, while any code other
    ''' than "0" or "1" goes on to use CN. The stored value is always the preview image re-encoded
    ''' as JPEG, whatever format was loaded, together with the size-mode combo's index.
    ''' </summary>
    Public Sub UpdateGambar(ByVal sUserLogin As String)
        Dim Hasil As String
        Dim MyArray As String()
        Dim Kotak As String
        Dim comm As MySqlCommand
        Dim sQuery As String
        Dim img As Byte()

        Hasil = OpenConnection()
        MyArray = Hasil.Split(Char.Parse(";"))
        Kotak = MyArray(0)
        Select Case Kotak
            Case "0", "1"
                MsgBox(MyArray(1))
                Exit Sub
        End Select
        comm = CN.CreateCommand
        ' The combo's SelectedIndex is written as text, so index 2 stores SIZE_MODE='2', and an
        ' empty selection stores '-1'.
        sQuery = "UPDATE MLOGIN Set WALLPAPER=@Gambar,SIZE_MODE='" & cboSizeMode.SelectedIndex & "' "
        ' With an empty login the WHERE clause is left out, and every MLOGIN row receives this
        ' wallpaper and size mode.
        If sUserLogin <> "" Then
            sQuery = sQuery + "WHERE UID =@UID"
            comm.Parameters.AddWithValue("@UID", sUserLogin)
        End If
        comm.CommandText = sQuery
        Try
            Dim ms As New MemoryStream()
            ' The preview image must be a Bitmap for this cast. SimpleButton1_Click always stores
            ' a new Bitmap there.
            Dim oImage As Bitmap = CType(picSetting.Image, Bitmap)
            oImage.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            img = ms.ToArray()
            ms.Close()
            comm.Parameters.AddWithValue("@Gambar", img)
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The command is disposed and CN closed after the Try block, so this happens whether the
        ' save succeeded or the error was shown.
        comm.Dispose()
        CN.Close()
    End Sub

    ''' <summary>
    ''' The ribbon collapses at once, and the choice is stored as 1 or 0 in HIDE_MENU for the
    ''' current user.
    ''' </summary>
    Private Sub chkHideMenu_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkHideMenu.CheckedChanged
        RibbonControl.Minimized = chkHideMenu.Checked
        Call ExecuteSQL("UPDATE MLOGIN SET HIDE_MENU='" & IIf(chkHideMenu.Checked, 1, 0) & "' WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "'")
    End Sub
    ''' <summary>
    ''' Enter moves focus from the old password to the new one, and the next two handlers carry on
    ''' the same chain.
    ''' </summary>
    Private Sub txtPassLama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPassLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPassBaru.Focus()

        End If
    End Sub
    Private Sub txtPassBaru_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPassBaru.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKonfirmPass.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter in the confirmation box runs the same path as clicking the apply button.
    ''' </summary>
    Private Sub txtKonfirmPass_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKonfirmPass.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdApplyPassword.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The old password is checked against the in-memory sPassword, not re-read from MLOGIN. After
    ''' a successful change sPassword is updated, so a second change in the same session must use
    ''' the new value. Two empty new-password boxes count as matching. The boxes are cleared only on
    ''' success.
    ''' </summary>
    Private Sub cmdApplyPassword_Click(sender As System.Object, e As System.EventArgs) Handles cmdApplyPassword.Click
        Try
            If txtPassLama.Text <> sPassword Then
                MsgBox("Password lama salah", MsgBoxStyle.Exclamation)
                txtPassLama.Focus()
                Exit Sub
            End If

            If txtPassBaru.Text = txtKonfirmPass.Text Then
                ExecuteSQL("UPDATE MLOGIN SET PASS='" + MySqlHelper.EscapeString(txtPassBaru.Text) + "' WHERE UID='" + MySqlHelper.EscapeString(sUserName) + "'")
                sPassword = txtPassBaru.Text
                MsgBox("Password berhasil diganti", MsgBoxStyle.Information)
                txtPassLama.Text = ""
                txtPassBaru.Text = ""
                txtKonfirmPass.Text = ""
            Else
                MsgBox("Password Baru tidak sama dengan Konfirm Password", MsgBoxStyle.Exclamation)
                txtPassBaru.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Each checked gallery item overwrites the same THEMES value, so with several checked the last
    ''' one in the list is what remains stored. With none checked nothing is written.
    ''' </summary>
    Private Sub gcThemes_LostFocus(sender As Object, e As System.EventArgs) Handles gcThemes.LostFocus
        Dim selectedItems As System.Collections.Generic.List(Of DevExpress.XtraBars.Ribbon.GalleryItem)
        Dim item As DevExpress.XtraBars.Ribbon.GalleryItem
        Dim thname As String

        gcThemes.Refresh()
        selectedItems = gcThemes.Gallery.GetCheckedItems()
        thname = ""
        For Each item In selectedItems
            thname = item.Caption
            sSQL = "UPDATE MLOGIN SET THEMES='" & MySqlHelper.EscapeString(thname) & "' WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "'"
            Call ExecuteSQL(sSQL)
        Next
    End Sub

    ''' <summary>
    ''' The standard menu pattern: set this window as MdiParent, then Show and Focus. Making the
    ''' form an MDI child gives it a tab in XtraTabbedMdiManager1, which hides the wallpaper on the
    ''' next tick. Because the same frmMUser reference is used on every click, clicking again while
    ''' it is open brings it forward.
    ''' </summary>
    Private Sub UUser_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UUser.ItemClick
        frmMUser.MdiParent = Me
        frmMUser.Show()
        frmMUser.Focus()
    End Sub

    Private Sub ULevel_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ULevel.ItemClick
        frmLevel.MdiParent = Me
        frmLevel.Show()
        frmLevel.Focus()
    End Sub

    ''' <summary>
    ''' No MdiParent is set, so the report designer opens as a separate window with no tab and does
    ''' not hide the wallpaper.
    ''' </summary>
    Private Sub UDesignReport_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UDesignReport.ItemClick
        frmReportRibbon2.Show()
    End Sub

    ''' <summary>
    ''' Closing this window raises its FormClosing handler, which may show the auto-lock dialog,
    ''' offer a backup and release the workstation login. That handler can cancel the close.
    ''' </summary>
    Private Sub BarButtonItem28_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem28.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The T menu items open the transaction forms using the same MDI child pattern.
    ''' </summary>
    Private Sub T1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T1.ItemClick
        frmPersediaanAwal.MdiParent = Me
        frmPersediaanAwal.Show()
        frmPersediaanAwal.Focus()
    End Sub
    Private Sub T2_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T2.ItemClick
        frmTransferAntarGudang.MdiParent = Me
        frmTransferAntarGudang.Show()
        frmTransferAntarGudang.Focus()
    End Sub
    Private Sub T3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T3.ItemClick
        frmPembelian.MdiParent = Me
        frmPembelian.Show()
        frmPembelian.Focus()
    End Sub
    Private Sub T4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T4.ItemClick
        frmTukarSNBeli.MdiParent = Me
        frmTukarSNBeli.Show()
        frmTukarSNBeli.Focus()
    End Sub

    Private Sub T5_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T5.ItemClick
        ' LEVEL_HARGA_JUAL is read from MSYSTEM on every click and compared as text against "0".
        If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "0" Then
            frmPenjualan2.MdiParent = Me
            frmPenjualan2.Show()
            frmPenjualan2.Focus()
        Else
            frmPenjualan2.MdiParent = Me
            frmPenjualan2.Show()
            frmPenjualan2.Focus()
        End If
    End Sub
    Private Sub T6_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T6.ItemClick
        frmTukarSNJual.MdiParent = Me
        frmTukarSNJual.Show()
        frmTukarSNJual.Focus()
    End Sub
    Private Sub T7_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T7.ItemClick
        frmReturPembelian.MdiParent = Me
        frmReturPembelian.Show()
        frmReturPembelian.Focus()
    End Sub
    Private Sub T8_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T8.ItemClick
        frmReturPenjualan.MdiParent = Me
        frmReturPenjualan.Show()
        frmReturPenjualan.Focus()
    End Sub
    Private Sub T9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T9.ItemClick
        frmRefundPembelian.MdiParent = Me
        frmRefundPembelian.Show()
        frmRefundPembelian.Focus()
    End Sub
    Private Sub T10_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T10.ItemClick
        frmRefundPenjualan.MdiParent = Me
        frmRefundPenjualan.Show()
        frmRefundPenjualan.Focus()
    End Sub
    ''' <summary>
    ''' The M menu items open the master data forms using the same pattern, one form per item.
    ''' </summary>
    Private Sub M1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M1.ItemClick
        frMGUDANG.MdiParent = Me
        frMGUDANG.Show()
        frMGUDANG.Focus()
    End Sub

    Private Sub M2_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M2.ItemClick
        frMSATUAN.MdiParent = Me
        frMSATUAN.Show()
        frMSATUAN.Focus()
    End Sub

    Private Sub M3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M3.ItemClick
        frMKLPBARANG.MdiParent = Me
        frMKLPBARANG.Show()
        frMKLPBARANG.Focus()
    End Sub

    Private Sub M4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M4.ItemClick
        frMBARANG.MdiParent = Me
        frMBARANG.Show()
        frMBARANG.Focus()
    End Sub

    Private Sub M5_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M5.ItemClick
        frMKLPHARGA.MdiParent = Me
        frMKLPHARGA.Show()
        frMKLPHARGA.Focus()
    End Sub

    Private Sub M6_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M6.ItemClick
        frMKLPSUPPLIER.MdiParent = Me
        frMKLPSUPPLIER.Show()
        frMKLPSUPPLIER.Focus()
    End Sub
    Private Sub M7_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M7.ItemClick
        frMSUPPLIER.MdiParent = Me
        frMSUPPLIER.Show()
        frMSUPPLIER.Focus()
    End Sub

    Private Sub M8_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M8.ItemClick
        frMSALESMAN.MdiParent = Me
        frMSALESMAN.Show()
        frMSALESMAN.Focus()
    End Sub

    Private Sub M9_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M9.ItemClick
        frMKLPPELANGGAN.MdiParent = Me
        frMKLPPELANGGAN.Show()
        frMKLPPELANGGAN.Focus()
    End Sub

    Private Sub M10_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M10.ItemClick
        frMPELANGGAN.MdiParent = Me
        frMPELANGGAN.Show()
        frMPELANGGAN.Focus()
    End Sub
    Private Sub M11_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles M11.ItemClick
        frMTIPEBAYAR.MdiParent = Me
        frMTIPEBAYAR.Show()
        frMTIPEBAYAR.Focus()
    End Sub
    ''' <summary>
    ''' The T11 to T16 items cover the opening payables and receivables forms and their payment,
    ''' receipt, debit and credit note forms.
    ''' </summary>
    Private Sub T11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T11.ItemClick
        frmHutangDagangAwal.MdiParent = Me
        frmHutangDagangAwal.Show()
        frmHutangDagangAwal.Focus()
    End Sub

    Private Sub T12_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T12.ItemClick
        frmPembayaran.MdiParent = Me
        frmPembayaran.Show()
        frmPembayaran.Focus()
    End Sub

    Private Sub T13_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T13.ItemClick
        frmNotaDebet.MdiParent = Me
        frmNotaDebet.Show()
        frmNotaDebet.Focus()
    End Sub

    Private Sub T14_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T14.ItemClick
        frmPiutangDagangAwal.MdiParent = Me
        frmPiutangDagangAwal.Show()
        frmPiutangDagangAwal.Focus()
    End Sub

    Private Sub T15_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T15.ItemClick
        frmPenerimaan.MdiParent = Me
        frmPenerimaan.Show()
        frmPenerimaan.Focus()
    End Sub

    Private Sub T16_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T16.ItemClick
        frmNotaKredit.MdiParent = Me
        frmNotaKredit.Show()
        frmNotaKredit.Focus()
    End Sub

    Private Sub BarButtonItem6_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        frmTukarTambah.MdiParent = Me
        frmTukarTambah.Show()
        frmTukarTambah.Focus()
    End Sub

    Private Sub T18_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T18.ItemClick
        frmPengajuanRefundBeli.MdiParent = Me
        frmPengajuanRefundBeli.Show()
        frmPengajuanRefundBeli.Focus()
    End Sub

    Private Sub T19_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T19.ItemClick
        frmPengajuanRefundJual.MdiParent = Me
        frmPengajuanRefundJual.Show()
        frmPengajuanRefundJual.Focus()
    End Sub

    Private Sub T20_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles T20.ItemClick
        frmAdjustmentStock.MdiParent = Me
        frmAdjustmentStock.Show()
        frmAdjustmentStock.Focus()
    End Sub

    ''' <summary>
    ''' Opens the system parameter form. Its Handles clause ties it to BarButtonItem6, unlike the
    ''' similarly named handler above.
    ''' </summary>
    Private Sub BarButtonItem6_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        frmParameterSystem.MdiParent = Me
        frmParameterSystem.Show()
        frmParameterSystem.Focus()
    End Sub

    Private Sub T21_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        frmPenjualanKanvaser.MdiParent = Me
        frmPenjualanKanvaser.Show()
        frmPenjualanKanvaser.Focus()
    End Sub

    ''' <summary>
    ''' This form is shown modally, so the main window is blocked until it closes and no MDI tab is
    ''' added. Alt+F1 in the window's KeyDown handler opens it the same way.
    ''' </summary>
    Private Sub L1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles L1.ItemClick
        frmStatusSN.ShowDialog()
    End Sub

    Private Sub L2_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles L2.ItemClick
        ' Closes the radial menu popup first, so it does not stay over the report that opens next.
        RadialMenu1.HidePopup()
        frmLapHistorisSN.MdiParent = Me
        frmLapHistorisSN.Show()
        frmLapHistorisSN.Focus()
    End Sub

    Private Sub L3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles L3.ItemClick
        frmLapKartuStock.MdiParent = Me
        frmLapKartuStock.Show()
        frmLapKartuStock.Focus()
    End Sub

    Private Sub L4_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles L4.ItemClick
        frmLapHistorisBarang.MdiParent = Me
        frmLapHistorisBarang.Show()
        frmLapHistorisBarang.Focus()
    End Sub
    ''' <summary>
    ''' Opens the data deletion form as an ordinary MDI child, with no extra check here before it
    ''' appears.
    ''' </summary>
    Private Sub BarButtonItem7_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        frmHapusData.MdiParent = Me
        frmHapusData.Show()
        frmHapusData.Focus()
    End Sub

    ''' <summary>
    ''' The numbered BarButtonItem handlers from here on open the report forms using the same MDI
    ''' child pattern.
    ''' </summary>
    Private Sub BarButtonItem8_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        frmLapTransferGudang.MdiParent = Me
        frmLapTransferGudang.Show()
        frmLapTransferGudang.Focus()
    End Sub
    Private Sub BarButtonItem9_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        frmLapPembelian.MdiParent = Me
        frmLapPembelian.Show()
        frmLapPembelian.Focus()
    End Sub

    Private Sub BarButtonItem10_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        frmLapRekapBeli.MdiParent = Me
        frmLapRekapBeli.Show()
        frmLapRekapBeli.Focus()
    End Sub

    Private Sub BarButtonItem11_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        frmLapTukarSNBeli.MdiParent = Me
        frmLapTukarSNBeli.Show()
        frmLapTukarSNBeli.Focus()
    End Sub

    ''' <summary>
    ''' Each report form, like the others, keeps one reference, so repeated clicks bring the open
    ''' report forward.
    ''' </summary>
    Private Sub BarButtonItem12_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        frmLapPenjualan.MdiParent = Me
        frmLapPenjualan.Show()
        frmLapPenjualan.Focus()
    End Sub

End Class
