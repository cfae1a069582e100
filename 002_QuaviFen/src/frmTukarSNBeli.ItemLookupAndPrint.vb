' Lets the user pick an item from a stock-summary prompt, prints an item-exchange receipt, and
' fills name boxes from typed codes. Enter or F1 on the item-name box builds a query into the
' shared CELLULAR.sSQL, opens ShowPromptBarang, and on a pick copies name, KLP and KODE from
' sValues. The two print buttons build the same nine report parameters and differ only in the
' sixth argument passed to ShowReportRibbon. Each print closes PanelCetak afterwards.
Imports BELREVEX
Imports DevExpress.XtraEditors

Partial Public Class frmTukarSNBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Backslashes are doubled first, then single quotes are doubled, so a value like O'Neil\
    ''' becomes O''Neil\\ inside a quoted SQL literal. A Nothing input is returned as Nothing rather
    ''' than raising.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtNamaBarang2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNamaBarang2.KeyDown
        ' On Enter, the prompt opens only when the name or KLP box is blank. Once both are filled,
        ' Enter moves on instead of searching again.
        If e.KeyCode = Keys.Enter Then
            If txtNamaBarang2.Text = "" Or txtKLP.Text = "" Then
                ' The LEFT JOIN keeps items with no stock rows, and IFNULL turns their missing
                ' STOCK into 0 in PERSEDIAAN. With bMultiToko on and a store other than "00", the
                ' join keeps only that store's rows, adds a literal TOKO column and groups by
                ' B.TOKO. Store "00" sums stock across all stores and omits TOKO. The outer SELECT
                ' * wraps it all as TBA.
                CELLULAR.sSQL = "SELECT * FROM (" &
                    "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & EscapeSql(txtToko.Text) & "' AS TOKO"), "") &
                    " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", "AND '" & EscapeSql(txtToko.Text) & "'=B.TOKO"), "") &
                    " GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",B.TOKO"), "") & ") TBA "
                ' Captions, widths and the visibility flags all line up by position with the
                ' select list: NAMA, PN, TRACKING, PERSEDIAAN, HJUAL, MIN_JUAL, KODE, KLP, SATUAN,
                ' TOKO. KODE, KLP and SATUAN get zero width, and the Toko column shows only when
                ' bAdaToko is set.
                If ShowPromptBarang("Prompt Barang", CELLULAR.sSQL, "MBARANG", {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False,
                                     {"NAMA"}, {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                                     {True, False, True, True, True, True, False, False, False, CBool(IIf(bAdaToko, True, False))}, True) = True Then
                    ' sValues is read by position after a True return, so index 0 is NAMA, 6 is
                    ' KODE and 7 is KLP. Reordering the select list would shift these.
                    txtNamaBarang2.Text = sValues(0)
                    txtKLP.Text = sValues(7)
                    txtKode.Text = sValues(6)
                End If
            Else
                txtHarga2.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, even when name and KLP are already filled, using the
            ' same query as the Enter path.
            CELLULAR.sSQL = "SELECT * FROM (" &
            "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & EscapeSql(txtToko.Text) & "' AS TOKO"), "") &
                    " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", "AND '" & EscapeSql(txtToko.Text) & "'=B.TOKO"), "") &
                    " GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                    IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",B.TOKO"), "") & ") TBA "
            If ShowPromptBarang("Prompt Barang", CELLULAR.sSQL, "MBARANG", {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False,
                                     {"NAMA"}, {200, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                                     {True, False, True, True, True, True, False, False, False, CBool(IIf(bAdaToko, True, False))}, True) = True Then
                txtNamaBarang2.Text = sValues(0)
                txtKLP.Text = sValues(7)
                txtKode.Text = sValues(6)
            End If
        End If
    End Sub

    Private Sub txtNamaBarang2_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNamaBarang2.EditValueChanged

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim Suppx = ""
        ' The supplier code is taken from the first source that gives a non-empty value:
        ' TBELIA.SUPP, then TPERSEDIAANAWALA.SUPP, then TRETURJUALA.PELANGGAN. For example, a
        ' faktur found only in TRETURJUALA uses its PELANGGAN.
        Suppx = CELLULAR.GetFieldValue("TBELIA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "SUPP", "").ToString
        If Suppx = "" Then Suppx = CELLULAR.GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "SUPP", "").ToString
        If Suppx = "" Then Suppx = CELLULAR.GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "PELANGGAN", "").ToString

        ' Declaring (8) gives indexes 0 to 8, nine slots. Each Param3 name is paired by index with
        ' the Values entry of the same position.
        Dim Param3(8) As String
        Dim Values(8) As String

        Param3(0) = "NamaPerusahaan"
        Param3(1) = "Alamat"
        Param3(2) = "Telp"
        Param3(3) = "Fax"
        Param3(4) = "Alamat2"
        Param3(5) = "Alamat2_2"
        Param3(6) = "Telp2"
        Param3(7) = "Fax2"
        Param3(8) = "KET"


        Values(0) = CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' Address, phone and fax come from MSUPPLIER for the code found above, while the second
        ' address set comes from MSYSTEM.
        Values(1) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "AL1", ""))
        Values(2) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "TELP", ""))
        Values(3) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "FAX", ""))
        Values(4) = CELLULAR.GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
        Values(5) = CELLULAR.GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
        Values(6) = CELLULAR.GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
        Values(7) = CELLULAR.GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
        Values(8) = txtKet.Text.Trim()

        ' The report filter uses txtFaktur, whereas the supplier lookup above uses txtNoFaktur.
        ' This handler passes False as the sixth argument, and SimpleButton2 passes True.
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarSNBeli.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", Param3, Values,
                               "Print Bukti Penggantian Barang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim Suppx = ""
        ' Identical to SimpleButton1_Click except that True is passed as the sixth argument to
        ' ShowReportRibbon. Changes to the parameters must be made in both handlers.
        Suppx = CELLULAR.GetFieldValue("TBELIA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "SUPP", "").ToString
        If Suppx = "" Then Suppx = CELLULAR.GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "SUPP", "").ToString
        If Suppx = "" Then Suppx = CELLULAR.GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "'", "PELANGGAN", "").ToString

        Dim Param3(8) As String
        Dim Values(8) As String

        Param3(0) = "NamaPerusahaan"
        Param3(1) = "Alamat"
        Param3(2) = "Telp"
        Param3(3) = "Fax"
        Param3(4) = "Alamat2"
        Param3(5) = "Alamat2_2"
        Param3(6) = "Telp2"
        Param3(7) = "Fax2"
        Param3(8) = "KET"

        Values(0) = CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        Values(1) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "AL1", ""))
        Values(2) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "TELP", ""))
        Values(3) = CStr(CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(Suppx) & "'", "FAX", ""))
        Values(4) = CELLULAR.GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
        Values(5) = CELLULAR.GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
        Values(6) = CELLULAR.GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString
        Values(7) = CELLULAR.GetFieldValue("MSYSTEM", "", "FAX_PERUSAHAAN", "").ToString
        Values(8) = txtKet.Text.Trim()

        ShowReportRibbon(Application.StartupPath & "\Report\FTukarSNBeli.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", Param3, Values,
                               "Print Bukti Penggantian Barang", True, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every edit, so the warehouse name follows the typed code, with an empty string
        ' given as the lookup's last argument.
        txtNamaGd.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSuppDummy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuppDummy.EditValueChanged
        ' Fills the visible supplier name from the code placed in txtSuppDummy, using the same
        ' lookup pattern as the warehouse box.
        txtSupplier.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(txtSuppDummy.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub panelMedia_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelMedia.Paint

    End Sub
End Class
