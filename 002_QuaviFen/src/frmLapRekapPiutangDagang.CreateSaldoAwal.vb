' Fills the report table LPIUTANGDAGANG with receivable rows dated before the start date, then
' applies receipts and credit notes to each row. CreateSaldoAwal turns the form's filter fields
' and three sets of sort check boxes into WHERE fragments and into SORT/GROUP column expressions.
' SqlText escapes each typed value before it is concatenated into the shared sSQL string. One
' INSERT…SELECT unions several transaction sources into a derived table TA and joins it to
' MPELANGGAN. A fixed order of UPDATE statements then sets KREDIT, DISC and DEBET and recomputes
' AKHIR.
Imports System.Math
Imports BELREVEX
Partial Public Class frmLapRekapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns "" for Nothing, otherwise doubles each backslash and each single quote. For example
    ''' O'Ne\il becomes O''Ne\\il. Every result is placed between single quotes in the SQL text
    ''' below.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs its statements one after another through ExecuteSQL. Any exception is shown in a
    ''' critical message box and is not rethrown, so callers get no failure signal.
    ''' </summary>
    Private Sub CreateSaldoAwal()
        Try
            'SALDO AWAL
            Dim sWhereQ1 As String = ""
            ' The cutoff is strictly before dtTgl_d. The yyyy/MM/dd text is compared with
            ' DATE(A.TGL), so rows on the start date itself are not part of the opening balance.
            sWhereQ1 += "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer code is replaced by 'ZZZ' as an open upper limit. Codes that
            ' sort after 'ZZZ' in the column's collation fall outside the range.
            If txtSupp_s.Text = "" Then
                sWhereQ1 += "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhereQ1 += "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The salesman filter is added only when a code is typed. chkKecuali flips it from
            ' "only this salesman" to "everyone except this salesman".
            If Not txtSalesman.Text = "" Then
                If chkKecuali.Checked = True Then
                    sWhereQ1 += "AND A.SALESMAN<>'" & SqlText(txtSalesman.Text) & "'" & vbCrLf
                Else
                    sWhereQ1 += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "'" & vbCrLf
                End If
            End If
            ' Carries the same date and customer conditions as sWhereQ1 but no salesman condition.
            ' It is used for the branches below that select a blank or differently derived
            ' salesman. The salesman test is applied once more to the combined rows in the outer
            ' WHERE.
            Dim sWhereQ2 As String = ""
            sWhereQ2 += "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sWhereQ2 += "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sWhereQ2 += "AND A.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Defaults to the empty literal '' so SORT1 always receives a value. The first checked
            ' box in the ElseIf chain wins, choosing name, customer group name, salesman name,
            ' invoice plus reference, reference, date or due date.
            Dim sSort1 As String = "''"
            If CheckEdit0.Checked = True Then '-- nama
                sSort1 = "TB.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sSort1 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit2.Checked = True Then
                ' When MSYSTEM.TAMPIL_SALES reads "1", the salesman choice becomes the constant
                ' '-'. Every row then has the same sort value at this level.
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort1 = "'-'"
                Else
                    sSort1 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If
            ElseIf CheckEdit3.Checked = True Then '--faktur
                ' The invoice number and reference are joined with a fixed run of spaces so both
                ' show in one sort column.
                sSort1 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit4.Checked = True Then
                sSort1 = "TA.REF"
            ElseIf CheckEdit5.Checked = True Then '--TGL
                ' The day-first text is meant for display. It does not sort chronologically, which
                ' is why the GROUP expressions below swap it for a year-first format.
                sSort1 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit6.Checked = True Then 'JTGL
                sSort1 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If
            ' Same choices as the first level, driven by CheckEdit7 to CheckEdit13, for the second
            ' sort level.
            Dim sSort2 As String = "''"
            If CheckEdit7.Checked = True Then '-- nama
                sSort2 = "TB.NAMA"
            ElseIf CheckEdit8.Checked = True Then
                sSort2 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit9.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort2 = "'-'"
                Else
                    sSort2 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If
            ElseIf CheckEdit10.Checked = True Then '--faktur
                sSort2 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit11.Checked = True Then
                sSort2 = "TA.REF"
            ElseIf CheckEdit12.Checked = True Then '--TGL
                sSort2 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit13.Checked = True Then 'JTGL
                sSort2 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If
            ' Same choices again, driven by CheckEdit14 to CheckEdit20, for the third sort level.
            Dim sSort3 As String = "''"
            If CheckEdit14.Checked = True Then '-- nama
                sSort3 = "TB.NAMA"
            ElseIf CheckEdit15.Checked = True Then
                sSort3 = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=TA.PELANGGAN)"
            ElseIf CheckEdit16.Checked = True Then
                If GetFieldValue("MSYSTEM", "", "TAMPIL_SALES", "").ToString = "1" Then
                    sSort3 = "'-'"
                Else
                    sSort3 = "(SELECT NAMA FROM MSALESMAN WHERE KODE=TA.SALESMAN)"
                End If
            ElseIf CheckEdit17.Checked = True Then '--faktur
                sSort3 = "CONCAT(TA.NO_FAKTUR, '             ', TA.REF)"
            ElseIf CheckEdit18.Checked = True Then
                sSort3 = "TA.REF"
            ElseIf CheckEdit19.Checked = True Then '--TGL
                sSort3 = "date_format(TA.TGL,'%d/%m/%Y')"
            ElseIf CheckEdit20.Checked = True Then 'JTGL
                sSort3 = "date_format(TA.JTGL,'%d/%m/%Y')"
            End If
            ' GROUP columns start as copies of the SORT expressions. Only the date and due-date
            ' choices are replaced with %Y/%m/%d, which sorts in date order; 31/01/YYYY sorts
            ' after 01/02/YYYY as day-first text but before it as year-first text.
            Dim sGroup1 As String = sSort1
            Dim sGroup2 As String = sSort2
            Dim sGroup3 As String = sSort3
            If CheckEdit5.Checked = True Then
                sGroup1 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit12.Checked = True Then
                sGroup2 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            If CheckEdit19.Checked = True Then
                sGroup3 = "DATE_FORMAT(TA.TGL,'%Y/%m/%d')"
            End If
            ' These tests run after the TGL tests. If both a date box and a due-date box are
            ' checked at one level, GROUP takes JTGL while SORT kept TGL from the ElseIf chain.
            If CheckEdit6.Checked = True Then
                sGroup1 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit13.Checked = True Then
                sGroup2 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If
            If CheckEdit20.Checked = True Then
                sGroup3 = "DATE_FORMAT(TA.JTGL,'%Y/%m/%d')"
            End If

            'AWAL

            sSQL = "INSERT INTO LPIUTANGDAGANG(GROUP1,GROUP2,GROUP3,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC)" & vbCrLf
            ' Every row starts with DEBET and KREDIT at 0 and AKHIR equal to AWAL. DISC comes from
            ' TA, which is 0 in every branch, so the UPDATEs below fill the movement columns.
            sSQL += "SELECT " & sGroup1 & " AS GROUP1," & sGroup2 & " AS GROUP2," & sGroup3 & " AS GROUP3,TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.PELANGGAN,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,TA.DISC AS DISC FROM(" & vbCrLf

            sSQL += "SELECT T1.* FROM(" & vbCrLf
            sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            ' Sales invoice headers are joined to their detail rows and grouped back to one row
            ' per header. An invoice with no TJUALB rows is left out by the inner join.
            sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TJUALA A1 INNER JOIN TJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
            sSQL += sWhereQ1 & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
            sSQL += ") T1 " & vbCrLf

            ' Only transaction choice 0 adds the sources below. Any other choice reports sales
            ' invoices alone.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Stored opening balances enter with their SALDO as the starting amount.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TPIUTANGDAGANGAWAL A" & vbCrLf
                sSQL += sWhereQ1 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
                sSQL += ") T1 " & vbCrLf

                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Replacement-return documents add their NETTO as a positive amount, using the
                ' same header-plus-detail grouping as sales invoices.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TGANTIRETURA A1 INNER JOIN TGANTIRETURB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += sWhereQ1 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Sales returns reduce the receivable, so NETTO is negated.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TRETURJUALA A1 INNER JOIN TRETURJUALB A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.SALESMAN,A1.TGL,A1.JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                sSQL += sWhereQ1 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Refunds carry no salesman and use TGL as the due date. NETTO is the sum of
                ' detail TOTAL per note, negated; a refund of 500 enters as AWAL -500.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf '---refund
                sSQL += "FROM" & vbCrLf
                sSQL += "(SELECT TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDJUALA TA INNER JOIN TREFUNDJUALB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
                sSQL += "GROUP BY TA.CABANG,TA.PELANGGAN,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
                sSQL += sWhereQ2 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' Point-of-sale invoices with STATUS 'BAYAR' contribute TOTAL_HARGA minus
                ' TOTAL_BAYAR, with blank branch, salesman and reference. This branch has no date
                ' or customer filter of its own; the outer WHERE applies those.
                sSQL += "SELECT '' AS CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.INV AS NO_FAKTUR,'' AS REF,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TPOSA A" & vbCrLf
                sSQL += "WHERE A.STATUS='BAYAR' GROUP BY A.PELANGGAN,A.TGL,A.INV,A.TOTAL_HARGA,A.TOTAL_BAYAR" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' TGANTIRETUR2A rows add NETTO positively, with TGL as the due date.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC " & vbCrLf
                sSQL += "FROM TGANTIRETUR2A A" & vbCrLf
                sSQL += sWhereQ2 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' TPOTONGNOTA2A rows add TOTAL positively and carry no salesman.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.TOTAL AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TPOTONGNOTA2A A" & vbCrLf
                sSQL += sWhereQ2 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.TOTAL" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                sSQL += "UNION ALL" & vbCrLf
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                ' TGANTIUANGA rows reduce the receivable by NETTO.
                sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                sSQL += "FROM TGANTIUANGA A" & vbCrLf
                sSQL += sWhereQ2 & vbCrLf
                sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                sSQL += ") T1 " & vbCrLf
                ' Versi_2 and Versi_3 add service sources: service returns add NETTO, and service
                ' deduction notes subtract NILAI_SR.
                Select Case sVersi
                    Case eVersi.Versi_2, eVersi.Versi_3
                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL += "FROM (SELECT A1.CABANG,A1.PELANGGAN,'' AS SALESMAN,A1.TGL,A1.TGL AS JTGL,A1.NO_FAKTUR,A1.REF,A1.NETTO,SUM(A2.QTY) AS QTY FROM TPENGEMBALIANSERVICEA A1 INNER JOIN TPENGEMBALIANSERVICEC A2 ON A1.NO_FAKTUR=A2.NO_FAKTUR GROUP BY A1.CABANG,A1.PELANGGAN,A1.TGL,A1.NO_FAKTUR,A1.REF,A1.NETTO) A" & vbCrLf
                        sSQL += sWhereQ1 & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO" & vbCrLf
                        sSQL += ") T1 " & vbCrLf

                        sSQL += "UNION ALL" & vbCrLf
                        sSQL += "SELECT T1.* FROM(" & vbCrLf
                        sSQL += "SELECT A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_SR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                        sSQL += "FROM TPOTONGNOTASERVICE A" & vbCrLf
                        sSQL += sWhereQ2 & vbCrLf
                        sSQL += "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_FAKTUR,A.NILAI_SR" & vbCrLf
                        sSQL += ") T1 " & vbCrLf
                End Select
            End If
            ' Every branch must produce the same eleven columns in the same order for UNION ALL
            ' and for the TA column references. Rows whose customer code has no MPELANGGAN match
            ' are dropped by the inner join.
            sSQL += ") TA INNER JOIN MPELANGGAN TB ON TA.PELANGGAN=TB.KODE" & vbCrLf
            ' The combined rows are filtered again by date, customer and salesman. The invoice and
            ' reference ranges exist only here, so they apply to every source at once.
            sSQL += "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL += "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If Not txtSalesman.Text = "" Then
                sSQL += "AND TA.SALESMAN" & If(chkKecuali.Checked, "<>", "=") & "'" & SqlText(txtSalesman.Text) & "'" & vbCrLf
            End If

            If txtFaktur_s.Text = "" Then
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL += "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' The reference range is used only when a lower bound is typed. An empty upper bound
            ' becomes 'ZZZ'.
            If Not txtRef.Text = "" Then
                sSQL += "AND TA.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", "ZZZ", txtRef_s.Text)) & "' " & vbCrLf
            End If

            ' The insert must run before the updates, because those updates match rows by BUKTI.
            ExecuteSQL(sSQL)

            ' Receipts dated up to and including dtTgl_s are summed per invoice and overwrite
            ' KREDIT and DISC. Rows with no matching receipt keep 0.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)
            '---khusus piutang NOTA 
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPENERIMAANA A1 INNER JOIN TPENERIMAANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL += "ON LPIUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA SET LPIUTANGDAGANG.KREDIT=A.BAYAR,LPIUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)
            ' Rows inserted above still have DEBET 0 at this point. AWAL 1000, KREDIT 300 and DISC
            ' 50 give AKHIR 650.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            ExecuteSQL(sSQL)
            ' Credit-note DK amounts up to dtTgl_s are summed per invoice into DEBET.
            sSQL = "UPDATE LPIUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTAKREDITA A1 INNER JOIN TNOTAKREDITB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL += "ON LPIUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LPIUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)
            ' Only rows without receipts are recomputed here. AWAL 1000 with DEBET 200 gives AKHIR
            ' 1200. Rows that have both a receipt and a credit note keep the AKHIR set by the
            ' earlier update.
            sSQL = "UPDATE LPIUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE KREDIT=0"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Shows the database or conversion error text.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
