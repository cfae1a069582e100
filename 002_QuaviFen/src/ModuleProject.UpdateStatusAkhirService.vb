' Rebuilds the STATUS_SERVICE rows for one serial number and then patches them from the service,
' swap, send-out and return tables. UpdateStatusAkhirService first deletes the serial's rows and
' re-inserts them from GetQueryStatusService. It then copies KLP, KODE, NAMA and the other
' descriptive columns from the newest TSERVICEB row, reached directly, through a swap, or through
' STATUS_SN. Location, ownership and customer fields are set after that, and STATUS_SN,
' TPOTONGNOTASERVICE and TSWAPSTOCKSERVICE are written back. EscSqlBaris escapes a fetched row in
' place so its strings can be pasted into SQL.
Imports BELREVEX.CELLULAR

Partial Module ModuleProject
    ''' <summary>
    ''' The order of steps matters, because later steps read STATUS_SERVICE back through
    ''' GetFieldValue and so see what the insert and earlier updates wrote. Errors are shown in a
    ''' message box and not rethrown. Since the DELETE runs first, an exception part way through
    ''' leaves the serial's STATUS_SERVICE rows missing or only partly updated.
    ''' </summary>
    Public Sub UpdateStatusAkhirService(ByVal sSN As String)
        Try
            ' GetQueryStatusService escapes the serial itself, so it is given the serial as typed.
            Dim sSNAsli As String = sSN
            ' From here on, sSN holds the text form that is pasted inside quotes in literal SQL,
            ' while sSNAsli keeps the serial as typed.
            sSN = SqlTextStatusSN(sSN)
            ExecuteSQL("DELETE FROM STATUS_SERVICE WHERE SN='" & sSN & "'")

            ' The same query runs twice. It runs here to test whether the serial has any status at
            ' all, and again as the subquery of the INSERT.
            sSQL = GetQueryStatusService(sSNAsli, True, True)
            Dim dsSN As New DataSet
            dsSN = GetDataSet("SN", sSQL)
            If dsSN.Tables("SN").Rows.Count > 0 Then
                Dim sNamaBarang As String = ""
                ' The newest TSERVICEB row by INPOS supplies NAMA, which is escaped before it is
                ' embedded. With no such row, NAMA is inserted empty.
                sSQL = "SELECT * FROM TSERVICEB WHERE SN='" & sSN & "' ORDER BY INPOS DESC LIMIT 1"
                Dim dsNamaBarang As New DataSet
                dsNamaBarang = GetDataSet("SN", sSQL)
                If dsNamaBarang.Tables("SN").Rows.Count > 0 Then sNamaBarang = SqlTextStatusSN(dsNamaBarang.Tables("SN").Rows(0)("NAMA").ToString)

                ' INSERT ... SELECT copies every row the status query returns, not only the first,
                ' and gives each the same NAMA with MILIK set to N. MILIK becomes Y further down
                ' only when STATUS_SN marks the serial with MK M.
                sSQL = "INSERT INTO STATUS_SERVICE(SN,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,GD2,HARGA,KET,KLP,KODE,NAMA,MILIK,LOKASI)" & vbCrLf
                sSQL = sSQL & "SELECT TB1.SN,TB1.MK,TB1.INPOS,TB1.JFORM,TB1.NFORM,TB1.BUKTI,TB1.REF,TB1.TGL,TB1.RELASI,TB1.NRELASI,TB1.GD,TB1.GD2,TB1.HARGA,TB1.KET,TB1.KLP,TB1.KODE,'" & sNamaBarang & "' AS NAMA,'N' AS MILIK,TB1.LOKASI FROM(" & GetQueryStatusService(sSNAsli, True, True) & ") TB1"

                Call ExecuteSQL(sSQL)
                ' This repeats the earlier TSERVICEB lookup, but keeps the full row so that its
                ' columns can be copied.
                sSQL = "SELECT * FROM TSERVICEB WHERE SN='" & sSN & "' ORDER BY INPOS DESC LIMIT 1"
                Dim ds As New DataSet
                ds = GetDataSet("TSERVICEB", sSQL)
                If ds.Tables("TSERVICEB").Rows.Count > 0 Then
                    ' EscSqlBaris rewrites the row's string columns in place, so every ToString
                    ' below already yields escaped text. Date columns are not strings; they are
                    ' formatted through CDate, which throws on a null date and sends control to
                    ' the catch.
                    EscSqlBaris(ds.Tables("TSERVICEB").Rows(0))
                    sSQL = "UPDATE STATUS_SERVICE SET KLP='" & ds.Tables("TSERVICEB").Rows(0)("KLP").ToString & "',KODE='" & ds.Tables("TSERVICEB").Rows(0)("KODE").ToString & "',NAMA='" & ds.Tables("TSERVICEB").Rows(0)("NAMA").ToString & "',"
                    sSQL = sSQL & "SUPP='" & ds.Tables("TSERVICEB").Rows(0)("SUPP").ToString & "',FAKTUR_BELI='" & ds.Tables("TSERVICEB").Rows(0)("FAKTUR_BELI").ToString & "',"
                    sSQL = sSQL & "TGL_BELI='" & CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_BELI")).ToString("yyyy/MM/dd") & "',THN_BELI='" & ds.Tables("TSERVICEB").Rows(0)("THN_BELI").ToString & "',"
                    sSQL = sSQL & "BLN_BELI='" & ds.Tables("TSERVICEB").Rows(0)("BLN_BELI").ToString & "',HARI_BELI='" & ds.Tables("TSERVICEB").Rows(0)("HARI_BELI").ToString & "',"
                    sSQL = sSQL & "PELANGGAN='" & ds.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "',NPELANGGAN='" & ds.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString & "',"
                    sSQL = sSQL & "FAKTUR_JUAL='" & ds.Tables("TSERVICEB").Rows(0)("FAKTUR_JUAL").ToString & "',TELP='" & ds.Tables("TSERVICEB").Rows(0)("TELP").ToString & "',"
                    sSQL = sSQL & "TGL_JUAL='" & CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_JUAL")).ToString("yyyy/MM/dd") & "',THN_JUAL='" & ds.Tables("TSERVICEB").Rows(0)("THN_JUAL").ToString & "',"
                    sSQL = sSQL & "BLN_JUAL='" & ds.Tables("TSERVICEB").Rows(0)("BLN_JUAL").ToString & "',HARI_JUAL='" & ds.Tables("TSERVICEB").Rows(0)("HARI_JUAL").ToString & "',"
                    sSQL = sSQL & "KERUSAKAN1='" & ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN1").ToString & "',KERUSAKAN2='" & ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN2").ToString & "',"
                    sSQL = sSQL & "KERUSAKAN3='" & ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN3").ToString & "',SEBAB1='" & ds.Tables("TSERVICEB").Rows(0)("SEBAB1").ToString & "',"
                    sSQL = sSQL & "SEBAB2='" & ds.Tables("TSERVICEB").Rows(0)("SEBAB2").ToString & "',SEBAB3='" & ds.Tables("TSERVICEB").Rows(0)("SEBAB3").ToString & "',"
                    sSQL = sSQL & "SEBAB_KET='" & ds.Tables("TSERVICEB").Rows(0)("SEBAB_KET").ToString & "',GARANSI='" & ds.Tables("TSERVICEB").Rows(0)("GARANSI").ToString & "',"
                    sSQL = sSQL & "GARANSI_KET='" & ds.Tables("TSERVICEB").Rows(0)("GARANSI_KET").ToString & "',KELENGKAPAN1='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN1").ToString & "',"
                    sSQL = sSQL & "KELENGKAPAN2='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN2").ToString & "',KELENGKAPAN3='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN3").ToString & "',"
                    sSQL = sSQL & "KELENGKAPAN4='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN4").ToString & "',KELENGKAPAN5='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN5").ToString & "',"
                    sSQL = sSQL & "KELENGKAPAN6='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN6").ToString & "',KELENGKAPAN7='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN7").ToString & "',"
                    sSQL = sSQL & "KELENGKAPAN8='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN8").ToString & "',KELENGKAPAN9='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN9").ToString & "',"
                    sSQL = sSQL & "KELENGKAPAN_KET='" & ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN_KET").ToString & "',NO_KG='" & ds.Tables("TSERVICEB").Rows(0)("NO_KG").ToString & "',"
                    sSQL = sSQL & "TERM='" & ds.Tables("TSERVICEB").Rows(0)("TERM").ToString & "',TGL_FINISH='" & CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_FINISH")).ToString("yyyy/MM/dd") & "',"
                    sSQL = sSQL & "BIAYA='" & ds.Tables("TSERVICEB").Rows(0)("BIAYA").ToString & "',KONDISI='" & ds.Tables("TSERVICEB").Rows(0)("KONDISI").ToString & "',"
                    ' The WHERE clause matches every STATUS_SERVICE row with this serial, so all
                    ' rows inserted above receive the same details.
                    sSQL = sSQL & "KONDISI_KET='" & ds.Tables("TSERVICEB").Rows(0)("KONDISI_KET").ToString & "' WHERE SN='" & sSN & "'"
                    Call ExecuteSQL(sSQL)
                Else
                    'Jika tidak ada data TSERVICEB ,maka update berdasarkan dari TSWAPSTOCK
                    sSQL = "SELECT SN FROM TSWAPSTOCKSERVICE WHERE SN2='" & sSN & "' ORDER BY INPOS3 DESC LIMIT 1"
                    Dim dsSwap As New DataSet
                    dsSwap = GetDataSet("TSWAPSTOCKSERVICE", sSQL)
                    If dsSwap.Tables("TSWAPSTOCKSERVICE").Rows.Count > 0 Then
                        ' This serial is escaped here because it comes from a query result, not
                        ' from sSN.
                        sSQL = "SELECT * FROM TSERVICEB WHERE SN='" & SqlTextStatusSN(dsSwap.Tables("TSWAPSTOCKSERVICE").Rows(0)("SN").ToString) & "' ORDER BY INPOS DESC LIMIT 1"
                        Dim dsSB As New DataSet
                        dsSB = GetDataSet("TSERVICEB", sSQL)
                        If dsSB.Tables("TSERVICEB").Rows.Count > 0 Then
                            EscSqlBaris(dsSB.Tables("TSERVICEB").Rows(0))
                            ' The values come from the other serial's service row but are written
                            ' to the rows of the current serial.
                            sSQL = "UPDATE STATUS_SERVICE SET KLP='" & dsSB.Tables("TSERVICEB").Rows(0)("KLP").ToString & "',KODE='" & dsSB.Tables("TSERVICEB").Rows(0)("KODE").ToString & "',NAMA='" & dsSB.Tables("TSERVICEB").Rows(0)("NAMA").ToString & "',"
                            sSQL = sSQL & "SUPP='" & dsSB.Tables("TSERVICEB").Rows(0)("SUPP").ToString & "',FAKTUR_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("FAKTUR_BELI").ToString & "',"
                            sSQL = sSQL & "TGL_BELI='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_BELI")).ToString("yyyy/MM/dd") & "',THN_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("THN_BELI").ToString & "',"
                            sSQL = sSQL & "BLN_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("BLN_BELI").ToString & "',HARI_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("HARI_BELI").ToString & "',"
                            sSQL = sSQL & "PELANGGAN='" & dsSB.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "',NPELANGGAN='" & dsSB.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString & "',"
                            sSQL = sSQL & "FAKTUR_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("FAKTUR_JUAL").ToString & "',TELP='" & dsSB.Tables("TSERVICEB").Rows(0)("TELP").ToString & "',"
                            sSQL = sSQL & "TGL_JUAL='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_JUAL")).ToString("yyyy/MM/dd") & "',THN_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("THN_JUAL").ToString & "',"
                            sSQL = sSQL & "BLN_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("BLN_JUAL").ToString & "',HARI_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("HARI_JUAL").ToString & "',"
                            sSQL = sSQL & "KERUSAKAN1='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN1").ToString & "',KERUSAKAN2='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN2").ToString & "',"
                            sSQL = sSQL & "KERUSAKAN3='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN3").ToString & "',SEBAB1='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB1").ToString & "',"
                            sSQL = sSQL & "SEBAB2='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB2").ToString & "',SEBAB3='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB3").ToString & "',"
                            sSQL = sSQL & "SEBAB_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB_KET").ToString & "',GARANSI='" & dsSB.Tables("TSERVICEB").Rows(0)("GARANSI").ToString & "',"
                            sSQL = sSQL & "GARANSI_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("GARANSI_KET").ToString & "',KELENGKAPAN1='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN1").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN2='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN2").ToString & "',KELENGKAPAN3='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN3").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN4='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN4").ToString & "',KELENGKAPAN5='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN5").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN6='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN6").ToString & "',KELENGKAPAN7='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN7").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN8='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN8").ToString & "',KELENGKAPAN9='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN9").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN_KET").ToString & "',NO_KG='" & dsSB.Tables("TSERVICEB").Rows(0)("NO_KG").ToString & "',"
                            sSQL = sSQL & "TERM='" & dsSB.Tables("TSERVICEB").Rows(0)("TERM").ToString & "',TGL_FINISH='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_FINISH")).ToString("yyyy/MM/dd") & "',"
                            sSQL = sSQL & "BIAYA='" & dsSB.Tables("TSERVICEB").Rows(0)("BIAYA").ToString & "',KONDISI='" & dsSB.Tables("TSERVICEB").Rows(0)("KONDISI").ToString & "',"
                            sSQL = sSQL & "KONDISI_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("KONDISI_KET").ToString & "' WHERE SN='" & sSN & "'"
                            Call ExecuteSQL(sSQL)
                        End If
                    Else
                        'Jika tidak ada data TSERVICEB ,maka update berdasarkan dari STATUS_SN
                        sSQL = "UPDATE STATUS_SERVICE SET KLP='" & GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KLP", "").ToString & "',KODE='" & GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KODE", "").ToString & "' WHERE SN='" & sSN & "'"
                        Call ExecuteSQL(sSQL)
                    End If
                End If

                ' For S6B, the details are copied again, overwriting whatever the branches above
                ' wrote. They now come from the serial that TKEMBALISERVICEB pairs with this one
                ' through SN2, taking the newest line by INPOS2.
                If GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "JFORM", "").ToString = "S6B" Then
                    'Jika Swap Service Kembali
                    sSQL = "SELECT SN FROM TKEMBALISERVICEB WHERE SN2='" & sSN & "' ORDER BY INPOS2 DESC LIMIT 1"
                    Dim dsSwap As New DataSet
                    dsSwap = GetDataSet("TKEMBALISERVICEB", sSQL)
                    If dsSwap.Tables("TKEMBALISERVICEB").Rows.Count > 0 Then
                        sSQL = "SELECT * FROM TSERVICEB WHERE SN='" & SqlTextStatusSN(dsSwap.Tables("TKEMBALISERVICEB").Rows(0)("SN").ToString) & "' ORDER BY INPOS DESC LIMIT 1"
                        Dim dsSB As New DataSet
                        dsSB = GetDataSet("TSERVICEB", sSQL)
                        If dsSB.Tables("TSERVICEB").Rows.Count > 0 Then
                            EscSqlBaris(dsSB.Tables("TSERVICEB").Rows(0))
                            sSQL = "UPDATE STATUS_SERVICE SET KLP='" & dsSB.Tables("TSERVICEB").Rows(0)("KLP").ToString & "',KODE='" & dsSB.Tables("TSERVICEB").Rows(0)("KODE").ToString & "',NAMA='" & dsSB.Tables("TSERVICEB").Rows(0)("NAMA").ToString & "',"
                            sSQL = sSQL & "SUPP='" & dsSB.Tables("TSERVICEB").Rows(0)("SUPP").ToString & "',FAKTUR_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("FAKTUR_BELI").ToString & "',"
                            sSQL = sSQL & "TGL_BELI='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_BELI")).ToString("yyyy/MM/dd") & "',THN_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("THN_BELI").ToString & "',"
                            sSQL = sSQL & "BLN_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("BLN_BELI").ToString & "',HARI_BELI='" & dsSB.Tables("TSERVICEB").Rows(0)("HARI_BELI").ToString & "',"
                            sSQL = sSQL & "PELANGGAN='" & dsSB.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "',NPELANGGAN='" & dsSB.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString & "',"
                            sSQL = sSQL & "FAKTUR_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("FAKTUR_JUAL").ToString & "',TELP='" & dsSB.Tables("TSERVICEB").Rows(0)("TELP").ToString & "',"
                            sSQL = sSQL & "TGL_JUAL='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_JUAL")).ToString("yyyy/MM/dd") & "',THN_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("THN_JUAL").ToString & "',"
                            sSQL = sSQL & "BLN_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("BLN_JUAL").ToString & "',HARI_JUAL='" & dsSB.Tables("TSERVICEB").Rows(0)("HARI_JUAL").ToString & "',"
                            sSQL = sSQL & "KERUSAKAN1='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN1").ToString & "',KERUSAKAN2='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN2").ToString & "',"
                            sSQL = sSQL & "KERUSAKAN3='" & dsSB.Tables("TSERVICEB").Rows(0)("KERUSAKAN3").ToString & "',SEBAB1='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB1").ToString & "',"
                            sSQL = sSQL & "SEBAB2='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB2").ToString & "',SEBAB3='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB3").ToString & "',"
                            sSQL = sSQL & "SEBAB_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("SEBAB_KET").ToString & "',GARANSI='" & dsSB.Tables("TSERVICEB").Rows(0)("GARANSI").ToString & "',"
                            sSQL = sSQL & "GARANSI_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("GARANSI_KET").ToString & "',KELENGKAPAN1='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN1").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN2='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN2").ToString & "',KELENGKAPAN3='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN3").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN4='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN4").ToString & "',KELENGKAPAN5='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN5").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN6='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN6").ToString & "',KELENGKAPAN7='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN7").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN8='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN8").ToString & "',KELENGKAPAN9='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN9").ToString & "',"
                            sSQL = sSQL & "KELENGKAPAN_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("KELENGKAPAN_KET").ToString & "',NO_KG='" & dsSB.Tables("TSERVICEB").Rows(0)("NO_KG").ToString & "',"
                            sSQL = sSQL & "TERM='" & dsSB.Tables("TSERVICEB").Rows(0)("TERM").ToString & "',TGL_FINISH='" & CDate(dsSB.Tables("TSERVICEB").Rows(0)("TGL_FINISH")).ToString("yyyy/MM/dd") & "',"
                            sSQL = sSQL & "BIAYA='" & dsSB.Tables("TSERVICEB").Rows(0)("BIAYA").ToString & "',KONDISI='" & dsSB.Tables("TSERVICEB").Rows(0)("KONDISI").ToString & "',"
                            sSQL = sSQL & "KONDISI_KET='" & dsSB.Tables("TSERVICEB").Rows(0)("KONDISI_KET").ToString & "' WHERE SN='" & sSN & "'"
                            Call ExecuteSQL(sSQL)
                        End If
                    End If
                End If

                ' LOKASI is read back from the inserted status row. Only the values 9 and 2 lead
                ' to further changes; any other value leaves LOKASI and SUPP_EXTERNAL as inserted.
                Dim sLokasiProses As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "LOKASI", "").ToString
                If sLokasiProses = "9" Then
                    'Barang sudah diterima
                    Dim sJform As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "JFORM", "").ToString
                    Dim sPosisi As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "INPOS", "").ToString
                    Dim sLokasi As String = ""
                    Dim sSupp As String = ""
                    ' Only S4, S5 and S5B are reassigned from LOKASI 9; any other code keeps
                    ' LOKASI 9.
                    If sJform = "S4" OrElse sJform = "S5" OrElse sJform = "S5B" Then
                        ' The newest send-out line for the serial, by INPOS, decides the location.
                        ' A status INPOS greater than that line's INPOS gives LOKASI 2 with the
                        ' send-out's SUPP. Otherwise, and also when there is no send-out at all,
                        ' the result is LOKASI 1.
                        sSQL = "SELECT A.SUPP,B.INPOS FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE B.SN='" & sSN & "' ORDER BY B.INPOS DESC LIMIT 1"
                        Dim dsKirim As New DataSet
                        dsKirim = GetDataSet("TKIRIMSERVICEB", sSQL)
                        If dsKirim.Tables("TKIRIMSERVICEB").Rows.Count > 0 Then
                            If sPosisi > dsKirim.Tables("TKIRIMSERVICEB").Rows(0)("INPOS").ToString Then
                                sLokasi = "2"
                                sSupp = dsKirim.Tables("TKIRIMSERVICEB").Rows(0)("SUPP").ToString
                            Else
                                sLokasi = "1"
                            End If
                        Else
                            sLokasi = "1"
                        End If

                        ' sSupp is written even when it is empty, so SUPP_EXTERNAL is cleared for
                        ' LOKASI 1.
                        sSQL = "UPDATE STATUS_SERVICE SET LOKASI='" & sLokasi & "',SUPP_EXTERNAL='" & sSupp & "' WHERE SN='" & sSN & "'"
                        Call ExecuteSQL(sSQL)

                        ' An S4 kept at location 1 also gets MK K, while S5 and S5B keep the MK
                        ' from the status query.
                        If sJform = "S4" And sLokasi = "1" Then
                            sSQL = "UPDATE STATUS_SERVICE SET MK='K' WHERE SN='" & sSN & "'"
                            Call ExecuteSQL(sSQL)
                        End If
                    End If
                ElseIf sLokasiProses = "2" Then
                    ' DI SUPPLIER EXTERNAL
                    Dim sNotaKirim As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "BUKTI", "").ToString
                    ' For LOKASI 2, the status row's BUKTI is used as a TKIRIMSERVICEA note
                    ' number, and that note's SUPP fills SUPP_EXTERNAL.
                    Dim sSupp As String = GetFieldValue("TKIRIMSERVICEA", "NO_NOTA='" & sNotaKirim & "'", "SUPP", "").ToString
                    sSQL = "UPDATE STATUS_SERVICE SET SUPP_EXTERNAL='" & sSupp & "' WHERE SN='" & sSN & "'"
                    Call ExecuteSQL(sSQL)
                End If

                ' When STATUS_SN has MK M, SERVICE is set to Y there and MILIK to Y here.
                ' UpdateStatusAkhirSN deletes and re-inserts STATUS_SN without setting SERVICE, so
                ' this flag lasts only if that procedure runs before this one.
                If GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "MK", "") = "M" Then
                    sSQL = "UPDATE STATUS_SN SET SERVICE='Y' WHERE SN='" & sSN & "'"
                    Call ExecuteSQL(sSQL)

                    sSQL = "UPDATE STATUS_SERVICE SET MILIK='Y' WHERE SN='" & sSN & "'"
                    Call ExecuteSQL(sSQL)
                End If

                'Update Pelanggan
                sSQL = "SELECT PELANGGAN,NPELANGGAN FROM TSERVICEB WHERE SN='" & sSN & "' ORDER BY RECNUM DESC LIMIT 1"
                ' The customer fields come from the newest TSERVICEB row by RECNUM rather than by
                ' INPOS, and they overwrite what the detail copy set. When this serial has no
                ' service row, the customer copied from the swapped or returned serial is kept.
                Dim dsPel As New DataSet
                dsPel = GetDataSet("TSERVICEB", sSQL)
                If dsPel.Tables("TSERVICEB").Rows.Count > 0 Then
                    EscSqlBaris(dsPel.Tables("TSERVICEB").Rows(0))
                    sSQL = "UPDATE STATUS_SERVICE SET PELANGGAN='" & dsPel.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "',NPELANGGAN='" & dsPel.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString & "' WHERE SN='" & sSN & "' "
                    Call ExecuteSQL(sSQL)
                End If

                'Update Pelanggan Ketika Cari Item berdasarkan Semua Faktur Penjualan
                If GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "JFORM", "").ToString = "S4" Then
                    ' For S4, the newest TPOTONGNOTASERVICE entry by TGL receives the customer of
                    ' the latest service order, by RECNUM, dated on an earlier day. An order on
                    ' the same calendar day is excluded because DATE(A.TGL) must be strictly less.
                    ' With no earlier order, nothing changes.
                    Dim dsS4 As New DataSet
                    dsS4 = GetDataSet("S4", "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE WHERE SN='" & sSN & "' ORDER BY TGL DESC LIMIT 1")
                    If dsS4.Tables("S4").Rows.Count > 0 Then
                        sSQL = "SELECT B.PELANGGAN,B.NPELANGGAN FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & sSN & "' AND DATE(A.TGL)<'" & CDate(dsS4.Tables("S4").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "' ORDER BY B.RECNUM DESC LIMIT 1"
                        Dim dsPel2 As New DataSet
                        dsPel2 = GetDataSet("TSERVICEB", sSQL)
                        If dsPel2.Tables("TSERVICEB").Rows.Count > 0 Then
                            sSQL = "UPDATE TPOTONGNOTASERVICE SET PELANGGAN='" & dsPel2.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "' WHERE SN='" & sSN & "' AND NO_FAKTUR='" & dsS4.Tables("S4").Rows(0)("NO_FAKTUR").ToString & "' "
                            Call ExecuteSQL(sSQL)
                        End If
                    End If
                End If

                If GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "JFORM", "").ToString = "S5" Then
                    ' S5 does the same for the newest TSWAPSTOCKSERVICE entry, writing the
                    ' customer code into TERIMA.
                    Dim dsS5 As New DataSet
                    dsS5 = GetDataSet("S5", "SELECT NO_FAKTUR,TGL FROM TSWAPSTOCKSERVICE WHERE SN='" & sSN & "' ORDER BY TGL DESC LIMIT 1")
                    If dsS5.Tables("S5").Rows.Count > 0 Then
                        sSQL = "SELECT B.PELANGGAN,B.NPELANGGAN FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & sSN & "' AND DATE(A.TGL)<'" & CDate(dsS5.Tables("S5").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "' ORDER BY B.RECNUM DESC LIMIT 1"
                        Dim dsPel2 As New DataSet
                        dsPel2 = GetDataSet("TSERVICEB", sSQL)
                        If dsPel2.Tables("TSERVICEB").Rows.Count > 0 Then
                            sSQL = "UPDATE TSWAPSTOCKSERVICE SET TERIMA='" & dsPel2.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString & "' WHERE SN='" & sSN & "' AND NO_FAKTUR='" & dsS5.Tables("S5").Rows(0)("NO_FAKTUR").ToString & "'"
                            Call ExecuteSQL(sSQL)
                        End If
                    End If
                End If

                ' For S6B, the STATUS_SN row of this serial is built from the serial it replaced.
                ' That serial is found in TKEMBALISERVICEB through the first status row's BUKTI
                ' and SN2. The work is done only when CekSNDariPotongNotaPelanggan returns True
                ' for that serial and its INPOS.
                If GetFieldValue("STATUS_SERVICE", "SN='" & sSN & "'", "JFORM", "").ToString = "S6B" Then
                    'Jika Swap Service Kembali
                    Dim sSNLama As String = GetFieldValue("TKEMBALISERVICEB", "NO_FAKTUR='" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN2='" & sSN & "'", "SN", "").ToString
                    Dim sPosLama As String = GetFieldValue("TKEMBALISERVICEB", "NO_FAKTUR='" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN2='" & sSN & "'", "INPOS", "").ToString
                    If CekSNDariPotongNotaPelanggan(sSNLama, sPosLama) = True Then
                        Dim sKlp As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "KLP", "").ToString
                        Dim sKode As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "KODE", "").ToString
                        ' The INPOS of the new STATUS_SN row is INPOS2 from the return line, not
                        ' the old serial's INPOS used in the check above.
                        Dim sInpos As String = GetFieldValue("TKEMBALISERVICEB", "NO_FAKTUR='" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "' AND SN2='" & sSN & "'", "INPOS2", "").ToString
                        ' TGL keeps its time part here, unlike the date-only values elsewhere. A
                        ' missing TKEMBALISERVICEA header makes CDate fail, and the catch reports
                        ' it before STATUS_SN is touched.
                        Dim DTGL As Date = CDate(GetFieldValue("TKEMBALISERVICEA", "NO_FAKTUR='" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "'", "TGL", ""))
                        Dim sRelasi As String = SqlTextStatusSN(GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "RELASI", "").ToString)
                        Dim sNRelasi As String = SqlTextStatusSN(GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "NRELASI", "").ToString)
                        Dim sGD As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "GD", "").ToString
                        ' When the old serial's status row has no GD, GD is taken from the header
                        ' of its latest service order by RECNUM.
                        If sGD = "" Then
                            sSQL = "SELECT A.GD FROM TSERVICEA A INNER JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER WHERE B.SN='" & sSNLama & "' ORDER BY B.RECNUM DESC LIMIT 1"
                            Dim dsGD As New DataSet
                            dsGD = GetDataSet("GD", sSQL)
                            If dsGD.Tables("GD").Rows.Count > 0 Then sGD = dsGD.Tables("GD").Rows(0)("GD").ToString
                        End If
                        Dim sNGD As String = GetFieldValue("STATUS_SERVICE", "SN='" & sSNLama & "'", "NGD", "").ToString

                        ' An existing STATUS_SN row is updated in place; otherwise a new one is
                        ' inserted. Both paths give MK M, JFORM S6B, SERVICE N and empty or zero
                        ' REF, GD2, NGD2, HARGA and KET.
                        If Not bValidFieldValue("STATUS_SN", "SN='" & sSN & "'") Then
                            sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                            sSQL = sSQL & "VALUES ('" & sSN & "','" & sKlp & "','" & sKode & "','M','" & sInpos & "','S6B','Service Kembali - Swap','" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "',"
                            sSQL = sSQL & "'','" & DTGL.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                            sSQL = sSQL & "'" & sRelasi & "','" & sNRelasi & "','" & sGD & "','" & sNGD & "',"
                            sSQL = sSQL & "'','',0,'','N')"
                            Call ExecuteSQL(sSQL)
                        Else
                            sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & sInpos & "',JFORM='S6B',NFORM='Service Kembali - Swap',BUKTI='" & dsSN.Tables("SN").Rows(0)("BUKTI").ToString & "',REF='',"
                            sSQL = sSQL & "TGL='" & DTGL.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & sRelasi & "',NRELASI='" & sNRelasi & "',GD='" & sGD & "',NGD='" & sNGD & "',"
                            sSQL = sSQL & "GD2='',NGD2='',HARGA=0,KET='',KLP='" & sKlp & "',KODE='" & sKode & "',SERVICE='N' WHERE SN='" & sSN & "'"
                            Call ExecuteSQL(sSQL)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox("Error at Procedure : UpdateStatusAkhirService" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces each writable, non-null string value of the row with its SqlTextStatusSN form,
    ''' changing the DataRow itself so later reads return that form. Other column types and null
    ''' values are left alone. Each row should pass through only once, because a second pass would
    ''' apply SqlTextStatusSN to its own output.
    ''' </summary>
    Private Sub EscSqlBaris(ByVal dr As DataRow)
        For Each col As DataColumn In dr.Table.Columns
            If col.DataType Is GetType(String) AndAlso Not col.ReadOnly AndAlso Not IsDBNull(dr(col)) Then dr(col) = SqlTextStatusSN(dr(col).ToString)
        Next
    End Sub
End Module
