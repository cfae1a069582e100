' Rebuilds the MySQL stored procedure that recalculates an item's stock per warehouse, uploads a
' file over FTP, fills nulls in a dataset row with defaults, and produces database dumps with
' mysqldump. sp_hitungStock sends its DDL through the shared ExecuteSQL helper, using the
' module-level sSQL string; BackupMySQLDatabase reuses that same string to hold command-line
' arguments. CreateBackup and OnDataReceived1 work as a pair: CreateBackup opens the module-level
' OutputStream writer, hooks OnDataReceived1 to the dump process's standard output, and closes the
' writer only after the process exits. Errors are shown in message boxes and turned into False or
' silent returns rather than rethrown.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Security.Cryptography
Imports System.Net
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports BELREVEX.CELLULAR


Partial Module ModulGlobal

    ''' <summary>
    ''' The procedure is dropped if it exists and then created again.
    ''' </summary>
    Private Function sp_hitungStock() As Boolean
        ' The drop runs in its own Try so that a failure returns False before CREATE is attempted;
        ' MySQL rejects CREATE PROCEDURE while a procedure of the same name still exists, so the
        ' drop must come first.
        Try
            ExecuteSQL("DROP PROCEDURE IF EXISTS `sp_HitungStock`;")
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        Try
            ' sKLP and sKode filter every source query below, while sCABANG is used only when a
            ' new MGUDANGDETIL row is inserted. The body is joined with vbCrLf and executed as one
            ' statement.
            sSQL = "CREATE PROCEDURE `sp_HitungStock` (IN sCABANG VARCHAR(2),IN sKLP VARCHAR(3),IN sKode VARCHAR(5))" & vbCrLf
            sSQL = sSQL & "BEGIN" & vbCrLf
            sSQL = sSQL & "-- test 2" & vbCrLf
            ' Every warehouse row for the item is removed first, so a warehouse left with no
            ' movements loses its row instead of keeping a stale total. After this, the UPDATE
            ' branch in the loop only finds a row if one appeared in between.
            sSQL = sSQL & "    DELETE FROM MGUDANGDETIL WHERE KLP=sKLP AND KODE=sKODE;" & vbCrLf
            sSQL = sSQL & "    DROP TABLE IF EXISTS TempStock;" & vbCrLf
            sSQL = sSQL & "    CREATE TEMPORARY TABLE TempStock(KLP NVARCHAR(3) DEFAULT NULL,KODE NVARCHAR(5) DEFAULT NULL,GD NVARCHAR(5) DEFAULT NULL,DEBET DOUBLE DEFAULT 0,KREDIT DOUBLE DEFAULT 0,AKHIR DOUBLE DEFAULT 0);" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            ' The labelled inner block exists because MySQL allows DECLARE only at the start of a
            ' BEGIN...END block, and the DELETE and CREATE statements above already come before
            ' it.
            sSQL = sSQL & "    stock: BEGIN" & vbCrLf
            sSQL = sSQL & "    DECLARE row_terakhir INT;" & vbCrLf
            sSQL = sSQL & "    DECLARE fKLP VARCHAR(3);" & vbCrLf
            sSQL = sSQL & "    DECLARE fKODE VARCHAR(5);" & vbCrLf
            sSQL = sSQL & "    DECLARE fGD VARCHAR(5);" & vbCrLf
            sSQL = sSQL & "    DECLARE fAWAL DOUBLE;" & vbCrLf
            sSQL = sSQL & "    DECLARE fDEBET DOUBLE;" & vbCrLf
            sSQL = sSQL & "    DECLARE fKREDIT DOUBLE;" & vbCrLf
            sSQL = sSQL & "    DECLARE fAKHIR DOUBLE;" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    DECLARE csr_stock CURSOR FOR" & vbCrLf
            ' Each movement branch yields AWAL 0, so the summed AWAL is 0 and AKHIR equals DEBET
            ' minus KREDIT. For example, purchases of 10 and 5 into warehouse G1 and a sale of 3
            ' from G1 group to DEBET 15, KREDIT 3, AKHIR 12.
            sSQL = sSQL & "    SELECT KLP,KODE,GD,SUM(AWAL) AS AWAL,SUM(DEBET) AS DEBET,SUM(KREDIT) AS KREDIT,SUM(DEBET) - SUM(KREDIT) AS AKHIR FROM(" & vbCrLf

            'AWAL
            'BELI
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,B.QTY AS DEBET,0 AS KREDIT FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' When TRACKING is '4', the TOTAL column is counted instead of QTY. The same CASE
            ' recurs in most branches below.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Return receipts are split by tracking: '2' and '4' use the CASE, and '1' uses QTY in
            ' the next branch. Rows from this table with any other TRACKING value are not counted.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,B.QTY AS DEBET,0 AS KREDIT FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING='1'" & vbCrLf

            'TRANSFER
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Each transfer produces two rows: KREDIT on the source DR_GD and DEBET on the
            ' destination KE_GD, so the item's total across warehouses is unchanged. When
            ' MSYSTEM.TRANSFER_GUDANG_SERAH_TERIMA is '0', only transfers with a non-empty
            ' USER_TERIMA count. When it is '1', the next pair counts every transfer whatever
            ' USER_TERIMA holds.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,A.DR_GD AS GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND IFNULL(A.USER_TERIMA,'')<>'' AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='0'" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,A.KE_GD AS GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND IFNULL(A.USER_TERIMA,'')<>'' AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='0'" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,A.DR_GD AS GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='1'" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,A.KE_GD AS GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.KLP=sKLP AND B.KODE=sKode AND (SELECT TRANSFER_GUDANG_SERAH_TERIMA FROM MSYSTEM)='1'" & vbCrLf

            'JUAL
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Sales and the replacement-return branches take HPP rather than TOTAL for tracking
            ' '4', and QTY otherwise.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.HPP ELSE B.QTY END AS KREDIT FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.HPP ELSE B.QTY END AS KREDIT FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING IN ('2','4')" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.TRACKING='1'" & vbCrLf

            'RETUR JUAL / RETUR BELI
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf

            'RETUR JUAL CONSIGMENT / RETUR BELI CONSIGMENT
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf


            'ADJ STOCK
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B on A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.KLP=sKLP AND B.KODE=sKode" & vbCrLf

            'POS
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' POS sales reduce stock only when the header STATUS is 'BAYAR'. The POS 2 branch
            ' further down has no status filter.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE B.KLP=sKLP AND B.KODE=sKode AND A.STATUS='BAYAR'" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            'TUKAR SN
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Serial-number exchanges count exactly 1 per row, whatever any quantity column holds.
            ' TTUKARSNBELI removes one from KLP/KODE and adds one to KLP2/KODE2 in the same GD.
            ' TTUKARSNJUAL does the reverse, with the second item leaving GD2.
            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TTUKARSNBELI A WHERE A.KLP=sKLP AND A.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TTUKARSNBELI A WHERE A.KLP2=sKLP AND A.KODE2=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD AS GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TTUKARSNJUAL A WHERE A.KLP=sKLP AND A.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD2 AS GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TTUKARSNJUAL A WHERE A.KLP2=sKLP AND A.KODE2=sKode" & vbCrLf
            'SERVICE
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Service rows also count 1 each. TPOTONGNOTASERVICE adds only where STOCK='Y'.
            ' TSWAPSTOCKSERVICE adds to the first item only while KIRIM is null or 'N', but always
            ' removes the second item from GD2.
            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TPOTONGNOTASERVICE A WHERE A.KLP=sKLP AND A.KODE=sKode AND A.STOCK='Y'" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TPOTONGNOTASERVICE2 A WHERE A.KLP=sKLP AND A.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TSWAPSTOCKSERVICE A WHERE A.KLP=sKLP AND A.KODE=sKode AND IFNULL(KIRIM,'N')='N'" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT A.KLP2 AS KLP,A.KODE2 AS KODE,A.GD2 AS GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TSWAPSTOCKSERVICE A WHERE A.KLP2=sKLP AND A.KODE2=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            ' Returned service items add a unit only when MILIK_SENDIRI is 'Y' and SN2 is null or
            ' empty.
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,1 AS DEBET,0 AS KREDIT FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP=sKLP AND B.KODE=sKode AND B.MILIK_SENDIRI='Y' AND IFNULL(B.SN2,'')=''" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf

            sSQL = sSQL & "    SELECT A.KLP,A.KODE,A.GD,0 AS AWAL,0 AS DEBET,1 AS KREDIT FROM TPENGEMBALIANSERVICEC A WHERE A.KLP=sKLP AND A.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf


            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTERIMARETUR2C B WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TGANTIRETUR2C B WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf

            'POS 2
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,B.QTY AS KREDIT FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf

            'TUKAR TAMBAHAN
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS DEBET,0 AS KREDIT FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.KLP=sKLP AND B.KODE=sKode" & vbCrLf
            sSQL = sSQL & "    UNION ALL" & vbCrLf
            sSQL = sSQL & "    SELECT B.KLP,B.KODE,B.GD,0 AS AWAL,0 AS DEBET,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS KREDIT FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.KLP=sKLP AND B.KODE=sKode" & vbCrLf

            ' Grouping gives one cursor row per warehouse that has at least one movement. Opening
            ' balances from TPERSEDIAANAWAL enter as DEBET, so AWAL written to MGUDANGDETIL stays
            ' 0.
            sSQL = sSQL & "    ) T1 GROUP BY KLP,KODE,GD;" & vbCrLf

            sSQL = sSQL & "    " & vbCrLf
            ' MySQL requires handlers to be declared after variables and cursors. This one sets
            ' row_terakhir to 1 when FETCH runs past the last row, and CONTINUE lets execution
            ' reach the check that follows the FETCH.
            sSQL = sSQL & "    DECLARE CONTINUE HANDLER FOR NOT FOUND SET row_terakhir=1;" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    SET row_terakhir = 0;" & vbCrLf
            sSQL = sSQL & "    OPEN csr_stock;" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    loop_row: WHILE(row_terakhir = 0) DO" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "      FETCH csr_stock INTO fKLP,fKODE,fGD,fAWAL,fDEBET,fKREDIT,fAKHIR;" & vbCrLf
            ' Checking right after FETCH keeps the last row's values from being written twice.
            ' With two grouped rows, the third FETCH sets the flag and LEAVE exits without
            ' touching MGUDANGDETIL.
            sSQL = sSQL & "      IF row_terakhir = 1 THEN" & vbCrLf
            sSQL = sSQL & "        LEAVE loop_row;" & vbCrLf
            sSQL = sSQL & "      END IF;" & vbCrLf
            sSQL = sSQL & "      " & vbCrLf
            ' An existing row keeps its original CABANG and only has its quantities replaced. A
            ' new row takes sCABANG as its branch.
            sSQL = sSQL & "      IF EXISTS(SELECT * FROM MGUDANGDETIL WHERE GD=fGD AND KLP=fKLP AND KODE=fKODE) THEN" & vbCrLf
            sSQL = sSQL & "        UPDATE MGUDANGDETIL SET AWAL=fAWAL,MASUK=fDEBET,KELUAR=fKREDIT,STOCK=fAKHIR WHERE KLP=fKLP AND KODE=fKODE AND GD=fGD;" & vbCrLf
            sSQL = sSQL & "      ELSE" & vbCrLf
            sSQL = sSQL & "        INSERT INTO MGUDANGDETIL(CABANG,GD,KLP,KODE,AWAL,MASUK,KELUAR,STOCK) VALUES (sCABANG,fGD,fKLP,fKODE,fAWAL,fDEBET,fKREDIT,fAKHIR);" & vbCrLf
            sSQL = sSQL & "      END IF;" & vbCrLf
            sSQL = sSQL & "      " & vbCrLf
            sSQL = sSQL & "    END WHILE loop_row;" & vbCrLf
            sSQL = sSQL & "    CLOSE csr_stock;" & vbCrLf
            sSQL = sSQL & "    END stock;" & vbCrLf
            sSQL = sSQL & "    " & vbCrLf
            sSQL = sSQL & "    DROP TABLE TempStock;" & vbCrLf
            sSQL = sSQL & "End" & vbCrLf
            ' A failure while creating the procedure is caught below, shown to the user and
            ' returned as False, leaving the procedure dropped.
            ExecuteSQL(sSQL)

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Public Sub UploadFTP(ByVal source As String, ByVal target As String, ByVal credential As NetworkCredential)
        Try
            Dim ftpRequest As FtpWebRequest = WebRequest.Create(target)
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            ftpRequest.Credentials = credential
            Dim sourceFile As FileStream = New FileStream(source, FileMode.Open)
            ' A VB array declaration gives the upper index, so Length - 1 yields exactly Length
            ' bytes, and an empty file gives an empty array. Convert.ToInt32 throws for a file
            ' larger than Int32.MaxValue bytes.
            Dim buffer As Byte() = New [Byte](Convert.ToInt32(sourceFile.Length - 1)) {}
            sourceFile.Read(buffer, 0, buffer.Length)
            sourceFile.Close()
            ' ContentLength has to be set before GetRequestStream is called, because the request
            ' headers are sent when the stream opens.
            ftpRequest.ContentLength = buffer.Length
            Using requestStream As Stream = ftpRequest.GetRequestStream()
                requestStream.Write(buffer, 0, buffer.Length)
            End Using
            ' GetResponse completes the transfer, and the server's status text is what the user
            ' sees on success.
            Dim res As FtpWebResponse = ftpRequest.GetResponse()
            MessageBox.Show(res.StatusDescription, "File selesai di upload")
            res.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Operates only on the table named "Source", and iRowPosition must be a valid row index. Null
    ''' string columns become "", and numeric or Boolean columns become 0, which a Boolean column
    ''' stores as False. Other types, such as dates, stay DBNull. Each AcceptChanges commits every
    ''' pending change in the whole DataSet, so the row is left Unchanged and a later adapter Update
    ''' will not send these edits or earlier ones.
    ''' </summary>
    Public Sub ConvertNullToDefaultValue(ByRef dsSource As DataSet, ByVal iRowPosition As Integer)

        Dim iCnt As Integer
        Dim iTotal As Integer

        ' iTotal is the last column index, so the loop visits every column once; a table with no
        ' columns gives -1 and the loop body never runs.
        iTotal = dsSource.Tables("Source").Columns.Count - 1

        For iCnt = 0 To iTotal Step 1
            If TypeOf dsSource.Tables("Source").Rows(iRowPosition)(iCnt) Is System.DBNull Then
                If dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "STRING" Then
                    dsSource.Tables("Source").Rows(iRowPosition)(iCnt) = ""
                ElseIf dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "DOUBLE" Or
                        dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "INT32" Or
                        dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "INT16" Or
                        dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "INT64" Or
                        dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "INTEGER" Or
                        dsSource.Tables("Source").Columns(iCnt).DataType.Name.ToUpper = "BOOLEAN" Then
                    dsSource.Tables("Source").Rows(iRowPosition)(iCnt) = 0
                End If

                dsSource.AcceptChanges()
            End If
        Next
    End Sub

    Public Function BackupMySQLDatabase(ByVal PATH As String) As Boolean
        Try
            ' mysqldump.exe is looked for only in the application's startup folder. If it is
            ' absent, the user is warned and False is returned.
            If File.Exists(Application.StartupPath & "\mysqldump.exe") Then
                ' The connection settings are read from the registry key formed by sID plus the
                ' first command-line argument. The stored password passes through Decrypt_Word and
                ' is appended directly after -p with no space, as mysqldump expects for an inline
                ' password. -r sends the dump to PATH, which is quoted so paths containing spaces
                ' stay a single argument.
                sSQL = " -u " & GetSetting(sID + CommandLineArgs(0), "Database", "User", "root") &
                    " -p" & Decrypt_Word(GetSetting(sID + CommandLineArgs(0), "Database", "Password", "ENCRYPTED_PASSWORD_PLACEHOLDER")) &
                    " -h " & GetSetting(sID + CommandLineArgs(0), "Database", "Server", "") &
                    " -P " & GetSetting(sID + CommandLineArgs(0), "Database", "Port", "3306") &
                    " " & GetSetting(sID + CommandLineArgs(0), "Database", "Database", "") &
                    " -r """ & PATH & """"

                ' Process.Start returns as soon as mysqldump is launched, so True means the dump
                ' was started, not that it finished or succeeded.
                Process.Start(Application.StartupPath & "\mysqldump.exe", sSQL)

            Else
                MsgBox("mysqldump.exe tidak ditemukan", vbExclamation)
                Return False
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs for each redirected standard-output line of the dump process. A Nothing value marks the
    ''' end of the stream and is skipped. Each line is turned into bytes with the system default
    ''' code page, decoded as UTF-8 and written to OutputStream, which CreateBackup must have opened
    ''' first; a line of plain ASCII characters passes through unchanged.
    ''' </summary>
    Public Sub OnDataReceived1(ByVal Sender As Object, ByVal e As DataReceivedEventArgs)
        If e.Data IsNot Nothing Then
            Dim line As String = e.Data
            Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(line)
            line = System.Text.Encoding.UTF8.GetString(bytes)
            OutputStream.WriteLine(line)
        End If
    End Sub

    Sub CreateBackup()
        Dim mypath As String = "d:\mysqldump.exe"
        Dim myhost As String = "localhost"
        Dim myuser As String = "root"
        Dim mypwd As String = "Yourpwd"
        Dim [mybase] As String = "BaseName"
        ' Produces options of the form -h<host> -u<user> -p<password> <database>, with each value
        ' attached directly to its short option.
        Dim your_arguments As String = String.Format("-h{0} -u{1} -p{2} {3}", myhost, myuser, mypwd, [mybase])
        Dim myoutfile As String = "d:\backup\fieName.sql"
        ' The writer must exist before the process starts, because OnDataReceived1 writes to it as
        ' lines arrive. False truncates any existing file, and the writer encodes in UTF-8.
        OutputStream = New StreamWriter(myoutfile, False, System.Text.Encoding.UTF8)
        Dim pInfo As New ProcessStartInfo()
        pInfo.FileName = mypath
        pInfo.Arguments = your_arguments
        pInfo.RedirectStandardError = True
        pInfo.RedirectStandardInput = False
        pInfo.RedirectStandardOutput = True
        ' UseShellExecute must be False, or the standard-output redirection set above is not
        ' allowed.
        pInfo.UseShellExecute = False
        pInfo.CreateNoWindow = True
        pInfo.ErrorDialog = False
        Dim dumpProcess As New Process()
        dumpProcess.StartInfo = pInfo
        AddHandler dumpProcess.OutputDataReceived, AddressOf OnDataReceived1
        dumpProcess.Start()
        ' BeginOutputReadLine must follow Start. It begins raising OutputDataReceived for each
        ' line on a background thread.
        dumpProcess.BeginOutputReadLine()
        ' The parameterless WaitForExit also waits for redirected asynchronous output to be fully
        ' handled, so Flush and Close run after the last line has been written.
        dumpProcess.WaitForExit()
        OutputStream.Flush()
        OutputStream.Close()
        dumpProcess.Close()
    End Sub

End Module
