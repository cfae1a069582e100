' Rebuilds the report table LLabaRugi for the selected date range. CreateTempTable empties
' LLabaRugi and collects sales lines, replacement-return lines and serial-swap sales into the
' connection-scoped table TempA. It then copies those rows into LLabaRugi with a sort key chosen
' from rgTotal and a purchase cost looked up by serial number. Last, it drops TempA and calls
' sp_labarugi, so these steps must run in this order on one connection. Any exception is shown in
' a message box and skips the remaining steps.
Imports BELREVEX

Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CreateTempTable()
        Try
            ' This initial value is kept when rgTotal.SelectedIndex is outside 0–5 (for example −1
            ' with nothing selected), so rows then sort by customer name.
            Dim xOrder2 As String = "TempA.PELANGGAN"

            Select Case rgTotal.SelectedIndex
                Case 0
                    xOrder2 = "TempA.PELANGGAN"
                Case 1
                    ' Sorts by the name of the customer's group, looked up from the customer code
                    ' in CUST. LIMIT 1 keeps the subquery to one value if the join matches more
                    ' than once.
                    xOrder2 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=TempA.CUST LIMIT 1)"
                Case 2
                    xOrder2 = "TempA.SALESMAN"
                Case 3
                    xOrder2 = "TempA.NO_FAKTUR"
                Case 4
                    xOrder2 = "TempA.REF"
                Case 5
                    ' Formatting the date as year/month/day text makes the string order of SORT1
                    ' follow chronological order.
                    xOrder2 = "DATE_FORMAT(TempA.TGL,'%Y/%m/%d')"
            End Select

            ' This runs in its own call before the batch, so if a later step fails, the previous
            ' run's rows are already gone.
            CELLULAR.ExecuteSQL("DELETE FROM LLabaRugi")

            ' TEMPORARY makes TempA visible only to this connection. A TempA left on the
            ' connection by an earlier failed run is dropped before the CREATE.
            CELLULAR.sSQL = "DROP TEMPORARY TABLE IF EXISTS TempA;" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "CREATE TEMPORARY TABLE TempA(TRACKING int NULL,CUST nvarchar(50) NULL,PELANGGAN nvarchar(50) NULL,SALESMAN nvarchar(50) NULL,NO_FAKTUR nvarchar(50) NULL," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "REF nvarchar(50) NULL,TGL datetime NULL,BRG nvarchar(50) NULL,SN nvarchar(50) NULL,GD nvarchar(50) NULL," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "QTY int NULL,HARGA float NULL,PENDAPATAN float NULL,HPP float NULL,LABARUGI float NULL,LAIN2 float NULL," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "PN nvarchar(50) NULL,SORT1 nvarchar(50) NULL,SORT2 nvarchar(50) NULL,SORT3 nvarchar(50) NULL,HARGA_BELI float NULL," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "KLP nvarchar(50) NULL,KODE nvarchar(50) NULL,SORT4 nvarchar(50) NULL,HARGA_BELI_SN float NULL,HARGA_JUAL_SN float NULL," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "QTY_SN int NULL,BUKTI nvarchar(20) NULL);" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "" & vbCrLf
            ' INSERT … SELECT maps columns by position, not by name, so each branch below must
            ' list its 22 expressions in this order. The aliases NPELANGGAN, NSALESMAN, NAMA2 and
            ' HARGA_BELI_ therefore land in PELANGGAN, SALESMAN, BRG and HARGA_BELI_SN.
            CELLULAR.sSQL = CELLULAR.sSQL & "INSERT INTO TempA(TRACKING,CUST,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "" & vbCrLf

            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT * FROM(" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT * FROM(" & vbCrLf
            ' HARGA is the unit price after the percentage discount: HARGA 100000 with DISC 10
            ' gives 100000 − 10000 = 90000. HPP falls back to 0 when it is null.
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            ' Each row of the left-joined TJualC that matches a line gives its own row. For
            ' tracked items (TRACKING=1) each row carries one unit's price and QTY_SN 1. Other
            ' items carry the line total, e.g. QTY 3 at 90000 gives 270000.
            CELLULAR.sSQL = CELLULAR.sSQL & "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            ' Purchase cost for tracked rows is left at 0 here and filled per serial during the
            ' copy to LLabaRugi. Untracked rows get the item's BELI price times quantity.
            CELLULAR.sSQL = CELLULAR.sSQL & "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "FROM TJualA A " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "LEFT JOIN TJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            ' DATE() drops the time of day, so both end days are included in full. The text from
            ' sWhere() is appended right after this and must continue this WHERE clause or be
            ' empty.
            CELLULAR.sSQL = CELLULAR.sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & sWhere()
            CELLULAR.sSQL = CELLULAR.sSQL & ") TB1" & vbCrLf

            CELLULAR.sSQL = CELLULAR.sSQL & "UNION ALL" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT * FROM(" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT B.TRACKING,A.PELANGGAN AS CUST,MPelanggan.NAMA AS NPELANGGAN,MSalesman.NAMA AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS BRG,C.SN,B.GD,B.QTY,B.HARGA - (B.HARGA * (B.DISC/100)) AS HARGA,IFNULL(B.HPP,0) AS HPP,MBarang.PN,MBarang.BELI AS HARGA_BELI,B.KLP,B.KODE,0 AS LAIN2," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "CASE WHEN B.TRACKING=1 THEN B.HARGA - (B.HARGA * (B.DISC/100)) ELSE (B.HARGA - (B.HARGA * (B.DISC/100))) * B.QTY END AS HARGA_JUAL_SN,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY_SN,'' AS BUKTI, " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "CASE WHEN B.TRACKING=1 THEN 0 ELSE MBarang.BELI * B.QTY END AS HARGA_BELI_" & vbCrLf
            ' This branch uses the same columns and calculations as the sales branch but reads the
            ' TGantiRetur tables, so replacement goods are counted alongside sales.
            CELLULAR.sSQL = CELLULAR.sSQL & "FROM TGantiReturA A " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MSalesman ON A.SALESMAN=MSalesman.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "LEFT JOIN TGantiReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & sWhere()
            CELLULAR.sSQL = CELLULAR.sSQL & ") TB2" & vbCrLf

            CELLULAR.sSQL = CELLULAR.sSQL & "UNION ALL" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT * FROM(" & vbCrLf
            ' A serial-swap sale is always one tracked unit with QTY 1 and no salesman. HPP and
            ' the per-serial price are both the swap's HARGA.
            CELLULAR.sSQL = CELLULAR.sSQL & "select 1 AS TRACKING,B.KODE AS CUST,A.PELANGGAN AS NPELANGGAN,'' AS NSALESMAN,A.NO_FAKTUR,A.REF,A.TGL,A.NAMA2,A.SN2 AS SN," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "A.GD2 AS GD,1 AS QTY,A.HARGA,A.HARGA AS HPP,C.PN,C.HBELI AS HARGA_BELI,A.KLP,A.KODE,0 AS LAIN2,A.HARGA AS HARGA_JUAL_SN," & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "1 AS QTY_SN,'' AS BUKTI,0 AS HARGA_BELI_ from TTukarSNJual A " & vbCrLf
            ' The customer is matched by name, not by code, to get the code for CUST. A name
            ' shared by several customers yields one row per match.
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MPelanggan B ON A.PELANGGAN=B.NAMA " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "INNER JOIN MBarang C ON A.KLP=C.KLP AND A.KODE=C.KODE" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' sWhere2() supplies the filter for this branch, because its table has different
            ' columns from the first two.
            CELLULAR.sSQL = CELLULAR.sSQL & sWhere2()
            CELLULAR.sSQL = CELLULAR.sSQL & ") TB3" & vbCrLf

            CELLULAR.sSQL = CELLULAR.sSQL & ") TBA" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "ORDER BY TBA.BRG;" & vbCrLf

            frmProgress2.Show()
            ' This fills TempA. The next batch must run on the same connection, because a
            ' temporary table is not visible from any other connection.
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            CELLULAR.sSQL = "INSERT INTO LLabaRugi(SORT1,TRACKING,PELANGGAN,SALESMAN,NO_FAKTUR,REF,TGL,BRG,SN,GD,QTY,HARGA,HPP,PN,HARGA_BELI,KLP,KODE,LAIN2,HARGA_JUAL_SN,QTY_SN,BUKTI,HARGA_BELI_SN)" & vbCrLf
            ' SORT1 takes the expression chosen from rgTotal. For tracked rows, HARGA_BELI_SN
            ' becomes the cost found for the serial, or 0 when none is found. Untracked rows keep
            ' the quantity-based cost from TempA.
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT " & xOrder2 & " AS SORT1,TempA.TRACKING,TempA.PELANGGAN,TempA.SALESMAN,TempA.NO_FAKTUR,TempA.REF,TempA.TGL,TempA.BRG,TempA.SN,TempA.GD,TempA.QTY,TempA.HARGA,TempA.HPP,TempA.PN,TempA.HARGA_BELI,TempA.KLP,TempA.KODE,TempA.LAIN2,TempA.HARGA_JUAL_SN,TempA.QTY_SN,TempA.BUKTI,CASE WHEN TempA.TRACKING=1 THEN IFNULL(TB2.HPP,0) ELSE TempA.HARGA_BELI_SN END AS HARGA_BELI_SN FROM TempA" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "Left Join" & vbCrLf
            ' Collects the discounted cost per serial from purchases, opening stock and received
            ' returns. A serial found more than once yields one LLabaRugi row per match, and rows
            ' with a null SN never match.
            CELLULAR.sSQL = CELLULAR.sSQL & "(SELECT T1.HPP,T1.SN FROM(" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TBeliA A2 INNER JOIN TBeliB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TBeliC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "UNION ALL" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TPersediaanAwalA A2 INNER JOIN TPersediaanAwalB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TPersediaanAwalC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "UNION ALL" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "SELECT A2.TGL,B2.HARGA - (B2.HARGA * (B2.DISC / 100)) AS HPP,C2.SN FROM TTerimaReturA A2 INNER JOIN TTerimaReturB B2 ON A2.NO_FAKTUR=B2.NO_FAKTUR INNER JOIN TTerimaReturC C2 ON B2.NO_FAKTUR=C2.NO_FAKTUR AND B2.KLP=C2.KLP AND B2.KODE=C2.KODE " & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & ") T1 ) TB2 on TempA.SN=TB2.SN;" & vbCrLf
            CELLULAR.sSQL = CELLULAR.sSQL & "" & vbCrLf
            ' TempA is removed once its rows are copied, so it does not remain on the connection
            ' after a successful run.
            CELLULAR.sSQL = CELLULAR.sSQL & "DROP TABLE TempA;" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' The procedure is called last, once LLabaRugi holds this run's rows and TempA is
            ' gone.
            CELLULAR.sSQL = "CALL sp_labarugi()"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Catch ex As Exception
            ' A failure only shows the message. Rows already deleted or inserted by earlier calls
            ' are not undone here.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
