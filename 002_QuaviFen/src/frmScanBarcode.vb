' Turns a typed or scanned barcode into a detail line on whichever transaction form the shared
' JFormBarcode value selects: opening stock, purchase, sale, the purchase and sales return forms,
' bundle sale or warehouse transfer. PROSES resolves the barcode to group, code, tracking flag,
' name and unit, from MBARANG or, in bundle mode, from TBUNDLEB. It then picks a warehouse and
' price, inserts or increments a row in that form's detail table, and tells the form to refresh. A
' run that passes the lookup and warehouse checks finishes by calling sp_HitungStock for the item
' and clearing the box, ready for the next scan.
Imports BELREVEX

''' <summary>
''' The only local state is txtBarcode. The target form is reached through its default instance, so
''' each detail row is keyed on whatever that form's txtFaktur or txtNota holds at the moment of the
''' scan.
''' </summary>
Public Class frmScanBarcode

    Private Sub frmScanBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each scan is written to the database as soon as it is processed, so closing with Escape
        ' leaves nothing unsaved.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmScanBarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        ' Enter on an empty box opens the pick list, which only does anything in bundle mode.
        ' Enter on a non-empty box processes the barcode at once.
        If e.KeyCode = Keys.Enter Then
            If txtBarcode.Text = "" Then
                PROMPT()
            Else
                PROSES()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs in three stages: resolve the barcode to item fields, write to the detail table chosen
    ''' by JFormBarcode, then recalculate stock and clear the box. Every failed check shows a
    ''' message and returns before any database write.
    ''' </summary>
    Private Sub PROSES()
        ' Needed because the OK button calls this without the emptiness check that the Enter
        ' handler makes.
        If txtBarcode.Text = "" Then Exit Sub
        ' All item fields start as empty strings, so a column the lookups do not find stays ""
        ' rather than Nothing when concatenated into SQL.
        Dim sKLP As String = "", sKode As String = "", sTraking As String = "", sNAMA As String = "", sSatuan As String = ""
        ' A bundle barcode names a row in TBUNDLEB, not an item, so in bundle mode the lookup goes
        ' through TBUNDLEB first. Every other mode looks the barcode up in MBARANG.
        If JFormBarcode = ModuleProject.eJTrans.Bundle Then
            ' After each failed check the text is selected, so the next scan or keystroke replaces
            ' the bad barcode instead of appending to it.
            If CELLULAR.bValidFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'") = False Then
                MsgBox("Barcode tidak ditemukan di Proses Bundle", MsgBoxStyle.Information)
                txtBarcode.Focus()
                txtBarcode.SelectionStart = 0
                txtBarcode.SelectionLength = txtBarcode.Text.Length
                Exit Sub
            End If
            ' FJUAL holds the sales invoice that already used this bundle. IFNULL makes a NULL
            ' column read as "", so only a filled-in invoice number blocks the scan.
            Dim sFakturJual As String = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "IFNULL(FJUAL,'')", "").ToString
            If sFakturJual <> "" Then
                MsgBox("Barcode sudah pernah dijual dengan No Faktur '" & sFakturJual & "'", MsgBoxStyle.Information)
                txtBarcode.Focus()
                txtBarcode.SelectionStart = 0
                txtBarcode.SelectionLength = txtBarcode.Text.Length
                Exit Sub
            End If
            ' Group, code and unit come from the bundle row. The tracking flag and name have no
            ' bundle column, so they are read from MBARANG by group and code.
            sKLP = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "KLP", "").ToString
            sKode = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "KODE", "").ToString
            sTraking = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "'", "TRACKING", "").ToString
            sNAMA = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "'", "NAMA", "").ToString
            sSatuan = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "SATUAN", "").ToString

        Else
            ' For every non-bundle mode, the barcode must exist in the item master. Each field
            ' below is a separate query on the same barcode.
            If CELLULAR.bValidFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'") = False Then
                MsgBox("Barcode tidak ditemukan di master barang", MsgBoxStyle.Information)
                txtBarcode.Focus()
                txtBarcode.SelectionStart = 0
                txtBarcode.SelectionLength = txtBarcode.Text.Length
                Exit Sub
            End If
            sKLP = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "KLP", "").ToString
            sKode = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "KODE", "").ToString
            sTraking = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "TRACKING", "").ToString
            sNAMA = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "NAMA", "").ToString
            sSatuan = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "SATUAN", "").ToString
        End If

        ' Each case below except Bundle and StockOpname follows the same pattern. It resolves a
        ' warehouse and a price, then adds a row if none matches, or bumps the quantity of an
        ' existing row. Bundle always inserts; StockOpname writes nothing here.
        Select Case JFormBarcode
            Case ModuleProject.eJTrans.PersediaanBarang
                ' When MLOGIN_GD is "1", the system-wide default warehouse for this transaction
                ' type must be set, or the scan is refused before anything is written.
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD0", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Persediaan Awal yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                ' The warehouse starts as the system default. When MLOGIN_GD is "0", it is
                ' replaced by the warehouse assigned to the logged-in user in the MLOGIN_GD table.
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD0", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                ' Opening stock, purchases, purchase returns and transfers are priced at HBELI.
                ' Sales and sales returns use HJUAL.
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HBELI", "")
                ' Opening-stock rows are matched on invoice, group, code and warehouse, but not on
                ' unit, unlike the purchase and sales tables below.
                If Not CELLULAR.bValidFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlStr(frmPersediaanAwal.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS,SN) VALUES ("
                    ' For tracking "1" the row starts at QTY 0 and TOTAL 0, so quantity is not
                    ' taken from the scan. For any other flag it starts at QTY 1 and TOTAL equal
                    ' to the price. Example: price 12500 gives QTY 1, TOTAL 12500.
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmPersediaanAwal.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    ' A repeat scan only raises the quantity when tracking is "2". With tracking
                    ' "1" or any other flag, scanning an item already on the invoice changes
                    ' nothing.
                    If sTraking = "2" Then
                        ' MySQL evaluates SET assignments left to right, so TOTAL is computed from
                        ' the new QTY. Example: QTY 2 at HARGA 5000 becomes QTY 3, TOTAL 15000.
                        CELLULAR.sSQL = "UPDATE TPERSEDIAANAWALB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmPersediaanAwal.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                ' Opening stock only reloads its grid. The purchase, sales and return forms also
                ' call HitungTotal to recompute invoice totals.
                frmPersediaanAwal.RefreshGrid(frmPersediaanAwal.txtFaktur.Text, "")
            Case ModuleProject.eJTrans.FakturPembelian
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD1", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Pembelian yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD1", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HBELI", "")
                ' Purchase rows are also matched on unit, so the same item scanned in a different
                ' unit gets its own line.
                If Not CELLULAR.bValidFieldValue("TBELIB", "NO_FAKTUR='" & SqlStr(frmPembelian.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    ' The extra cost columns that TBELIB carries (HDISC through HPP) are all
                    ' written as zero.
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmPembelian.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TBELIB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmPembelian.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmPembelian.RefreshGrid(frmPembelian.txtFaktur.Text, "")
                frmPembelian.HitungTotal()
            ' Sales use the sales default warehouse GD3 and the HJUAL price.
            Case ModuleProject.eJTrans.FakturPenjualan
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD3", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Penjualan yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD3", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HJUAL", "")
                If Not CELLULAR.bValidFieldValue("TJUALB", "NO_FAKTUR='" & SqlStr(frmPenjualan2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmPenjualan2.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TJUALB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmPenjualan2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmPenjualan2.RefreshGrid(frmPenjualan2.txtFaktur.Text, "")
                frmPenjualan2.HitungTotal()
            ' Purchase returns use default warehouse GD2. The return tables have no HDISC or
            ' HONGKOS column, so three zeros follow TOTAL here instead of five.
            Case ModuleProject.eJTrans.ReturPembelian
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD2", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Retur Pembelian yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD2", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HBELI", "")
                If Not CELLULAR.bValidFieldValue("TRETURBELIB", "NO_FAKTUR='" & SqlStr(frmReturPembelian.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TRETURBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmReturPembelian.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TRETURBELIB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmReturPembelian.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmReturPembelian.RefreshGrid(frmReturPembelian.txtFaktur.Text, "")
                frmReturPembelian.HitungTotal()
            ' Same flow and same GD2 default as the case above, but written to TRETURBELI2B and
            ' refreshed on frmReturPembelian2.
            Case ModuleProject.eJTrans.ReturPembelian2
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD2", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Retur Pembelian yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD2", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HBELI", "")
                If Not CELLULAR.bValidFieldValue("TRETURBELI2B", "NO_FAKTUR='" & SqlStr(frmReturPembelian2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TRETURBELI2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmReturPembelian2.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TRETURBELI2B SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmReturPembelian2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmReturPembelian2.RefreshGrid(frmReturPembelian2.txtFaktur.Text, "")
                frmReturPembelian2.HitungTotal()
            ' Sales returns use default warehouse GD4 and the HJUAL price.
            Case ModuleProject.eJTrans.ReturPenjualan
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD4", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Retur Penjualan yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD4", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HJUAL", "")
                If Not CELLULAR.bValidFieldValue("TRETURJUALB", "NO_FAKTUR='" & SqlStr(frmReturPenjualan.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TRETURJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmReturPenjualan.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TRETURJUALB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmReturPenjualan.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmReturPenjualan.RefreshGrid(frmReturPenjualan.txtFaktur.Text, "")
                frmReturPenjualan.HitungTotal()
            ' Same flow and GD4 default as the case above, but targets TRETURJUAL2B and
            ' frmReturPenjualan2.
            Case ModuleProject.eJTrans.ReturPenjualan2
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "GD4", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Retur Penjualan yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "GD4", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HJUAL", "")
                If Not CELLULAR.bValidFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & SqlStr(frmReturPenjualan2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TRETURJUAL2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HPPN,HLAIN2,HPP,INPOS,SN) VALUES ("
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmReturPenjualan2.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TRETURJUAL2B SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_FAKTUR='" & SqlStr(frmReturPenjualan2.txtFaktur.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sSTOCKROOM) & "' AND SATUAN='" & SqlStr(sSatuan) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmReturPenjualan2.RefreshGrid(frmReturPenjualan2.txtFaktur.Text, "")
                frmReturPenjualan2.HitungTotal()
            ' A bundle is sold on the sales invoice (TJUALB) and shares the sales default
            ' warehouse GD3.
            Case ModuleProject.eJTrans.Bundle
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "1" Then
                    ' IFNULL turns a NULL GD3 into "", so an unset default is caught by the
                    ' empty-string test.
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "IFNULL(GD3,'')", "") = "" Then
                        MsgBox("Tentukan dahulu Gudang Default Penjualan yang ada di Parameter System", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                Dim sSTOCKROOM As String = CELLULAR.GetFieldValue("MSYSTEM", "", "IFNULL(GD3,'')", "").ToString
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then sSTOCKROOM = CELLULAR.GetFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "'", "GD", "").ToString

                ' Quantity and unit price come from the bundle row, not from the item master.
                Dim dQTY As Double = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "QTY", "")
                Dim dHARGA As Double = CELLULAR.GetFieldValue("TBUNDLEB", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HARGA", "")

                ' Bundle lines are always inserted, never merged, so each bundle stays a separate
                ' sales line.
                CELLULAR.sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,BUNDLE) VALUES ("
                ' TOTAL is worked out here rather than in SQL. Example: QTY 3 at HARGA 10000 gives
                ' TOTAL 30000. The BUNDLE column stores the scanned barcode, linking the sales
                ' line back to its bundle.
                CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmPenjualan2.txtFaktur.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "','" & SqlStr(sSTOCKROOM) & "'," & dQTY & ",'" & SqlStr(sSatuan) & "',0,0,0,0,0,0,0,0," & dHARGA & "," & dQTY * dHARGA & ",0,0,0,0,0,'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "','','" & SqlStr(txtBarcode.Text) & "')"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                ' Stamping the invoice number into FJUAL makes the check near the top reject any
                ' later scan of the same bundle. The pick list also filters out stamped bundles.
                CELLULAR.sSQL = "UPDATE TBUNDLEB SET FJUAL='" & SqlStr(frmPenjualan2.txtFaktur.Text) & "' WHERE BARCODE='" & SqlStr(txtBarcode.Text) & "'"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                frmPenjualan2.RefreshGrid(frmPenjualan2.txtFaktur.Text, "")
                frmPenjualan2.HitungTotal()
            ' Transfers take no default warehouse. The source warehouse is read from the transfer
            ' form, and rows are matched on nota, group and code only.
            Case ModuleProject.eJTrans.TransferGudang
                Dim sGudangAsal As String = frmTransferAntarGudang.txtDrGD.Text
                Dim dHARGA As Double = CELLULAR.GetFieldValue("MBARANG", "BARCODE='" & SqlStr(txtBarcode.Text) & "'", "HBELI", "")
                If Not CELLULAR.bValidFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & SqlStr(frmTransferAntarGudang.txtNota.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "'") Then
                    CELLULAR.sSQL = "INSERT INTO TTRANSFERGUDANGB(NO_NOTA,KLP,KODE,TRACKING,NAMA,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS) VALUES ("
                    ' Transfer rows use the same quantity rule as the others: tracking "1" starts
                    ' at QTY 0 and TOTAL 0, any other flag at 1 and the HBELI price.
                    CELLULAR.sSQL = CELLULAR.sSQL & "'" & SqlStr(frmTransferAntarGudang.txtNota.Text) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "','" & SqlStr(sTraking) & "','" & SqlStr(sNAMA) & "'," & IIf(sTraking = "1", "0", "1") & ",'" & SqlStr(sSatuan) & "',0,0," & dHARGA & "," & IIf(sTraking = "1", "0", dHARGA) & ",'" & SqlStr(GetINPOS(sKLP & "." & sKode)) & "')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Else
                    If sTraking = "2" Then
                        CELLULAR.sSQL = "UPDATE TTRANSFERGUDANGB SET QTY=QTY+1,TOTAL=QTY*HARGA WHERE NO_NOTA='" & SqlStr(frmTransferAntarGudang.txtNota.Text) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "'"
                        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    End If
                End If
                frmTransferAntarGudang.RefreshGrid(frmTransferAntarGudang.txtNota.Text, "")
            ' Stock opname writes no detail row. The scan only triggers the stock recalculation
            ' below.
            Case ModuleProject.eJTrans.StockOpname
        End Select
        ' Runs for every mode that gets this far, including stock opname and a JFormBarcode value
        ' matching no case. It uses the current store and the group and code resolved above.
        CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
        ' The box is cleared only on success; the earlier Exit Sub paths keep the barcode so it
        ' can be corrected.
        txtBarcode.Text = ""
    End Sub

    ''' <summary>
    ''' The edit's button always opens the pick list, whatever the box holds.
    ''' </summary>
    Private Sub txtBarcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtBarcode.ButtonClick
        PROMPT()
    End Sub

    ''' <summary>
    ''' Only bundle mode has a pick list. In every other mode, an empty Enter or a button click does
    ''' nothing.
    ''' </summary>
    Private Sub PROMPT()
        If JFormBarcode = ModuleProject.eJTrans.Bundle Then
            ' Lists only bundles that have no sales invoice in FJUAL, matching the check PROSES
            ' makes.
            CELLULAR.sSQL = "SELECT BARCODE,NAMA,TOTAL AS HARGA FROM TBUNDLEB WHERE IFNULL(FJUAL,'')=''"
            If ShowPrompt("Prompt Barcode Bundle", CELLULAR.sSQL, "TBUNDLEB", New String() {"Barcode", "Nama", "Harga"}, True, New String() {"BARCODE"}, New Integer() {200, 350, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' The chosen barcode is only placed in the box. The user still presses Enter or OK
                ' to process it.
                txtBarcode.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Processes whatever is in the box. An empty box is caught by the guard at the start of
    ''' PROSES.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        PROSES()
    End Sub

    Private Sub txtBarcode_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcode.EditValueChanged

    End Sub

    ''' <summary>
    ''' Makes a value safe to embed inside a single-quoted SQL literal. Nothing becomes "".
    ''' </summary>
    Private Function SqlStr(ByVal s As String) As String
        If s Is Nothing Then Return ""
        ' Backslashes are doubled for the server's escape handling and quotes are doubled for SQL.
        ' Example: 5' bar\A becomes 5'' bar\\A.
        Return s.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
