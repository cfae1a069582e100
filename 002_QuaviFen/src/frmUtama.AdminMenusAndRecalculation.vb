' Handlers on the main ribbon form open report and setup child windows, unlock an administrator
' panel with a password, and run maintenance batches. The Enter handler on TextEdit1 loads flags
' AD1 to AD14 from MSYSTEM and two per-installation registry values into the panel's combos, and
' SimpleButton8 writes them back. SimpleButton5 runs one of four batch routines, chosen by
' RadioGroup1. Each batch reads its rows into a DataSet, drives the shared frmProgress window, and
' writes row by row through ExecuteSQL. All of them reuse the shared sSQL variable, so a statement
' must be built and run before the next one is assigned.
Imports DevExpress.LookAndFeel
Imports System.Net
Imports BELREVEX
Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Uses the VB default instance of the report form, so a second click, while that window is
    ''' still open, only brings it forward instead of creating another copy; the next four handlers
    ''' follow the same pattern.
    ''' </summary>
    Private Sub BarButtonItem111_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem111.ItemClick
        frmLapUMukaJual.MdiParent = Me
        frmLapUMukaJual.Show()
        frmLapUMukaJual.Focus()
    End Sub

    Private Sub BarButtonItem135_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem135.ItemClick
        frmLapRekapLabaRugiService.MdiParent = Me
        frmLapRekapLabaRugiService.Show()
        frmLapRekapLabaRugiService.Focus()
    End Sub

    Private Sub BarButtonItem136_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem136.ItemClick
        frmHitungUlangHPPService.MdiParent = Me
        frmHitungUlangHPPService.Show()
        frmHitungUlangHPPService.Focus()
    End Sub

    Private Sub BarButtonItem137_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem137.ItemClick
        frmNilaiBonusKelBarang.MdiParent = Me
        frmNilaiBonusKelBarang.Show()
        frmNilaiBonusKelBarang.Focus()
    End Sub

    Private Sub BarButtonItem138_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem138.ItemClick
        frmLapBonusPenjualan.MdiParent = Me
        frmLapBonusPenjualan.Show()
        frmLapBonusPenjualan.Focus()
    End Sub

    Private Sub TextEdit1_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles TextEdit1.EditValueChanged

    End Sub

    ''' <summary>
    ''' Only the Enter key is acted on. The typed text is compared with sPWD, and only a match fills
    ''' the administrator panel.
    ''' </summary>
    Private Sub TextEdit1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextEdit1.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim myWebClient As WebClient = New WebClient()
            Dim wClient As WebClient = New WebClient()
            Dim sPWD As String = "FW170239"
            Dim sPWDUmum As String = ""
            Try
                Dim sLink As String = "http://www.vendor.example/PWD_ADM_MENUS.txt"
                sPWD = "FW170239"
            Catch ex As Exception
                MsgBox("Internet belum terhubung atau Server sedang maintenance.", MsgBoxStyle.Information)
                Exit Sub
            End Try

            If TextEdit1.Text = sPWD Then
                ' Each stored AD value is the combo's item index, because SimpleButton8 saves
                ' SelectedIndex. For example, a stored '1' selects the second item. The value is
                ' converted implicitly to an Integer.
                cboAD1.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD1", "")
                cboAD2.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD2", "")
                cboAD3.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD3", "")
                cboAD4.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD4", "")
                cboAD5.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD5", "")
                ' Registry settings are keyed by sID plus the first command-line argument, so each
                ' argument value keeps its own GD_TOKO and MLS. A missing MLS falls back to "0",
                ' the first item.
                txtGD.Text = GetSetting(sID + CommandLineArgs(0), "Setup", "GD_TOKO", "")
                cboMenuServiceLama.SelectedIndex = GetSetting(sID + CommandLineArgs(0), "Setup", "MLS", "0")
                cboAD6.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD6", "")
                cboAD7.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD7", "")
                cboAD8.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD8", "")
                cboAD9.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD9", "")
                cboAD10.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD10", "")
                cboAD11.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD11", "")
                cboAD12.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD12", "")
                cboAD13.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD13", "")
                cboAD14.SelectedIndex = GetFieldValue("MSYSTEM", "", "AD14", "")

                ' Swaps the password box, shown by HyperLinkEdit1_OpenLink, for the administrator
                ' panel.
                GroupControl5.Visible = False
                panelAdministrator.Visible = True
            Else
                MsgBox("Password salah.", MsgBoxStyle.OkOnly)
            End If
        End If

    End Sub

    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton4.Click
        GroupControl3.Visible = False
    End Sub

    Private Sub SimpleButton6_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton6.Click
        GroupControl3.Visible = False
    End Sub

    ''' <summary>
    ''' Only indexes 0 to 3 start work; any other value, such as -1 when nothing is selected, does
    ''' nothing.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton5.Click
        Select Case RadioGroup1.SelectedIndex
            Case 0
                HitungUlangHPPNol()
            Case 1
                HitungUlangHargaModalReturJual()
            Case 2
                HitungSemuaIMEI()
            Case 3
                FixImeiGantiService()
        End Select
    End Sub
    ''' <summary>
    ''' Repairs transfer lines whose HARGA is 0. Each joined row pairs a line in TTRANSFERGUDANGB
    ''' with one of its serials in TTRANSFERGUDANGC. The price is rebuilt with
    ''' GetHargaBeli_SN_SetelahRefund from that serial and its INPOS. A line with several serials is
    ''' updated once per serial, so the price of the last serial processed is the one that stays.
    ''' </summary>
    Private Sub HitungUlangHPPNol()
        Try
            sSQL = "SELECT B.*,C.SN AS SN_C,C.INPOS AS INPOS_C " & _
                    "FROM TTRANSFERGUDANGB B " & _
                    "INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG " & _
                    "WHERE B.HARGA=0"
            Dim DSsn As New DataSet
            DSsn = GetDataSet("GD", sSQL)
            ' An empty result shows no progress window and no message.
            If DSsn.Tables("GD").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang HPP"
                ' The range is 0 to the row count with a step of 1, so after the last PerformStep
                ' the bar is full.
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DSsn.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For I As Integer = 0 To DSsn.Tables("GD").Rows.Count - 1
                    Dim sSN As String = DSsn.Tables("GD").Rows(I).Item("SN_C").ToString
                    Dim sRECNUM As String = DSsn.Tables("GD").Rows(I).Item("RECNUM").ToString
                    Dim sINPOS_C As String = DSsn.Tables("GD").Rows(I).Item("INPOS_C").ToString
                    ' The quantity is held as a String and converted back implicitly for the
                    ' multiplication. For example, QTY 2 at a price of 1500000 gives TOTAL
                    ' 3000000.
                    Dim sQty As String = CDbl(DSsn.Tables("GD").Rows(I).Item("QTY"))
                    Dim Harga As Double = GetHargaBeli_SN_SetelahRefund(sSN, sINPOS_C)
                    ' InvariantCulture keeps '.' as the decimal separator in the SQL text whatever
                    ' the Windows regional setting is. For example, 1234.5 is never written as
                    ' 1234,5.
                    sSQL = "UPDATE TTRANSFERGUDANGB " & _
                           "SET HARGA='" & Harga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                           "TOTAL='" & (sQty * Harga).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' " & _
                           "WHERE RECNUM='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sRECNUM) & "' "
                    ExecuteSQL(sSQL)

                    frmProgress.lblInfo.Text = DSsn.Tables("GD").Rows(I).Item("NAMA").ToString & " : " & sSN
                    ' The loop runs on the UI thread without yielding, so Update() forces the
                    ' label and the bar to repaint on each row.
                    frmProgress.lblInfo.Update()

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next

                MsgBox("Proses selesai.", MsgBoxStyle.Information)
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' An exception stops the loop at the failing row. The progress window is closed before
            ' the message is shown, so the modal box is not left behind it.
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes HARGA for STATUS_SN rows with JFORM '4' using the same refund-aware price
    ''' function. The update matches on SN alone, so every STATUS_SN row carrying that serial gets
    ''' the new price, not only the JFORM '4' row.
    ''' </summary>
    Private Sub HitungUlangHargaModalReturJual()
        Try
            sSQL = "SELECT SN,INPOS " & _
                    "FROM STATUS_SN " & _
                    "WHERE JFORM='4'"
            Dim DSsn As New DataSet
            DSsn = GetDataSet("STATUS_SN", sSQL)
            If DSsn.Tables("STATUS_SN").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang Harga Modal Retur Jual"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DSsn.Tables("STATUS_SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For I As Integer = 0 To DSsn.Tables("STATUS_SN").Rows.Count - 1
                    Dim sSN As String = DSsn.Tables("STATUS_SN").Rows(I).Item("SN").ToString
                    Dim sINPOS As String = DSsn.Tables("STATUS_SN").Rows(I).Item("INPOS").ToString
                    sSQL = "UPDATE STATUS_SN SET HARGA='" & GetHargaBeli_SN_SetelahRefund(sSN, sINPOS).ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE SN='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sSN) & "' "
                    ExecuteSQL(sSQL)

                    frmProgress.lblInfo.Text = sSN
                    frmProgress.lblInfo.Update()

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next

                MsgBox("Proses selesai.", MsgBoxStyle.Information)
                frmProgress.Close()
            End If
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' For every serial whose HARGA is 0, UpdateStatusAkhirSN recomputes that serial's status. "GD"
    ''' is only the DataSet table name given to GetDataSet, and it must match the name used in the
    ''' lookups below.
    ''' </summary>
    Private Sub HitungSemuaIMEI()
        Try
            sSQL = "SELECT SN,INPOS FROM STATUS_SN WHERE HARGA=0"
            Dim DSsn As New DataSet
            DSsn = GetDataSet("GD", sSQL)
            If DSsn.Tables("GD").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Hitung Ulang Semua Stock IMEI"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DSsn.Tables("GD").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For I As Integer = 0 To DSsn.Tables("GD").Rows.Count - 1
                    Dim sSN As String = DSsn.Tables("GD").Rows(I).Item("SN").ToString
                    UpdateStatusAkhirSN(sSN)
                    frmProgress.lblInfo.Text = sSN
                    frmProgress.lblInfo.Update()

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next

                MsgBox("Proses selesai.", MsgBoxStyle.Information)
                frmProgress.Close()
            End If
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same UpdateStatusAkhirSN pass, but only over serials whose STATUS_SN row has JFORM
    ''' 'L1'.
    ''' </summary>
    Private Sub FixImeiGantiService()
        Try
            sSQL = "SELECT SN " & _
                    "FROM STATUS_SN " & _
                    "WHERE JFORM='L1'"
            Dim DSsn As New DataSet
            DSsn = GetDataSet("SN", sSQL)
            If DSsn.Tables("SN").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Fix IMEI di Ganti Service Pelanggan"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DSsn.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For I As Integer = 0 To DSsn.Tables("SN").Rows.Count - 1
                    Dim sSN As String = DSsn.Tables("SN").Rows(I).Item("SN").ToString
                    UpdateStatusAkhirSN(sSN)
                    frmProgress.lblInfo.Text = sSN
                    frmProgress.lblInfo.Update()

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next

                MsgBox("Proses selesai.", MsgBoxStyle.Information)
                frmProgress.Close()
            End If
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ImageComboBoxEdit1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAD1.SelectedIndexChanged

    End Sub

    Private Sub SimpleButton7_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton7.Click
        GroupControl3.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the password box with an empty field and gives it focus, so the next Enter reaches
    ''' TextEdit1_KeyDown.
    ''' </summary>
    Private Sub HyperLinkEdit1_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        GroupControl5.Visible = True
        TextEdit1.Text = ""
        TextEdit1.Focus()
    End Sub

    ''' <summary>
    ''' Saves all fourteen combo indexes in one UPDATE. The statement has no WHERE clause, so every
    ''' MSYSTEM row receives them.
    ''' </summary>
    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        sSQL = "UPDATE MSYSTEM " & _
                "SET AD1='" & cboAD1.SelectedIndex & "'," & _
                "AD2='" & cboAD2.SelectedIndex & "'," & _
                "AD3='" & cboAD3.SelectedIndex & "'," & _
                "AD4='" & cboAD4.SelectedIndex & "'," & _
                "AD5='" & cboAD5.SelectedIndex & "'," & _
                "AD6='" & cboAD6.SelectedIndex & "',"
        sSQL = sSQL & "AD7 ='" & cboAD7.SelectedIndex & "'," & _
                "AD8='" & cboAD8.SelectedIndex & "'," & _
                "AD9='" & cboAD9.SelectedIndex & "'," & _
                "AD10='" & cboAD10.SelectedIndex & "'," & _
                "AD11='" & cboAD11.SelectedIndex & "'," & _
                "AD12='" & cboAD12.SelectedIndex & "',"
        sSQL = sSQL & "AD13='" & cboAD13.SelectedIndex & "'," & _
                "AD14='" & cboAD14.SelectedIndex & "' "
        ExecuteSQL(sSQL)

        ' GD_TOKO is saved before the caption is rebuilt, because the warehouse lookup below reads
        ' it back from the registry.
        SaveSetting(sID + CommandLineArgs(0), "Setup", "GD_TOKO", txtGD.Text)
        ' AD5 is read back after the UPDATE, so the newly saved value decides the caption. A value
        ' of 0 uses the name of the warehouse whose code is GD_TOKO, with quotes doubled.
        ' Otherwise, a multi-branch setup without a store uses the MCABANG name for sToko, and any
        ' other setup uses NAMA_PERUSAHAAN.
        If CInt(GetFieldValue("MSYSTEM", "", "AD5", "")) = 0 Then
            lblCompany.Caption = GetFieldValue("MGUDANG", "KODE='" & Replace(GetSetting(sID + CommandLineArgs(0), "Setup", "GD_TOKO", ""), "'", "''") & "'", "NAMA", "").ToString
        Else
            If bMultiCabang And Not bAdaToko Then
                lblCompany.Caption = GetFieldValue("MCABANG", "KODE='" & sToko & "'", "NAMA", "").ToString
            Else
                lblCompany.Caption = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            End If
        End If

        GroupControl3.Visible = False

        If cboAD1.SelectedIndex = 0 Then
        End If

        ' SelectedIndex is stored as text and restored by the Enter handler, which defaults to
        ' "0".
        SaveSetting(sID + CommandLineArgs(0), "Setup", "MLS", cboMenuServiceLama.SelectedIndex)

    End Sub


End Class
