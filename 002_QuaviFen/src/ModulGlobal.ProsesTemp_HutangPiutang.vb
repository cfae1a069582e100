' Builds a working set of documents dated within one year up to a given date, then attaches
' payment totals to each document. ProsesTemp_HutangPiutang clears earlier rows for the Log_ID
' passed in and copies documents from many source tables into TEMP_HUTANGPIUTANG. It then gathers
' payment amounts per NO_FAKTUR into TEMP_HUTANGPIUTANG3 and rolls them onto the matching document
' rows. New rows are tagged with the shared module value RANDOM_ID, and each statement is built in
' the shared sSQL. The statements use MySQL syntax: DATE(), UPDATE with JOIN, and backtick names.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.LookAndFeel
Imports BELREVEX.CELLULAR
Partial Module ModulGlobal

    ''' <summary>
    ''' The steps must run in this order, because the final UPDATE reads the TEMP_HUTANGPIUTANG3
    ''' rows from the four payment inserts and writes to the TEMP_HUTANGPIUTANG rows from the first
    ''' insert. TGL is the inclusive end of the window.
    ''' </summary>
    Sub ProsesTemp_HutangPiutang(Log_ID As String, TGL As DateTime)
        Try

            ' Both deletes match on the Log_ID argument and run before any insert. The inserts
            ' below tag their rows with RANDOM_ID, not with Log_ID.
            ExecuteSQL("DELETE FROM TEMP_HUTANGPIUTANG WHERE LOG_ID='" + Log_ID + "'")
            ExecuteSQL("DELETE FROM TEMP_HUTANGPIUTANG3 WHERE LOG_ID='" + Log_ID + "'")


            Dim vWhere As String = ""
            ' The window runs from the same day one year earlier through TGL, with both ends
            ' included. DATE() drops the time part, so any time on the last day still matches. The
            ' filter ends in a line break, so text appended after it, such as AND NETTO>0,
            ' continues the same WHERE clause.
            vWhere = vWhere + "WHERE DATE(TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' " + vbCrLf


            ' URUT groups the sources. Groups 1 and 3 take RELASI from SUPP with an empty
            ' SALESMAN. Groups 2 and 4 take RELASI from PELANGGAN. Every branch must yield the
            ' same nine columns in the same order for UNION ALL to work.
            sSQL = "INSERT INTO TEMP_HUTANGPIUTANG(LOG_ID,URUT,TRX,NO_FAKTUR,REF,TGL,JTGL,RELASI,NETTO)" + vbCrLf
            sSQL = sSQL + "SELECT '" + RANDOM_ID + "' AS LOG_ID,T1.URUT,T1.TRX,T1.NO_FAKTUR,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NETTO FROM( " + vbCrLf

            sSQL = sSQL + "SELECT 1 AS URUT,'TBELIA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO FROM TBELIA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 1 AS URUT,'THUTANGDAGANGAWAL' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,SALDO AS NETTO FROM THUTANGDAGANGAWAL " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 1 AS URUT,'TTERIMARETURA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO FROM TTERIMARETURA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 1 AS URUT,'TTERIMARETUR2A' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO FROM TTERIMARETUR2A " + vWhere + " AND NETTO>0 " + vbCrLf

            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 2 AS URUT,'TJUALA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,NETTO FROM TJUALA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 2 AS URUT,'TPIUTANGDAGANGAWAL' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 2 AS URUT,'TGANTIRETURA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,NETTO FROM TGANTIRETURA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 2 AS URUT,'TGANTIRETUR2A' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,NETTO FROM TGANTIRETUR2A " + vWhere + " AND NETTO>0 " + vbCrLf

            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 3 AS URUT,'TRETURBELIA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO AS NETTO FROM TRETURBELIA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' A refund header has no NETTO, so its amount is the sum of its detail lines' TOTAL,
            ' grouped per NO_NOTA. NO_NOTA becomes NO_FAKTUR and the header date doubles as JTGL.
            ' The date filter names F1.TGL, so it applies to the header's date.
            sSQL = sSQL + "SELECT 3 AS URUT,'TREFUNDBELIA' AS TRX,F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.SUPP AS RELASI,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDBELIA F1 INNER JOIN TREFUNDBELIB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.SUPP" + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 3 AS URUT,'TTERIMARETUR2A' AS TRX,NO_FAKTUR,TGL,JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO*-1 FROM TTERIMARETUR2A " + vWhere + " AND NETTO<0 " + vbCrLf

            sSQL = sSQL + "UNION ALL" + vbCrLf
            ' These rows carry no separate due date, so TGL is reused as JTGL.
            sSQL = sSQL + "SELECT 3 AS URUT,'TTERIMAUANGA' AS TRX,NO_FAKTUR,TGL,TGL AS JTGL,REF,SUPP AS RELASI,'' AS SALESMAN,NETTO AS NETTO FROM TTERIMAUANGA " + vWhere + vbCrLf

            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 4 AS URUT,'TRETURJUALA' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,NETTO AS NETTO FROM TRETURJUALA " + vWhere + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 4 AS URUT,'TREFUNDJUALA' AS TRX,F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN AS RELASI,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' "
            sSQL = sSQL + "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" + vbCrLf
            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 4 AS URUT,'TGANTIRETUR2A' AS TRX,NO_FAKTUR,TGL,JTGL,REF,PELANGGAN AS RELASI,SALESMAN,NETTO*-1 FROM TGANTIRETUR2A " + vWhere + " And NETTO<0 " + vbCrLf

            sSQL = sSQL + "UNION ALL" + vbCrLf
            sSQL = sSQL + "SELECT 4 AS URUT,'TGANTIUANGA' AS TRX,NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN AS RELASI,'' AS SALESMAN,NETTO AS NETTO FROM TGANTIUANGA " + vWhere + vbCrLf


            ' The ORDER BY only sets the order in which rows are produced for the insert. The
            ' alias T1 lets the outer SELECT replace the inner LOG_ID with RANDOM_ID.
            sSQL = sSQL + ") T1 ORDER BY T1.URUT,T1.TRX,T1.NO_FAKTUR"
            ExecuteSQL(sSQL)

            ' Each of the four inserts sums one source per NO_FAKTUR and keeps its latest header
            ' date. The same NO_FAKTUR may therefore get up to four rows here, one from each
            ' source.
            sSQL = "INSERT INTO TEMP_HUTANGPIUTANG3(LOG_ID,NO_FAKTUR,TGL,BAYAR,BIAYA,DISC) " + vbCrLf
            sSQL = sSQL + "SELECT '" + RANDOM_ID + "' AS LOG_ID,B.NO_FAKTUR,MAX(A.TGL) AS TGL,SUM(B.BAYAR) AS BAYAR,SUM(B.BIAYA) AS BIAYA,SUM(B.DISC) AS DISC FROM TPEMBAYARANA A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER" + vbCrLf
            sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' " + vbCrLf
            sSQL = sSQL + "GROUP BY B.NO_FAKTUR ORDER BY TGL;" + vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TEMP_HUTANGPIUTANG3(LOG_ID,NO_FAKTUR,TGL,BAYAR,BIAYA,DISC) " + vbCrLf
            sSQL = sSQL + "SELECT '" + RANDOM_ID + "' AS LOG_ID,B.NO_FAKTUR,MAX(A.TGL) AS TGL,SUM(B.BAYAR) AS BAYAR,SUM(B.BIAYA) AS BIAYA,SUM(B.DISC) AS DISC FROM TPENERIMAANA A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER" + vbCrLf
            sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' " + vbCrLf
            sSQL = sSQL + "GROUP BY B.NO_FAKTUR ORDER BY TGL;" + vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TEMP_HUTANGPIUTANG3(LOG_ID,NO_FAKTUR,TGL,BAYAR,BIAYA,DISC) " + vbCrLf
            ' Note rows add their DK amount as BAYAR, with BIAYA and DISC fixed at 0.
            sSQL = sSQL + "SELECT '" + RANDOM_ID + "' AS LOG_ID,B.NO_FAKTUR,MAX(A.TGL) AS TGL,SUM(B.DK) AS BAYAR,0 AS BIAYA,0 AS DISC FROM TNOTADEBETA A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER" + vbCrLf
            sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' " + vbCrLf
            sSQL = sSQL + "GROUP BY B.NO_FAKTUR ORDER BY TGL;" + vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "INSERT INTO TEMP_HUTANGPIUTANG3(LOG_ID,NO_FAKTUR,TGL,BAYAR,BIAYA,DISC) " + vbCrLf
            sSQL = sSQL + "SELECT '" + RANDOM_ID + "' AS LOG_ID,B.NO_FAKTUR,MAX(A.TGL) AS TGL,SUM(B.DK) AS BAYAR,0 AS BIAYA,0 AS DISC FROM TNOTAKREDITA A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER" + vbCrLf
            sSQL = sSQL + "WHERE DATE(A.TGL) BETWEEN '" + TGL.AddYears(-1).ToString("yyyy/MM/dd") + "' AND '" + TGL.ToString("yyyy/MM/dd") + "' " + vbCrLf
            sSQL = sSQL + "GROUP BY B.NO_FAKTUR ORDER BY TGL;" + vbCrLf
            ExecuteSQL(sSQL)

            ' The UPDATE sums TEMP_HUTANGPIUTANG3 again per NO_FAKTUR to merge the sources. For
            ' example, 100 from TPENERIMAANB and 20 from TNOTAKREDITB give TOTAL_BAYAR 120, and
            ' TGL_AKHIR_BAYAR is the later of the two dates. The INNER JOIN leaves documents with
            ' no matching NO_FAKTUR untouched.
            sSQL = "UPDATE TEMP_HUTANGPIUTANG A INNER JOIN (SELECT NO_FAKTUR,MAX(TGL) AS TGL,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA,SUM(DISC) AS DISC FROM TEMP_HUTANGPIUTANG3 WHERE LOG_ID='" + RANDOM_ID + "' GROUP BY NO_FAKTUR) B ON A.NO_FAKTUR=B.NO_FAKTUR SET A.TGL_AKHIR_BAYAR=B.TGL,A.TOTAL_BAYAR=B.BAYAR,A.TOTAL_BIAYA=B.BIAYA,A.TOTAL_DISC=B.DISC WHERE A.LOG_ID='" + RANDOM_ID + "'"
            ExecuteSQL(sSQL)


        Catch ex As Exception
            ' Any failure is only shown in a message box, and statements that already ran are not
            ' undone here.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Drops the stored procedure sp_getnumshift_f4. If the drop fails, the error is shown in a
    ''' message box and the function returns False.
    ''' </summary>
    Private Function sp_getnumshift_f4() As Boolean

        Try
            ExecuteSQL("DROP PROCEDURE `sp_getnumshift_f4`;")
        Catch ex As Exception
            MsgBox(ex.Message())
            Return False
        End Try

        Try
            sSQL = ""
        Catch ex As Exception
            MsgBox(ex.Message())
            Return False
        End Try
    End Function
End Module
