' Takes one sales line for the invoice open on frmPenjualan2, writes it to TJUALB and then updates
' that invoice's costs, stock and customer balance. The item name box cannot be typed into, so an
' item comes from a lookup list that fills hidden fields (group, code, tracking, unit) and loads a
' price for the chosen level. Quantity times price gives the total. Saving validates, inserts the
' row, refreshes the parent grid and totals, asks for serial numbers on tracking "1" items, and
' then clears the fields for the next line. Queries go through the shared sSQL and the lookup
' results through sValues.
Imports BELREVEX.CELLULAR

Public Class frmPenjualanInput

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub frmPenjualanInput_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal; for example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message, moves focus to the
    ''' bad field and returns False. The minimum-stock notice only warns and never stops the save.
    ''' </summary>
    Private Function DataIsValid() As Boolean

        If txtNamaBarang.Text = "" Then
            MsgBox("Pilih Barang dahulu..", MsgBoxStyle.Information, "Message")
            txtNamaBarang.Focus()
            Return False
        End If

        If txtGD_d.Text = "" Then
            MsgBox("Pilih Gudang dahulu..", MsgBoxStyle.Information, "Message")
            txtGD_d.Focus()
            Return False
        End If
        ' The warehouse must exist in MGUDANG with a TIPE other than '1'. IFNULL turns a null TIPE
        ' into '0', so a warehouse with no type passes.
        If bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_d.Text) & "' AND IFNULL(TIPE,'0')<>'1'") = False Then
            MsgBox("Kode Gudang tidak ditemukan..", MsgBoxStyle.Information, "Message")
            txtGD_d.Focus()
            Return False
        End If

        ' Only an exact zero is rejected here.
        If txtQty.Value = 0 Then
            MsgBox("Qty tidak boleh nol..", MsgBoxStyle.Information, "Message")
            txtQty.Focus()
            Return False
        End If

        ' Only tracking "2" lines are checked against stock in the chosen warehouse.
        If txtTracking.Text = "2" Then
            Dim dpersediaan As Double = GetStock(txtKlpBarang.Text, txtKodeBarang.Text, txtGD_d.Text)
            Dim dQtyJual As Double = CDbl(txtQty.Value)
            ' With 5 in stock, a quantity of 7 leaves -2 and is refused, while a quantity of 5
            ' leaves 0 and is allowed.
            If dpersediaan - dQtyJual < 0 Then
                MsgBox("Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & dpersediaan & " " & txtSatuan.Text & " untuk Gudang " & txtGD_d.Text & ".", MsgBoxStyle.Information, "Message")
                txtQty.Focus()
                Return False
            End If

            Dim dMinPersediaan As Double = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "MIN_STOCK", "")
            ' A MIN_STOCK of zero or less turns the notice off. With 10 in stock, a sale of 7 and
            ' a minimum of 3, the 3 left is at the limit, so the notice shows but the save still
            ' goes ahead.
            If dMinPersediaan > 0 Then
                If dpersediaan - dQtyJual <= dMinPersediaan Then
                    MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Validation comes first, then the insert. The follow-up steps (serial numbers, HPP, stock,
    ''' credit) all find their row through the invoice number on frmPenjualan2.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Try

            If DataIsValid() = False Then Exit Sub

            ' SIMPAN DETAIL PENJUALAN
            sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,HPP_T2,LEVEL_JUAL,POIN) VALUES (" & vbCrLf
            ' The invoice number comes from the parent form. The quantity is written as the quoted
            ' text of its numeric value.
            sSQL = sSQL & "'" & SqlText(frmPenjualan2.txtFaktur.Text) & "','" & SqlText(txtKlpBarang.Text) & "','" & SqlText(txtKodeBarang.Text) & "','" & SqlText(txtTracking.Text) & "','" & SqlText(txtNamaBarang.Text) & "','" & SqlText(txtGD_d.Text) & "','" & txtQty.Value & "','" & SqlText(txtSatuan.Text) & "'," & vbCrLf
            ' All discount and cost fields start at zero. INPOS is looked up with a "KLP.KODE"
            ' key, and LEVEL_JUAL stores the combo index (0 to 2).
            sSQL = sSQL & "0,0,0,0,0,0,0,0,'" & txtHarga.Value & "','" & txtTotal.Value & "',0,0,0,0,0,'" & GetINPOS(txtKlpBarang.Text & "." & txtKodeBarang.Text) & "',0,'" & cboLevelHarga.SelectedIndex & "',0)" & vbCrLf

            ExecuteSQL(sSQL)
            ' The parent grid and totals are refreshed before the serial dialog, so the new line
            ' already shows while serials are entered.
            frmPenjualan2.RefreshGrid(frmPenjualan2.txtFaktur.Text, "")
            frmPenjualan2.HitungTotal()

            If txtTracking.Text = "1" Then
                ' These shared values pass the price, invoice, item and warehouse to whichever
                ' serial form opens next.
                bCtrl_F4 = False
                snHarga = CDbl(txtHarga.Value)
                snNota = frmPenjualan2.txtFaktur.Text
                snKLP = txtKlpBarang.Text
                snKode = txtKodeBarang.Text
                snGD = txtGD_d.Text

                ' FORM_SN_JUAL "0" in MSYSTEM selects frmNewSN. Any other value selects
                ' frmSNJual.
                If GetFieldValue("MSYSTEM", "", "FORM_SN_JUAL", "").ToString = "0" Then
                    frmNewSN.Refresh()
                    ' The highest RECNUM on this invoice is taken to be the row just inserted.
                    frmNewSN.sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(frmPenjualan2.txtFaktur.Text) & "'", "MAX(RECNUM)", "").ToString
                    frmNewSN.Text = "Serial Number - Penjualan"
                    frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
                    frmNewSN.txtNamaBarang.Text = txtNamaBarang.Text
                    frmNewSN.txtNoFaktur.Text = frmPenjualan2.txtFaktur.Text
                    frmNewSN.ShowDialog()
                    ' Setting the default form instance to Nothing means the next use of frmNewSN
                    ' creates a fresh form instead of reusing this one.
                    frmNewSN = Nothing
                Else
                    frmSNJual.Refresh()
                    frmSNJual.txtRecnumBarang.Text = GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(frmPenjualan2.txtFaktur.Text) & "'", "MAX(RECNUM)", "").ToString
                    frmSNJual.txtNama.Text = txtNamaBarang.Text
                    frmSNJual.ShowDialog()
                    frmSNJual = Nothing
                End If

            End If

            ' As frmPenjualan2's grid does for a new line: a counted line (tracking "2") is costed
            ' FIFO into its HPP, stock is recounted for tracking "1", "2" and "4", and the
            ' customer's balance for every line.
            If txtTracking.Text = "2" Then
                ' ORDER BY RECNUM DESC LIMIT 1 limits the update to the newest row of the invoice,
                ' the one just inserted. ProsesHPP_T2 works out its cost from the quantity and the
                ' item.
                ExecuteSQLParam("UPDATE TJUALB SET HPP=@p0 WHERE NO_FAKTUR=@p1 ORDER BY RECNUM DESC LIMIT 1", ProsesHPP_T2(CDbl(txtQty.Value), txtKlpBarang.Text, txtKodeBarang.Text), frmPenjualan2.txtFaktur.Text)
            End If
            If txtTracking.Text = "1" Or txtTracking.Text = "2" Or txtTracking.Text = "4" Then
                ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, txtKlpBarang.Text, txtKodeBarang.Text)
            End If
            ' This runs for every saved line, whatever its tracking.
            UpdateBatasKreditPelanggan(frmPenjualan2.txtPelanggan.Text)

            txtNamaBarang.Text = ""
            txtKlpBarang.Text = ""
            txtKodeBarang.Text = ""
            txtTracking.Text = ""
            txtGD_d.Text = ""
            txtQty.Value = 0
            txtSatuan.Text = ""
            ' Resetting the level can raise SelectedIndexChanged and load a price. The price is
            ' zeroed on the next line, so nothing carries over.
            cboLevelHarga.SelectedIndex = 0
            txtHarga.Value = 0
            txtTotal.Value = 0


            ' SET FOCUS TO NAMA BARANG
            txtNamaBarang.Focus()
        Catch ex As Exception
            ' Inside the Catch block, Err describes the exception just caught, so any failed query
            ' or conversion ends here and the form stays open.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub txtNamaBarang_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNamaBarang.KeyPress
        ' Swallowing every character keeps the name from being typed. Enter and F1 still arrive
        ' through KeyDown and open the lookup.
        e.Handled = True
    End Sub

    Private Sub txtNamaBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNamaBarang.ButtonClick
        ' PROMPTBOX
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A  "
        sSQL = sSQL & "WHERE A.AKTIF=1 AND A.TRACKING<>'4' UNION ALL "
        sSQL = sSQL & "SELECT B.NAMA,B.NAMA AS PN,'4' AS TRACKING,0 AS PERSEDIAAN,0 AS HJUAL,0 AS MIN_JUAL,B.KODE,B.KLP,(SELECT SATUAN FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS SATUAN FROM MPECAHAN B) TBA "

        ' Column widths of 0 hide Kode, KLP and SATUAN, but their values still come back in
        ' sValues.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                     New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, _
                     New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, _
                     New Boolean() {True, False, True, False, True, True, False, False, False}, True) = True Then
            ' sValues follows the SELECT column order: 0 is NAMA, 2 is TRACKING, 6 is KODE, 7 is
            ' KLP and 8 is SATUAN.
            txtNamaBarang.Text = sValues(0)
            txtSatuan.Text = sValues(8)
            txtKlpBarang.Text = sValues(7)
            txtKodeBarang.Text = sValues(6)
            txtTracking.Text = sValues(2)
            ' ISI HARGA
            IsiHargaLevel()
        End If
    End Sub

    Private Sub txtNamaBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaBarang.KeyDown
        If e.KeyCode = Keys.Enter Then      ' LOOKUP
            ' Enter opens the lookup when the name is blank or matches no MBARANG row. A known
            ' name moves focus on to the warehouse.
            If txtNamaBarang.Text = "" Or bValidFieldValue("MBARANG", "NAMA='" & SqlText(txtNamaBarang.Text) & "'") = False Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A  "
                sSQL = sSQL & "WHERE A.AKTIF=1 AND A.TRACKING<>'4' UNION ALL "
                sSQL = sSQL & "SELECT B.NAMA,B.NAMA AS PN,'4' AS TRACKING,0 AS PERSEDIAAN,0 AS HJUAL,0 AS MIN_JUAL,B.KODE,B.KLP,(SELECT SATUAN FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS SATUAN FROM MPECAHAN B) TBA "

                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                             New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, _
                             New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, _
                             New Boolean() {True, False, True, False, True, True, False, False, False}, True) = True Then
                    txtNamaBarang.Text = sValues(0)
                    txtSatuan.Text = sValues(8)
                    txtKlpBarang.Text = sValues(7)
                    txtKodeBarang.Text = sValues(6)
                    txtTracking.Text = sValues(2)
                    IsiHargaLevel()
                End If
            Else
                ' MOVE FOCUS
                txtGD_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then     ' LOOKUP
            ' F1 always opens the lookup, even when an item is already chosen.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A  "
            sSQL = sSQL & "WHERE A.AKTIF=1 AND A.TRACKING<>'4' UNION ALL "
            sSQL = sSQL & "SELECT B.NAMA,B.NAMA AS PN,'4' AS TRACKING,0 AS PERSEDIAAN,0 AS HJUAL,0 AS MIN_JUAL,B.KODE,B.KLP,(SELECT SATUAN FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS SATUAN FROM MPECAHAN B) TBA "

            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                         New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False, _
                         New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, _
                         New Boolean() {True, False, True, False, True, True, False, False, False}, True) = True Then
                txtNamaBarang.Text = sValues(0)
                txtSatuan.Text = sValues(8)
                txtKlpBarang.Text = sValues(7)
                txtKodeBarang.Text = sValues(6)
                txtTracking.Text = sValues(2)
                IsiHargaLevel()
            End If
        End If
    End Sub

    Private Sub txtGD_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        ' The lookup lists only warehouses whose TIPE is '0'.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", _
                             New String() {"Kode", "Daftar Gudang"}, False, _
                             New String() {"KODE"}, New Integer() {100, 230}, _
                             New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        ' The name is shown only for TIPE '0' warehouses, so a code of another type leaves the
        ' name blank.
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_d.Text) & "' AND TIPE='0'", "NAMA", "").ToString
    End Sub

    Private Sub txtNamaBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtNamaBarang.EditValueChanged
    End Sub

    Private Sub cboLevelHarga_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLevelHarga.SelectedIndexChanged
        IsiHargaLevel()
    End Sub


    ''' <summary>
    ''' The price is looked up by item name. Index 0, 1 and 2 read HJUAL, HJUAL2 and HJUAL3. Any
    ''' other index, or a name not found in MBARANG, leaves the current price as it is.
    ''' </summary>
    Private Sub IsiHargaLevel()
        If bValidFieldValue("MBARANG", "NAMA='" & SqlText(txtNamaBarang.Text) & "'") = False Then Exit Sub

        Select Case cboLevelHarga.SelectedIndex
            Case 0
                txtHarga.Value = CDbl(GetFieldValue("MBARANG", "NAMA='" & SqlText(txtNamaBarang.Text) & "'", "HJUAL", ""))
            Case 1
                txtHarga.Value = CDbl(GetFieldValue("MBARANG", "NAMA='" & SqlText(txtNamaBarang.Text) & "'", "HJUAL2", ""))
            Case 2
                txtHarga.Value = CDbl(GetFieldValue("MBARANG", "NAMA='" & SqlText(txtNamaBarang.Text) & "'", "HJUAL3", ""))
        End Select

    End Sub
    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        ' Either edit recomputes the total; for example, 3 × 15000 gives 45000.
        txtTotal.Value = txtQty.Value * txtHarga.Value
    End Sub

    Private Sub txtQty_EditValueChanged(sender As Object, e As EventArgs) Handles txtQty.EditValueChanged
        txtTotal.Value = txtQty.Value * txtHarga.Value
    End Sub

    Private Sub txtGD_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then      ' LOOKUP
            ' This existence check does not filter on TIPE, but DataIsValid still rejects TIPE '1'
            ' warehouses when saving.
            If txtGD_d.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_d.Text) & "'") = False Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", _
                 New String() {"Kode", "Daftar Gudang"}, False, _
                 New String() {"KODE"}, New Integer() {100, 230}, _
                 New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtGD_d.Text = sValues(0)
                End If
            Else
                ' MOVE FOCUS
                txtQty.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then     ' LOOKUP
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", _
                  New String() {"Kode", "Daftar Gudang"}, False, _
                  New String() {"KODE"}, New Integer() {100, 230}, _
                  New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves through name, warehouse, quantity and then price level.
            cboLevelHarga.Focus()
        End If
    End Sub

    Private Sub cboLevelHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles cboLevelHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When the price cannot be edited, Enter on the level saves the line at once.
            If txtHarga.Properties.ReadOnly = False Then
                txtHarga.Focus()
            Else
                cmdSimpan.PerformClick()
            End If

        End If
    End Sub

    Private Sub frmPenjualanInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmPenjualanInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each time the form is activated, focus goes back to the item name, ready for the next
        ' line.
        txtNamaBarang.Focus()
    End Sub

End Class
