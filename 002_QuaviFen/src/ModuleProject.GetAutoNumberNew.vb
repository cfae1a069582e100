' Issues the next monthly document number for a transaction type and finds the latest record for a
' serial number. Numbering keeps a counter per transaction type, month and year in MAUTONUMBER,
' then checks the result against the target table and resynchronises the counter from that table
' when they disagree. The serial lookup merges four tables and picks the newest entry below a
' given INPOS.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data
Imports BELREVEX.CELLULAR
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Partial Module ModuleProject
    ''' <summary>
    ''' Nothing becomes an empty string before escaping; every value spliced into the serial
    ''' lookup's SQL passes through here.
    ''' </summary>
    Private Function EscapeSqlText(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    Public Function GetSupplierIMEI(ByVal sSN As String, ByVal sINPOS As String) As String
        Try
            ' Each of the four branches yields the same five columns, with TTUKARSNBELI matching
            ' on SN2 and supplying INPOS3 as INPOS, so UNION ALL can stack them.
            sSQL = "SELECT T1.NO_FAKTUR,T1.TGL,T1.REF,T1.SUPP,T1.INPOS FROM(" & vbCrLf
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.TGL,TA.REF,TA.SUPP,TA.INPOS FROM(SELECT A.NO_FAKTUR,A.SUPP,A.TGL,A.REF,B.HARGA,C.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlText(sSN) & "') TA" + vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.TGL,TA.REF,TA.SUPP,TA.INPOS FROM(SELECT A.NO_FAKTUR,A.SUPP,A.TGL,A.REF,B.HARGA,C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlText(sSN) & "') TA" + vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.TGL,TA.REF,TA.SUPP,TA.INPOS FROM(SELECT A.NO_FAKTUR,A.SUPP,A.TGL,A.REF,B.HARGA,C.INPOS FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlText(sSN) & "') TA" + vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.TGL,TA.REF,TA.SUPP,TA.INPOS FROM(SELECT A.NO_FAKTUR,A.SUPP,A.TGL,A.REF,A.HARGA2 AS HARGA,A.INPOS3 AS INPOS FROM TTUKARSNBELI A WHERE A.SN2='" & EscapeSqlText(sSN) & "') TA" + vbCrLf
            ' Only rows whose INPOS is below sINPOS qualify, and the highest of them wins.
            sSQL = sSQL & ") T1 WHERE T1.INPOS<'" & EscapeSqlText(sINPOS) & "' ORDER BY T1.INPOS DESC LIMIT 1"

            Dim DS As New DataSet()
            DS = GetDataSet("SUPP", sSQL)
            If DS.Tables("SUPP").Rows.Count > 0 Then
                ' The result is "SUPP;NO_FAKTUR;yyyy/MM/dd;REF", and "-" means no match, so
                ' callers split on ";".
                Return DS.Tables("SUPP").Rows(0)("SUPP").ToString & ";" & DS.Tables("SUPP").Rows(0)("NO_FAKTUR").ToString & ";" & CDate(DS.Tables("SUPP").Rows(0)("TGL")).ToString("yyyy/MM/dd") & ";" & DS.Tables("SUPP").Rows(0)("REF").ToString
            Else
                Return "-"
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "GetSupplierIMEI")
            Return 0
        End Try
    End Function
    Public Function GetAutoNumberNew(ByVal TipeTransaksi As eJTrans, ByVal dTGL As Date) As String
        Try
            Dim sJenis As String = ""
            Dim sFormat As String
            Dim iAuto_Num As Double = 0
            Dim sTABEL As String = ""
            Dim sField As String = ""
            ' An enum's GetHashCode gives its underlying value, which doubles as TRANS_ID; only
            ' JualA is mapped, so other types leave sTABEL and sField empty.
            Select Case TipeTransaksi.GetHashCode
                Case eJTrans.JualA.GetHashCode 'Jual
                    sJenis = "SI"
                    sTABEL = "TJUALA" : sField = "NO_FAKTUR"

            End Select

            If bValidFieldValue("MAUTONUMBER", "TRANS_ID='" & TipeTransaksi.GetHashCode & "' AND BULAN ='" & dTGL.Month.ToString("00") & "' AND TAHUN='" & dTGL.Year & "'") = False Then
                ' In a number like SI-yyyy/MM-000042, positions 4-7 hold the year, 9-10 the month
                ' and the last six the sequence; the max plus one (1 if none) is both issued and
                ' stored.
                Dim iLastNo As Double = GetFieldValue(sTABEL, "RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "'", "IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1", "")
                ExecuteSQL("INSERT INTO MAUTONUMBER(TRANS_ID,BULAN,TAHUN,AUTO_NO) VALUES ('" & TipeTransaksi.GetHashCode & "','" & dTGL.Month.ToString("00") & "','" & dTGL.Year & "','" & iLastNo & "')")
                iAuto_Num = iLastNo
            Else
                ' AUTO_NO holds the last issued number, so 41 gives 42 here and the update then
                ' stores 42.
                iAuto_Num = CDbl(GetFieldValue("MAUTONUMBER", "TRANS_ID='" & TipeTransaksi.GetHashCode & "' AND BULAN ='" & dTGL.Month.ToString("00") & "' AND TAHUN='" & dTGL.Year & "'", "AUTO_NO", "")) + 1
                ExecuteSQL("UPDATE MAUTONUMBER SET AUTO_NO=AUTO_NO+1 WHERE TRANS_ID='" & TipeTransaksi.GetHashCode & "' AND BULAN ='" & dTGL.Month.ToString("00") & "' AND TAHUN='" & dTGL.Year & "'")
            End If

            sFormat = sJenis & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & iAuto_Num.ToString("000000")

            ' An existing match means the counter lags the table, so the sequence resets to the
            ' table's max suffix plus one.
            If bValidFieldValue(sTABEL, sField & "='" & sFormat & "'") = True Then
                Dim iLastNo As Double = GetFieldValue(sTABEL, "RIGHT(" & sField & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & sField & ",9,2)='" & dTGL.Month.ToString("00") & "' AND SUBSTRING(" & sField & ",4,4)='" & dTGL.Year & "'", "IFNULL(MAX(RIGHT(" & sField & ",6)),0)+1", "")
                iAuto_Num = iLastNo
                ExecuteSQL("UPDATE MAUTONUMBER SET AUTO_NO=" & iLastNo & " WHERE TRANS_ID='" & TipeTransaksi.GetHashCode & "' AND BULAN ='" & dTGL.Month.ToString("00") & "' AND TAHUN='" & dTGL.Year & "'")
                sFormat = sJenis & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & iAuto_Num.ToString("000000")
            End If

            Return sFormat
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Callers must treat "" as failure.
            Return ""
        End Try
    End Function
End Module
