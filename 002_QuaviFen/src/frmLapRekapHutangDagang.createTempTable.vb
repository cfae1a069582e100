' Builds a payables recap in the LHUTANGDAGANG table for the period, supplier, invoice and
' reference ranges chosen on the form. createTempTable inserts one row per document from several
' source tables through a UNION ALL. It then overwrites KREDIT, DISC and DEBET from payment and
' debit-note totals and recomputes the remaining balance AKHIR. These steps must run in this order
' because each UPDATE joins on the BUKTI rows the INSERT created. Every statement is built in the
' shared sSQL field and passed to ExecuteSQL. TemporaryTable separately creates two tables whose
' names are a given prefix plus the suffixes A and B.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Partial Public Class frmLapRekapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub createTempTable()
        Try
            Dim sSQLKriteria As String

            sSQLKriteria = ""
            ' The same criteria is appended to every source subquery. DATE() drops the time part,
            ' so a document timed late on the end day still matches.
            sSQLKriteria += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf

            ' An empty upper supplier bound becomes 'ZZZ', so the range runs from the lower code
            ' up to 'ZZZ' in string order. An empty lower bound starts the range at the empty
            ' string.
            If txtSupp_s.Text = "" Then
                sSQLKriteria += "AND A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQLKriteria += "AND A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            ' Holds the SQL expression for the first grouping level. The default '' puts every row
            ' in one group. If several boxes are checked, the first one in the ElseIf chain wins.
            Dim vFld1 As String = "''"
            If CheckEdit0.Checked Then
                vFld1 = "TB.NAMA"
            ElseIf CheckEdit1.Checked Then
                vFld1 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit2.Checked Then
                ' Pads the invoice number and the reference with a fixed run of spaces so both
                ' show in one group label.
                vFld1 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit3.Checked Then
                vFld1 = "TA.REF"
            ElseIf CheckEdit4.Checked Then
                vFld1 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit5.Checked Then
                vFld1 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' Second grouping level. It uses the same expression choices as vFld1, driven by
            ' CheckEdit6 to CheckEdit11.
            Dim vFld2 As String = "''"
            If CheckEdit6.Checked Then
                vFld2 = "TB.NAMA"
            ElseIf CheckEdit7.Checked Then
                vFld2 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit8.Checked Then
                vFld2 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit9.Checked Then
                vFld2 = "TA.REF"
            ElseIf CheckEdit10.Checked Then
                vFld2 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit11.Checked Then
                vFld2 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' Third grouping level, driven by CheckEdit12 to CheckEdit17.
            Dim vFld3 As String = "''"
            If CheckEdit12.Checked Then
                vFld3 = "TB.NAMA"
            ElseIf CheckEdit13.Checked Then
                vFld3 = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
            ElseIf CheckEdit14.Checked Then
                vFld3 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit15.Checked Then
                vFld3 = "TA.REF"
            ElseIf CheckEdit16.Checked Then
                vFld3 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit17.Checked Then
                vFld3 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If

            ' Sort keys start as the display expressions. Date choices are then replaced with
            ' year-first text, because '%d/%m/%Y' strings sort by day: '31/01/…' would come after
            ' '01/02/…'.
            Dim vFieldSort1 As String = vFld1
            Dim vFieldSort2 As String = vFld2
            Dim vFieldSort3 As String = vFld3

            '//untuk sort ber group mesti harus pake format date or time
            If CheckEdit4.Checked Then
                vFieldSort1 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit10.Checked Then
                vFieldSort2 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit16.Checked Then
                vFieldSort3 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit5.Checked Then
                vFieldSort1 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit11.Checked Then
                vFieldSort2 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit17.Checked Then
                vFieldSort3 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            sSQL = "INSERT INTO LHUTANGDAGANG(GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' The GROUP columns receive the sortable keys and the SORT columns receive the display
            ' expressions. AKHIR starts as DEBET-KREDIT, and AWAL comes through as 0 from every
            ' branch.
            sSQL += "SELECT " & vFieldSort1 & " AS GROUP1," & vFieldSort2 & " AS GROUP2," & vFieldSort3 & " AS GROUP3,TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.SUPP,TB.NAMA,TA.AWAL,TA.DEBET,TA.KREDIT,TA.DEBET-TA.KREDIT AS AKHIR," & vFld1 & " AS SORT1," & vFld2 & " AS SORT2," & vFld3 & " AS SORT3,TA.DISC AS DISC FROM(" & vbCrLf

            ' Each branch is wrapped as T1 so that every UNION ALL part yields the same ten
            ' columns, CABANG through DISC, in the same order. The outer SELECT reads them by name
            ' through TA.
            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Rows from THUTANGDAGANGAWAL put SALDO into DEBET, which raises the payable.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.SALDO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM THUTANGDAGANGAWAL A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' TBELIA and TTERIMARETURA rows add their NETTO to DEBET.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TBELIA A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TTERIMARETURA A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' TRETURBELIA rows put NETTO into KREDIT, which reduces the payable.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TRETURBELIA A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Refund headers have no JTGL of their own, so TGL is reused. NETTO is summed from the
            ' detail rows per nota, and the criteria is applied to the grouped alias A, which
            ' exposes TGL and SUPP.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM" & vbCrLf
            sSQL += "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
            sSQL += "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' TTERIMARETUR2A is split by sign: positive NETTO goes to DEBET here, and negative
            ' NETTO is handled by the next branch. Rows with NETTO 0 appear in neither branch.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += "AND A.NETTO>0 " & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' Negates NETTO so KREDIT stays positive; for example, NETTO -250 gives KREDIT 250.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO*-1 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += "AND A.NETTO<0 " & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' TPOTONGNOTA1A rows put TOTAL into DEBET.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,A.TOTAL AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TPOTONGNOTA1A A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            ' TTERIMAUANGA rows put NETTO into KREDIT.
            sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC" & vbCrLf
            sSQL += "FROM TTERIMAUANGA A" & vbCrLf
            sSQL += sSQLKriteria & vbCrLf
            sSQL += ") T1 " & vbCrLf


            ' The extra branch is added only for these two sVersi values. Its UNION ALL is emitted
            ' inside the Case, so other versions end the union after TTERIMAUANGA with no trailing
            ' operator.
            Select Case sVersi
                Case eVersi.AutoMillAccs, eVersi.BS2SERVICE
                    sSQL += "UNION ALL" & vbCrLf

                    sSQL += "SELECT T1.* FROM(" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL += "FROM TPOTONGNOTASERVICE2 A" & vbCrLf
                    sSQL += sSQLKriteria & vbCrLf
                    sSQL += ") T1 " & vbCrLf
            End Select

            ' The inner join supplies NAMA and drops rows whose SUPP has no MSUPPLIER record. The
            ' date and supplier filters are repeated here, and the invoice and reference filters
            ' are applied only at this level.
            sSQL += ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" & vbCrLf
            sSQL += "WHERE DATE(TA.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If

            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If

            ' The reference filter is added only when a lower bound is typed. With the box empty,
            ' rows whose REF is NULL are kept.
            If txtRef.Text <> "" Then
                If txtRef_s.Text = "" Then
                    sSQL += "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ' " & vbCrLf
                Else
                    sSQL += "AND TA.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If

            ExecuteSQL(sSQL)


            'update KREDIT yg ada do-nya/potong faktur
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            'update TPP
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL += "ON LHUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            'update sisa akhir Hutang
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            ExecuteSQL(sSQL)

            'debet potong nota - ditambah ND
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR AND LHUTANGDAGANG.AWAL=0 SET LHUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE AWAL=0 AND AKHIR>0"
            ExecuteSQL(sSQL)

            ' Rows with a negative AKHIR add DISC instead of subtracting it; for example, DEBET 0,
            ' KREDIT 500 and DISC 20 give -480. Rows with AKHIR exactly 0 are left unchanged by
            ' both passes.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT+DISC WHERE AWAL=0 AND AKHIR<0"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' The error is only shown. Statements that already ran are not undone, so
            ' LHUTANGDAGANG can be left partly updated.
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Creates the tables named sTable plus "A" and sTable plus "B". IF NOT EXISTS leaves an
    ''' existing table and its rows untouched, so the method can be called repeatedly.
    ''' </summary>
    Private Sub TemporaryTable(sTable As String)
        Try
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL += "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            ' Both tables are indexed on NO_FAKTUR, which supports lookups and joins by invoice
            ' number.
            sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "B` (" & vbCrLf
            sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `VOUCHER` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL += "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," & vbCrLf
            ' BAYAR, BIAYA and the DISC columns default to 0 rather than NULL, so sums over rows
            ' that omit them still add up.
            sSQL += "  `BAYAR` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `BIAYA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub
End Class
