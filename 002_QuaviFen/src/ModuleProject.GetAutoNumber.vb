' Builds the next document number for a transaction type and date, in the form
' code-year/month-[store]counter, where the counter has six zero-padded digits and is counted
' within one month. A first Select picks the prefix, table and number column, and a second picks
' how the count is found. Sales take it from a counter row in MAUTO_NUMBER, which is seeded from
' the highest saved sale number and then incremented inside a MySQL transaction. Every other type
' computes one more than the highest number already saved for the same year and month, and for the
' store code sToko when bMultiToko is set. TambahAutoNumber forwards to GetAutoNumber.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Module ModuleProject
#Region "Code"

    ''' <summary>
    ''' Returns the new number, "ERR-012" when the sales counter cannot be read or updated, or an
    ''' empty string after any exception caught at the end. The count is found only by the year and
    ''' month of dTGL, so numbers for backdated documents continue that month's sequence.
    ''' </summary>
    Public Function GetAutoNumber(ByVal TipeTransaksi As eJTrans, ByVal dTGL As Date, Optional ByVal sFaktur As String = "") As String
        Try
            Dim sCode As String = ""
            Dim iDigit As Integer = 0
            Dim sTabel As String = ""
            Dim sField As String = ""
            ' Sets the prefix, table and number column for each type. A type not listed here
            ' leaves all three empty. The count is read from the table, so types that share a
            ' prefix but not a table are counted separately; only the two tills (POS and POS2)
            ' count over both their tables, so that a POS number names one sale of either.
            Select Case TipeTransaksi
                Case eJTrans.PEMBELIAN
                    sCode = "PI"
                    sTabel = "TBELIA"
                    sField = "NO_FAKTUR"
                Case eJTrans.RETURBELI
                    sCode = "PR"
                    sTabel = "TRETURBELIA"
                    sField = "NO_FAKTUR"
                Case eJTrans.PENJUALAN
                    sCode = "SI"
                    sTabel = "TJUALA"
                    sField = "NO_FAKTUR"
                Case eJTrans.ReturJual
                    sCode = "SR"
                    sTabel = "TRETURJUALA"
                    sField = "NO_FAKTUR"
                Case eJTrans.REFUNDBELI
                    sCode = "PX"
                    sTabel = "TREFUNDBELIA"
                    sField = "NO_NOTA"
                Case eJTrans.REFUNDJUAL
                    sCode = "SX"
                    sTabel = "TREFUNDJUALA"
                    sField = "NO_NOTA"
                Case eJTrans.PEMBAYARAN
                    sCode = "KR"
                    sTabel = "TPEMBAYARANA"
                    sField = "VOUCHER"
                Case eJTrans.NOTADEBET
                    sCode = "DN"
                    sTabel = "TNOTADEBETA"
                    sField = "VOUCHER"
                Case eJTrans.PENERIMAAN
                    sCode = "DB"
                    sTabel = "TPENERIMAANA"
                    sField = "VOUCHER"
                Case eJTrans.NOTAKREDIT
                    sCode = "CN"
                    sTabel = "TNOTAKREDITA"
                    sField = "VOUCHER"
                Case eJTrans.PERSEDIAANAWAL
                    sCode = "PB"
                    sTabel = "TPERSEDIAANAWALA"
                    sField = "NO_FAKTUR"
                Case eJTrans.HUTANGAWAL
                    sCode = "AP"
                    sTabel = "THUTANGDAGANGAWAL"
                    sField = "NO_FAKTUR"
                Case eJTrans.PIUTANGAWAL
                    sCode = "AR"
                    sTabel = "TPIUTANGDAGANGAWAL"
                    sField = "NO_FAKTUR"
                Case eJTrans.TRANSFERGUDANG
                    sCode = "TX"
                    sTabel = "TTRANSFERGUDANGA"
                    sField = "NO_NOTA"
                Case eJTrans.TUKARTAMBAHHANDPHONE
                    sCode = "TB"
                    sTabel = "TTUKARTAMBAHA"
                    sField = "NO_FAKTUR"
                ' KASDISTRIBUTOR and KASCABANG share TKas and the column NO_FAKTUR. The count
                ' queries keep them apart with JFORM='1' and JFORM='2'.
                Case eJTrans.KASDISTRIBUTOR
                    sCode = "KD"
                    sTabel = "TKas"
                    sField = "NO_FAKTUR"
                Case eJTrans.KASCABANG
                    sCode = "KC"
                    sTabel = "TKas"
                    sField = "NO_FAKTUR"
                ' POS and POS2 share the three-letter code "POS". The count query recognises both
                ' by that code and reads the two tables together.
                Case eJTrans.POS
                    sCode = "POS"
                    sTabel = "TPOSA"
                    sField = "INV"
                Case eJTrans.TUKARSNBELI
                    sCode = "TP"
                    sTabel = "TTUKARSNBELI"
                    sField = "NO_FAKTUR"
                Case eJTrans.TUKARSNJUAL
                    sCode = "TS"
                    sTabel = "TTUKARSNJUAL"
                    sField = "NO_FAKTUR"
                Case eJTrans.PENGAJUANREFUNDBELI
                    sCode = "PV"
                    sTabel = "TPENGAJUANREFUNDBELIA"
                    sField = "NO_NOTA"
                Case eJTrans.PENGAJUANREFUNDJUAL
                    sCode = "SV"
                    sTabel = "TPENGAJUANREFUNDJUALA"
                    sField = "NO_NOTA"
                Case eJTrans.ADJUSTMENTSTOCK
                    sCode = "XX"
                    sTabel = "TADJUSTMENTSTOCKA"
                    sField = "NO_FAKTUR"
                ' CASHINVOICE writes to the same TJUALA table as PENJUALAN. Its count query adds
                ' JFORM=2, so only cash invoices feed the CI sequence.
                Case eJTrans.CASHINVOICE
                    sCode = "CI"
                    sTabel = "TJUALA"
                    sField = "NO_FAKTUR"
                Case eJTrans.PEMBUATANSERVICEHP
                    sCode = "OS"
                    sTabel = "TSERVICEA"
                    sField = "NO_ORDER"
                Case eJTrans.PENCATATANHASILKERJASERVICE
                    sCode = "OJ"
                    sTabel = "TKERJASERVICEA"
                    sField = "NO_KERJA"
                Case eJTrans.PENGIRIMANKESERVICECENTER
                    sCode = "OT"
                    sTabel = "TKIRIMSERVICEA"
                    sField = "NO_NOTA"
                Case eJTrans.POTONGNOTASERVICE
                    sCode = "OP"
                    sTabel = "TPOTONGNOTASERVICE"
                    sField = "NO_FAKTUR"
                Case eJTrans.SWAPBARANGDISERVICECENTER
                    sCode = "SG"
                    sTabel = "TSWAPSTOCKSERVICE"
                    sField = "NO_FAKTUR"
                Case eJTrans.ServiceKembali
                    sCode = "OX"
                    sTabel = "TKEMBALISERVICEA"
                    sField = "NO_FAKTUR"
                Case eJTrans.INVOICESERVICE
                    sCode = "OI"
                    sTabel = "TPENGEMBALIANSERVICEA"
                    sField = "NO_FAKTUR"
                Case eJTrans.REJECTSERVICE
                    sCode = "OR"
                    sTabel = "TREJECTSERVICE"
                    sField = "NO_ORDER"
                Case eJTrans.JURNALUMUM
                    sCode = "GL"
                    sTabel = "TJurnalUmumA"
                    sField = "VOUCHER"
                Case eJTrans.Retur
                    sCode = "RS"
                    sTabel = "TGantiReturA"
                    sField = "NO_FAKTUR"
                Case eJTrans.TerimaBarangRetur
                    sCode = "RI"
                    sTabel = "TTerimaReturA"
                    sField = "NO_FAKTUR"
                Case eJTrans.TagihanFeeSWAP
                    sCode = "TP"
                    sTabel = "TTagihanA"
                    sField = "NO_FAKTUR"
                Case eJTrans.PotonganServiceBaru
                    sCode = "OV"
                    sTabel = "TPOTONGNOTASERVICE2"
                    sField = "NO_FAKTUR"
                Case eJTrans.PEMBELIANUM
                    sCode = "PD"
                    sTabel = "TUMBELI"
                    sField = "NO_FAKTUR"
                Case eJTrans.DPUM
                    sCode = "DP"
                    sTabel = "TUMJUAL"
                    sField = "NO_FAKTUR"
                ' "SOP" has three letters, like "POS", so every character position in its number
                ' is one further right than for a two-letter code. For that reason it is grouped
                ' with the tills in the count query.
                Case eJTrans.STOCKOPNAME
                    sCode = "SOP"
                    sTabel = "TSTOCKOPNAMEA"
                    sField = "NO_FAKTUR"
                Case eJTrans.POS2
                    sCode = "POS"
                    sTabel = "TPOS2A"
                    sField = "INV"
                Case eJTrans.PENUKARANPOIN
                    sCode = "PP"
                    sTabel = "TAMBILPOINA"
                    sField = "NO_FAKTUR"
                Case eJTrans.GANTIRETUR2
                    sCode = "SG"
                    sTabel = "TGANTIRETUR2A"
                    sField = "NO_FAKTUR"
                Case eJTrans.TERIMARETUR2
                    sCode = "ST"
                    sTabel = "TTERIMARETUR2A"
                    sField = "NO_FAKTUR"
                Case eJTrans.POTONGNOTA1
                    sCode = "PS"
                    sTabel = "TPOTONGNOTA1A"
                    sField = "NO_FAKTUR"
                Case eJTrans.POTONGNOTA2
                    sCode = "PP"
                    sTabel = "TPOTONGNOTA2A"
                    sField = "NO_FAKTUR"
                Case eJTrans.RETURBELI2
                    sCode = "SS"
                    sTabel = "TRETURBELI2A"
                    sField = "NO_FAKTUR"
                Case eJTrans.RETURJUAL2
                    sCode = "SP"
                    sTabel = "TRETURJUAL2A"
                    sField = "NO_FAKTUR"
                Case eJTrans.TerimaUang
                    sCode = "TU"
                    sTabel = "TTERIMAUANGA"
                    sField = "NO_FAKTUR"
                Case eJTrans.GantiUang
                    sCode = "GU"
                    sTabel = "TGANTIUANGA"
                    sField = "NO_FAKTUR"
                Case eJTrans.BUNDLE
                    sCode = "BD"
                    sTabel = "TBUNDLEA"
                    sField = "NO_FAKTUR"
                Case eJTrans.TRANSFER_TYPEBAYAR
                    sCode = "TR"
                    sTabel = "TTRANSFER_TIPEBAYAR"
                    sField = "NO_FAKTUR"
                Case eJTrans.BONUS_POS
                    sCode = "BS"
                    sTabel = "TBONUS_POS"
                    sField = "NO_FAKTUR"
            End Select
            ' Sales keep a counter row in MAUTO_NUMBER for each code, month and year. Every other
            ' type takes the next count from the highest number already saved in its table, the
            ' two tills from the highest in TPOSA and TPOS2A together.
            Select Case TipeTransaksi
                Case eJTrans.PENJUALAN
                    ' If bValidFieldValue finds no counter row for this code, month and year, one
                    ' is created here. It holds the highest six-digit count already saved in
                    ' TJUALA for that year, month and store. IFNULL turns "no sales yet" into 0,
                    ' so the first sale of a month gets 1. BULAN is stored without padding (3),
                    ' while the month in the number is padded ("03").
                    If Not bValidFieldValue("MAUTO_NUMBER", "FORM='" & sCode & "' AND BULAN='" & dTGL.Month & "' AND TAHUN='" & dTGL.Year & "'") Then
                        Dim DS As DataSet = New DataSet
                        ' The positions assume a two-letter code: "SI-" takes characters 1–3, the
                        ' year is 4–7, "/" is 8, the month is 9–10, "-" is 11, and the store code
                        ' is 12–13. RIGHT(...,6) is compared as text, which orders correctly
                        ' because every counter has six digits. For example, "000041" sorts above
                        ' "000009".
                        DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0) AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "'" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                        sSQL = "INSERT INTO MAUTO_NUMBER(FORM,BULAN,TAHUN,AUTO_NUMBER) VALUES (" & vbCrLf
                        sSQL += "'" & sCode & "','" & dTGL.Month & "','" & dTGL.Year & "','" & CInt(DS.Tables(sTabel).Rows(0)("KODE")) & "')" & vbCrLf
                        ExecuteSQL(sSQL)
                    End If

                    ' Opens a new connection on the shared CON and starts a transaction on it. The
                    ' read and the increment that follow are committed or rolled back together at
                    ' EndTrans.
                    CON = New MySqlConnection(CONNECTION_STRING)
                    CON.Open()
                    Dim TRANS As MySqlTransaction = CON.BeginTransaction()
                    bValidTransaction = True
                    Dim iAutoNumber As Integer = 0
                    Try
                        ' FOR UPDATE asks MySQL to lock the counter row for the transaction, so
                        ' the value read here is the one the following UPDATE increments. For
                        ' example, a stored 41 becomes 42 and yields the counter "000042".
                        sSQL = "SELECT AUTO_NUMBER FROM MAUTO_NUMBER WHERE FORM='" & sCode & "' AND BULAN='" & dTGL.Month & "' AND TAHUN='" & dTGL.Year & "' FOR UPDATE" & vbCrLf
                        Dim DS1 As DataSet = New DataSet
                        DS1 = GetDataSet("AUTO", sSQL)
                        ' If no counter row exists, Rows(0) throws. The inner Catch then marks the
                        ' transaction invalid, and the caller receives "ERR-012".
                        iAutoNumber = CInt(DS1.Tables("AUTO").Rows(0)("AUTO_NUMBER")) + 1

                        sSQL = "UPDATE MAUTO_NUMBER SET AUTO_NUMBER='" & iAutoNumber & "' WHERE FORM='" & sCode & "' AND BULAN='" & dTGL.Month & "' AND TAHUN='" & dTGL.Year & "'" & vbCrLf
                        ' When bExecuteSQL reports failure, control jumps to the rollback without
                        ' reaching the Catch.
                        If Not bExecuteSQL(sSQL, True, False) Then
                            bValidTransaction = False
                            GoTo EndTrans
                        End If

                    Catch ex As Exception
                        bValidTransaction = False
                        GoTo EndTrans
                    End Try

' Reached by falling through after a successful update and by both GoTo jumps. bValidTransaction
' decides whether the counter change is kept.
EndTrans:
                    If bValidTransaction = True Then
                        TRANS.Commit()
                    Else
                        TRANS.Rollback()
                        ' Resetting to 0 matters when the read succeeded but the update failed.
                        ' Without it, the number computed before the rollback would be returned
                        ' even though the counter row was not advanced.
                        iAutoNumber = 0
                    End If
                    CON.Close()

                    ' iAutoNumber is 0 when the locked read or the counter update fails, and
                    ' "ERR-012" is returned in place of a number.
                    If iAutoNumber = 0 Then
                        Return "ERR-012"
                    Else
                        ' Uses the same layout as the other types, with sToko inserted before the
                        ' counter only when bMultiToko is set. For example, code SI, month 3 and
                        ' counter 42, with no store, gives "SI-" + year + "/03-000042".
                        Return sCode & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & IIf(bMultiToko = True, sToko, "") & iAutoNumber.ToString("000000")
                    End If
                Case Else
                    ' Unlike the sales path, these queries add 1 inside SQL. An empty month
                    ' therefore yields IFNULL(...,0)+1 = 1, and a month whose highest saved number
                    ' ends "000041" yields 42.
                    Dim DS As DataSet = New DataSet
                    Select Case TipeTransaksi
                        Case eJTrans.KASDISTRIBUTOR
                            ' JFORM='1' limits the count to distributor cash entries in the shared
                            ' TKas table.
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND JFORM='1'" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                        Case eJTrans.KASCABANG
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND JFORM='2'" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                        Case eJTrans.POS, eJTrans.STOCKOPNAME, eJTrans.POS2
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & IIf(sCode = "POS", "(SELECT INV FROM TPOSA UNION ALL SELECT INV FROM TPOS2A) P", sTabel) & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",5,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",10,2)='" & dTGL.Month.ToString("00") & "'" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",13,2)='" & sToko & "'", ""))
                        Case eJTrans.PENJUALAN
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND JFORM=1" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                        Case eJTrans.CASHINVOICE
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND JFORM=2" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                        Case Else
                            ' Used for every type without a JFORM filter or a three-letter code.
                            ' Types that share a prefix but use different tables, such as TP or
                            ' SG, therefore get independent counts.
                            DS = GetDataSet(sTabel, "SELECT IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1 AS KODE FROM " & sTabel & " WHERE RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "'" & IIf(bMultiToko = True, " AND SUBSTRING(" & sField & ",12,2)='" & sToko & "'", ""))
                    End Select
                    ' CInt converts the SQL result before formatting with "000000". A count above
                    ' 999999 keeps all its digits and makes the number longer than six characters.
                    If bMultiToko Then
                        Return sCode & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & sToko & CInt(DS.Tables(sTabel).Rows(0)("KODE")).ToString("000000")
                    Else
                        Return sCode & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & CInt(DS.Tables(sTabel).Rows(0)("KODE")).ToString("000000")
                    End If

            End Select

        Catch ex As Exception
            ' Any exception thrown inside, from SQL, a missing result row or a failed conversion,
            ' is shown to the user in a message box. The function then returns "", which callers
            ' can tell apart from "ERR-012".
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Passes sINV on as the optional sFaktur argument and rearranges the argument order. The
    ''' returned number is exactly what GetAutoNumber produces for the same type and date.
    ''' </summary>
    Public Function TambahAutoNumber(ByVal TipeTransaksi As eJTrans, ByVal sINV As String, ByVal dTGL As Date) As String
        Return GetAutoNumber(TipeTransaksi, dTGL, sINV)
    End Function

#End Region

End Module
