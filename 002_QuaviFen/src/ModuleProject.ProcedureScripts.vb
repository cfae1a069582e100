' Builds, as text, the MySQL scripts that drop and recreate two stored procedures for stock
' costing, and returns them to the caller. HitungHPP costs each outgoing movement of one item
' against incoming lots in first-in-first-out order and writes the result back to sale and
' purchase-return lines. sp_PersediaanAkhirTracking2 refreshes the average purchase price of every
' tracked ending-stock row. Both functions overwrite the module-level sSQL string and return it,
' so a caller that needs an earlier script must keep its copy before calling the other function.
Imports System.Data.SqlClient
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR.TRANSAKSI
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.Design
Imports System.Runtime.InteropServices 'for API Functions
Imports BELREVEX.BS2File
Imports System.Deployment.Application
Imports System.Math
Imports System.Data.SqlClient.SqlConnection
Imports DevExpress.XtraEditors
Partial Module ModuleProject

    ''' <summary>
    ''' Returns the DROP and the CREATE statement in one string, so the connection that runs it must
    ''' accept several statements in one command.
    ''' </summary>
    Public Function ScriptHitungHPP() As String
        ' Assigning rather than appending clears whatever script sSQL held before.
        sSQL = "DROP PROCEDURE IF EXISTS `HitungHPP`;" & vbCrLf
        sSQL += "CREATE PROCEDURE `HitungHPP` (IN sKLP VARCHAR(3),IN sKode VARCHAR(5),IN sGD VARCHAR(5))" & vbCrLf
        sSQL += "BEGIN" & vbCrLf
        sSQL += "    DECLARE dHPP DOUBLE;" & vbCrLf
        sSQL += "    DECLARE dSTOCK INT;" & vbCrLf
        sSQL += "    DECLARE dPrevSTOCK INT;" & vbCrLf
        sSQL += "    DECLARE dSISA INT;" & vbCrLf
        sSQL += "    DECLARE TGL DATE;" & vbCrLf
        sSQL += "" & vbCrLf
        ' The cutoff is the latest date of any opening-stock or purchase line for this item
        ' flagged STOCK_KOSONG='Y', in any warehouse. Later queries keep only transactions dated
        ' strictly after it, so movements on the flagged day itself are left out.
        sSQL += "    SET TGL=(SELECT T1.TGL FROM (" & vbCrLf
        sSQL += "    SELECT A.TGL FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKODE AND IFNULL(B.STOCK_KOSONG,'N')='Y'" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        sSQL += "    SELECT A.TGL FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKODE AND IFNULL(B.STOCK_KOSONG,'N')='Y'" & vbCrLf
        sSQL += "    ) T1 ORDER BY T1.TGL DESC LIMIT 1);" & vbCrLf
        ' When no line is flagged the subquery yields NULL. The early placeholder date lets every
        ' dated transaction pass the DATE(A.TGL)>TGL tests, which a comparison with NULL would
        ' fail for all rows.
        sSQL += "    IF TGL IS NULL THEN SET TGL='1000-01-01'; END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        ' Dropping first means a temporary table left in this session by an earlier run that
        ' stopped midway cannot make the CREATE fail.
        sSQL += "    DROP TABLE IF EXISTS TempHPP_Masuk;" & vbCrLf
        sSQL += "    DROP TABLE IF EXISTS TempHPP_Keluar;" & vbCrLf
        sSQL += "" & vbCrLf
        ' In TempHPP_Masuk, SISA starts equal to QTY and is used up as outgoing rows are matched.
        ' TempHPP_Keluar instead builds up the matched cost in TOTAL and the unit cost in HPP.
        sSQL += "    CREATE TEMPORARY TABLE TempHPP_Masuk(INPOS NVARCHAR(30) DEFAULT NULL,RECNUM INT(10) DEFAULT 0,NO_FAKTUR NVARCHAR(30) DEFAULT NULL,TGL DATETIME DEFAULT NULL,KLP NVARCHAR(3) DEFAULT NULL,KODE NVARCHAR(5) DEFAULT NULL,TRACKING INT DEFAULT 1,GD NVARCHAR(5) DEFAULT NULL,QTY INT DEFAULT 0,HARGA DOUBLE DEFAULT 0,SISA INT DEFAULT 0,TOTAL INT DEFAULT 0,JFORM NVARCHAR(3) NULL);" & vbCrLf
        sSQL += "    CREATE TEMPORARY TABLE TempHPP_Keluar(INPOS NVARCHAR(30) DEFAULT NULL,RECNUM INT(10) DEFAULT 0,NO_FAKTUR NVARCHAR(30) DEFAULT NULL,TGL DATETIME DEFAULT NULL,KLP NVARCHAR(3) DEFAULT NULL,KODE NVARCHAR(5) DEFAULT NULL,TRACKING INT DEFAULT 1,GD NVARCHAR(5) DEFAULT NULL,QTY INT DEFAULT 0,HARGA DOUBLE DEFAULT 0,STOCK INT DEFAULT 0,TOTAL INT DEFAULT 0,HPP INT DEFAULT 0,JFORM NVARCHAR(3) NULL);" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    -- TEMPORARY MASUK" & vbCrLf
        sSQL += "    INSERT INTO TempHPP_Masuk(INPOS,RECNUM,NO_FAKTUR,TGL,KLP,KODE,TRACKING,GD,QTY,HARGA,SISA,TOTAL,JFORM)" & vbCrLf
        ' Incoming movements are opening stock (M1), purchases (M2), sales returns (M3) and the
        ' receiving side of warehouse transfers (M4). Rows for the item are taken from every
        ' warehouse.
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,B.GD,B.QTY,B.HARGA,B.QTY,0 AS TOTAL,'M1' AS JFORM FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE KLP=sKLP AND KODE=sKODE AND DATE(A.TGL)>TGL -- AND GD=sGD" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,B.GD,B.QTY,B.HARGA,B.QTY,0 AS TOTAL,'M2' AS JFORM FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE KLP=sKLP AND KODE=sKODE AND DATE(A.TGL)>TGL-- AND GD=sGD" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,B.GD,B.QTY,B.HARGA,B.QTY,0 AS TOTAL,'M3' AS JFORM FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE KLP=sKLP AND KODE=sKODE AND DATE(A.TGL)>TGL-- AND GD=sGD" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        ' Transfers use KE_GD as the warehouse here and DR_GD in the outgoing set. Each transfer
        ' line therefore appears once as incoming and once as outgoing, with the same quantity.
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,A.KE_GD AS GD,B.QTY,B.HARGA,B.QTY,0 AS TOTAL,'M4' AS JFORM FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKODE AND DATE(A.TGL)>TGL; -- AND A.KE_GD=sGD;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    -- TEMPORARY KELUAR" & vbCrLf
        sSQL += "    INSERT INTO TempHPP_Keluar(INPOS,RECNUM,NO_FAKTUR,TGL,KLP,KODE,TRACKING,GD,QTY,HARGA,STOCK,TOTAL,HPP,JFORM)" & vbCrLf
        ' Outgoing movements are sales (K1), purchase returns (K2) and the sending side of
        ' transfers (K3). STOCK, TOTAL and HPP start at 0 and are filled by the matching loop.
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,B.GD,B.QTY,B.HARGA,0 AS STOCK,0 AS TOTAL,0 AS HPP,'K1' AS JFORM FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE KLP=sKLP AND KODE=sKODE AND DATE(A.TGL)>TGL -- AND GD=sGD" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,B.GD,B.QTY,B.HARGA,0 AS STOCK,0 AS TOTAL,0 AS HPP,'K2' AS JFORM FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE KLP=sKLP AND KODE=sKODE AND DATE(A.TGL)>TGL -- AND GD=sGD" & vbCrLf
        sSQL += "    UNION ALL" & vbCrLf
        sSQL += "    SELECT B.INPOS,B.RECNUM,A.NO_NOTA AS NO_FAKTUR,A.TGL,B.KLP,B.KODE,B.TRACKING,A.DR_GD AS GD,B.QTY,B.HARGA,0 AS STOCK,0 AS TOTAL,0 AS HPP,'K3' AS JFORM FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKODE AND DATE(A.TGL)>TGL; -- AND A.DR_GD=sGD;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    -- Open Cursor KELUAR" & vbCrLf
        sSQL += "keluar: BEGIN" & vbCrLf
        sSQL += "    DECLARE row_terakhir INT;" & vbCrLf
        sSQL += "    DECLARE fkNO_FAKTUR VARCHAR(50);" & vbCrLf
        sSQL += "    DECLARE fkKLP VARCHAR(3);" & vbCrLf
        sSQL += "    DECLARE fkKODE VARCHAR(5);" & vbCrLf
        sSQL += "    DECLARE fkGD VARCHAR(50);" & vbCrLf
        sSQL += "    DECLARE fkQTY INT;" & vbCrLf
        sSQL += "    DECLARE fkHARGA DOUBLE;" & vbCrLf
        sSQL += "    DECLARE fkRECNUM INT;" & vbCrLf
        sSQL += "    DECLARE fkJFORM VARCHAR(3);" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    DECLARE csr_keluar CURSOR FOR" & vbCrLf
        ' Outgoing rows are processed in INPOS order. INPOS is a text column, so the sequence
        ' follows string comparison rather than transaction date.
        sSQL += "    SELECT RECNUM,NO_FAKTUR,KLP,KODE,GD,QTY,HARGA,JFORM FROM TempHPP_Keluar ORDER BY INPOS;" & vbCrLf
        sSQL += "" & vbCrLf
        ' The handler turns cursor exhaustion into row_terakhir=1. The test right after FETCH
        ' leaves the loop before the previous row's variables are processed a second time.
        sSQL += "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    SET dHPP = 0;" & vbCrLf
        sSQL += "    SET dSTOCK = 0;" & vbCrLf
        sSQL += "    SET dPrevSTOCK = 0;" & vbCrLf
        sSQL += "    SET dSISA = 0;" & vbCrLf
        sSQL += "    SET row_terakhir = 0;" & vbCrLf
        sSQL += "    OPEN csr_keluar;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
        sSQL += "      FETCH csr_keluar INTO fkRECNUM,fkNO_FAKTUR,fkKLP,fkKODE,fkGD,fkQTY,fkHARGA,fkJFORM;" & vbCrLf
        sSQL += "      If row_terakhir = 1 Then" & vbCrLf
        sSQL += "        LEAVE loop_row;" & vbCrLf
        sSQL += "      END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        ' dSTOCK holds the quantity of the current outgoing row that is still uncosted, and it
        ' shrinks as lots are consumed.
        sSQL += "      SET dSTOCK = fkQTY;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        -- Open Cursor MASUK" & vbCrLf
        ' This block has its own NOT FOUND handler, so running out of incoming lots sets
        ' row_terakhirm and does not end the outer loop.
        sSQL += "masuk:  BEGIN" & vbCrLf
        sSQL += "        DECLARE row_terakhirm INT;" & vbCrLf
        sSQL += "        DECLARE fmNO_FAKTUR VARCHAR(50);" & vbCrLf
        sSQL += "        DECLARE fmKLP VARCHAR(3);" & vbCrLf
        sSQL += "        DECLARE fmKODE VARCHAR(5);" & vbCrLf
        sSQL += "        DECLARE fmGD VARCHAR(50);" & vbCrLf
        sSQL += "        DECLARE fmQTY INT;" & vbCrLf
        sSQL += "        DECLARE fmHARGA DOUBLE;" & vbCrLf
        sSQL += "        DECLARE fmSISA INT;" & vbCrLf
        sSQL += "        DECLARE fmRECNUM INT;" & vbCrLf
        sSQL += "        DECLARE fmJFORM VARCHAR(3);" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        DECLARE csr_masuk CURSOR FOR" & vbCrLf
        ' The cursor is reopened for each outgoing row and filters on SISA>0. It therefore sees
        ' the remainders left by earlier rows and skips lots that are used up.
        sSQL += "        SELECT RECNUM,NO_FAKTUR,KLP,KODE,GD,QTY,HARGA,SISA,JFORM FROM TempHPP_Masuk WHERE SISA>0 ORDER BY INPOS;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhirm=1;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        SET row_terakhirm = 0;" & vbCrLf
        sSQL += "        OPEN csr_masuk;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        loop_row_masuk: WHILE(row_terakhirm = 0) DO" & vbCrLf
        sSQL += "          FETCH csr_masuk INTO fmRECNUM,fmNO_FAKTUR,fmKLP,fmKODE,fmGD,fmQTY,fmHARGA,fmSISA,fmJFORM;" & vbCrLf
        sSQL += "          If row_terakhirm = 1 Then" & vbCrLf
        sSQL += "            LEAVE loop_row_masuk;" & vbCrLf
        sSQL += "          END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        ' Worked example: an outgoing QTY of 10 meets lots with SISA 4 at 100 and SISA 8 at 120.
        ' The first lot takes the ELSE branch: dSTOCK becomes 6, that lot's SISA 0 and TOTAL 400.
        ' The second lot has 6<8, so its SISA becomes 2, TOTAL 400+720=1120, STOCK 10 and HPP
        ' 1120/10=112, and the loop leaves.
        sSQL += "        If dSTOCK < fmSISA Then" & vbCrLf
        sSQL += "            SET dSISA = fmSISA - dSTOCK;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Masuk SET SISA=dSISA WHERE NO_FAKTUR=fmNO_FAKTUR AND RECNUM=fmRECNUM;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Keluar SET STOCK=fkQTY,TOTAL = TOTAL + (dSTOCK * fmHARGA) WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Keluar SET HPP=TOTAL/QTY WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "            LEAVE loop_row_masuk;" & vbCrLf
        sSQL += "        Else" & vbCrLf
        ' An exact match, where dSTOCK equals SISA, also lands here and leaves dSTOCK at 0; the
        ' next lot then adds 0 through the IF branch. If the lots run out first, STOCK keeps the
        ' quantity that found no lot and TOTAL covers only the matched part.
        sSQL += "            SET dSTOCK = dSTOCK - fmSISA;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Masuk SET SISA=0 WHERE NO_FAKTUR=fmNO_FAKTUR AND RECNUM=fmRECNUM;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Keluar SET STOCK=dSTOCK,TOTAL = TOTAL + (fmSISA * fmHARGA) WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "            UPDATE TempHPP_Keluar SET HPP=TOTAL/QTY WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "          END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "        END WHILE loop_row_masuk;" & vbCrLf
        sSQL += "        CLOSE csr_masuk;" & vbCrLf
        sSQL += "        END masuk;" & vbCrLf
        sSQL += "" & vbCrLf
        ' Only sales (K1) and purchase returns (K2) are written back. Their HPP column receives
        ' the line's accumulated TOTAL, not the per-unit HPP. Transfer rows (K3) only change the
        ' lot remainders.
        sSQL += "        IF fkJFORM = 'K1' THEN" & vbCrLf
        sSQL += "          UPDATE TJUALB SET HPP=(SELECT TOTAL FROM TempHPP_Keluar WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM) WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "        END IF;" & vbCrLf
        sSQL += "        IF fkJFORM = 'K2' THEN" & vbCrLf
        sSQL += "          UPDATE TRETURBELIB SET HPP=(SELECT TOTAL FROM TempHPP_Keluar WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM) WHERE NO_FAKTUR=fkNO_FAKTUR AND RECNUM=fkRECNUM;" & vbCrLf
        sSQL += "        END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    END WHILE loop_row;" & vbCrLf
        sSQL += "    CLOSE csr_keluar;" & vbCrLf
        sSQL += "    END keluar;" & vbCrLf
        sSQL += "" & vbCrLf
        ' Two result sets are returned: first the outgoing rows with their costing, then the
        ' incoming lots with what remains in SISA.
        sSQL += "    SELECT NO_FAKTUR,TGL,KLP,KODE,GD,QTY,HARGA,STOCK,HPP,TOTAL FROM TempHPP_Keluar ORDER BY INPOS;" & vbCrLf
        sSQL += "    SELECT NO_FAKTUR,TGL,KLP,KODE,GD,QTY,HARGA,SISA,TOTAL FROM TempHPP_Masuk ORDER BY INPOS;" & vbCrLf
        sSQL += "" & vbCrLf
        ' The DROP TABLE IF EXISTS at the start covers runs that stop before reaching these drops.
        sSQL += "    DROP TABLE TempHPP_Masuk;" & vbCrLf
        sSQL += "    DROP TABLE TempHPP_Keluar;" & vbCrLf
        sSQL += "END" & vbCrLf

        Return sSQL

    End Function


    ''' <summary>
    ''' Returns the script for sp_PersediaanAkhirTracking2. That procedure recomputes HARGA_BELI for
    ''' every LPERSEDIAANAKHIR row with TRACKING='2', one item-and-warehouse key at a time.
    ''' </summary>
    Function Scriptsp_persediaanakhir2()
        sSQL = "DROP PROCEDURE IF EXISTS `sp_PersediaanAkhirTracking2`;"
        sSQL += "CREATE PROCEDURE `sp_PersediaanAkhirTracking2` ()" & vbCrLf
        sSQL += "BEGIN" & vbCrLf
        sSQL += "-- Test dari runtime program neh.." & vbCrLf

        sSQL += "_akhir: BEGIN" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    DECLARE row_terakhir INT;" & vbCrLf
        sSQL += "    DECLARE fKLP VARCHAR(3);" & vbCrLf
        sSQL += "    DECLARE fKODE VARCHAR(5);" & vbCrLf
        sSQL += "    DECLARE fGD VARCHAR(5);" & vbCrLf
        sSQL += "    DECLARE fAKHIR DOUBLE;" & vbCrLf
        sSQL += "    DECLARE fRECNUM DOUBLE;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    DECLARE csr_stock CURSOR FOR" & vbCrLf
        ' Each cursor row supplies one item-and-warehouse key. If several rows share a key, they
        ' are all updated together and a repeat of the key just recomputes the same value.
        sSQL += "    SELECT KLP,KODE,GD FROM LPERSEDIAANAKHIR WHERE TRACKING='2';" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    SET row_terakhir = 0;" & vbCrLf
        sSQL += "    OPEN csr_stock;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    FETCH csr_stock INTO fKLP,fKODE,fGD;" & vbCrLf
        sSQL += "      If row_terakhir = 1 Then" & vbCrLf
        sSQL += "        LEAVE loop_row;" & vbCrLf
        sSQL += "      END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        ' The IF keeps fRECNUM at 0 rather than NULL when no purchase line is flagged, because a
        ' NULL would make RECNUM>=fRECNUM false for every purchase line. Otherwise fRECNUM takes
        ' the highest flagged RECNUM for this item and warehouse.
        sSQL += "      IF EXISTS(SELECT IFNULL(RECNUM,0) AS RECNUM FROM TBELIB WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD AND IFNULL(STOCK_KOSONG,'')='Y') THEN" & vbCrLf
        sSQL += "        SET fRECNUM=(SELECT IFNULL(RECNUM,0) AS RECNUM FROM TBELIB WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD AND IFNULL(STOCK_KOSONG,'')='Y' ORDER BY RECNUM DESC LIMIT 1);" & vbCrLf
        sSQL += "      Else" & vbCrLf
        sSQL += "        SET fRECNUM=0;" & vbCrLf
        sSQL += "      END IF;" & vbCrLf
        sSQL += "" & vbCrLf
        ' Computes a weighted average price as the sum of HARGA*QTY divided by the sum of QTY. For
        ' example, opening stock of 5 at 100 and purchases of 5 at 120 give (500+600)/10=110. With
        ' no matching rows both sums are NULL, so HARGA_BELI becomes NULL.
        sSQL += "      SET fAKHIR=(SELECT (SUM(T1.HARGA) / SUM(T1.QTY)) FROM(" & vbCrLf
        sSQL += "      SELECT HARGA * QTY AS HARGA,QTY FROM TPERSEDIAANAWALB WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD" & vbCrLf
        sSQL += "      UNION ALL" & vbCrLf
        ' Purchase lines from the flagged one onward are counted, and the >= includes the flagged
        ' line itself. Opening-stock lines always count, whatever the cutoff.
        sSQL += "      SELECT HARGA * QTY AS HARGA,QTY FROM TBELIB WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD AND RECNUM>=fRECNUM" & vbCrLf
        sSQL += "      ) T1);" & vbCrLf
        sSQL += "" & vbCrLf
        ' The UPDATE repeats the cursor's filter, so only tracked rows for this key change.
        sSQL += "      UPDATE LPERSEDIAANAKHIR SET HARGA_BELI=fAKHIR WHERE TRACKING='2' AND KLP=fKLP AND KODE=fKODE AND GD=fGD;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    END WHILE loop_row;" & vbCrLf
        sSQL += "    CLOSE csr_stock;" & vbCrLf
        sSQL += "" & vbCrLf
        sSQL += "    END _akhir;" & vbCrLf
        sSQL += "End" & vbCrLf
        sSQL += "" & vbCrLf

        Return sSQL
    End Function

End Module
