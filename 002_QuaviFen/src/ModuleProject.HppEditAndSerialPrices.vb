' Computes cost of goods (HPP) and serial-number prices against MySQL by building SQL text into
' the shared module variable sSQL and running it through GetDataSet or ExecuteSQL. Stock-in lines
' carry a remaining quantity, SISA_T2, which ProsesHPP_T2Edit draws oldest first. ProsesHPPedit
' resets that quantity for one item and replays its outgoing lines so their HPP is recalculated.
' The serial-number functions take the newest matching row by INPOS and, in the refund variants,
' subtract refund differences. Every Function traps exceptions and returns False, 0 or an empty
' string, so a failure looks like an empty result to callers.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Module ModuleProject

    ''' <summary>
    ''' Draws QTY units of item sKLP/sKODE from stock-in lines that still have SISA_T2, oldest
    ''' first. Each line is emptied in turn until one can cover what is left. It returns True
    ''' whenever no exception occurs, even if every open line together holds less than QTY; the
    ''' uncovered remainder is simply dropped.
    ''' </summary>
    Function ProsesHPP_T2Edit(ByVal QTY As Double, ByVal sKLP As String, ByVal sKODE As String) As Boolean
        Try
            Dim ex As Boolean = True
            Dim qKLP As String = EscapeSqlValue(sKLP)
            Dim qKODE As String = EscapeSqlValue(sKODE)
            ' The JFORM literal tags each union branch with its source table: 1 opening stock, 2
            ' purchase, 3 adjustment, 4 received return, 5 exchange-add. The Select Case below
            ' uses that tag to pick which table's RECNUM to update.
            sSQL = "SELECT T1.JFORM,T1.RECNUM,IFNULL(T1.INPOS,'') AS INPOS,T1.SISA,T1.HARGA FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,'1' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,'2' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,'3' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,'4' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Only exchange-add rows with TIPE_BARANG 'M' take part, so the item's other exchange
            ' lines are never drawn here.
            sSQL = sSQL & "SELECT A.TGL,'5' AS JFORM,B.RECNUM,B.INPOS,IFNULL(B.SISA_T2,0) AS SISA,B.HARGA FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "' AND IFNULL(B.SISA_T2,0)<>0" & vbCrLf
            sSQL = sSQL & ") T1" & vbCrLf
            ' Sorting by calendar date makes the oldest day drain first. Within one day, the
            ' higher JFORM goes first; for example, an exchange-add ('5') is drawn before a
            ' purchase ('2') on the same day. The tags are single characters, so the string order
            ' matches the numeric order.
            sSQL = sSQL & "ORDER BY DATE(T1.TGL),T1.JFORM DESC" & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("HPP", sSQL)
            Dim SISA As Double = 0
            ' BebanQTY is the part of QTY not yet drawn, and it shrinks as each line is emptied.
            Dim BebanQTY As Double = QTY
            If DS.Tables("HPP").Rows.Count > 0 Then
                Dim I As Integer = 0
                For I = 0 To DS.Tables("HPP").Rows.Count - 1
                    SISA = DS.Tables("HPP").Rows(I).Item("SISA")
                    ' When this line holds enough, only BebanQTY is taken from it and the loop
                    ' stops. Otherwise the whole line is consumed and the remainder carries on to
                    ' the next row.
                    If SISA >= BebanQTY Then
                        Select Case DS.Tables("HPP").Rows(I).Item("JFORM").ToString
                            Case "1"
                                sSQL = "UPDATE TPERSEDIAANAWALB SET SISA_T2=IFNULL(SISA_T2,0)-" & BebanQTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "2"
                                sSQL = "UPDATE TBELIB SET SISA_T2=IFNULL(SISA_T2,0)-" & BebanQTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "3"
                                sSQL = "UPDATE TADJUSTMENTSTOCKB SET SISA_T2=IFNULL(SISA_T2,0)-" & BebanQTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "4"
                                sSQL = "UPDATE TTERIMARETURB SET SISA_T2=IFNULL(SISA_T2,0)-" & BebanQTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "5"
                                sSQL = "UPDATE TTUKARTAMBAHB SET SISA_T2=IFNULL(SISA_T2,0)+" & BebanQTY.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                        End Select
                        ' Leaving here keeps newer lines untouched once the demand is met.
                        Exit For
                    Else
                        ' Worked example: QTY 7 with open lines of 3 and then 5. The first line is
                        ' set to 0 and BebanQTY becomes 4. The second line has 5 >= 4, so its
                        ' SISA_T2 becomes 1 and the loop exits.
                        BebanQTY = BebanQTY - SISA
                        Select Case DS.Tables("HPP").Rows(I).Item("JFORM").ToString
                            Case "1"
                                sSQL = "UPDATE TPERSEDIAANAWALB SET SISA_T2=0 WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "2"
                                sSQL = "UPDATE TBELIB SET SISA_T2=0 WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "3"
                                sSQL = "UPDATE TADJUSTMENTSTOCKB SET SISA_T2=0 WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "4"
                                sSQL = "UPDATE TTERIMARETURB SET SISA_T2=0 WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                            Case "5"
                                sSQL = "UPDATE TTUKARTAMBAHB SET SISA_T2=0 WHERE RECNUM='" & DS.Tables("HPP").Rows(I).Item("RECNUM").ToString & "' "
                                ExecuteSQL(sSQL)
                        End Select
                    End If
                Next
            End If
            ' The result reports only that no exception occurred, not that the full quantity was
            ' found.
            Return ex
        Catch ex As Exception
            ' Each UPDATE was sent on its own, so any that ran before the exception are not
            ' reversed here.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recosts item KLP/KODE after one of its stock-in lines (position sINPOS) was edited: every
    ''' stock-in line gets its full QTY back in SISA_T2, the outgoing lines are drawn again in date
    ''' and INPOS order through ProsesHPP_T2, and those at or after sINPOS get the new HPP, as
    ''' frmHitungUlangHPP does for a whole item. Outgoing adjustments draw but keep no HPP.
    ''' </summary>
    Sub ProsesHPPedit(ByVal sINPOS As String, ByVal sKLP As String, ByVal sKODE As String)
        Dim qKLP As String = EscapeSqlValue(sKLP)
        Dim qKODE As String = EscapeSqlValue(sKODE)
        ' Every row of the item in these six stock-in tables gets SISA_T2 back to its full QTY.
        ' This happens before any drawing, so the replay below starts from untouched stock. It
        ' covers adjustment rows of both directions and sales returns as well.
        For Each sTable As String In {"TPERSEDIAANAWALB", "TBELIB", "TADJUSTMENTSTOCKB", "TRETURJUALB", "TTUKARTAMBAHB", "TTERIMARETURB"}
            ExecuteSQL("UPDATE " & sTable & " SET SISA_T2=QTY WHERE KLP='" & qKLP & "' AND KODE='" & qKODE & "'")
        Next
        sSQL = "SELECT * FROM (" & vbCrLf
        sSQL &= "SELECT 'TJUALB' AS TB,B.RECNUM,B.INPOS,B.QTY,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "'" & vbCrLf
        sSQL &= "UNION ALL SELECT 'TGANTIRETURB',B.RECNUM,B.INPOS,B.QTY,A.TGL FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "'" & vbCrLf
        ' POS lines come in only when TRACKING is '2'. Their INPOS_BARANG column appears as INPOS
        ' because a UNION takes its column names from the first SELECT.
        sSQL &= "UNION ALL SELECT 'TPOS2B',B.RECNUM,B.INPOS_BARANG,B.QTY,A.TGL FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE B.TRACKING='2' AND B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "'" & vbCrLf
        sSQL &= "UNION ALL SELECT 'TRETURBELIB',B.RECNUM,B.INPOS,B.QTY,A.TGL FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "'" & vbCrLf
        sSQL &= "UNION ALL SELECT 'TADJUSTMENTSTOCKB',B.RECNUM,B.INPOS,B.QTY,A.TGL FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP='" & qKLP & "' AND B.KODE='" & qKODE & "'" & vbCrLf
        ' The replay order is transaction date, then INPOS. Drawing in this order matters because
        ' each call to ProsesHPP_T2 consumes the stock that the next row would otherwise get.
        sSQL &= ") T1 ORDER BY T1.TGL,T1.INPOS"
        Dim DT As DataSet = GetDataSet("MTRANS", sSQL)
        ' With no data set returned, the stock has already been reset above but nothing is
        ' redrawn.
        If DT Is Nothing Then Exit Sub
        For Each R As DataRow In DT.Tables("MTRANS").Rows
            ' Every outgoing row draws stock, including rows before sINPOS and outgoing
            ' adjustments, so SISA_T2 ends up matching all outflows and not just the recosted
            ' ones.
            Dim HPP As Double = ProsesHPP_T2(R("QTY"), sKLP, sKODE)
            ' A zero cost falls back to the unit price GetHargaBeliTerakhir gives for the row's
            ' INPOS times its quantity. For example, a price of 150 with QTY 2 gives an HPP of
            ' 300.
            If HPP = 0 Then HPP = GetHargaBeliTerakhir(sKLP, sKODE, R("INPOS").ToString) * R("QTY")
            ' INPOS values are compared character by character. For example, with sINPOS "B0005",
            ' the row "B0003" keeps its old HPP and "B0007" is rewritten. This ordering only holds
            ' for codes of equal length and format.
            If R("TB").ToString <> "TADJUSTMENTSTOCKB" AndAlso String.CompareOrdinal(R("INPOS").ToString, sINPOS) >= 0 Then
                ExecuteSQL("UPDATE " & R("TB").ToString & " SET HPP=" & HPP.ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & EscapeSqlValue(R("RECNUM").ToString) & "'")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the purchase price of serial sSN as of its newest stock-in before position INPOS.
    ''' Purchase refunds recorded from that stock-in onward are subtracted. It returns 0 on error,
    ''' which cannot be told apart from a real zero price.
    ''' </summary>
    Function GetHargaBeli_SN_SetelahRefund(ByVal sSN As String, ByVal INPOS As String) As Double
        Try
            Dim HARGA As Double = 0
            Dim INSTOK As String = ""
            Dim qSN As String = EscapeSqlValue(sSN)
            Dim qINPOS As String = EscapeSqlValue(INPOS)
            sSQL = "SELECT * FROM(" & vbCrLf
            ' Each branch keeps only rows strictly before INPOS, so the line that called for the
            ' price, or anything later, never supplies its own cost.
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' In supplier-side serial exchanges, the serial arrives as SN2 at position INPOS3.
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2='" & qSN & "' AND B.INPOS3<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' A customer-side exchange brings the old serial (SN_LAMA) back into stock at its
            ' recorded HPP_SN.
            sSQL = sSQL & "SELECT IFNULL(B.HPP_SN,0) AS HARGA,B.INPOS FROM TTUKARSNJUAL B WHERE B.SN_LAMA='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Return replacements where the serial came back as itself are excluded. The position
            ' test uses INPOS_RETUR, while the INPOS column that is returned and sorted on comes
            ' from INPOS.
            sSQL = sSQL & "SELECT IFNULL(B.HPP_RETUR,0) AS HARGA,B.INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & qSN & "' AND B.SN_RETUR<>B.SN AND B.INPOS_RETUR<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.NILAI_RETUR,0) AS HARGA,B.INPOS FROM TPOTONGNOTA2B B WHERE B.SN='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS FROM TTERIMARETUR2B B WHERE B.SN='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            ' Only the newest qualifying row by INPOS is kept, and its INPOS becomes INSTOK, the
            ' lower bound for the refund sum below.
            sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("HARGA", sSQL)
            If DS.Tables("HARGA").Rows.Count > 0 Then
                HARGA = DS.Tables("HARGA").Rows(0).Item("HARGA")
                INSTOK = DS.Tables("HARGA").Rows(0).Item("INPOS").ToString
            Else
                ' The sales-return fallback has no INPOS bound and is used only when none of the
                ' eight sources above match.
                sSQL = "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' ORDER BY C.INPOS DESC LIMIT 1"
                Dim DS1 As New DataSet
                DS1 = GetDataSet("HARGA", sSQL)
                If DS1.Tables("HARGA").Rows.Count > 0 Then
                    HARGA = DS1.Tables("HARGA").Rows(0).Item("HARGA")
                    INSTOK = DS1.Tables("HARGA").Rows(0).Item("INPOS").ToString
                End If
            End If
            ' Each refund contributes HARGA_LAMA minus HARGA, counted from INSTOK inclusive. A
            ' refund at the same position as the stock-in therefore still counts.
            sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS HARGA FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS>='" & EscapeSqlValue(INSTOK) & "'"
            Dim DS3 As New DataSet
            DS3 = GetDataSet("SN3", sSQL)
            If DS3.Tables("SN3").Rows.Count > 0 Then
                ' Example: a stock-in price of 1000 and one refund from 1000 to 950 gives 1000 −
                ' 50 = 950.
                HARGA = HARGA - CDbl(DS3.Tables("SN3").Rows(0).Item("HARGA"))
            End If
            Return HARGA
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as GetHargaBeli_SN_SetelahRefund, including the sales-return fallback, but it
    ''' returns the price with no refund deduction.
    ''' </summary>
    Function GetHargaBeli_SN_TanpaRefund(ByVal sSN As String, ByVal INPOS As String) As Double
        Try
            Dim HARGA As Double = 0
            Dim INSTOK As String = ""
            Dim qSN As String = EscapeSqlValue(sSN)
            Dim qINPOS As String = EscapeSqlValue(INPOS)
            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2='" & qSN & "' AND B.INPOS3<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HPP_SN,0) AS HARGA,B.INPOS FROM TTUKARSNJUAL B WHERE B.SN_LAMA='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HPP_RETUR,0) AS HARGA,B.INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & qSN & "' AND B.SN_RETUR<>B.SN AND B.INPOS_RETUR<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.NILAI_RETUR,0) AS HARGA,B.INPOS FROM TPOTONGNOTA2B B WHERE B.SN='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS FROM TTERIMARETUR2B B WHERE B.SN='" & qSN & "' AND B.INPOS<'" & qINPOS & "'" & vbCrLf
            sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("HARGA", sSQL)
            If DS.Tables("HARGA").Rows.Count > 0 Then
                HARGA = DS.Tables("HARGA").Rows(0).Item("HARGA")
                INSTOK = DS.Tables("HARGA").Rows(0).Item("INPOS").ToString
            Else
                sSQL = "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' ORDER BY C.INPOS DESC LIMIT 1"
                Dim DS1 As New DataSet
                DS1 = GetDataSet("HARGA", sSQL)
                If DS1.Tables("HARGA").Rows.Count > 0 Then
                    HARGA = DS1.Tables("HARGA").Rows(0).Item("HARGA")
                    INSTOK = DS1.Tables("HARGA").Rows(0).Item("INPOS").ToString
                End If
            End If
            Return HARGA
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the selling price of serial sSN from its newest sale or return replacement by INPOS,
    ''' minus later sales refunds. When neither exists, it falls back to the customer-side exchange
    ''' where the serial was handed out as SN2.
    ''' </summary>
    Function GetHargaJual_SN_SetelahRefund(ByVal sSN As String) As Double
        Try
            Dim HARGA As Double = 0
            Dim OUTSTOK As String = ""
            Dim qSN As String = EscapeSqlValue(sSN)
            sSQL = "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TJUALB B INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TGANTIRETURB B INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "'" & vbCrLf
            sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1"
            Dim DS As New DataSet
            DS = GetDataSet("HARGA", sSQL)
            If DS.Tables("HARGA").Rows.Count > 0 Then
                HARGA = DS.Tables("HARGA").Rows(0).Item("HARGA")
                OUTSTOK = DS.Tables("HARGA").Rows(0).Item("INPOS").ToString
            Else
                ' The exchange row's HARGA2 and INPOS3 stand in for the sale price and its
                ' position.
                HARGA = GetFieldValue("TTUKARSNJUAL", "SN2='" & qSN & "'", "HARGA2", "")
                OUTSTOK = GetFieldValue("TTUKARSNJUAL", "SN2='" & qSN & "'", "INPOS3", "").ToString
            End If
            ' Unlike the purchase version, only refunds strictly after the sale's position are
            ' subtracted. A refund at the same INPOS is therefore ignored.
            sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS HARGA FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & qSN & "' AND C.INPOS>'" & EscapeSqlValue(OUTSTOK) & "'"
            Dim DS3 As New DataSet
            DS3 = GetDataSet("SN3", sSQL)
            If DS3.Tables("SN3").Rows.Count > 0 Then
                HARGA = HARGA - CDbl(DS3.Tables("SN3").Rows(0).Item("HARGA"))
            End If
            Return HARGA
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns a per-unit cost, HPP divided by QTY, from a sale line of item KLP/KODE sold at
    ''' exactly HARGA. It returns 0 on error.
    ''' </summary>
    Function GetHPPReturJual(ByVal KLP As String, ByVal KODE As String, ByVal HARGA As Double) As Double
        Try
            Dim RetVal As Double = 0
            ' There is no ORDER BY, so when several sale lines match, the first row the server
            ' returns decides the result. A NULL from HPP/QTY becomes 0.
            sSQL = "SELECT IFNULL(HPP/QTY,0) AS HARGA FROM TJUALB WHERE KLP='" & EscapeSqlValue(KLP) & "' AND KODE='" & EscapeSqlValue(KODE) & "' AND HARGA=" & HARGA & " "
            Dim DS As New DataSet
            DS = GetDataSet("TJUALB", sSQL)
            If DS.Tables("TJUALB").Rows.Count > 0 Then
                RetVal = DS.Tables("TJUALB").Rows(0).Item("HARGA")
            Else
                ' The fallback reads HPP divided by QTY, from any sale line of
                ' the item.
                RetVal = GetFieldValue("TJUALB", "KLP='" & EscapeSqlValue(KLP) & "' AND KODE='" & EscapeSqlValue(KODE) & "'", "IFNULL(HPP/QTY,0)", "")
            End If
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the supplier on the newest purchase (highest INPOS) that carried serial SN, or an
    ''' empty string when there is none or an error occurs.
    ''' </summary>
    Function GetSupplierSN(ByVal SN As String) As String
        Try
            Dim RetVal As String = ""
            sSQL = "SELECT A.SUPP FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlValue(SN) & "' ORDER BY C.INPOS DESC LIMIT 1 "
            Dim DS As New DataSet
            DS = GetDataSet("TBELIA", sSQL)
            If DS.Tables("TBELIA").Rows.Count > 0 Then
                RetVal = DS.Tables("TBELIA").Rows(0).Item("SUPP").ToString
            End If
            Return RetVal
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the customer of the newest hand-out of serial SN by INPOS, counting both sales and
    ''' customer-side exchanges where it was issued as SN2.
    ''' </summary>
    Function GetPelangganSN(ByVal SN As String) As String
        Try
            Dim RetVal As String = ""
            sSQL = "SELECT T1.PELANGGAN FROM(SELECT A.PELANGGAN,C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlValue(SN) & "' " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Exchange rows give INPOS3 as INPOS so that both branches sort on the same column.
            sSQL = sSQL & "SELECT PELANGGAN,INPOS3 AS INPOS FROM TTUKARSNJUAL WHERE SN2='" & EscapeSqlValue(SN) & "' " & vbCrLf
            sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1 "
            Dim DS As New DataSet
            DS = GetDataSet("TJUALA", sSQL)
            If DS.Tables("TJUALA").Rows.Count > 0 Then
                RetVal = DS.Tables("TJUALA").Rows(0).Item("PELANGGAN").ToString
            End If
            Return RetVal
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string before MySqlHelper.EscapeString runs, so callers can pass
    ''' unset values. Every query here places the result inside single quotes.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Module
