' Tracks how often a transaction document has been printed and locks it once a system-wide print
' limit is reached. It also records which user has a document open in the LOCKED table and checks
' that record before another user may edit it. A third part looks up an item's latest cost price.
' UpdateCetakFaktur maps a transaction kind to a header table and key column, may set LOCKED='Y'
' on the row, and then increments ICETAK. LOCKED, UNLOCKED and bFakturLocked write, clear and read
' the same LOCKED rows. Every routine builds SQL in the shared module-level sSQL string and
' reports exceptions in a message box instead of raising them.
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModulGlobal
Imports QuaviFen.ModuleOther
Imports QuaviFen.ModuleProject.eFaktur
Imports QuaviFen.ModuleProject.eHarga
Imports QuaviFen.ModuleProject.eItem
Imports QuaviFen.ModuleProject.eJTrans
Imports QuaviFen.ModuleProject.eStock
Imports QuaviFen.ModuleProject.eType
Imports QuaviFen.ModuleProject.eVoucher
Partial Module ModuleProject

    ''' <summary>
    ''' Called once per print of a document. The Select picks the header table and key column for
    ''' the transaction kind; only some kinds also run the print-limit lock check. The counter
    ''' increment after the Select then applies to every mapped kind. The check reads ICETAK before
    ''' that increment, so it sees the number of prints made before this one.
    ''' </summary>
    Public Sub UpdateCetakFaktur(ByVal JenisTransaksi As eJTrans, ByVal sFaktur As String)
        Try
            Dim TableOnDB As String = ""
            Dim FieldNoFaktur As String = ""
            ' Holds one less than the MSYSTEM setting, so locking starts on the print whose number
            ' equals the setting. Example with the setting at 3: ICETAK 0 gives 0<2, no lock, and
            ' becomes 1. ICETAK 1 gives 1<2, no lock, and becomes 2. ICETAK 2 fails 2<2, so the
            ' row is locked and ICETAK becomes 3, making the third print the one that locks.
            Dim BATAS_CETAK_FAKTUR As Integer = (CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) - 1)
            Select Case JenisTransaksi
                Case eJTrans.TransaksiBeliA
                    TableOnDB = "TBELIA"
                    FieldNoFaktur = "NO_FAKTUR"
                    ' A setting of zero or less turns off locking for this kind. ICETAK is still
                    ' incremented below. The setting is read again inside each case rather than
                    ' reused from BATAS_CETAK_FAKTUR.
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        ' Reads as iCT >= BATAS_CETAK_FAKTUR. Once reached, every later print sets
                        ' LOCKED='Y' again on a row that already holds it.
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            ' Sets only the LOCKED flag on the header row whose key column equals
                            ' sFaktur. Detail rows are not touched here.
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TransaksiRBeliA
                    TableOnDB = "TRETURBELIA"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TransaksiJualA
                    TableOnDB = "TJUALA"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TransaksiRJualA
                    TableOnDB = "TRETURJUALA"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                ' Refund documents are keyed by NO_NOTA instead of NO_FAKTUR, so the lock and the
                ' increment both match on that column.
                Case eJTrans.RefundBeliA
                    TableOnDB = "TREFUNDBELIA"
                    FieldNoFaktur = "NO_NOTA"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.RefundJualA
                    TableOnDB = "TREFUNDJUALA"
                    FieldNoFaktur = "NO_NOTA"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                ' Payment, debit note, receipt and credit note documents are keyed by VOUCHER.
                Case eJTrans.PembayaranHutangA
                    TableOnDB = "TPEMBAYARANA"
                    FieldNoFaktur = "VOUCHER"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.NotaDebetA
                    TableOnDB = "TNOTADEBETA"
                    FieldNoFaktur = "VOUCHER"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.PenerimaanPiutangA
                    TableOnDB = "TPENERIMAANA"
                    FieldNoFaktur = "VOUCHER"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.NotaKreditA
                    TableOnDB = "TNOTAKREDITA"
                    FieldNoFaktur = "VOUCHER"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                ' Cases like this one only choose a table and key column. Their documents get the
                ' ICETAK increment but are never locked by the print limit here.
                Case eJTrans.PersediaanAwalA
                    TableOnDB = "TPERSEDIAANAWALA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.HutangAwalA
                    TableOnDB = "THUTANGDAGANGAWAL"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.PiutangAwalA
                    TableOnDB = "TPIUTANGDAGANGAWAL"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.TransferGudangA
                    TableOnDB = "TTRANSFERGUDANGA"
                    FieldNoFaktur = "NO_NOTA"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TukarTambahBarang
                    TableOnDB = "TTUKARTAMBAHA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.KasMasukA
                    ' Both KasMasukA and KasKeluarA map to the same TKas table and NO_FAKTUR
                    ' column, so both kinds count prints on the same rows.
                    TableOnDB = "TKas"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.KasKeluarA
                    TableOnDB = "TKas"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.POSA
                    TableOnDB = "TPOSA"
                    FieldNoFaktur = "INV"
                Case eJTrans.TukarSNBeliA
                    TableOnDB = "TTUKARSNBELI"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TukarSNJualA
                    TableOnDB = "TTUKARSNJUAL"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.PengajuanRefundBeliA
                    TableOnDB = "TPENGAJUANREFUNDBELIA"
                    FieldNoFaktur = "NO_NOTA"
                Case eJTrans.PengajuanRefundJualA
                    TableOnDB = "TPENGAJUANREFUNDJUALA"
                    FieldNoFaktur = "NO_NOTA"
                Case eJTrans.AdjustmentStockA
                    TableOnDB = "TADJUSTMENTSTOCKA"
                    FieldNoFaktur = "NO_FAKTUR"
                ' JualA uses the same TJUALA table as TransaksiJualA but has no lock check. A
                ' print under this kind only raises ICETAK, which still moves that document closer
                ' to the limit for later TransaksiJualA prints.
                Case eJTrans.JualA
                    TableOnDB = "TJUALA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.ServiceA
                    TableOnDB = "TSERVICEA"
                    FieldNoFaktur = "NO_ORDER"
                Case eJTrans.KerjaServiceA
                    TableOnDB = "TKERJASERVICEA"
                    FieldNoFaktur = "NO_KERJA"
                Case eJTrans.KirimServiceA
                    TableOnDB = "TKIRIMSERVICEA"
                    FieldNoFaktur = "NO_NOTA"
                Case eJTrans.NotaSerService
                    TableOnDB = "TPOTONGNOTASERVICE"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.SwapStockService
                    TableOnDB = "TSWAPSTOCKSERVICE"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.KembaliServiceA
                    TableOnDB = "TKEMBALISERVICEA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.PengembalianServiceA
                    TableOnDB = "TPENGEMBALIANSERVICEA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.BatalService
                    TableOnDB = "TREJECTSERVICE"
                    FieldNoFaktur = "NO_ORDER"
                Case eJTrans.JurnalUmumA
                    TableOnDB = "TJurnalUmumA"
                    FieldNoFaktur = "VOUCHER"
                Case eJTrans.GantiReturA
                    TableOnDB = "TGantiReturA"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.TerimaReturA
                    TableOnDB = "TTerimaReturA"
                    FieldNoFaktur = "NO_FAKTUR"
                    If CInt(GetFieldValue("MSYSTEM", "", "BATAS_CETAK_FAKTUR", "")) > 0 Then
                        Dim iCT As Integer = GetFieldValue(TableOnDB, (FieldNoFaktur & "='" & sFaktur & "'"), "ICETAK", "")
                        If Not iCT < BATAS_CETAK_FAKTUR Then
                            sSQL = "UPDATE " & TableOnDB & " SET LOCKED='Y' WHERE " & FieldNoFaktur & "='" & sFaktur & "'"
                            ExecuteSQL(sSQL)
                        End If
                    End If
                Case eJTrans.HargaBeli
                    TableOnDB = "TUMBELI"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.HargaJual
                    TableOnDB = "TUMJUAL"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.StockOpname
                    TableOnDB = "TSTOCKOPNAMEA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.TambilPOIN
                    TableOnDB = "TAMBILPOINA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.GantiRetur2A
                    TableOnDB = "TGANTIRETUR2A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.TerimaRetur2
                    TableOnDB = "TTERIMARETUR2A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.PotongNota1A
                    TableOnDB = "TPOTONGNOTA1A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.PotongNota2A
                    TableOnDB = "TPOTONGNOTA2A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.ReturBeli2A
                    TableOnDB = "TRETURBELI2A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.ReturJual2A
                    TableOnDB = "TRETURJUAL2A"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.TerimaUang2A
                    TableOnDB = "TTERIMAUANGA"
                    FieldNoFaktur = "NO_FAKTUR"
                Case eJTrans.GantiUangA
                    TableOnDB = "TGANTIUANGA"
                    FieldNoFaktur = "NO_FAKTUR"
            End Select
            ' Master documents have no print counter, so the routine leaves before any update.
            If JenisTransaksi = eJTrans.Master Then Exit Sub
            ' This runs after the lock check on purpose, so the check above sees the count from
            ' before the current print. The key is passed as parameter @p0, while the table and
            ' column names are concatenated from the Select.
            sSQL = "UPDATE " & TableOnDB & " SET ICETAK=ICETAK+1 WHERE " & FieldNoFaktur & "=@p0"
            ExecuteSQLParam(sSQL, sFaktur)
        Catch ex As Exception

            ' Failures are shown to the user and swallowed. The caller cannot tell whether the
            ' count or the lock was written.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records that the current user has the document BUKTI of form JFORM open, stamped with
    ''' today's date. bFakturLocked reads these rows, and UNLOCKED removes them.
    ''' </summary>
    Public Sub LOCKED(ByVal JFORM As eJTrans, ByVal BUKTI As String)
        Try
            ' The INSERT has no column list, so it depends on LOCKED's columns being ordered user,
            ' form, document, date. JFORM is concatenated as its numeric enum value, and the date
            ' uses the yyyy/MM/dd text format.
            sSQL = "INSERT INTO LOCKED VALUES ('" & sUserName & "'," & JFORM & ",@p0,'" & Strings.Format(Now, "yyyy/MM/dd") & "')"
            ExecuteSQLParam(sSQL, BUKTI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases every LOCKED row belonging to sUserName, across all forms and documents. One call
    ''' therefore frees everything this user has open.
    ''' </summary>
    Public Sub UNLOCKED(ByVal JFORM As eJTrans, ByVal USERNAME As String)
        Try
            ' The existence check comes first, so the DELETE runs only when the user has at least
            ' one row.
            If bValidFieldValue("LOCKED", "USERNAME='" & sUserName & "'") Then
                sSQL = "DELETE FROM LOCKED WHERE USERNAME='" & sUserName & "'"
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when a LOCKED row for this form and document exists and belongs to a
    ''' different user than sUserName. In that case it also shows who holds the document. If no row
    ''' exists, or the row is the current user's own, it returns False so the user may edit.
    ''' </summary>
    Public Function bFakturLocked(ByVal JFORM As eJTrans, ByVal BUKTI As String) As Boolean
        Try
            ' The user names are compared in upper case, so "admin" and "ADMIN" count as the same
            ' user and give False. BUKTI is escaped with MySqlHelper.EscapeString before being
            ' placed inside quotes.
            If Not sUserName.ToUpper = GetFieldValue("LOCKED", "JFORM=" & JFORM & " AND BUKTI='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(BUKTI) & "'", "USERNAME", "").ToString.ToUpper Then
                If bValidFieldValue("LOCKED", "JFORM=" & JFORM & " AND BUKTI='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(BUKTI) & "'") Then
                    ' The message text names the user stored on the lock row. The True result
                    ' tells the caller not to open the document for changes.
                    MsgBox("Tidak bisa ubah. Karena faktur " & BUKTI & " sedang di buka oleh " & GetFieldValue("LOCKED", "JFORM=" & JFORM.GetHashCode() & " AND BUKTI='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(BUKTI) & "'", "USERNAME", ""), vbInformation, "Message")
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' After an exception the function reaches its end without a Return, so Visual Basic
            ' gives the default value False.
            MsgBox(ex.Message)
        End Try
    End Function

    Public Sub SetItemQty(ByVal sKLP As String, _
                          ByVal sKODE As String, _
                          ByVal dQty As Double, _
                          ByVal eTipe As eType, _
                          ByVal sGD As String)
        Try


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the HARGA from the most recent opening-stock or purchase detail row for item
    ''' KLP/KODE whose INPOS is strictly below the INPOS passed in. It returns 0 when there is no
    ''' such row.
    ''' </summary>
    Public Function GetHargaModalAkhir(ByVal KLP As String, ByVal KODE As String, ByVal INPOS As String) As Double
        Try
            ' Setting the result first means an error from the query still leaves the function
            ' returning 0.
            GetHargaModalAkhir = 0.0
            sSQL = "SELECT IFNULL(T1.DHARGA,0) AS HPP from (" & vbCrLf
            ' The strict less-than leaves out the row at INPOS itself. Example: an opening-stock
            ' row at INPOS 5 with price 1000 and a purchase at INPOS 8 with price 1200. INPOS 9
            ' returns 1200, INPOS 8 returns 1000, and INPOS 5 returns 0.
            sSQL &= "SELECT B.NO_FAKTUR,B.HARGA AS DHARGA,B.INPOS FROM TPERSEDIAANAWALB B WHERE B.KLP=@p0 AND B.KODE=@p1 AND B.INPOS<@p2 " & vbCrLf
            sSQL &= "union all" & vbCrLf
            sSQL &= "SELECT B.NO_FAKTUR,B.HARGA AS DHARGA,B.INPOS FROM TBELIB B WHERE B.KLP=@p0 AND B.KODE=@p1 AND B.INPOS<@p2 " & vbCrLf
            ' UNION ALL merges both sources, keeping rows that are the same in each. Sorting by
            ' INPOS descending with LIMIT 1 then takes the single latest row before the given
            ' position.
            sSQL &= ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim msDs As New DataSet
            ' The three values bind to @p0, @p1 and @p2 in that order. @p0 and @p1 are each used
            ' twice, once in each half of the union.
            msDs = ModuleSales.GetDataSetParam("HPP", sSQL, KLP, KODE, INPOS)
            If msDs.Tables("HPP").Rows.Count > 0 Then
                ' IFNULL in the SELECT turns a null HARGA into 0, so a row without a price also
                ' yields 0.
                GetHargaModalAkhir = msDs.Tables("HPP").Rows(0).Item("HPP")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Module
