' Loads the serial numbers shown in the grid for the document this form was opened from, and
' recalculates a document line after its serials change. RefreshGrid picks its source by sn_Form.
' For documents whose serials are gathered before saving, it reads the session scratch table
' IMEITEMP; otherwise it reads the document's own serial table, narrowed by txtNoFaktur,
' sRecnuMBARANG and an optional search pattern. UpdateGridAwal and UpdateGridBeli count the
' serials stored for one line, write quantity, discount value and total back to that line, and
' then run sp_HitungStock for the item in sToko, snKLP and snKode. All three rely on the
' form-level sSQL, sRecnuMBARANG and item fields, which must be set before they are called.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports System.Globalization

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    'Untuk melacak kondisi awal dari barang yang dijual --> Retur

    Private Sub RefreshGrid(Optional ByVal bCari As Boolean = False)
        ' Builds a new dtTrading on every call and binds it to grdGrid. With bCari True, the text
        ' in txtCariSN is added to the WHERE clause as an SN filter.
        Try
            ' Both inputs pass through EscapeString, so a quote typed in an invoice number or
            ' search text stays inside the SQL string literal.
            Dim sNoFaktur As String = MySqlHelper.EscapeString(txtNoFaktur.Text)
            ' The search for % is done on the raw text, but the escaped copy is what goes into
            ' LIKE. Text containing % is used as the whole pattern, so '3567%' matches serials
            ' that start with 3567. Text without % is wrapped as '%3567%' and matches 3567
            ' anywhere in the serial.
            Dim sCariSN As String = MySqlHelper.EscapeString(txtCariSN.Text)

            ' Each case picks the source table and the keys that narrow it. Every branch ends with
            ' ORDER BY RECNUM, so serials appear in the order they were stored.
            Select Case sn_Form

                Case sForm.TPERSEDIAANAWALC 'Persediaan Awal ---> PPERSEDIAANAWALC_SN
                    ' Opening-stock serials are read with an extra empty KERUSAKAN column, so that
                    ' field is also present in the result for this source.
                    sSQL = "SELECT *,'' AS KERUSAKAN FROM TPERSEDIAANAWALC" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TBELIC 'Faktur Beli BELI ---> TBELIC_SN                                              ----> SUDAH TERISI OTOMATIS
                    ' IMEITEMP holds serials gathered in the current session. RANDOM_ID keeps this
                    ' session's rows apart from other sessions, and NO_FAKTUR limits them to this
                    ' document. There is no per-line filter, so serials of every item on the
                    ' document are listed.
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TJUALC 'Faktur Jual BELI ---> TJUALC_SN                                              ----> SUDAH TERISI OTOMATIS
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TRETURBELIC 'Faktur Retur Pembelian RETUR BELI ---> TRETURBELIC_SN                ----> SUDAH TERISI OTOMATIS
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TRETURJUALC 'Faktur Retur Penjualan RETUR JUAL ---> TRETURJUALC_SN                   ----> SUDAH TERISI OTOMATIS
                    ' Here the serials come from the stored table, limited to the single document
                    ' line given by sRecnuMBARANG.
                    sSQL = "SELECT * FROM TRETURJUALC" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TREFUNDBELIC 'Refund Pembelian REFUND BELI ---> TREFUNDBELIC_SN                      ----> SUDAH TERISI OTOMATIS
                    ' Refund tables key the document by NO_NOTA instead of NO_FAKTUR. The value
                    ' still comes from txtNoFaktur.
                    sSQL = "SELECT * FROM TREFUNDBELIC" _
                    & " WHERE NO_NOTA='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TREFUNDJUALC 'Refund Penjualan REFUND JUAL ---> TREFUNDJUALC_SN                     ----> SUDAH TERISI OTOMATIS
                    ' When bCtrl_F4 is set, the RECNUM_BARANG condition becomes an empty string,
                    ' so the grid lists the serials of every line on the note rather than just
                    ' one. TGANTIRETURC below follows the same rule.
                    sSQL = "SELECT * FROM TREFUNDJUALC WHERE NO_NOTA='" & sNoFaktur & "' " _
                    & IIf(bCtrl_F4, "", " AND RECNUM_BARANG='" & sRecnuMBARANG & "'") & " " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TPENGAJUANREFUNDBELIC 'Pengajuan Refund Pembelian REFUND BELI ---> TPENGAJUANREFUNDBELIC_SN ----> SUDAH TERISI OTOMATIS
                    ' The same choice written as two full statements: bCtrl_F4 lists the whole
                    ' note, otherwise only line sRecnuMBARANG is shown.
                    If bCtrl_F4 Then
                        sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIC" _
                        & " WHERE NO_NOTA='" & sNoFaktur & "' " _
                        & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                        & " ORDER BY RECNUM"
                    Else
                        sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIC" _
                        & " WHERE NO_NOTA='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                        & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                        & " ORDER BY RECNUM"
                    End If

                Case sForm.TPENGAJUANREFUNDJUALC 'Pengajuan Refund Penjualan REFUND JUAL ---> TPENGAJUANREFUNDJUALC_SN  ----> SUDAH TERISI OTOMATIS
                    If bCtrl_F4 Then
                        sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALC WHERE NO_NOTA='" & sNoFaktur & "' " _
                        & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                        & " ORDER BY RECNUM"
                    Else
                        sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALC" _
                        & " WHERE NO_NOTA='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                        & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                        & " ORDER BY RECNUM"
                    End If

                Case sForm.TTRANSFERGUDANGC 'Transfer Barang TRANSFER ---> TTRANSFERGUDANGC_SN
                    ' Warehouse transfers filter IMEITEMP by session only, so every serial
                    ' gathered in this session is shown whatever its document number.
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TTUKARTAMBAHC 'Tukar Tambah Barang TUKAR_TAMBAH ---> TTUKARTAMBAHC_SN
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TADJUSTMENTSTOCKC 'Adjustment Stok Barang  ADJUSTMENT_STOCK ---> TADJUSTMENTSTOCKC_SN
                    sSQL = "SELECT * FROM TADJUSTMENTSTOCKC" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TTERIMARETURC 'Terima Retur Penjualan TERIMA_RETUR ---> TTERIMARETURC_SN
                    sSQL = "SELECT * FROM TTERIMARETURC" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TGANTIRETURC 'GANTI_RETUR ---> TGANTIRETURC_SN
                    sSQL = "SELECT * FROM TGANTIRETURC" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCtrl_F4, "", " AND RECNUM_BARANG='" & sRecnuMBARANG & "'") & " " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TRETURBELI2C 'Faktur Retur Pembelian 2 RETUR BELI 2 ---> TRETURBELI2C_SN                ----> SUDAH TERISI OTOMATIS
                    sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

                Case sForm.TRETURJUAL2C 'Retur Penjualan 2 RETUR JUAL 2 ---> TRETURJUAL2C_SN                   ----> SUDAH TERISI OTOMATIS
                    sSQL = "SELECT * FROM TRETURJUAL2C" _
                    & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "' " _
                    & IIf(bCari, IIf(txtCariSN.Text.Contains("%"), "AND SN LIKE '" & sCariSN & "'", "AND SN LIKE '%" & sCariSN & "%'"), "") _
                    & " ORDER BY RECNUM"

            End Select

            ' The adapter and command builder are kept in form fields. The builder derives INSERT,
            ' UPDATE and DELETE commands from this SELECT, so daTrading can write grid changes
            ' back to the same table.
            daTrading = New MySqlDataAdapter(sSQL, CN)
            cbTrading = New MySqlCommandBuilder(daTrading)

            ' Because a fresh DataTable is made each time, rows from an earlier filter never
            ' remain in the grid.
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Moving to the last row and then one step further leaves focus at the end of the list
            ' after each refresh.
            GridView1.MoveLast()
            GridView1.MoveNext()
        Catch ex As Exception
            ' Any failure, including a query error, is only shown to the user. The grid keeps its
            ' previous data source, because the new table is bound only after Fill succeeds.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub UpdateGridAwal()
        ' Recalculates the opening-stock line in TPERSEDIAANAWALB, identified by txtNoFaktur and
        ' sRecnuMBARANG, from the serials now stored for it.
        Dim sNoFaktur As String = MySqlHelper.EscapeString(txtNoFaktur.Text)
        Dim ds As New DataSet
        ' COUNT without GROUP BY always returns exactly one row. Rows(0) therefore exists even
        ' when the line has no serials, and QTY is then 0.
        ds = GetDataSet("TPERSEDIAANAWALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TPERSEDIAANAWALC WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "'")
        Dim jQTY As Double = ds.Tables("TPERSEDIAANAWALC").Rows(0).Item("QTY")
        Dim hrgItem, hDisc, nilaiDISC, total As Double
        hrgItem = CDbl(GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", ""))
        hDisc = CDbl(GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'", "DISC", ""))
        ' The discount is a percentage of the gross value. Example: HARGA 1500000, 3 serials and
        ' DISC 10 give a gross of 4500000, a NILAI_DISC of 450000 and a TOTAL of 4050000.
        nilaiDISC = (hrgItem * jQTY) * (hDisc / 100)
        total = (hrgItem * jQTY) - nilaiDISC

        ' Money values are written with the invariant culture, so the decimal point is always '.'
        ' whatever the regional setting. QTY is a whole count and prints without a separator.
        sSQL = "UPDATE TPERSEDIAANAWALB" _
        & " SET QTY=" & jQTY & "" _
        & ",NILAI_DISC=" & nilaiDISC.ToString(CultureInfo.InvariantCulture) & "" _
        & ",TOTAL=" & total.ToString(CultureInfo.InvariantCulture) & "" _
        & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'"
        ExecuteSQL(sSQL)

        ' Stock for the item is recalculated only after the line has been rewritten with its new
        ' quantity.
        sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
        ExecuteSQL(sSQL)
    End Sub

    Private Sub UpdateGridBeli()
        ' Purchase variant of the same calculation, for TBELIB. It adds loyalty points and then
        ' updates the purchase form's totals and the supplier's credit.
        Dim sNoFaktur As String = MySqlHelper.EscapeString(txtNoFaktur.Text)
        Dim ds As New DataSet

        ' The count is keyed on the line number shown in frmPembelian.txtRecnum, converted with
        ' CInt. The price, the discount and the UPDATE below use sRecnuMBARANG instead.
        sSQL = "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TBELIC" _
        & " WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & CInt(frmPembelian.txtRecnum.Text) & "'"
        ds = GetDataSet("TBELIC", sSQL)

        Dim jQTY, hrgITEM, hDisc, hTotal As Double
        jQTY = ds.Tables("TBELIC").Rows(0).Item("QTY")
        hrgITEM = CDbl(GetFieldValue("TBELIB", "NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", ""))
        hDisc = CDbl(GetFieldValue("TBELIB", "NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'", "DISC", ""))

        ' Same formula as the opening-stock line: for example, HARGA 200000 with 5 serials and
        ' DISC 5 gives NILAI_DISC 50000 and TOTAL 950000.
        Dim nilaiDisc As Double = (hDisc / 100) * (hrgITEM * jQTY)
        Dim total As Double = (hrgITEM * jQTY) - nilaiDisc

        ' Points stay 0 unless bAdaPoin is set. In that case they are the item's MBARANG.POIN per
        ' unit times the quantity; for example, 2 points each for 3 serials gives 6.
        Dim jPoin As Double = 0
        If bAdaPoin Then jPoin = CDbl(GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "POIN", "")) * jQTY

        sSQL = "UPDATE TBELIB SET QTY=" & jQTY & ",NILAI_DISC=" & nilaiDisc.ToString(CultureInfo.InvariantCulture) & ",TOTAL=" & total.ToString(CultureInfo.InvariantCulture) & ",POIN='" & jPoin.ToString(CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM='" & sRecnuMBARANG & "'"
        ExecuteSQL(sSQL)

        ' These steps run in a fixed order: the line row is rewritten first, then frmPembelian's
        ' totals are recalculated, then the credit of the supplier on that form is updated, and
        ' the stock recalculation comes last.
        frmPembelian.HitungTotal()
        UpdateBatasKreditSupplier(frmPembelian.txtSupp.Text)

        sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
        ExecuteSQL(sSQL)
    End Sub

End Class
