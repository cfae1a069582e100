' Builds the opening-balance rows of the receivables report in the LPIUTANGDAGANG table.
' CreateSaldoAwal assembles one INSERT ... SELECT from the form's filter controls. It unions
' invoice-level amounts from several document tables dated before dtTgl_d, adding some sources as
' positive amounts and negating others. Four UPDATE statements then run in a fixed order: they
' fill in receipts, discounts and credit notes and recompute the closing amount. Every statement
' passes through the shared sSQL field to ExecuteSQL, and typed filter text is escaped with
' EscText before it is embedded.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports BELREVEX
Imports BELREVEX.UICtrl
Imports BELREVEX.FRMCtrl
Imports BELREVEX.CTRLCtrl
Imports DevExpress.XtraGrid.Columns.GridColumn
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub QueryAwal1()
    End Sub
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal with MySqlHelper.EscapeString;
    ''' Nothing is treated as an empty string, so control text can be passed straight in.
    ''' </summary>
    Private Shared Function EscText(ByVal s As String) As String
        Return MySqlHelper.EscapeString(If(s, ""))
    End Function
    ''' <summary>
    ''' Any exception is shown in a message box and swallowed; nothing here undoes statements that
    ''' already ran, so a failure in a later UPDATE leaves the inserted rows with partly filled
    ''' amounts.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Try
            Dim sWhere As String = ""
            ' sWhere is reused by the sources that carry a salesman column: date strictly before
            ' dtTgl_d, customer code range, and the optional salesman filter.
            sWhere = sWhere & "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                ' An empty upper bound falls back to 'ZZZ': lower bound C001 with no upper bound
                ' gives BETWEEN 'C001' AND 'ZZZ', so codes sorting after 'ZZZ' are left out, while
                ' an empty lower bound '' admits everything up to that ceiling.
                sWhere = sWhere & "AND A.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere = sWhere & "AND A.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND '" & EscText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                ' chkKecuali turns the filter into an exclusion: with salesman S01 and the box
                ' checked, every salesman except S01 is kept.
                If chkKecuali.Checked Then
                    sWhere = sWhere & "AND A.SALESMAN<>'" & EscText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sWhere = sWhere & "AND A.SALESMAN='" & EscText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If
            ' sWhere2 repeats the date and customer conditions without the salesman test, for
            ' sources whose salesman is blank or not grouped; the salesman filter still applies in
            ' the outer WHERE, so with a non-excluding salesman filter their '' rows drop out.
            Dim sWhere2 As String = ""
            sWhere2 = sWhere2 & "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sWhere2 = sWhere2 & "AND A.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhere2 = sWhere2 & "AND A.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND '" & EscText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Picks the SORT1 expression from rgTotal; an index outside 0 to 6 keeps the
            ' customer-name default, and indices 5 and 6 store the date as day/month/year text.
            Dim sSort As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
            If rgTotal.SelectedIndex = 0 Then
                sSort = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=TA.PELANGGAN)"
            ElseIf rgTotal.SelectedIndex = 1 Then
                sSort = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf rgTotal.SelectedIndex = 2 Then
                sSort = "IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'')"
            ElseIf rgTotal.SelectedIndex = 3 Then
                sSort = "TA.NO_FAKTUR"
            ElseIf rgTotal.SelectedIndex = 4 Then
                sSort = "TA.REF"
            ElseIf rgTotal.SelectedIndex = 5 Then
                sSort = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf rgTotal.SelectedIndex = 6 Then
                sSort = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If
            sSQL = "INSERT INTO LPIUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' UMUR is the age in days from TGL to the current server date, not to the report date;
            ' DEBET, KREDIT and DISC start at 0 and AKHIR equals AWAL until the updates below.
            sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR," & sSort & " AS SORT1,'' AS SORT2,IFNULL((SELECT NAMA AS NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN),'') AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf
            sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' The inner join with the detail table keeps only headers with at least one detail
            ' line, and the grouping folds them back to one row per header; the summed QTY goes no
            ' further.
            sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL = sSQL & sWhere & vbCrLf
            sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL = sSQL & ") T1 " & vbCrLf

            ' Only index 0 adds the remaining sources; any other selection reports the first
            ' source alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL = sSQL & sWhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & sWhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' NETTO*-1 makes this source lower the opening balance, as do the other negated
                ' sources below.
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL = sSQL & sWhere & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM" & vbCrLf
                ' The amount is the sum of detail TOTAL per note, with NO_NOTA exposed as
                ' NO_FAKTUR so the columns line up with the other sources.
                sSQL = sSQL & "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL = sSQL & sWhere2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                ' No date, customer or salesman condition here; those come only from the outer
                ' WHERE. AWAL is the unpaid part: TOTAL_HARGA 500 with TOTAL_BAYAR 200 gives 300.
                sSQL = sSQL & "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TPOSA A" & vbCrLf
                sSQL = sSQL & "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC " & vbCrLf
                sSQL = sSQL & "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL = sSQL & sWhere2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                sSQL = sSQL & "UNION ALL" & vbCrLf

                sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL = sSQL & "FROM TGANTIUANGA A" & vbCrLf
                sSQL = sSQL & sWhere2 & vbCrLf
                sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf

                ' Two more sources are added only for these sVersi values.
                Select Case sVersi
                    Case eVersi.SMALLPHARMA, eVersi.CALRIVAN
                        sSQL = sSQL & "UNION ALL" & vbCrLf

                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL = sSQL & sWhere & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT T1.* FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_SR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL = sSQL & "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL = sSQL & sWhere2 & vbCrLf
                        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL = sSQL & ") T1 " & vbCrLf
                End Select

            End If

            ' Rows whose customer code has no match in MPELANGGAN are dropped here, and NAMA is
            ' taken from that table.
            sSQL = sSQL & ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf

            ' The outer filter repeats the date, customer and salesman conditions over the whole
            ' union, which is what limits sources built without sWhere, and adds the
            ' invoice-number and reference ranges.
            sSQL = sSQL & "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.PELANGGAN BETWEEN '" & EscText(txtSupp_d.Text) & "' AND '" & EscText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                If chkKecuali.Checked Then
                    sSQL = sSQL & "AND TA.SALESMAN<>'" & EscText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sSQL = sSQL & "AND TA.SALESMAN='" & EscText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If
            If txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & EscText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL = sSQL & "AND TA.NO_FAKTUR BETWEEN '" & EscText(txtFaktur_d.Text) & "' AND '" & EscText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' Applies only when the lower reference is filled. An empty txtRef_s uses 'ZZZ' as the
            ' ceiling of the range.
            If txtRef.Text <> "" Then sSQL = sSQL & "AND TA.REF BETWEEN '" & EscText(txtRef.Text) & "' AND '" & EscText(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            ExecuteSQL(sSQL)

            ' Receipts dated up to dtTgl_s, not dtTgl_d, are summed per invoice into KREDIT and
            ' DISC; rows with no receipt keep 0, and rows sharing the same BUKTI each get the full
            ' sum.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' DEBET is still 0 on every row inserted above, so this sets AKHIR for all of them.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            ExecuteSQL(sSQL)

            ' Credit-note DK amounts up to dtTgl_s become DEBET, which is why AKHIR is computed
            ' once more afterwards.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL = sSQL & "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            ' Final closing amount: AWAL 1000, DEBET 100, KREDIT 300 and DISC 50 give
            ' 1000+100-300-50 = 750.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
