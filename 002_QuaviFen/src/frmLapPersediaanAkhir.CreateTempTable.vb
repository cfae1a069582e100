Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Partial Public Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Builds the stock report in three steps. Steps one and two copy every serial movement up to
    ''' dtTgl into LPERSEDIAANAKHIRTemp under the current user's UID. Step three keeps, per serial,
    ''' only the latest movement and only when it is incoming. Each step has its own Try, so a
    ''' failed step shows its message and the next step still runs on whatever rows exist.
    ''' </summary>
    Private Sub CreateTempTable()
        ' These values are pasted into the SELECT list as SQL text, so the default must be a valid
        ' expression; the quoted empty literal leaves SORT1/SORT2 blank when no option is checked.
        Dim sGroupBy1 As String = "''"
        Dim sGroupBy2 As String = "''"
        ' ElseIf chain: if several boxes are checked, the first one wins.
        If CheckEdit0.Checked = True Then
            sGroupBy1 = "MBARANG.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            sGroupBy1 = "MBARANG.PN"
        ElseIf CheckEdit2.Checked = True Then
            ' The subquery gives NULL when the group code has no MKLPBARANG row.
            sGroupBy1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
        ElseIf CheckEdit3.Checked = True Then
            ' IFNULL is needed because CONCAT returns NULL if any argument is NULL. With it, a
            ' warehouse code without an MGUDANG row still shows, e.g. "G1 - ".
            sGroupBy1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
        End If
        If CheckEdit4.Checked = True Then
            sGroupBy2 = "MBARANG.NAMA"
        ElseIf CheckEdit5.Checked = True Then
            sGroupBy2 = "MBARANG.PN"
        ElseIf CheckEdit6.Checked = True Then
            sGroupBy2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
        ElseIf CheckEdit7.Checked = True Then
            sGroupBy2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
        End If
        ' JMARKUP=0 adds MARKUP as a percentage, otherwise as a fixed amount. For HARGA 1000000
        ' and MARKUP 10 that is 1100000 or 1000010. The result is stored as HARGA_BELI.
        Dim sMarkUp As String = "CASE WHEN MBARANG.JMARKUP=0 THEN T1.HARGA+(T1.HARGA*(MBARANG.MARKUP/100)) ELSE T1.HARGA+MBARANG.MARKUP END"
        Dim sSQL As String = ""
        Try
            ' Every row is tagged with the user's UID so that step three only reads this user's
            ' rows. Each row stands for one serial, hence QTY 1.
            sSQL = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' This first insert covers supplier-side documents, so RELASI is resolved against
            ' MSUPPLIER.
            sSQL = sSQL & "SELECT '" & MySqlHelper.EscapeString(sUserName) & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,IFNULL(MSUPPLIER.NAMA,'') AS RELASI," & sMarkUp & " AS HARGA_BELI," & sGroupBy1 & " AS SORT1," & sGroupBy2 & " AS SORT2,T1.TGL FROM(" & vbCrLf

            ' Every branch uses DATE(...) <= the chosen day, so movements at any time on that day
            ' are included. MK 'M' marks an incoming serial, 'K' an outgoing one.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'1' AS JFORM,'Persediaan Barang' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'2' AS JFORM,'Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' One TTUKARSNBELI row yields two movements: the replacement SN2 comes in at INPOS3
            ' here, and the old SN_LAMA goes out at INPOS2 in the 'D' branch below.
            sSQL = sSQL & "select SN2 AS SN,'M' AS MK,INPOS3 AS INPOS,'5' as JFORM,'Tukar Imei Beli - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' TTUKARTAMBAH lines are split by TIPE_BARANG: 'M' lines are read here, 'K' lines in
            ' the customer-side insert.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'8' AS JFORM,'Tukar Tambah Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='M' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A' AS JFORM,'Retur Pembelian' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELIA A INNER JOIN TRETURBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN_LAMA AS SN,'K' AS MK,INPOS2 AS INPOS,'D' as JFORM,'Tukar Imei Beli' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,SUPP AS RELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNBELI WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' This branch and the next are mutually exclusive on GANTI_BARANG. A serial with no
            ' replacement item is booked under its own KLP/KODE, otherwise under
            ' GANTI_KLP/GANTI_KODE. A NULL GANTI_BARANG satisfies neither branch.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'I' AS JFORM,'Terima Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'A2' AS JFORM,'Retur Service Supplier' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TRETURBELI2A A INNER JOIN TRETURBELI2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURBELI2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' The returned serial goes out only when it differs from the serial received. When
            ' they are equal, only the 'K2' incoming row below exists, so the serial stays in
            ' stock.
            sSQL = sSQL & "select b.SN_RETUR AS SN,'K' AS MK,b.INPOS_RETUR AS INPOS,'K1' AS JFORM,'Terima Service Supplier (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD_RETUR AS GD,'' AS GD2,B.HARGA_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'M' AS MK,b.INPOS,'K2' AS JFORM,'Terima Service Supplier (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'M1' AS JFORM,'Terima Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TTERIMAUANGA A INNER JOIN TTERIMAUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'N1' AS JFORM,'Potong Nota Supplier' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' The service-document branches are added only for Versi4 and Versi5; other versions
            ' add nothing here.
            If sVersi <> eVersi.Versi4 And sVersi <> eVersi.Versi5 Then

            Else
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select A.SN,'K' AS MK,A.INPOS,'S4B' AS JFORM,'Potong Nota Service Supplier' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.SUPP AS RELASI,A.GD,'' AS GD2,NILAI_PR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE2 A WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL = sSQL & "union all" & vbCrLf
                ' For own units, an empty SN2 (NULL counts as empty) means the same serial comes
                ' back in. A filled SN2 means the original goes out (next branch) and SN2 comes in
                ' ('S6B').
                sSQL = sSQL & "select B.SN AS SN,'M' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')='' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select B.SN AS SN,'K' AS MK,B.INPOS,'S6' AS JFORM,'Service Kembali' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,0 AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select B.SN2 AS SN,'M' AS MK,B.INPOS2 AS INPOS,'S6B' AS JFORM,'Service Kembali - SWAP' AS NFORM,B.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.SUPP AS RELASI,B.GD,'' AS GD2,NILAI_HPP AS HARGA,A.KET,B.KLP,B.KODE from TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MILIK_SENDIRI='Y' AND B.SN2<>'' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If



            ' The INNER JOIN drops movements whose KLP/KODE has no MBARANG row. The markup, name
            ' and unit in the outer SELECT all come from MBARANG.
            sSQL = sSQL & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE " & vbCrLf
            ' The LEFT JOIN keeps movements with no matching supplier, and RELASI then becomes ''.
            ' RELASI holds the supplier name, not the code.
            sSQL = sSQL & "LEFT JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE WHERE T1.MK IN ('M','K') " & vbCrLf
            ' Only one item filter applies, in this order: part number, name, item code, group. A
            ' PN containing % is used as a LIKE pattern and txtPN_s is ignored. Otherwise it is a
            ' BETWEEN range, and an empty upper bound matches the lower one exactly.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtNamaBarang.Text <> "" Then
                    ' Substring match. A % or _ typed by the user keeps its LIKE meaning.
                    sSQL = sSQL & "AND MBARANG.NAMA LIKE '%" & MySqlHelper.EscapeString(txtNamaBarang.Text) & "%' " & vbCrLf
                Else
                    If txtKodeBarang.Text <> "" Then
                        ' An item is identified by KLP and KODE together, the same key used in the
                        ' MBARANG join.
                        sSQL = sSQL & "AND T1.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND T1.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            ' The group filter widens to every group whose INISIAL starts with the
                            ' chosen group's INISIAL. For example, INISIAL 'A1' also takes in
                            ' 'A1B'.
                            Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                            Dim dsTemp As New DataSet()
                            dsTemp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sTmp) & "%'")
                            ' If no group matches, no group condition is added and all groups are
                            ' reported.
                            If dsTemp.Tables("MKLPBARANG").Rows.Count > 0 Then
                                ' Builds a comma-separated IN list with no comma after the last
                                ' code.
                                sSQL += " AND T1.KLP IN ( "
                                For i As Integer = 0 To dsTemp.Tables("MKLPBARANG").Rows.Count - 1
                                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(Convert.ToString(dsTemp.Tables("MKLPBARANG").Rows(i).Item("KODE"))) & "'"
                                    If i <> dsTemp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                                Next
                                sSQL += ")"
                            End If
                        End If
                    End If
                End If
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            ' The second insert covers warehouse transfers, adjustments and customer-side
            ' documents. RELASI is resolved against MPELANGGAN, and the same item filters are
            ' repeated.
            sSQL = "INSERT INTO LPERSEDIAANAKHIRTemp(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sSQL = sSQL & "SELECT '" & MySqlHelper.EscapeString(sUserName) & "',T1.MK,T1.KLP,T1.KODE,MBARANG.NAMA,0 AS STD_BELI,0 AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,0 AS JUMLAH,T1.GD,T1.INPOS AS INPOS,T1.SN,T1.BUKTI,IFNULL(MPELANGGAN.NAMA,'') AS RELASI," & sMarkUp & " AS HARGA_BELI," & sGroupBy1 & " AS SORT1," & sGroupBy2 & " AS SORT2,T1.TGL FROM(" & vbCrLf

            ' A transfer line yields two rows with the same INPOS: 'M' into KE_GD here, and 'K'
            ' out of DR_GD in the 'B' branch. Step three keeps both at the max INPOS, then keeps
            ' only the 'M' row, so the serial ends up in the destination warehouse.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'3' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,A.KE_GD AS GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' Customer returns are valued at the serial's HPP_SN instead of the line price.
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4' AS JFORM,'Retur Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUALA A INNER JOIN TRETURJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN_LAMA AS SN,'M' AS MK,INPOS2 AS INPOS,'6' as JFORM,'Tukar Imei Jual' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,GD,'' AS GD2,HARGA,KET,KLP,KODE FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'7' AS JFORM,'Adjustment Stock Masuk' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='MASUK' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'B' AS JFORM,'Transfer Gudang' AS NFORM,c.NO_NOTA AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,A.DR_GD AS GD,A.KE_GD AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTRANSFERGUDANGA A inner join TTRANSFERGUDANGB B on A.NO_NOTA=B.NO_NOTA inner join TTRANSFERGUDANGC c on B.NO_NOTA=c.NO_NOTA and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'C' AS JFORM,'Penjualan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TJUALA A INNER JOIN TJUALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TJUALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'E' as JFORM,'Tukar Imei Jual - Ganti' AS NFORM,NO_FAKTUR AS BUKTI,REF,TGL AS TGL,PELANGGAN AS RELASI,GD2 AS GD,'' AS GD2,HARGA2 AS HARGA,KET,KLP2,KODE2 FROM TTUKARSNJUAL WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'F' AS JFORM,'Adjustment Stock Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,'' AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TADJUSTMENTSTOCKC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.MK='KELUAR' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'G' AS JFORM,'Tukar Tambah Keluar' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTUKARTAMBAHC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where B.TIPE_BARANG='K' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.KLP,C.KODE from TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG='' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'K' AS MK,c.INPOS,'J' AS JFORM,'Ganti Retur' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,C.GANTI_KLP AS KLP,C.GANTI_KODE AS KODE from TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TGANTIRETURC c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND C.GANTI_BARANG<>'' " & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select c.SN,'M' AS MK,c.INPOS,'4A' AS JFORM,'Retur Service Pelanggan' AS NFORM,c.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,c.HPP_SN AS HARGA,A.KET,C.KLP,C.KODE  from TRETURJUAL2A A INNER JOIN TRETURJUAL2B B on A.NO_FAKTUR=B.NO_FAKTUR inner join TRETURJUAL2C c on B.NO_FAKTUR=c.NO_FAKTUR and B.RECNUM=c.RECNUM_BARANG where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            ' MK comes from MK_RETUR here and in the 'M2' and 'N2' branches. The outer MK IN
            ' ('M','K') drops rows where that column holds anything else.
            sSQL = sSQL & "select b.SN_RETUR AS SN,b.MK_RETUR AS MK,b.INPOS_RETUR AS INPOS,'L1' AS JFORM,'Ganti Service Pelanggan (Imei Retur)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,b.GD_RETUR AS GD,'' AS GD2,B.HPP_RETUR AS HARGA,A.KET,b.KLP_RETUR AS KLP,b.KODE_RETUR AS KODE from TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' AND B.GANTI_LANGSUNG='Y' and b.SN_RETUR<>b.SN" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,'K' AS MK,b.INPOS,'L2' AS JFORM,'Ganti Service Pelanggan (Imei Ganti)' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,B.GD,'' AS GD2,B.HARGA,A.KET,b.KLP,b.KODE from TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'M2' AS JFORM,'Ganti Uang Service' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TGANTIUANGA A INNER JOIN TGANTIUANGB B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            sSQL = sSQL & "union all" & vbCrLf
            sSQL = sSQL & "select b.SN,b.MK_RETUR AS MK,b.INPOS,'N2' AS JFORM,'Potong Nota Pelanggan' AS NFORM,b.NO_FAKTUR AS BUKTI,A.REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,b.GD,'' AS GD2,B.NILAI_RETUR AS HARGA,A.KET,b.KLP,b.KODE from TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B on A.NO_FAKTUR=B.NO_FAKTUR where DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If sVersi <> eVersi.Versi4 And sVersi <> eVersi.Versi5 Then

            Else
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select A.SN,'M' AS MK,A.INPOS,'S4' AS JFORM,'Potong Nota Service Pelanggan' AS NFORM,A.NO_FAKTUR AS BUKTI,'' AS REF,A.TGL AS TGL,A.PELANGGAN AS RELASI,A.GD,'' AS GD2,NILAI_SR AS HARGA,A.KET1 AS KET,A.KLP,A.KODE from TPOTONGNOTASERVICE A WHERE A.STOCK='Y' AND DATE(A.TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'"
                sSQL = sSQL & "union all" & vbCrLf
                ' Only swaps with KIRIM NULL or 'N' bring the serial in. The outgoing 'S5B' branch
                ' has no KIRIM condition.
                sSQL = sSQL & "select SN AS SN,'M' AS MK,INPOS AS INPOS,'S5' as JFORM,'Swap Stock Service' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,GD,'' AS GD2,HPP_PLUS AS HARGA,KET1 AS KET,KLP,KODE FROM TSWAPSTOCKSERVICE WHERE IFNULL(KIRIM,'N')='N' AND DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select SN2 AS SN,'K' AS MK,INPOS3 AS INPOS,'S5B' as JFORM,'Swap Stock Service - Tukar' AS NFORM,NO_FAKTUR AS BUKTI,'' AS REF,TGL AS TGL,TERIMA AS RELASI,GD2 AS GD,'' AS GD2,HPP_MIN AS HARGA,KET1 AS KET,KLP2,KODE2 FROM TSWAPSTOCKSERVICE WHERE DATE(TGL) <= '" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            End If

            sSQL = sSQL & ") T1 INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE " & vbCrLf
            ' RELASI here holds customer names, so the supplier filter in step three compares
            ' against these names too.
            sSQL = sSQL & "LEFT JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE WHERE T1.MK IN ('M','K') " & vbCrLf
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") = True Then
                    sSQL = sSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtNamaBarang.Text <> "" Then
                    sSQL = sSQL & "AND MBARANG.NAMA LIKE '%" & MySqlHelper.EscapeString(txtNamaBarang.Text) & "%' " & vbCrLf
                Else
                    If txtKodeBarang.Text <> "" Then
                        sSQL = sSQL & "AND T1.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND T1.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                            Dim dsTemp As New DataSet()
                            dsTemp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sTmp) & "%'")
                            If dsTemp.Tables("MKLPBARANG").Rows.Count > 0 Then
                                sSQL += " AND T1.KLP IN ( "
                                For i As Integer = 0 To dsTemp.Tables("MKLPBARANG").Rows.Count - 1
                                    sSQL = sSQL & "'" & MySqlHelper.EscapeString(Convert.ToString(dsTemp.Tables("MKLPBARANG").Rows(i).Item("KODE"))) & "'"
                                    If i <> dsTemp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                                Next
                                sSQL += ")"
                            End If
                        End If
                    End If
                End If
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            BELREVEX.CELLULAR.sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,GAMBAR,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' For each serial, the subquery takes the highest INPOS among this user's temp rows.
            ' Only rows at that position with MK='M' are kept. Example: bought at 10 (M), sold at
            ' 15 (K), returned at 20 (M) gives the row at 20. If the sale at 15 is the last
            ' movement, the serial is left out.
            BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "SELECT '" & MySqlHelper.EscapeString(sUserName) & "',A.MK,A.KLP,A.KODE,A.NAMA,A.GAMBAR,A.STD_BELI,A.STD_JUAL,A.QTY,A.SATUAN,A.TRACKING,A.JUMLAH,A.GD,A.INPOS,A.SN,A.BUKTI,A.RELASI,A.HARGA_BELI,A.SORT1,A.SORT2,A.TGL FROM LPERSEDIAANAKHIRTemp AS A INNER JOIN (SELECT SN,MAX(INPOS) AS INPOS FROM LPERSEDIAANAKHIRTemp WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "' GROUP BY SN) AS B ON A.SN=B.SN AND A.INPOS=B.INPOS WHERE A.MK='M' AND A.UID='" & MySqlHelper.EscapeString(sUserName) & "' "
            ' Warehouse filters apply after the latest movement is chosen, so a serial that left
            ' the warehouse is not counted there. If only txtGD_s is filled, the range runs from
            ' the lowest code up to it.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "AND A.GD='" & MySqlHelper.EscapeString(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_s.Text <> "" Then
                BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "AND (A.GD BETWEEN '" & MySqlHelper.EscapeString(txtGD_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtGD_s.Text) & "') " & vbCrLf
            End If
            ' With no warehouse chosen, a single-branch setup with MSYSTEM.MLOGIN_GD = "0" limits
            ' non-ADMINISTRATOR users (case-insensitive) to warehouses listed for them in
            ' MLOGIN_GD. Users who have a GD='SG' row are exempt, and a user with no rows sees
            ' nothing.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") = False Then
                                BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If
            ' The condition checks the code box, but the comparison uses the name box, because
            ' RELASI stores names. It is an exact match.
            If txtSupp_d.Text <> "" Then
                BELREVEX.CELLULAR.sSQL = BELREVEX.CELLULAR.sSQL & "AND A.RELASI='" & MySqlHelper.EscapeString(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(BELREVEX.CELLULAR.sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
