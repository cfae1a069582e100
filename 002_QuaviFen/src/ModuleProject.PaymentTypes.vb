' Works out the running balance of one payment type and hands out sequential numbers per payment
' type. The balance query gathers every money movement into one derived table of debit and credit
' rows, each tagged with a payment type, then filters by the requested type and nets the totals.
' Numbering keeps every issued number in INPOS_TB and derives the next one from the highest stored
' suffix. Both functions build their SQL in the shared module variable sSQL and run it through
' GetDataSet, GetFieldValue and ExecuteSQL.
Imports BELREVEX.CELLULAR
Imports BELREVEX.Encryption
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Module ModuleProject
    Function GetSaldoTipeBayar(ByVal TipeBayar As String) As Double
        Try
            Dim nAkhir As Double = 0
            ' Each branch of the derived table T1 maps one kind of document to DEBET or KREDIT,
            ' and the balance is SUM(DEBET)-SUM(KREDIT); IFNULL turns the NULL from a type with no
            ' rows into 0. Example: debits of 500 and 200 with a credit of 300 give 400.
            sSQL = "SELECT IFNULL((SUM(T1.DEBET)-SUM(T1.KREDIT)),0) AS AKHIR FROM(" & vbCrLf
            ' Outgoing payments reduce the balance. A payment settled from an advance is left to
            ' the next branch, which takes its payment type from the advance record in TUMBELI
            ' rather than from the payment line.
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,'] potong dari Uang Muka [',B.UANG_MUKA,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Receipts mirror payments: without an advance they debit their own type, and with one
            ' the next branch debits the type of the customer advance in TUMJUAL.
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('PENERIMAAN dari ',B.NAMA,' Nota [',B.NO_FAKTUR,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('Nota [',B.NO_FAKTUR,'] di POTONG dari UANG MUKA ',B.NAMA,' [',B.UANG_MUKA,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Cash entries with JFORM 1 add to the balance, while JFORM 2 entries in the next
            ' branch subtract from it.
            sSQL += "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,B.TGL_INPUT AS TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,B.TGL_INPUT AS TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Advances given to suppliers reduce the balance, and advances taken from customers
            ' increase it.
            sSQL += "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The same advance rows are listed again under TIPE_BAYAR2, so an advance also counts,
            ' in the same direction, against its second type.
            sSQL += "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' A transfer credits its source type TIPE_BAYAR_D and, in the next branch, debits its
            ' destination type TIPE_BAYAR_S.
            sSQL += "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A " & vbCrLf

            Dim sTipebayarPOS As String = GetFieldValue("MSYSTEM", "", "TIPE_BAYAR_POS", "").ToString
            Dim sTipeBayarPOSnm As String = GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSqlValue(sTipebayarPOS) & "'", "NAMA", "").ToString
            ' POS sales are added only when the requested type is the one configured in MSYSTEM.
            ' Each paid invoice becomes one debit row holding the sum of its line totals, and it
            ' is tagged with that type code so the outer filter keeps it.
            If sTipebayarPOS = TipeBayar Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT '" & EscapeSqlValue(sTipeBayarPOSnm) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & EscapeSqlValue(sTipebayarPOS) & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
                sSQL += "GROUP BY A.INV,A.TGL" & vbCrLf
            End If
            sSQL += ") T1" & vbCrLf & vbCrLf
            ' This filter sits outside the union, so it applies to every branch at once, including
            ' the POS rows.
            sSQL += "WHERE T1.TIPE_BAYAR='" & EscapeSqlValue(TipeBayar) & "'" & vbCrLf

            Dim oDTMBayar As New DataSet
            oDTMBayar = GetDataSet("AKHIR", sSQL)
            ' The aggregate yields one row; if none comes back, the balance stays 0.
            If oDTMBayar.Tables("AKHIR").Rows.Count > 0 Then
                nAkhir = CType(oDTMBayar.Tables("AKHIR").Rows(0).Item("AKHIR"), Double)
            End If

            Return nAkhir
        Catch ex As Exception
            ' On failure the user sees the message and 0 is returned, which looks the same as a
            ' true zero balance.
            MsgBox(Err.Description, MsgBoxStyle.Information, "Error")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' URUT holds the full number: the year of TGL, its two-digit month, then a four-digit
    ''' sequence. Example: a highest stored suffix of 0042 and a TGL in March give the year followed
    ''' by "03" and "0043".
    ''' </summary>
    Function GetInposTB(ByVal TIPE_BAYAR As String, ByVal TGL As DateTime) As String
        Try
            ' Once the highest suffix for the type reaches 9999, all of its rows are deleted so
            ' that the sequence can start over.
            If CType(GetFieldValue("INPOS_TB", "BATAS='" & EscapeSqlValue(TIPE_BAYAR) & "'", "IFNULL(MAX(RIGHT(URUT,4)),0)", ""), Integer) >= 9999 Then ExecuteSQL("DELETE FROM INPOS_TB WHERE BATAS='" & EscapeSqlValue(TIPE_BAYAR) & "'")

            Dim Result As String = ""
            If bValidFieldValue("INPOS_TB", "BATAS='" & EscapeSqlValue(TIPE_BAYAR) & "'") Then
                ' The suffix is always written four digits wide, so MAX over the text matches the
                ' numeric maximum. The sequence does not restart when the month changes; only the
                ' prefix follows TGL.
                sSQL = "SELECT IFNULL(MAX(RIGHT(URUT,4)),0) AS URUT FROM INPOS_TB WHERE BATAS='" & EscapeSqlValue(TIPE_BAYAR) & "'"
                Dim dsGet = New DataSet
                dsGet = GetDataSet("INPOS_TB", sSQL)
                If dsGet.Tables("INPOS_TB").Rows.Count > 0 Then
                    Result = TGL.Year.ToString & TGL.Month.ToString("00") & (CType(dsGet.Tables("INPOS_TB").Rows(0).Item("URUT"), Integer) + 1).ToString("0000")
                    ' Storing each issued number makes it the maximum that the next call will
                    ' read.
                    ExecuteSQL("INSERT INTO INPOS_TB(BATAS,URUT) VALUES ('" & EscapeSqlValue(TIPE_BAYAR) & "','" & Result & "')")
                End If
            Else
                ' The first number for a type takes its month prefix from TGL.
                Result = TGL.Year.ToString & TGL.Month.ToString("00") & "0001"
                ExecuteSQL("INSERT INTO INPOS_TB(BATAS,URUT) VALUES ('" & EscapeSqlValue(TIPE_BAYAR) & "','" & Result & "')")
            End If
            Return Result
        Catch ex As Exception
            ' Any failure returns an empty string instead of a number.
            Return ""
        End Try
    End Function

End Module
