' Rebuilds the KARTUSN record of one serial number by replaying every stored transaction that
' mentions it. FixKartuSN unions the header, detail and serial tables of each kind of transaction
' into one list. It tags each row with an URUT code and an URUT2 event code, then sorts the list
' by date. Each row becomes one INSERT or UPDATE on KARTUSN, run through ExecuteSQL. Later rows
' overwrite the columns set by earlier ones, so the last row in the order decides the final STATUS
' and GD.
Imports System.Data.SqlClient
Imports System.Drawing.Font
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI

Partial Module ModuleProject

#Region "Fix"

    Sub FixKartuSN(ByVal SN As String)
        Try
            'filter semua berdasarkan tgl tertua
            Dim vSQL As String = "SELECT T2.URUT2,T2.SN,T2.KLP,T2.KODE,T2.GD,T2.NO_FAKTUR,T2.HARGA_BELI AS HARGA FROM(" & vbCrLf
            ' The outer query takes its column names from this first branch. The SN_LAMA, SN2,
            ' DR_GD, KE_GD and GD2 columns of later branches therefore come out as SN and GD.
            ' HARGA_BELI comes out as HARGA, whichever side of the trade the price came from.
            vSQL = vSQL & "SELECT 1 AS URUT,0 AS URUT2,T1.*,MSUPPLIER.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf
            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 1 AS URUT,0 AS URUT2,T1.*,MSUPPLIER.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' Purchase refunds get URUT2 98 and sales refunds get 99. Both are later applied as
            ' price-only updates.
            vSQL = vSQL & "SELECT 1 AS URUT,98 AS URUT2,T1.*,MSUPPLIER.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.NO_NOTA=C.NO_NOTA AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' A warehouse transfer gives two rows with URUT2 4 and the same DOE: the DR_GD row
            ' with URUT 2 and the KE_GD row with URUT 1. Because the sort puts URUT in descending
            ' order, the source row is applied first and the destination row second, so GD ends on
            ' the receiving warehouse.
            vSQL = vSQL & "SELECT 2 AS URUT,4 AS URUT2,T1.*,'' AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'' AS RELASI,A.DR_GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.NO_NOTA=C.NO_NOTA AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 " & vbCrLf
            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 1 AS URUT,4 AS URUT2,T1.*,'' AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,'' AS RELASI,A.KE_GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.NO_NOTA=C.NO_NOTA AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' Branches that inner-join MPELANGGAN or MSUPPLIER leave out any document whose
            ' relation code has no master record, so that document never reaches the rebuild.
            vSQL = vSQL & "SELECT 2 AS URUT,1 AS URUT2,T1.*,MPELANGGAN.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 2 AS URUT,99 AS URUT2,T1.*,MPELANGGAN.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_NOTA AS NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDJUALC C ON B.NO_NOTA=C.NO_NOTA AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 1 AS URUT,3 AS URUT2,T1.*,MPELANGGAN.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,A.PELANGGAN AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MPELANGGAN ON T1.RELASI=MPELANGGAN.KODE " & vbCrLf
            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 2 AS URUT,2 AS URUT2,T1.*,MSUPPLIER.NAMA AS NAMA FROM(SELECT A.CABANG,B.KLP,B.KODE,C.SN,C.DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,A.SUPP AS RELASI,B.GD,1 AS QTY,B.SATUAN,B.HARGA AS HARGA_BELI FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE)T1 INNER JOIN MSUPPLIER ON T1.RELASI=MSUPPLIER.KODE " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' SN-swap rows take DOE from the swap date, set CABANG to '00' and read SATUAN from
            ' MBARANG. They use the relation code itself as NAMA. In a purchase swap the old
            ' serial SN_LAMA gets URUT2 5 and the new serial SN2 in GD2 gets URUT2 6.
            vSQL = vSQL & "SELECT 2 AS URUT,5 AS URUT2,T1.*,T1.RELASI AS NAMA FROM(SELECT '00' AS CABANG,A.KLP,A.KODE,A.SN_LAMA,A.TGL AS DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,SUPPLIER AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,A.HARGA AS HARGA_BELI FROM TTUKARSNBELI A )T1 " & vbCrLf
            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' Sales swaps follow the same pattern: the old serial gets URUT2 7 with URUT 1, and
            ' the new serial gets URUT2 8 with URUT 2.
            vSQL = vSQL & "SELECT 1 AS URUT,7 AS URUT2,T1.*,T1.RELASI AS NAMA FROM(SELECT '00' AS CABANG,A.KLP,A.KODE,A.SN_LAMA,A.TGL AS DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,PELANGGAN AS RELASI,A.GD,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,A.HARGA AS HARGA_BELI FROM TTUKARSNJUAL A )T1 " & vbCrLf

            vSQL = vSQL & "UNION ALL" & vbCrLf
            ' The URUT2 6 rows let a serial that first appears through a purchase swap be
            ' inserted, the same way a purchase is.
            vSQL = vSQL & "SELECT 1 AS URUT,6 AS URUT2,T1.*,T1.RELASI AS NAMA FROM(SELECT '00' AS CABANG,A.KLP,A.KODE,A.SN2,A.TGL AS DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,SUPPLIER AS RELASI,A.GD2,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,A.HARGA AS HARGA_BELI FROM TTUKARSNBELI A )T1 " & vbCrLf
            vSQL = vSQL & "UNION ALL" & vbCrLf
            vSQL = vSQL & "SELECT 2 AS URUT,8 AS URUT2,T1.*,T1.RELASI AS NAMA FROM(SELECT '00' AS CABANG,A.KLP,A.KODE,A.SN2,A.TGL AS DOE,A.TGL AS TGL,A.NO_FAKTUR,A.REF,PELANGGAN AS RELASI,A.GD2,1 AS QTY,(SELECT SATUAN FROM MBARANG WHERE KLP=A.KLP AND KODE=A.KODE) AS SATUAN,A.HARGA AS HARGA_BELI FROM TTUKARSNJUAL A )T1 " & vbCrLf

            vSQL = vSQL & ")T2 " & vbCrLf
            ' Rows whose KLP/KODE pair has no MBARANG entry are dropped.
            vSQL = vSQL & "INNER JOIN MBARANG ON T2.KLP=MBARANG.KLP AND T2.KODE=MBARANG.KODE " & vbCrLf
            ' Single quotes are doubled so the serial stays inside its SQL literal.
            vSQL = vSQL & "WHERE T2.SN='" & Replace(SN, "'", "''") & "' " & vbCrLf
            ' On an equal DOE, URUT 2 rows are applied before URUT 1 rows. Rows that share both
            ' DOE and URUT have no fixed order, so which of them wins is not determined.
            vSQL = vSQL & "ORDER BY T2.SN,T2.DOE,T2.URUT DESC " & vbCrLf
            Dim dsKartu As New DataSet
            dsKartu = GetDataSet("SN", vSQL)
            ' With no matching history, KARTUSN is left untouched.
            If dsKartu.Tables("SN").Rows.Count > 0 Then
                Dim vSQLKS As String = ""
                Dim vklp As String = ""
                Dim vkode As String = ""
                Dim vsn As String = ""
                Dim vGD As String = ""
                Dim vNF As String = ""
                Dim vHARGA As Double = 0
                Dim vURUT As String = ""

                For i As Integer = 0 To dsKartu.Tables("SN").Rows.Count - 1
                    ' Cleared on each row so the previous row's statement is never reused.
                    vSQLKS = ""
                    ' Key values are quote-doubled because they are concatenated straight into the
                    ' KARTUSN statements.
                    vklp = Replace(dsKartu.Tables("SN").Rows(i).Item("KLP").ToString, "'", "''")
                    vkode = Replace(dsKartu.Tables("SN").Rows(i).Item("KODE").ToString, "'", "''")
                    vsn = Replace(dsKartu.Tables("SN").Rows(i).Item("SN").ToString, "'", "''")
                    vGD = Replace(dsKartu.Tables("SN").Rows(i).Item("GD").ToString, "'", "''")
                    vNF = Replace(dsKartu.Tables("SN").Rows(i).Item("NO_FAKTUR").ToString, "'", "''")
                    ' A NULL price makes CDbl throw, which ends the whole loop through the Catch.
                    vHARGA = CDbl(dsKartu.Tables("SN").Rows(i).Item("HARGA"))
                    vURUT = dsKartu.Tables("SN").Rows(i).Item("URUT2").ToString
                    Select Case vURUT
                        ' Opening stock and purchases (URUT2 0) create the card when
                        ' bValidFieldValue reports no KARTUSN row for the serial. Otherwise they
                        ' overwrite the status, purchase document, purchase price and warehouse.
                        Case "0"
                            'CHECK DULU SN INI SUDAH ADA BELUM
                            If Not bValidFieldValue("KARTUSN", "SN='" & vsn & "'") Then
                                vSQLKS = "INSERT INTO KartuSN(KLP,KODE,SN,GD,STATUS,BELI,HARGA_BELI) VALUES ('" & vklp & "','" & vkode & "','" & vsn & "','" & vGD & "','" & vURUT & "','" & vNF & "'," & vHARGA & ")"
                            Else
                                vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',HARGA_BELI=" & vHARGA & ",BELI='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                            End If
                        Case "1"
                            ' A sale stores its document in JUAL and its price in HARGA_JUAL. The
                            ' purchase columns keep the values left by earlier rows.
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',HARGA_JUAL=" & vHARGA & ",JUAL='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "2"
                            ' Returns set only the status, the return document and the warehouse.
                            ' No price column is changed.
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',RETUR_BELI='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "3"
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',RETUR_JUAL='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "4"
                            ' Both halves of a transfer write here. The later destination row
                            ' decides the final GD.
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',TRANSFER_GD='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "5" 'tukar supplier sn
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',TUKAR_BELI='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        ' A new serial from a purchase swap follows the same insert-or-update rule
                        ' as a purchase, recording TUKAR_BELI instead of BELI.
                        Case "6" 'tukar supplier sn
                            If Not bValidFieldValue("KARTUSN", "SN='" & vsn & "'") Then
                                vSQLKS = "INSERT INTO KartuSN(KLP,KODE,SN,GD,STATUS,TUKAR_BELI,HARGA_BELI) VALUES ('" & vklp & "','" & vkode & "','" & vsn & "','" & vGD & "','" & vURUT & "','" & vNF & "'," & vHARGA & ")"
                            Else
                                vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',HARGA_BELI=" & vHARGA & ",TUKAR_BELI='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                            End If
                        ' Both sales-swap codes write TUKAR_JUAL. Only STATUS distinguishes the
                        ' old serial (7) from the new one (8).
                        Case "7" 'tukar customer sn
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',TUKAR_JUAL='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "8" 'tukar customer sn
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',TUKAR_JUAL='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        Case "11" 'pembelian retur
                            If Not bValidFieldValue("KARTUSN", "SN='" & vsn & "'") Then
                                vSQLKS = "INSERT INTO KartuSN(KLP,KODE,SN,GD,STATUS,TERIMA_RETUR,HARGA_BELI) VALUES ('" & vklp & "','" & vkode & "','" & vsn & "','" & vGD & "','" & vURUT & "','" & vNF & "'," & vHARGA & ")"
                            Else
                                vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',TERIMA_RETUR=" & vHARGA & ",BELI='" & vNF & "',GD='" & vGD & "' WHERE SN='" & vsn & "'"
                            End If
                        Case "12" 'pembelian retur
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',GANTI_RETUR='" & vNF & "',HARGA_JUAL=" & vHARGA & ",GD='" & vGD & "' WHERE SN='" & vsn & "'"
                        ' Refund rows touch only STATUS and a price column, so GD and the document
                        ' columns keep the values from earlier rows.
                        Case "98" 'pu
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',HARGA_BELI=" & vHARGA & " WHERE SN='" & vsn & "'"
                        Case "99" 'pu
                            vSQLKS = "UPDATE KARTUSN SET STATUS='" & vURUT & "',HARGA_JUAL=" & vHARGA & " WHERE SN='" & vsn & "'"
                    End Select
                    ' Each statement runs as soon as it is built, one row at a time, so KARTUSN
                    ' passes through every intermediate state.
                    ExecuteSQL(vSQLKS)
                Next
            End If
        Catch ex As Exception
            ' Any exception stops the remaining rows. Only a fixed message is shown, because ex is
            ' never read.
            MsgBox("Error at Procedure : FixKartuSN", MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

End Module
