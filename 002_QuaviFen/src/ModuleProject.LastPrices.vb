' Looks up HARGA values from the MySQL transaction tables, either for one serial (SN) or for an
' item given by KLP and KODE, and checks whether an item still has later transactions. Each
' function builds its query in the module-level sSQL variable, escapes every input with
' EscapeSqlText, runs the query through GetDataSet and reads row 0 of the table name it passed in.
' The SN lookups work in two steps: the first query picks the latest source row and its INPOS, and
' the second query looks only at refund rows whose INPOS is greater than that one. Every function
' catches its own exceptions and returns 0 or False instead of throwing.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Module ModuleProject

    ''' <summary>
    ''' Takes the HARGA of the SN's latest row, by INPOS, across the TPERSEDIAANAWAL, TBELI and
    ''' TTERIMARETUR detail tables, then subtracts refunds recorded after it. Example: latest HARGA
    ''' 1,000,000, plus two later TREFUNDBELIB rows each with HARGA_LAMA-HARGA of 50,000, gives
    ''' 900,000. If the SN appears in none of the three sources, the result is 0.
    ''' </summary>
    Public Function GetHargaTransferGudang(ByVal SN As String) As Double
        Try
            ' SN is placed inside quoted literals in all three branches, so it is escaped once up
            ' front.
            SN = EscapeSqlText(SN)
            Dim HARGA As Double = 0
            ' All three branches select the same two columns so UNION ALL can stack them, and the
            ' outer ORDER BY INPOS DESC LIMIT 1 keeps only the latest row across all sources.
            sSQL = "SELECT T1.HARGA,T1.INPOS FROM(" & vbCrLf
            sSQL = sSQL & "SELECT B.HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' " & vbCrLf
            sSQL += ") T1 ORDER BY T1.INPOS DESC LIMIT 1;" & vbCrLf
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            ' With no source row, HARGA stays 0 and the refund query is skipped.
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                HARGA = CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))

                ' COALESCE turns an empty sum into 0, so a row always comes back even when no
                ' refund follows. The INPOS read from the first result is escaped again because it
                ' is put back into quoted SQL text.
                sSQL = "SELECT COALESCE(SUM(B.HARGA_LAMA-B.HARGA),0) AS HARGA FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' AND C.INPOS>'" & EscapeSqlText(dsTemp.Tables("HARGA").Rows(0)("INPOS").ToString) & "' "
                Dim dsTemp2 As DataSet = New DataSet
                dsTemp2 = GetDataSet("REFUND", sSQL)
                ' The total drop of all such refunds is deducted.
                If dsTemp2.Tables("REFUND").Rows.Count > 0 Then
                    HARGA -= CDbl(dsTemp2.Tables("REFUND").Rows(0)("HARGA"))
                End If
            End If

            Return HARGA
        Catch ex As Exception
            ' Unlike the other lookups in this module, this one shows the error to the user before
            ' returning 0.
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the HARGA from the purchase whose TBELIA.TGL is latest for this KLP and KODE. The
    ''' result is 0 both when the item was never purchased and when the query fails, so callers
    ''' cannot tell the two cases apart.
    ''' </summary>
    Public Function GetHargaBeliTerakhir(ByVal KLP As String, ByVal KODE As String) As Double
        Try
            KLP = EscapeSqlText(KLP)
            KODE = EscapeSqlText(KODE)
            sSQL = "SELECT B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                Return CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' This overload only looks at purchase rows entered before the given INPOS, which gives the
    ''' previous purchase HARGA relative to a known entry. The winner is still chosen by TGL, not by
    ''' INPOS.
    ''' </summary>
    Public Function GetHargaBeliTerakhir(ByVal KLP As String, ByVal KODE As String, ByVal INPOS As String) As Double
        Try
            KLP = EscapeSqlText(KLP)
            KODE = EscapeSqlText(KODE)
            INPOS = EscapeSqlText(INPOS)
            ' The strict less-than leaves out the row that has exactly the given INPOS.
            sSQL = "SELECT B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' " & _
                "AND B.INPOS<'" & INPOS & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                Return CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sale counterpart of the first GetHargaBeliTerakhir overload: it reads TJUALA and TJUALB,
    ''' picks the latest TGL, and returns 0 when there is no sale or the query fails.
    ''' </summary>
    Public Function GetHargaJualTerakhir(ByVal KLP As String, ByVal KODE As String) As Double
        Try
            KLP = EscapeSqlText(KLP)
            KODE = EscapeSqlText(KODE)
            sSQL = "SELECT B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                Return CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetHargaTransferGudang, a later refund does not reduce the HARGA here. The HARGA of
    ''' the latest refund row after the chosen entry is returned in its place.
    ''' </summary>
    Public Function GetHargaBeliImeiTerakhir(ByVal SN As String) As Double
        Try
            SN = EscapeSqlText(SN)
            sSQL = "SELECT T1.* FROM(" & vbCrLf
            ' Each derived table applies its own ORDER BY TGL DESC LIMIT 1, so every source adds
            ' at most one row and the union holds at most three.
            sSQL = sSQL & "SELECT TA.* FROM(SELECT A.TGL,B.HARGA,C.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY A.TGL DESC LIMIT 1) TA" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.* FROM(SELECT A.TGL,B.HARGA,C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY A.TGL DESC LIMIT 1) TA" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.* FROM(SELECT A.TGL,B.HARGA,C.INPOS FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY A.TGL DESC LIMIT 1) TA" & vbCrLf
            sSQL += ") T1 ORDER BY T1.TGL DESC LIMIT 1"
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                ' The INPOS of the winning row becomes the cutoff for the refund search.
                Dim INPOS As String = EscapeSqlText(dsTemp.Tables("HARGA").Rows(0)("INPOS").ToString)
                ' The refund tables join header to lines on NO_NOTA rather than NO_FAKTUR, and the
                ' highest INPOS among the later refunds wins.
                sSQL = "SELECT A.TGL,B.HARGA,C.INPOS FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' AND C.INPOS>'" & INPOS & "' " & _
                    "ORDER BY C.INPOS DESC LIMIT 1"
                Dim dsTemp2 As DataSet = New DataSet
                dsTemp2 = GetDataSet("HARGA2", sSQL)
                If dsTemp2.Tables("HARGA2").Rows.Count > 0 Then
                    Return CDbl(dsTemp2.Tables("HARGA2").Rows(0)("HARGA"))
                Else
                    ' No refund follows the chosen entry, so the entry's own HARGA is returned.
                    Return CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))
                End If
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Sale-side mirror of GetHargaBeliImeiTerakhir: it reads the TJUAL and TGANTIRETUR sources,
    ''' and TREFUNDJUAL rows after the chosen entry override the HARGA.
    ''' </summary>
    Public Function GetHargaJualImeiTerakhir(ByVal SN As String) As Double
        Try
            SN = EscapeSqlText(SN)
            sSQL = "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT TA.* FROM(SELECT A.TGL,B.HARGA,C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY A.TGL DESC LIMIT 1) TA" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.* FROM(SELECT A.TGL,B.HARGA,C.INPOS FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY A.TGL DESC LIMIT 1) TA" & vbCrLf
            sSQL += ") T1 ORDER BY T1.TGL DESC LIMIT 1"
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("HARGA", sSQL)
            If dsTemp.Tables("HARGA").Rows.Count > 0 Then
                Dim INPOS As String = EscapeSqlText(dsTemp.Tables("HARGA").Rows(0)("INPOS").ToString)
                sSQL = "SELECT A.TGL,B.HARGA,C.INPOS FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' AND C.INPOS>'" & INPOS & "' " & _
                    "ORDER BY C.INPOS DESC LIMIT 1"
                Dim dsTemp2 As DataSet = New DataSet
                dsTemp2 = GetDataSet("HARGA2", sSQL)
                If dsTemp2.Tables("HARGA2").Rows.Count > 0 Then
                    Return CDbl(dsTemp2.Tables("HARGA2").Rows(0)("HARGA"))
                Else
                    Return CDbl(dsTemp.Tables("HARGA").Rows(0)("HARGA"))
                End If
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when no row for this KLP and KODE in any listed table has an INPOS above
    ''' the given one. Otherwise it shows the KET of the latest such row and returns False. A
    ''' failing query also returns False, so an error blocks the action rather than allowing it.
    ''' </summary>
    Public Function bT2DeleteIsValid(ByVal INPOS As String, ByVal KLP As String, ByVal KODE As String) As Boolean
        Try
            INPOS = EscapeSqlText(INPOS)
            KLP = EscapeSqlText(KLP)
            KODE = EscapeSqlText(KODE)
            sSQL = "SELECT T1.* FROM(" & vbCrLf
            ' Each branch returns INPOS plus a KET label built from a bracketed tag, the document
            ' number and, where joined, the party name. Because the joins to MSUPPLIER and
            ' MPELANGGAN are inner joins, rows whose party code is missing from the master table
            ' are not found.
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[PERSEDIAAN AWAL] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' TTUKARTAMBAHB rows are split by TIPE_BARANG: 'M' rows are joined to the supplier and
            ' tagged <+>, while 'K' rows below are joined to the customer and tagged <->.
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[TUKAR TAMBAH] <+> ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTUKARTAMBAHA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The transfer branches join no party table, so their KET carries only the tag,
            ' without a document number or name.
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[TRANSFER GUDANG] <-> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[TRANSFER GUDANG] <+> ') AS KET FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[TUKAR TAMBAH] <-> ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TTUKARTAMBAHA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE inner join TTUKARTAMBAHB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[RETUR PENJUALAN] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[RETUR PEMBELIAN] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The MK value splits adjustment rows into a MASUK label (<+>) and a KELUAR label
            ' (<->).
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[ADJUSTMENT STOCK] <+> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[ADJUSTMENT STOCK] <-> ', A.NO_FAKTUR, '  ') AS KET FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' POS rows are keyed by INV instead of NO_FAKTUR, and INV is what appears in the KET
            ' label.
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[POS] ', A.INV, '  ') AS KET FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[TERIMA RETUR] ', A.NO_FAKTUR, '  ', MSUPPLIER.NAMA) AS KET FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.INPOS,CONCAT('[GANTI RETUR] ', A.NO_FAKTUR, '  ', MPELANGGAN.NAMA) AS KET FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE B.INPOS>'" & INPOS & "' AND B.KLP='" & KLP & "' AND B.KODE='" & KODE & "'" & vbCrLf
            ' Sorting by INPOS descending puts the latest later transaction in row 0, which is the
            ' one named in the message.
            sSQL += ") T1 ORDER BY T1.INPOS DESC" & vbCrLf
            Dim dsTemp As DataSet = New DataSet
            dsTemp = GetDataSet("T2", sSQL)
            If dsTemp.Tables("T2").Rows.Count > 0 Then
                ' Only the first conflicting transaction is reported, even when several exist.
                MsgBox("Barang sudah digunakan di transaksi lain." & vbCrLf & dsTemp.Tables("T2").Rows(0)("KET").ToString & " ", MsgBoxStyle.Information)
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
