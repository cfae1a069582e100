Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileSystem

Imports System.Drawing.Printing
Partial Public Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub CreateTempTable2()
        Try
            ' The constant '' keeps SORT1 a valid expression when none of the four options is
            ' checked. The other choices are SQL text referring to T1 and MBARANG, so they only
            ' work in the outer SELECT.
            Dim sOrder1 As String = "''"
            If CheckEdit0.Checked = True Then
                sOrder1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sOrder1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                sOrder1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                sOrder1 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Same choices as sOrder1, for the second sort key.
            Dim sOrder2 As String = "''"
            If CheckEdit4.Checked = True Then
                sOrder2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                sOrder2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                sOrder2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=T1.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                sOrder2 = "CONCAT(T1.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=T1.GD),''))"
            End If

            ' Average cost per unit from incoming rows, plus the item's markup. The markup is a
            ' percent when JMARKUP is 0 and a flat amount otherwise. Example: JUMLAH 1,000,000
            ' over QTY_HPP 10 gives 100,000; a MARKUP of 10 makes it 110,000 as a percent or
            ' 100,010 as a flat amount.
            Dim sHarga As String = "CASE WHEN T1.QTY_HPP=0 THEN 0 WHEN MBARANG.JMARKUP=0 THEN (T1.JUMLAH/T1.QTY_HPP)+((T1.JUMLAH/T1.QTY_HPP)*(MBARANG.MARKUP/100)) " & _
            "ELSE (T1.JUMLAH/T1.QTY_HPP)+MBARANG.MARKUP END"

            'HARGA RPT PER FAKTUR
            Dim s As String = ""
            ' The INSERT and SELECT column lists are matched by position, so both must keep the
            ' same 20 entries in the same order. UID tags the rows with the current user.
            s = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,GAMBAR,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2) " & vbCrLf
            ' Tracking '4' rows get HARGA_BELI 1 instead of the cost formula, because every branch
            ' gives them a QTY_HPP of 0.
            s = s + "SELECT '" & SqlStr(sUserName) & "','M' AS MK,T1.KLP,T1.KODE,T1.NAMA,MBARANG.GAMBAR,MBARANG.HBELI AS STD_BELI,MBARANG.HJUAL AS STD_JUAL,T1.QTY,MBARANG.SATUAN,T1.TRACKING,T1.JUMLAH,T1.GD,'-' AS INPOS,'-' AS SN,'-' AS BUKTI,'-' AS RELASI,CASE WHEN T1.TRACKING='4' THEN 1 ELSE " & sHarga & " END AS HARGA_BELI," & sOrder1 & " AS SORT1," & sOrder2 & " AS SORT2 FROM(" & vbCrLf


            Dim sSQL As String = ""

            ' Every UNION ALL branch below must return the same eleven columns in the same order
            ' (CABANG, TGL, MK, GD, QTY, KLP, KODE, NAMA, TRACKING, QTY_HPP, JUMLAH). Columns are
            ' matched by position and named by the first branch, which is why KE_GD and DR_GD land
            ' in GD. The outer query groups only by KLP, KODE, NAMA, GD and TRACKING, so the
            ' direction of a movement rests on the sign of QTY alone.
            sSQL = "SELECT T2.KLP,T2.KODE,NAMA,SUM(T2.QTY) AS QTY,T2.GD,T2.TRACKING,SUM(QTY_HPP) AS QTY_HPP,SUM(T2.JUMLAH) AS JUMLAH FROM(" & vbCrLf

            'BELI
            sSQL += "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4') " & vbCrLf
            ' Version 7 always cuts off at the chosen date. Other versions cut off only when the
            ' second date option is picked, and otherwise count every date. DATE() drops the time,
            ' so the whole chosen day is included. This block repeats in each branch, and all
            ' copies must stay in step.
            If sVersi = 7 Then
                ' In a .NET format string '/' is the culture's date separator. MySQL accepts any
                ' punctuation as a date delimiter, so the literal still parses.
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If

            ' The supplier filter narrows only the opening-stock branch. The other branches ignore
            ' it.
            If txtSupp_d.Text <> "" Then
                sSQL += "AND A.SUPP='" & SqlStr(txtSupp_d.Text) & "' " & vbCrLf
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'BELI
            sSQL += "SELECT A.CABANG,A.TGL,'BELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf


            sSQL += "UNION ALL" & vbCrLf

            'RETUR PENJUALAN
            sSQL += "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUALA A INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'TRANSFER GUDANG KE
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                sSQL += "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                sSQL += "SELECT A.CABANG,A.TGL,'PLUS' AS MK,A.KE_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL) ELSE SUM(B.QTY) END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE SUM(B.QTY) END AS QTY_HPP,SUM(B.TOTAL) AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            ' Collapses each transfer's lines per date, branch, target warehouse and item before
            ' the outer sum.
            sSQL += "GROUP BY A.TGL,A.CABANG,A.KE_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'ADJUSTMENT MASUK
            sSQL += "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='MASUK' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'PENJUALAN
            sSQL += "SELECT A.CABANG,A.TGL,'JUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN ((B.HPP*B.QTY)-B.NILAI_DISC)*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'RETUR PEMBELIAN
            sSQL += "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'TRANSFER GUDANG DARI
            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = "0" Then
                sSQL += "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE IFNULL(A.USER_TERIMA,'')<>'' AND B.TRACKING IN ('2','4')" & vbCrLf
            Else
                sSQL += "SELECT A.CABANG,A.TGL,'MINUS' AS MK,A.DR_GD,CASE WHEN B.TRACKING='4' THEN SUM(B.TOTAL)*-1 ELSE SUM(B.QTY)*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA WHERE B.TRACKING IN ('2','4')" & vbCrLf
            End If
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += "GROUP BY A.TGL,A.CABANG,A.DR_GD,B.KLP,B.KODE,B.NAMA" & vbCrLf
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'ADJUSTMENT KELUAR
            sSQL += "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TADJUSTMENTSTOCKA A INNER JOIN TADJUSTMENTSTOCKB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.MK='KELUAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'TERIMA RETUR
            sSQL += "SELECT A.CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'GANTI RUGI/HILANG
            sSQL += "SELECT A.CABANG,A.TGL,'GANTI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'PENJUALAN POS
            sSQL += "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,'2' AS TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'PENJUALAN POS2
            sSQL += "SELECT '00' AS CABANG,A.TGL,'POS' AS MK,B.GD,B.QTY*-1 AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE A.STATUS='BAYAR' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If

            ' The service branch exists only for versions 4 and 5, so inside it the date cutoff
            ' depends on the date option alone.
            Select Case sVersi
                Case 4, 5
                    sSQL += "UNION ALL" & vbCrLf
                    'SERVICE
                    sSQL += "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEC B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
                    If sVersi = 7 Then
                        sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                    Else
                        If Me.cboTgl.SelectedIndex = 1 Then
                            sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                        End If
                    End If
            End Select
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'RBELI2 CNC
            sSQL += "SELECT A.CABANG,A.TGL,'RBELI' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'RJUAL2 CNC
            sSQL += "SELECT A.CABANG,A.TGL,'RJUAL' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.TOTAL AS JUMLAH FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'TERIMA CNC
            sSQL += "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'GANTIRETUR
            sSQL += "SELECT '' AS CABANG,A.TGL,'TERIMA' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2C B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf


            sSQL += "UNION ALL" & vbCrLf
            'PERAKITAN PLUS
            sSQL += "SELECT A.CABANG,A.TGL,'PLUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL ELSE B.QTY END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,CASE WHEN B.TRACKING='4' THEN 0 ELSE B.QTY END AS QTY_HPP,B.HARGA*B.QTY AS JUMLAH FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='M' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += "UNION ALL" & vbCrLf
            'PERAKITAN MINUS
            sSQL += "SELECT A.CABANG,A.TGL,'MINUS' AS MK,B.GD,CASE WHEN B.TRACKING='4' THEN B.TOTAL*-1 ELSE B.QTY*-1 END AS QTY,B.KLP,B.KODE,B.NAMA,B.TRACKING,0 AS QTY_HPP,0 AS JUMLAH FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.TIPE_BARANG='K' AND B.TRACKING IN ('2','4')" & vbCrLf
            If sVersi = 7 Then
                sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
            Else
                If Me.cboTgl.SelectedIndex = 1 Then
                    sSQL += "AND DATE(A.TGL)<='" + Me.dtTgl.DateTime.ToString("yyyy/MM/dd") + "'" & vbCrLf
                End If
            End If
            sSQL += vbCrLf

            sSQL += ") T2" & vbCrLf
            ' Yields one row per item, warehouse and tracking value.
            sSQL += "GROUP BY T2.KLP,T2.KODE,T2.NAMA,T2.GD,T2.TRACKING" & vbCrLf

            s = s + sSQL
            s += ") T1" & vbCrLf
            ' Movements whose KLP/KODE has no MBARANG row are dropped from the report.
            s += "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE" & vbCrLf
            ' Lets every filter below start with AND.
            s += "WHERE 1=1 " & vbCrLf

            'PN
            If txtPN_d.Text <> "" Then
                ' Only one item filter applies, checked in this order: part number, name, item
                ' code, group. A '%' in the part number turns it into a LIKE pattern, and the
                ' upper bound is then ignored.
                If txtPN_d.Text.Contains("%") = True Then
                    s += "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' " & vbCrLf
                Else
                    s += "AND MBARANG.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                If txtNamaBarang.Text <> "" Then
                    ' SqlStr leaves % and _ untouched, so they act as wildcards in the typed name.
                    s += "AND MBARANG.NAMA LIKE '%" & SqlStr(txtNamaBarang.Text) & "%' " & vbCrLf
                Else
                    If txtKodeBarang.Text <> "" Then
                        s += "AND T1.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND T1.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            ' Selects the chosen group plus every group whose INISIAL starts with
                            ' the chosen group's INISIAL. If this lookup returns no rows, no group
                            ' condition is added.
                            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString

                            Dim DS As New DataSet
                            DS = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%'")
                            If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                                s += " AND T1.KLP IN ( "
                                For x As Integer = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                                    s += "'" & DS.Tables("MKLPBARANG").Rows(x).Item("KODE") & "'"
                                    If x <> DS.Tables("MKLPBARANG").Rows.Count - 1 Then s += ","
                                Next
                                s += ")"
                            End If
                        End If
                    End If
                End If
            End If

            'GUDANG
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                s += "AND T1.GD='" & SqlStr(txtGD_d.Text) & "' " & vbCrLf
            End If

            ' With only the upper warehouse filled, the range runs from the lowest code up to it.
            If txtGD_s.Text <> "" Then
                s += "AND T1.GD BETWEEN '" & SqlStr(txtGD_d.Text) & "' AND '" & SqlStr(txtGD_s.Text) & "' " & vbCrLf
            End If

            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                ' With no warehouse given, a single-branch setup with MLOGIN_GD set to "0" limits
                ' users other than ADMINISTRATOR (case-insensitive) to their own MLOGIN_GD
                ' warehouses. Users with the 'SG' entry are not limited.
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") Then
                                s += "AND T1.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            ' The whole report is written by this single INSERT ... SELECT statement.
            ExecuteSQL(s)

        Catch ex As Exception
            ' Errors from the lookups or the insert are only shown to the user and not rethrown,
            ' so the caller cannot tell whether rows were written.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
