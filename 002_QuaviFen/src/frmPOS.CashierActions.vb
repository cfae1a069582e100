' Runs the cashier's side of a point-of-sale screen: starting a sale as a TPOSA header with status
' INPUT, adding lines to TPOSB by barcode, IMEI or code, editing and deleting lines, holding,
' voiding, reprinting and handing the sale to payment. LabelControl6.Text holds the invoice number
' of the sale on screen, and every query on lines or on the header is keyed on it. lblStatus.Text
' must read INPUT before a line can be edited or deleted. Each change to TPOSB is followed by
' RefreshGrid with that invoice number. The keyboard handler maps function keys onto buttons and
' fires only enabled ones. The hold, reprint and delete pop-up lists share one filler and one set
' of key and focus handlers.
Imports BELREVEX.CELLULAR
Imports BELREVEX.COMMONLIBS
Imports DevExpress.XtraPrinting
Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, e.g.
    ''' O'Brien becomes O''Brien and C:\x becomes C:\\x. Nothing returns an empty string, so the
    ''' literal becomes ''.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Credit payment: a member code is required and must match a KODE in MPELANGGAN. Only then is
    ''' bPOSHutang set, before commandBayar runs, so the payment step sees credit mode.
    ''' SimpleButton4 sets it back to False for cash.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If txtPelanggan.Text = "" Then
            MsgBox("Member harus diisi...", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If

        If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'") Then
            MsgBox("Salah pengisian di kolom pelanggan.", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        bPOSHutang = True
        commandBayar()
    End Sub

    Private Sub repDel_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDel.ButtonClick
        ' Deletion is allowed only while the sale is in INPUT status. The dialog shows the line's
        ' NAMA.
        If lblStatus.Text.ToUpper = "INPUT" Then
            If MsgBox("Apakah anda yakin ingin menghapus barang " & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                sSQL = "DELETE FROM TPOSB WHERE ID='" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "ID").ToString) & "'"
                ExecuteSQL(sSQL)

                ' The row's QTY, KLP and KODE are read after the DELETE. This still works because
                ' GridView1 keeps the row until RefreshGrid runs, so RefreshGrid must stay the
                ' last step.
                ProsesHPP_T2Edit(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString)
                ' Stock for this shop (sToko) and item is recomputed by the stored procedure once
                ' the line is gone.
                ExecuteSQL("CALL sp_HitungStock('" & SqlEscape(sToko) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "')")

                RefreshGrid(LabelControl6.Text)
            End If
        End If
    End Sub


    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' While cmdTambah is enabled there is no sale to add to, so adding by code is ignored.
        If cmdTambah.Enabled = True Then Exit Sub
        frmPOSInputKodeBarang.ShowDialog()
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        ' Adding by IMEI is ignored the same way until a sale is open.
        If cmdTambah.Enabled = True Then Exit Sub
        Call PromptImei()
    End Sub

    ''' <summary>
    ''' The sale's total is the sum of its lines' TOTAL_GRID, shown in lblTotalFaktur, which
    ''' frmBayarPOS reads as the amount to pay.
    ''' </summary>
    Sub HitungTotal()
        ' Worked example: lines of 30,000 and 5,000 sum to 35,000, shown as 35,000.00 with comma
        ' grouping.
        Dim dTotal As Double = 0
        For i As Integer = 0 To GridView1.RowCount - 1
            dTotal += CDbl(GridView1.GetRowCellValue(i, "TOTAL_GRID"))
        Next
        lblTotalFaktur.Text = dTotal.ToString("#,##0.00")
    End Sub

    ''' <summary>
    ''' Payment (cash, or on credit when bPOSHutang is set): a sale with items goes to frmBayarPOS,
    ''' which settles it and clears this form.
    ''' </summary>
    Private Sub commandBayar()
        ' Checked here as well, because SimpleButton3 reaches this method without passing through
        ' cmdBayar_Click.
        If Not DataIsValid() Then Exit Sub
        frmBayarPOS.ShowDialog()
    End Sub

    ''' <summary>
    ''' F2: an in-stock serial (STATUS_SN MK 'M') of the POS warehouse MSYSTEM.GD9 that this sale
    ''' does not hold yet is picked and added as a line of one unit.
    ''' </summary>
    Private Sub PromptImei()
        ' IFNULL turns NULL serials of non-serial lines into ''. Without it, one NULL in the NOT
        ' IN list would make every comparison unknown and the prompt would list nothing.
        sSQL = "SELECT A.SN,B.NAMA,A.KLP,A.KODE FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.MK='M' AND A.GD='" &
               SqlEscape(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "' AND A.SN NOT IN (SELECT IFNULL(SN,'') FROM TPOSB WHERE INV='" & SqlEscape(LabelControl6.Text) & "')"
        ' KLP and KODE are returned with width 0 and hidden, so only the IMEI and name are
        ' visible.
        If ShowPrompt("Prompt Imei", sSQL, "STATUS_SN", New String() {"Imei", "Nama Barang", " ", " "}, True, New String() {"SN"}, New Integer() {150, 300, 0, 0},
                      New Boolean() {True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Indices 2, 3 and 0 match KLP, KODE and SN in the SELECT order. A serial is always
            ' added as quantity 1.
            TambahBarang(sValues(2), sValues(3), sValues(0), 1)
        End If
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds a line to the sale on screen: the item at its selling price (HJUAL) from the POS
    ''' warehouse MSYSTEM.GD9, with its serial when it has one. Goods without serials must be in
    ''' stock there for the quantity asked.
    ''' </summary>
    Friend Sub TambahBarang(ByVal sKLP As String, ByVal sKode As String, ByVal sSN As String, ByVal dQty As Double)
        ' An item missing from MBARANG ends the call with no message and no line.
        Dim sGD As String = GetFieldValue("MSYSTEM", "", "GD9", "").ToString
        Dim ds As DataSet = GetDataSetParam("MBARANG", "SELECT NAMA,SATUAN,HJUAL,TRACKING FROM MBARANG WHERE KLP=@p0 AND KODE=@p1", sKLP, sKode)
        If ds Is Nothing OrElse ds.Tables("MBARANG").Rows.Count = 0 Then Exit Sub
        Dim row As DataRow = ds.Tables("MBARANG").Rows(0)
        ' Only goods without a serial whose TRACKING is "2" are checked. Example: a stock of 3
        ' against a quantity of 5 shows "Sisa persediaan 3" and adds nothing.
        If sSN = "" AndAlso row("TRACKING").ToString = "2" AndAlso GetStock(sKLP, sKode, sGD) < dQty Then
            MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & GetStock(sKLP, sKode, sGD) & " " & row("SATUAN").ToString & " di Gudang " & sGD & ".", vbInformation, "Message")
            Exit Sub
        End If
        ' TOTAL_GRID is stored as HJUAL times quantity, e.g. 25,000 × 2 = 50,000. The INPOS key is
        ' built as KLP.KODE.
        ExecuteSQLParam("INSERT INTO TPOSB(INV,KLP,KODE,NAMA,UNIT,QTY,HARGA,TOTAL_GRID,TRACKING,SN,GD,INPOS) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11)",
                        LabelControl6.Text, sKLP, sKode, row("NAMA"), row("SATUAN"), dQty, row("HJUAL"), CDbl(row("HJUAL")) * dQty, row("TRACKING"), sSN, sGD,
                        GetINPOS(sKLP & "." & sKode))
        RefreshGrid(LabelControl6.Text)
    End Sub
    ''' <summary>The till opens idle with the shop's name, the cashier and the clock.</summary>
    Private Sub frmPOS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        lblNamaPerusahaan.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' ClearForm runs first, then every panel and pop-up starts hidden.
        ClearForm()
        panelTipeBayar.Visible = False
        popUpCetak.Visible = False : popUpHapus.Visible = False : popUpHold.Visible = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The clock label is refreshed on each tick, formatted day/month/year with a 24-hour time.
        LabelControl7.Text = Now.ToString("dd/MM/yyyy HH:mm:ss")
    End Sub

    Private Sub frmPOS_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Focus goes to the barcode box during a sale; otherwise it goes to the new-sale button.
        If txtBarcode.Enabled Then txtBarcode.Focus() Else cmdTambah.Focus()
    End Sub

    ''' <summary>The keys of the buttons' captions; F1 and F2 add goods by code or by IMEI during a sale.</summary>
    Private Sub frmPOS_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim cmd As DevExpress.XtraEditors.SimpleButton = Nothing
        ' KeyData includes modifiers, so Alt+X and Alt+H match only with Alt held, and Shift+F1
        ' matches nothing. F2 opens a new sale while cmdTambah is enabled, else it prompts for an
        ' IMEI.
        Select Case e.KeyData
            Case Keys.F1 : cmd = SimpleButton6
            Case Keys.F2 : cmd = If(cmdTambah.Enabled, cmdTambah, SimpleButton7)
            Case Keys.F3 : cmd = cmdVoid
            Case Keys.F4 : cmd = cmdReprint
            Case Keys.F5, Keys.F6 : cmd = cmdHold
            Case Keys.F7 : cmd = cmdStock
            Case Keys.F8 : cmd = cmdHapus
            Case Keys.F9 : cmd = SimpleButton1
            Case Keys.F10 : cmd = cmdFind
            Case Keys.F12 : cmd = cmdBayar
            Case Keys.Escape : cmd = cmdBatal
            Case Keys.Alt Or Keys.X : cmd = cmdClose
            Case Keys.Alt Or Keys.H : cmd = SimpleButton2
        End Select
        ' A key is marked handled only when it maps to an enabled button; every other key passes
        ' on to the focused control.
        If cmd IsNot Nothing AndAlso cmd.Enabled Then
            e.Handled = True
            cmd.PerformClick()
        End If
    End Sub

    ''' <summary>A new sale: its header (status INPUT, the cashier, now) and the barcode box ready.</summary>
    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTambah.Click
        ' The invoice number is drawn from the POS auto-number for the current time. The header is
        ' inserted before RefreshData so that there is a row to load.
        Dim sInv As String = GetAutoNumber(eJTrans.POS, Now, "").ToString
        ExecuteSQLParam("INSERT INTO TPOSA(INV,TGL,KASIR,STATUS) VALUES(@p0,@p1,@p2,'INPUT')", sInv, Now, sUserName)
        RefreshData(sInv)
        RefreshGrid(sInv)
        setToolbar(False)
        txtQty.Value = 1
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the barcode box adds its goods: an IMEI in stock (STATUS_SN MK 'M') as one unit,
    ''' else the goods with that barcode in the quantity of txtQty.
    ''' </summary>
    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBarcode.KeyDown
        ' Only Enter with non-blank text acts. Leading and trailing spaces are trimmed before
        ' lookup.
        If e.KeyCode <> Keys.Enter OrElse txtBarcode.Text.Trim = "" Then Exit Sub
        Dim sKode As String = txtBarcode.Text.Trim
        ' @p0 is used in both branches, so the text is tried first as an in-stock serial and then
        ' as an active item's barcode. Only the first returned row is used.
        Dim ds As DataSet = GetDataSetParam("BARANG", "SELECT KLP,KODE,SN FROM STATUS_SN WHERE SN=@p0 AND MK='M' UNION ALL SELECT KLP,KODE,'' FROM MBARANG WHERE BARCODE=@p0 AND BARCODE<>'' AND AKTIF=1", sKode)
        If ds Is Nothing OrElse ds.Tables("BARANG").Rows.Count = 0 Then
            MsgBox("Barang dengan barcode/imei '" & sKode & "' tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
        ElseIf ds.Tables("BARANG").Rows(0)("SN").ToString <> "" AndAlso bValidFieldValue("TPOSB", "INV='" & SqlEscape(LabelControl6.Text) & "' AND SN='" & SqlEscape(sKode) & "'") Then
            MsgBox("Imei '" & sKode & "' sudah ada di transaksi ini.", MsgBoxStyle.Information, "Pesan")
        Else
            Dim row As DataRow = ds.Tables("BARANG").Rows(0)
            ' Non-serial goods take txtQty's value, and the quantity resets to 1 only after an
            ' add. The box is cleared on every path.
            TambahBarang(row("KLP").ToString, row("KODE").ToString, row("SN").ToString, If(row("SN").ToString = "", CDbl(txtQty.Value), 1))
            txtQty.Value = 1
        End If
        txtBarcode.Text = ""
        txtBarcode.Focus()
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then txtBarcode.Focus()
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQty.KeyPress
        ' Setting Handled drops the keystroke, so the key is rejected whenever bNumberOnly returns
        ' True.
        e.Handled = bNumberOnly(TipeNumber.FLOAT_, e.KeyChar)
    End Sub

    ''' <summary>Payment: cash, or the member (customer) who buys on credit.</summary>
    Private Sub cmdBayar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBayar.Click
        If Not DataIsValid() Then Exit Sub
        ' Opens the cash-or-credit choice. SimpleButton4 pays in cash; SimpleButton5 moves to the
        ' member box, where Enter or SimpleButton3 confirms credit.
        panelTipeBayar.Visible = True
        SimpleButton4.Focus()
    End Sub

    Private Sub SimpleButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton4.Click
        panelTipeBayar.Visible = False
        bPOSHutang = False
        commandBayar()
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton5.Click
        txtPelanggan.Focus()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The prompt's second column is KODE, so the box receives the code; EditValueChanged then
        ' fills in the name.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, True, {"NAMA"}, {250, 100, 350}, {True, True, True},
                      enumMaster.PELANGGAN, eJTrans.Master, "", "") Then txtPelanggan.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Passes Nothing as the event args, which the button handler never reads.
            txtPelanggan_ButtonClick(sender, Nothing)
        ElseIf e.KeyCode = Keys.Enter Then
            SimpleButton3.PerformClick()
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' An unknown code leaves the name box empty, because the lookup's default is "".
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>Void: the sale on screen is deleted with its lines.</summary>
    Private Sub cmdVoid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdVoid.Click
        If MsgBox("Transaksi " & LabelControl6.Text & " akan di void?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        ' Lines are deleted before their header, and the form is cleared afterwards.
        ExecuteSQLParam("DELETE FROM TPOSB WHERE INV=@p0", LabelControl6.Text)
        ExecuteSQLParam("DELETE FROM TPOSA WHERE INV=@p0", LabelControl6.Text)
        ClearForm()
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBatal.Click
        ' Escape closes the payment choice first; only when it is hidden does Escape close any
        ' open pop-up. Focus then returns to the barcode box.
        If panelTipeBayar.Visible Then
            panelTipeBayar.Visible = False
        ElseIf popUpCetak.Visible OrElse popUpHapus.Visible OrElse popUpHold.Visible Then
            popUpCetak.Visible = False : popUpHapus.Visible = False : popUpHold.Visible = False
        End If
        txtBarcode.Focus()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Hold puts the sale on screen aside (status HOLD) for the next customer; with no sale on
    ''' screen it lists the sales on hold, and a chosen one comes back (listBox).
    ''' </summary>
    Private Sub cmdHold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHold.Click
        ' An empty invoice label means no sale is on screen, so the same key switches between
        ' parking the current sale and listing parked ones.
        If LabelControl6.Text <> "" Then
            ExecuteSQLParam("UPDATE TPOSA SET STATUS='HOLD' WHERE INV=@p0", LabelControl6.Text)
            ClearForm()
        Else
            IsiDaftar(listBox, popUpHold, "SELECT INV FROM TPOSA WHERE STATUS='HOLD' ORDER BY INV")
        End If
    End Sub

    Private Sub listBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles listBox.DoubleClick
        If listBox.SelectedItem Is Nothing Then Exit Sub
        Dim sInv As String = listBox.SelectedItem.ToString
        popUpHold.Visible = False
        ' A resumed sale goes back to INPUT status and follows the same load, toolbar and focus
        ' steps as a new sale.
        ExecuteSQLParam("UPDATE TPOSA SET STATUS='INPUT' WHERE INV=@p0", sInv)
        RefreshData(sInv)
        RefreshGrid(sInv)
        setToolbar(False)
        txtBarcode.Focus()
    End Sub

    ''' <summary>RePrint: today's paid sales; the chosen one's receipt is shown again (ListBoxControl1).</summary>
    Private Sub cmdReprint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdReprint.Click
        ' Lists only today's paid (BAYAR) sales, newest first.
        IsiDaftar(ListBoxControl1, popUpCetak, "SELECT INV FROM TPOSA WHERE STATUS='BAYAR' AND DATE(TGL)=CURDATE() ORDER BY INV DESC")
    End Sub

    Private Sub ListBoxControl1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxControl1.DoubleClick
        If ListBoxControl1.SelectedItem Is Nothing Then Exit Sub
        Dim sInv As String = ListBoxControl1.SelectedItem.ToString
        popUpCetak.Visible = False
        ' The report is filtered on INV and receives the company name, addresses, phone and POS
        ' footer from MSYSTEM, matched to the parameter names in the same order. It also receives
        ' that invoice's count of TPOSB rows.
        ShowReportRibbon(Application.StartupPath & "\Report\FPos.repx", "[INV] = '" & SqlEscape(sInv) & "'", {"NamaPerusahaan", "AL1", "AL2", "Telp", "sFooter"},
                         {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString,
                          GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "FOOTER_POS", "").ToString},
                         "Print Struct Penjualan", False, True, , , , , eJTrans.TransPOS, sInv, True, GetFieldCount("TPOSB", "INV='" & SqlEscape(sInv) & "'", "ID"), eTipeKertas.HalfContinousForm)
    End Sub

    ''' <summary>Del Item: the lines of the sale; the chosen one is removed as its Del button does (ListBoxControl2).</summary>
    Private Sub cmdHapus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHapus.Click
        ' Lines are listed by ID so that list position n lines up with the grid's row handle n
        ' used below.
        IsiDaftar(ListBoxControl2, popUpHapus, "SELECT NAMA FROM TPOSB WHERE INV='" & SqlEscape(LabelControl6.Text) & "' ORDER BY ID")
    End Sub

    Private Sub ListBoxControl2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxControl2.DoubleClick
        If ListBoxControl2.SelectedIndex < 0 Then Exit Sub
        popUpHapus.Visible = False
        ' Relies on GridView1 showing the lines in that same ID order; the list index is taken
        ' directly as the row handle.
        GridView1.FocusedRowHandle = ListBoxControl2.SelectedIndex
        repDel_ButtonClick(sender, Nothing)
    End Sub

    Private Sub ListBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ListBoxControl1.KeyDown, ListBoxControl2.KeyDown, listBox.KeyDown
        If e.KeyCode = Keys.Enter Then ListDipilih(sender)
        ' Each list sits directly in its pop-up, so hiding Parent closes that pop-up.
        If e.KeyCode = Keys.Escape Then CType(sender, System.Windows.Forms.Control).Parent.Visible = False
    End Sub

    Private Sub ListBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxControl1.LostFocus, ListBoxControl2.LostFocus, listBox.LostFocus
        ' Losing focus also hides the pop-up, so clicking elsewhere dismisses it without a choice.
        CType(sender, System.Windows.Forms.Control).Parent.Visible = False
    End Sub

    Private Sub ListDipilih(ByVal sender As Object)
        ' Routes the Enter key to the matching double-click handler. Any sender other than the
        ' first two lists is treated as the hold list.
        If sender Is ListBoxControl1 Then
            ListBoxControl1_DoubleClick(sender, EventArgs.Empty)
        ElseIf sender Is ListBoxControl2 Then
            ListBoxControl2_DoubleClick(sender, EventArgs.Empty)
        Else
            listBox_DoubleClick(sender, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Only the first column of each row is shown. The list takes focus so that Enter, Escape and
    ''' LostFocus reach it.
    ''' </summary>
    Private Sub IsiDaftar(ByVal lst As DevExpress.XtraEditors.ListBoxControl, ByVal pop As System.Windows.Forms.Control, ByVal sQuery As String)
        lst.Items.Clear()
        For Each row As DataRow In GetDataSet("DAFTAR", sQuery).Tables("DAFTAR").Rows
            lst.Items.Add(row(0).ToString)
        Next
        pop.Visible = True
        pop.BringToFront()
        lst.Focus()
    End Sub

    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFind.Click
        ' Finds sales of any status, newest first. The chosen one is loaded on screen without
        ' calling setToolbar.
        If ShowPrompt("Prompt POS", "SELECT INV AS BUKTI,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,KASIR,TOTAL_HARGA,STATUS FROM TPOSA", "TPOSA", {"Invoice", "Tanggal", "Kasir", "Total", "Status"}, True,
                      {"BUKTI DESC"}, {150, 100, 100, 100, 80}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            RefreshGrid(sValues(0))
        End If
    End Sub

    Private Sub cmdStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStock.Click
        ' Browse-only view of stock in the GD9 warehouse; the prompt's result is not used.
        ShowPrompt("Stock Barang", "SELECT A.NAMA,A.BARCODE,B.STOCK,A.HJUAL FROM MBARANG A INNER JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE B.GD='" &
                   SqlEscape(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "'", "MBARANG", {"Nama Barang", "Barcode", "Stock", "Harga"}, True, {"NAMA"},
                   {300, 150, 80, 100}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        frmCekHargaBarcode.ShowDialog(Me)
    End Sub

    ''' <summary>Edit Item: the focused line's quantity and price in frmEditPOS.</summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click, repEdit.ButtonClick
        ' Shared by the toolbar button and the grid's edit button. It acts only in INPUT status
        ' and with a real row focused.
        If lblStatus.Text.ToUpper <> "INPUT" OrElse GridView1.FocusedRowHandle < 0 Then Exit Sub
        With frmEditPOS.sEditPOS
            .ID = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "ID").ToString
            .FAKTUR = LabelControl6.Text
            .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
            .STN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "UNIT").ToString
            .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
            .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL_GRID").ToString
        End With
        ' The dialog opens with the line's values as strings, and the grid is reloaded once it
        ' closes.
        frmEditPOS.ShowDialog(Me)
        RefreshGrid(LabelControl6.Text)
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Negative handles (no data row focused) are skipped. The price is shown without decimals,
        ' e.g. 15000 as 15,000.
        If GridView1.FocusedRowHandle < 0 Then Exit Sub
        lblInfo.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString & " : " & CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")).ToString("#,##0")
    End Sub
End Class
