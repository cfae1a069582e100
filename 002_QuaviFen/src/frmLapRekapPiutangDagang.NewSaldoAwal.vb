' Builds opening-balance rows for a receivables report and inserts them into LPIUTANGDAGANG under
' the current sUserName, in two passes that share one pair of scratch tables. The first pass
' collects document totals dated before dtTgl_d into table A and TPENERIMAANA/B rows up to dtTgl_s
' into table B, then joins them per NO_FAKTUR to derive AWAL, DEBET, KREDIT and AKHIR. The second
' pass runs only when cboTransaksi is at index 0. It does the same for TRETURJUALA and related
' documents against TNOTAKREDITA/B, with the sign reversed. Group and sort expressions are picked
' once from three sets of check boxes and used by both passes.
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports MySql.Data.MySqlClient
Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub NewSaldoAwal()
        ' sTemp stays empty until the scratch name is built, so the Finally block skips its drops
        ' when the failure comes before that point.
        Dim sTemp As String = ""
        Try
            Dim sWhere As String = ""
            ' The cutoff is strictly before the start date, so only rows before the report period
            ' count. sWhere is appended unchanged to several sources, so each of them must have
            ' TGL, PELANGGAN, SALESMAN and REF columns.
            sWhere = "WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' With no upper customer code the range ends at 'ZZZ', so codes that sort above it,
            ' such as 'ZZZ1', fall outside.
            If txtSupp_s.Text = "" Then
                sWhere &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Only the equality form of the salesman filter goes into the source query. The
            ' exclusion form is applied after summing, in the final inserts.
            If txtSalesman.Text <> "" Then
                ' The salesman filter is not applied in the logistics menu, because logistics rows
                ' have an empty salesman, nor when the salesman is excluded below.
                If bMenuLogistik = False And chkKecuali.Checked = False Then sWhere &= "AND SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
            End If
            ' An empty txtRef still gives REF BETWEEN '' AND 'ZZZ', so a REF that is NULL never
            ' matches, because BETWEEN against NULL is not true.
            If txtRef.Text = "" Then
                sWhere &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "'" & vbCrLf
            End If

            ' The boxes in each set are tested in order and the first checked one wins. If none is
            ' checked, SORT1 is the literal empty string. Each choice is a SQL expression over T1
            ' and is pasted into the final SELECT.
            Dim s1 As String = "''"
            If CheckEdit0.Checked = True Then
                s1 = "T1.NRELASI"
            ElseIf CheckEdit1.Checked = True Then
                s1 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit2.Checked = True Then
                ' When the TAMPIL_SALES value read through GetFieldValue is "1", the column
                ' becomes the constant '-' and the salesman name is not shown.
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    s1 = "'-'"
                Else
                    s1 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit3.Checked = True Then
                ' The invoice number and REF are joined with a run of spaces into one sort value.
                s1 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit4.Checked = True Then
                s1 = "T1.REF"
            ElseIf CheckEdit5.Checked = True Then
                s1 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit6.Checked = True Then
                s1 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If
            ' Same choices as s1, driven by CheckEdit7 to CheckEdit13, for SORT2.
            Dim s2 As String = "''"
            If CheckEdit7.Checked = True Then
                s2 = "T1.NRELASI"
            ElseIf CheckEdit8.Checked = True Then
                s2 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit9.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    s2 = "'-'"
                Else
                    s2 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit10.Checked = True Then
                s2 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit11.Checked = True Then
                s2 = "T1.REF"
            ElseIf CheckEdit12.Checked = True Then
                s2 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit13.Checked = True Then
                s2 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If
            ' Same choices again, driven by CheckEdit14 to CheckEdit20, for SORT3.
            Dim s3 As String = "''"
            If CheckEdit14.Checked = True Then
                s3 = "T1.NRELASI"
            ElseIf CheckEdit15.Checked = True Then
                s3 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
            ElseIf CheckEdit16.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    s3 = "'-'"
                Else
                    s3 = "T1.NSALESMAN"
                End If
            ElseIf CheckEdit17.Checked = True Then
                s3 = "CONCAT(T1.NO_FAKTUR, '             ', T1.REF)"
            ElseIf CheckEdit18.Checked = True Then
                s3 = "T1.REF"
            ElseIf CheckEdit19.Checked = True Then
                s3 = "date_format(T1.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit20.Checked = True Then
                s3 = "date_format(T1.JTGL,'%d/%m/%Y')"
            End If

            ' Group keys start equal to the sort keys. Date choices are then replaced with
            ' year-first text, because day-first text orders by day before month and would not
            ' group or order by date.
            Dim SGroup1 As String = s1
            Dim SGroup2 As String = s2
            Dim SGroup3 As String = s3

            If CheckEdit5.Checked = True Then SGroup1 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit12.Checked = True Then SGroup2 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit19.Checked = True Then SGroup3 = "DATE_FORMAT(T1.TGL,'%Y/%m/%d')"
            If CheckEdit6.Checked = True Then SGroup1 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit13.Checked = True Then SGroup2 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"
            If CheckEdit20.Checked = True Then SGroup3 = "DATE_FORMAT(T1.JTGL,'%Y/%m/%d')"

            ' Update repaints the label at once, so each step name shows before the next long
            ' statement blocks the thread.
            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()

            ' The name carries a new GUID on each run, so runs do not share tables, and the A and
            ' B tables used below append to it.
            sTemp = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' The statements below write to tables named sTemp followed by A and by B.
            TemporaryTable(sTemp)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()

            ' Every source in the UNION must yield the same seven columns in the same order. INNER
            ' JOIN MPELANGGAN drops rows whose customer code has no master row. LEFT JOIN
            ' MSALESMAN keeps rows with no salesman and leaves NSALESMAN NULL.
            sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            'Penjualan
            sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & sWhere & vbCrLf
            ' At any other index, TJUALA is the only source of table A.
            If cboTransaksi.SelectedIndex = 0 Then
                'Saldo Awal Piutang
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & sWhere & vbCrLf
                'Penggantian Returan Tunai
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & sWhere & vbCrLf
                'Potongan Nota
                sSQL &= "UNION ALL" & vbCrLf
                ' TPOTONGNOTA2A totals are negated so they lower the balance. TGL is reused as
                ' JTGL.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL*-1 AS NETTO FROM TPOTONGNOTA2A " & sWhere & vbCrLf
                'Penjualan
                If sVersi = eVersi.Pro Or sVersi = eVersi.Suzuki Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Only positive NETTO rows of TGANTIRETUR2A join here; the negative ones are
                    ' taken in the second pass.
                    sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sWhere & " AND NETTO>0 " & vbCrLf
                End If
                'Penjualan LOGISTIK A
                If bMenuLogistik = True Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Replace renames every PELANGGAN in the filter to PENGIRIM, so the customer
                    ' range and other conditions apply to the PENGIRIM column of TLOGISTIKA.
                    sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PENGIRIM AS PELANGGAN,'' AS SALESMAN,NETTO FROM TLOGISTIKA " & sWhere.Replace("PELANGGAN", "PENGIRIM") & vbCrLf
                End If
            End If
            sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()

            ' Table B has no lower date bound: every row up to and including dtTgl_s is collected,
            ' whatever the customer or REF.
            sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            'Penerimaan
            sSQL &= "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            'Potongan Nota
            sSQL &= "UNION ALL" & vbCrLf
            ' Rows that carry a FAKTUR_POT_NOTA are copied a second time under that number, so the
            ' same amounts also count against the invoice they point to.
            sSQL &= "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            ' IFNULL makes NULL and empty FAKTUR_POT_NOTA both count as absent.
            sSQL &= "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' For invoices whose number starts with "PP-", the payment total goes to DEBET and
            ' adds to NETTO. All others put their payments in KREDIT, as NewTempTable does, and
            ' subtract them and the discounts in DISC. Example: NETTO 1000, BAYAR 300, DISC 50,
            ' BIAYA 10 gives KREDIT 300 and AKHIR 1000-300-50+10 = 660.
            sSQL &= "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & SGroup1 & " AS GROUP1," & SGroup2 & " AS GROUP2," & SGroup3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR-T1.DISC+T1.BIAYA ELSE 0 END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE 0 END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA) ELSE (T1.BAYAR-T1.DISC+T1.BIAYA+T1.NETTO) END AS AKHIR," & s1 & " AS SORT1," & s2 & " AS SORT2," & s3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
            ' The LEFT JOIN keeps invoices with no table B rows, and IFNULL turns their NULL sums
            ' into 0. For example, NETTO 500 with no B rows gives BAYAR, DISC and BIAYA of 0, and
            ' AKHIR of 500.
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL &= "FROM " & sTemp & "A A" & vbCrLf
            sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with an empty number, zero NETTO or empty RELASI are dropped before summing,
            ' whatever B holds for them.
            sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            ' The join matches B by NO_FAKTUR alone, so each A group with a given number receives
            ' the full sum of that number's B rows.
            sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            ' A row is dropped only when both expressions are 0. For example, NETTO 100 with BAYAR
            ' 100 and no DISC or BIAYA gives 0 and 0, so a fully paid invoice leaves the result.
            sSQL &= "WHERE ((T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 OR (T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0)" & vbCrLf
            ' Here chkKecuali switches between keeping only the salesman and excluding that
            ' salesman. Both forms are skipped in the logistics menu.
            If txtSalesman.Text <> "" Then
                If bMenuLogistik = False Then
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
            End If
            ' The invoice number range is applied only to the summed rows, so table B is still
            ' gathered for every number.
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The REF range is checked again on the summed rows, but only when a lower REF is
            ' given.
            If txtRef.Text <> "" Then
                sSQL &= "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[SALDO AWAL PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()

            ' Emptying both tables lets the second pass reuse them. Without this, first-pass rows
            ' would be inserted again with the reversed sign.
            sSQL = "DELETE FROM " & sTemp & "A"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM " & sTemp & "B"
            ExecuteSQL(sSQL)

            If cboTransaksi.SelectedIndex = 0 Then
                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                'Penjualan
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " & sWhere & vbCrLf
                'Refund Piutang
                sSQL &= "UNION ALL" & vbCrLf

                ' Refund notes use the start date as cutoff, as the other sources do. They take no
                ' REF or salesman filter, and their line totals are summed per note.
                sSQL &= "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' "
                ' The customer range is repeated with the F1 prefix, because sWhere uses bare
                ' column names that would be ambiguous in this join.
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "' "
                End If
                ' Each note's TREFUNDJUALB lines are summed into one NETTO. JTGL equals TGL, so it
                ' needs no grouping of its own.
                sSQL &= "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf

                'Penjualan
                sSQL &= "UNION ALL" & vbCrLf
                ' This branch has no eVersi check, unlike the positive-NETTO branch of the first
                ' pass.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sWhere & " And NETTO<0 " & vbCrLf
                'UANG MUKA BATAL
                sSQL &= "UNION ALL" & vbCrLf
                ' TGANTIUANGA gets the date, customer and REF filters but no salesman filter, and
                ' its SALESMAN is always empty.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "' "
                End If
                If txtRef.Text = "" Then
                    sSQL &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "'" & vbCrLf
                End If
                sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()

                sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' B.DK is taken as BAYAR and every other money column is 0, so DISC and BIAYA sum
                ' to 0 in this pass.
                sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                'Penerimaan
                sSQL &= "WHERE DATE(A.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
                ' AWAL is NETTO negated, DEBET is BAYAR and AKHIR is BAYAR minus NETTO. For
                ' example, NETTO 400 and BAYAR 150 give AWAL -400, DEBET 150 and AKHIR -250.
                sSQL &= "SELECT '" & MySqlHelper.EscapeString(sUserName) & "' AS UID," & SGroup1 & " AS GROUP1," & SGroup2 & " AS GROUP2," & SGroup3 & " AS GROUP3,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,T1.NETTO*-1 AS AWAL,T1.BAYAR AS DEBET,0 AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & s1 & " AS SORT1," & s2 & " AS SORT2," & s3 & " AS SORT3,T1.DISC FROM(" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL &= "FROM " & sTemp & "A A" & vbCrLf
                sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL &= ") T1 " & vbCrLf
                ' With DISC and BIAYA at 0, only rows where NETTO exceeds BAYAR stay. In the
                ' example above, 400-150=250 is kept, while BAYAR 400 would be dropped.
                sSQL &= "WHERE (T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)>0" & vbCrLf
                ' This filter has no bMenuLogistik check, so it applies in the logistics menu too.
                ' Rows with an empty SALESMAN, such as refund notes, fail the equality form.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL &= "AND T1.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[SALDO AWAL NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
            End If
            ' These drops run only on success; the Finally block repeats them in every case.
            sSQL = "DROP TABLE " & sTemp & "A"
            ExecuteSQL(sSQL)
            sSQL = "DROP TABLE " & sTemp & "B"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' The progress form is closed only on failure; on success this method leaves it shown.
            frmProgress2.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' IF EXISTS makes the repeat harmless once the tables have already been dropped above,
            ' and it cleans up the tables after a failure part way through.
            If sTemp <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "B")
            End If
        End Try
    End Sub
End Class
