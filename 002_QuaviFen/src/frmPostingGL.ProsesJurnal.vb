' Rebuilds the TNERACATRADING journal for one branch over the date range picked in dtTgl_d and
' dtTgl_s. ProsesJurnal first deletes the branch's existing rows in that range. It then runs four
' INSERT ... SELECT statements over TTRADING, one each for ID_TRANSAKSI 1, 5, 3 and 6, each
' pairing debit and credit legs with UNION ALL and naming the account through MPERKIRAAN. Every
' statement is built as text in the shared CELLULAR.sSQL and run through CELLULAR.ExecuteSQL, so
' the delete has to come before the inserts. The txtCabang box reports progress while the
' statements run and is cleared at the end.
Imports BELREVEX
Imports DevExpress.XtraEditors

Partial Public Class frmPostingGL
    Inherits DevExpress.XtraEditors.XtraForm

    '-----------------PROC REFERENSI------------------'
    Private Sub ProsesJurnal(ByVal sCABANG As String, ByVal sNCABANG As String)
        Try
            ' Doubling backslashes and apostrophes keeps the branch code and name inside the
            ' quoted SQL literals they are pasted into; after this point the raw parameters are
            ' not used in SQL.
            Dim sCabangSql As String = Replace(Replace(sCABANG, "\", "\\"), "'", "''")
            Dim sNCabangSql As String = Replace(Replace(sNCABANG, "\", "\\"), "'", "''")
            ' Clearing the branch's rows for the same inclusive date range first means a rerun
            ' replaces the journal instead of adding a second copy. DATE(TGL) drops the time part,
            ' so a row stamped late on the dtTgl_s day still matches.
            CELLULAR.sSQL = "DELETE FROM TNERACATRADING WHERE CABANG='" & sCabangSql & "' AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            'JURNAL PEMBELIAN
            txtCabang.Text = sNCABANG & " - PROSES JURNAL PEMBELIAN"
            ' Update and Refresh force the box to repaint now, because the long SQL calls that
            ' follow run on this thread and would otherwise leave the old text showing.
            txtCabang.Update()
            txtCabang.Refresh()
            ' The outer SELECT takes DC from the account's SALDO_NORMAL (0 gives 'D', anything
            ' else 'C'), not from the 'D'/'C' set in the inner legs, and takes NPERKIRAAN from
            ' MPERKIRAAN.KET. Because every join is INNER, a transaction whose group, supplier or
            ' account code has no match writes no line for that leg.
            CELLULAR.sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            CELLULAR.sSQL += "SELECT '" & sCabangSql & "','" & sNCabangSql & "',T1.ID_TRANSAKSI,T1.NTRANSAKSI,T1.RELASI,T1.NRELASI,T1.TGL,T1.BUKTI,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET AS NPERKIRAAN,T1.KET,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Type '1' debits the item group's AC_PERSEDIAAN with TOTAL+HONGKOS+HPPN+HLAIN2-HDISC.
            ' For example, 1000+50+110+0-60 gives 1100, and the next leg credits the same 1100 to
            ' the supplier's AC_HUTANG, so the two legs balance.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'D' AS DC,(A.TOTAL+A.HONGKOS+A.HPPN+A.HLAIN2-A.HDISC) AS DEBET,0 AS KREDIT,B.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MKLPBARANG B ON A.KLP=B.KODE AND A.CABANG=B.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='1' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'C' AS DC,0 AS DEBET,(A.TOTAL+A.HONGKOS+A.HPPN+A.HLAIN2-A.HDISC) AS KREDIT,B.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MSUPPLIER B ON A.RELASI=B.KODE AND A.CABANG=B.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='1' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            'AUTO-DEBET
            CELLULAR.sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            CELLULAR.sSQL += "SELECT '" & sCabangSql & "','" & sNCabangSql & "',T1.ID_TRANSAKSI,T1.NTRANSAKSI,T1.RELASI,T1.NRELASI,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET AS NPERKIRAAN,T1.KET,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Type '5' debits the supplier's AC_HUTANG with BAYAR-DISC_BAYAR, using BUKTI as NOBUK
            ' and the voucher as KET. This supplier join matches on RELASI alone, without the
            ' branch condition used in the purchase block.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,CONCAT(A.VOUCHER) AS KET,A.TGL,A.BUKTI AS NO_FAKTUR,A.REF,'D' AS DC,(A.BAYAR-A.DISC_BAYAR) AS DEBET,0 AS KREDIT,B.AC_HUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MSUPPLIER B ON A.RELASI=B.KODE WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='5' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            ' The balancing credit goes to the AC_KAS of the payment's TIPE_BAYAR, with VOUCHER as
            ' NOBUK. For example, BAYAR 500 and DISC_BAYAR 20 post 480 on each side.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,'PEMBAYARAN' AS KET,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,0 AS DEBET,(A.BAYAR-A.DISC_BAYAR) AS KREDIT,B.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MTIPEBAYAR B ON A.TIPE_BAYAR=B.KODE WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='5' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL += ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            'JURNAL PENJUALAN
            CELLULAR.sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            CELLULAR.sSQL += "SELECT '" & sCabangSql & "','" & sNCabangSql & "',T1.ID_TRANSAKSI,T1.NTRANSAKSI,T1.RELASI,T1.NRELASI,T1.TGL,T1.BUKTI,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET AS NPERKIRAAN,T1.KET,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Type '3' writes four legs per sale. The customer's AC_PIUTANG and the group's
            ' AC_PENJUALAN carry the same TOTAL+HONGKOS+HPPN+HLAIN2-HDISC amount, and the two cost
            ' legs follow.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'D' AS DC,(A.TOTAL+A.HONGKOS+A.HPPN+A.HLAIN2-A.HDISC) AS DEBET,0 AS KREDIT,C.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MPELANGGAN C ON A.RELASI=C.KODE AND A.CABANG=C.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='3' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'C' AS DC,0 AS DEBET,(A.TOTAL+A.HONGKOS+A.HPPN+A.HLAIN2-A.HDISC) AS KREDIT,C.AC_PENJUALAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MKLPBARANG C ON A.KLP=C.KODE AND A.CABANG=C.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='3' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            ' The cost amount depends on TRACKING: 1 picks HPP_T1, and any other value, including
            ' NULL (which fails the test), picks HPP_T2. The next leg repeats the same choice, so
            ' the AC_HPPJUAL debit and the AC_PERSEDIAAN credit match.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'D' AS DC,CASE WHEN A.TRACKING=1 THEN A.HPP_T1 ELSE A.HPP_T2 END AS DEBET,0 AS KREDIT,C.AC_HPPJUAL AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MKLPBARANG C ON A.KLP=C.KODE AND A.CABANG=C.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='3' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,A.NRELASI AS KET,A.TGL,A.BUKTI,A.REF,'C' AS DC,0 AS DEBET,CASE WHEN A.TRACKING=1 THEN A.HPP_T1 ELSE A.HPP_T2 END AS KREDIT,C.AC_PERSEDIAAN AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MKLPBARANG C ON A.KLP=C.KODE AND A.CABANG=C.CABANG WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='3' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            CELLULAR.sSQL += ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            'AUTO-DEBET
            CELLULAR.sSQL = "INSERT INTO TNERACATRADING(CABANG,NCABANG,ID_TRANSAKSI,NTRANSAKSI,RELASI,NRELASI,TGL,NOBUK,REF,PERKIRAAN,NPERKIRAAN,KET,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
            CELLULAR.sSQL += "SELECT '" & sCabangSql & "','" & sNCabangSql & "',T1.ID_TRANSAKSI,T1.NTRANSAKSI,T1.RELASI,T1.NRELASI,T1.TGL,T1.NO_FAKTUR,T1.REF,T1.PERKIRAAN,MPERKIRAAN.KET AS NPERKIRAAN,T1.KET,T1.SUB_PERKIRAAN,T1.KET2,CASE WHEN MPERKIRAAN.SALDO_NORMAL=0 THEN 'D' ELSE 'C' END AS DC,T1.DEBET,T1.KREDIT FROM(" & vbCrLf
            ' Type '6' records BAYAR-DISC_BAYAR in KREDIT against the customer's AC_PIUTANG, while
            ' the next leg records it in DEBET against the AC_KAS of the TIPE_BAYAR. The inner
            ' 'D'/'C' labels here do not reach the table, because the outer SELECT recomputes DC.
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,CONCAT(A.VOUCHER) AS KET,A.TGL,A.BUKTI AS NO_FAKTUR,A.REF,'D' AS DC,0 AS DEBET,(A.BAYAR-A.DISC_BAYAR) AS KREDIT,B.AC_PIUTANG AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MPELANGGAN B ON A.RELASI=B.KODE WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='6' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL += "UNION ALL" & vbCrLf
            CELLULAR.sSQL += "SELECT A.ID_TRANSAKSI,A.NTRANSAKSI,A.RELASI,A.NRELASI,'PENERIMAAN' AS KET,A.TGL,A.VOUCHER AS NO_FAKTUR,A.REF,'C' AS DC,(A.BAYAR-A.DISC_BAYAR) AS DEBET,0 AS KREDIT,B.AC_KAS AS PERKIRAAN,'' AS SUB_PERKIRAAN,'' AS KET2 FROM TTRADING A INNER JOIN MTIPEBAYAR B ON A.TIPE_BAYAR=B.KODE WHERE A.CABANG='" & sCabangSql & "' AND A.ID_TRANSAKSI='6' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            CELLULAR.sSQL += ") T1 INNER JOIN MPERKIRAAN ON T1.PERKIRAAN=MPERKIRAAN.KODE" & vbCrLf
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            '-----------------------------------------'
            txtCabang.Text = ""
            txtCabang.Update()
            txtCabang.Refresh()

            txtTransaksi.Text = ""
            txtTransaksi.Update()
            txtTransaksi.Refresh()

        Catch ex As Exception
            ' Any failure in building or running a statement shows its message and skips the
            ' remaining steps, including clearing the status boxes.
            MsgBox("Error : " & ex.Message)
        End Try
    End Sub
    '---------------------------------------------------------'
End Class
