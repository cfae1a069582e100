' Builds the rows that come before the report period in the LHUTANGDAGANG table, taking documents
' dated before dtTgl_d from several source tables and adding them with the same filters. It then
' applies amounts from TPEMBAYARANA/B and TNOTADEBETA/B dated up to dtTgl_s and computes AKHIR for
' each row. The work runs as a sequence of SQL statements through ExecuteSQL, sharing the sSQL
' field. Payment amounts must be applied before the final AKHIR pass, or that pass would use stale
' KREDIT, DISC and DEBET values.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Partial Public Class frmLapHutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"
    ''' <summary>
    ''' Makes text usable inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil becomes O''Neil; Nothing gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub CreateSaldoAwal()
        Try
            Dim swhere As String = ""

            ' This filter is appended inside each source sub-select, so every source is cut to
            ' dates before dtTgl_d and to the supplier range before the union.
            swhere &= "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A blank upper supplier bound falls back to 'ZZZ', so a start of A01 with nothing in
            ' txtSupp_s gives BETWEEN 'A01' AND 'ZZZ'.
            If txtSupp_s.Text = "" Then
                swhere &= "AND A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                swhere &= "AND A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Chooses the SQL expression stored in SORT1 from the rgTotal choice. Any index
            ' outside 0 to 5 keeps the supplier-name default.
            Dim groupby As String = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=TA.SUPP)"
            Select Case rgTotal.SelectedIndex
                Case 0
                    groupby = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=TA.SUPP)"
                Case 1
                    groupby = "(SELECT MKLPSUPPLIER.NAMA FROM MKLPSUPPLIER INNER JOIN MSUPPLIER ON MKLPSUPPLIER.KODE=MSUPPLIER.KLP WHERE MSUPPLIER.KODE=TA.SUPP)"
                Case 2
                    groupby = "TA.NO_FAKTUR"
                Case 3
                    groupby = "TA.REF"
                Case 4
                    groupby = "date_format(TA.TGL,'%d/%m/%Y')"
                Case 5
                    groupby = "date_format(TA.JTGL,'%d/%m/%Y')"
            End Select

            sSQL = "INSERT INTO LHUTANGDAGANG(BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            ' UMUR counts the days from the document date to the current date, so a row dated ten
            ' days ago gets 10.
            sSQL &= "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.SUPP,TB.NAMA,TA.AWAL,0 AS DEBET,0 AS KREDIT,TA.AWAL AS AKHIR," & groupby & " AS SORT1,'' AS SORT2,'' AS SORT3,TA.DISC AS DISC,DATEDIFF(DATE(NOW()),DATE(TA.TGL)) AS UMUR FROM(" & vbCrLf

            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM THUTANGDAGANGAWAL A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TBELIA A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TTERIMARETURA A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            ' Rows from TRETURBELIA enter with a negated amount, so a NETTO of 500 becomes AWAL
            ' -500. The refund, TTERIMAUANGA and service sources below are negated the same way.
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TRETURBELIA A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM" & vbCrLf
            ' Refunds are first summed from their detail lines per nota, with NO_NOTA renamed
            ' NO_FAKTUR, so they fit the shared column list. JTGL is taken from TGL.
            sSQL &= "(SELECT TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA AS NO_FAKTUR,TA.REF,SUM(TB.TOTAL) AS NETTO FROM TREFUNDBELIA TA INNER JOIN TREFUNDBELIB TB ON TA.NO_NOTA=TB.NO_NOTA" & vbCrLf
            sSQL &= "GROUP BY TA.CABANG,TA.SUPP,TA.TGL,TA.NO_NOTA,TA.REF) A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TTERIMARETUR2A A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.TOTAL AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TPOTONGNOTA1A A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT T1.* FROM(" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,A.REF,A.NETTO*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
            sSQL &= "FROM TTERIMAUANGA A" & vbCrLf
            sSQL &= swhere & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            ' The TPOTONGNOTASERVICE2 source is added only when sVersi is Perkakas or Altama.
            Select Case sVersi
                Case eVersi.Perkakas, eVersi.Altama
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT T1.* FROM(" & vbCrLf
                    sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,A.NILAI_PR*-1 AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC" & vbCrLf
                    sSQL &= "FROM TPOTONGNOTASERVICE2 A" & vbCrLf
                    sSQL &= swhere & vbCrLf
                    sSQL &= ") T1 " & vbCrLf
            End Select

            ' The inner join drops any row whose SUPP has no matching MSUPPLIER code, and it
            ' supplies the NAMA column.
            sSQL &= ") TA INNER JOIN MSUPPLIER TB ON TA.SUPP=TB.KODE" & vbCrLf

            sSQL &= "WHERE DATE(TA.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_s.Text = "" Then
                sSQL &= "AND TA.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND TA.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' The outer filter repeats the date and supplier limits and adds the invoice range.
            ' The REF range is applied only when txtRef has text.
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND TA.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            If txtRef.Text <> "" Then
                If txtRef_s.Text = "" Then
                    sSQL &= "AND TA.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND 'ZZZ' " & vbCrLf
                Else
                    sSQL &= "AND TA.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(txtRef_s.Text) & "' " & vbCrLf
                End If
            End If
            ExecuteSQL(sSQL)

            ' Payments dated up to dtTgl_s (inclusive) are summed per invoice and written to
            ' KREDIT and DISC. Rows with no payment keep their zeros.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL &= "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' A second pass matches payments by FAKTUR_POT_NOTA. It overwrites KREDIT and DISC on
            ' any row that the first pass also matched.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.FAKTUR_POT_NOTA,SUM(B1.BAYAR) AS BAYAR,SUM(B1.DISC) AS DISC FROM TPEMBAYARANA A1 INNER JOIN TPEMBAYARANB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.FAKTUR_POT_NOTA) A " & vbCrLf
            sSQL &= "ON LHUTANGDAGANG.BUKTI=A.FAKTUR_POT_NOTA SET LHUTANGDAGANG.KREDIT=A.BAYAR,LHUTANGDAGANG.DISC=A.DISC"
            ExecuteSQL(sSQL)

            ' Sets AKHIR for rows that have no debit yet, such as AWAL 1000, KREDIT 300 and DISC
            ' 50, which gives 650.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC WHERE DEBET=0"
            ExecuteSQL(sSQL)

            ' Debit notes dated up to dtTgl_s are summed per invoice into DEBET.
            sSQL = "UPDATE LHUTANGDAGANG INNER JOIN (SELECT B1.NO_FAKTUR,SUM(B1.DK) AS BAYAR FROM TNOTADEBETA A1 INNER JOIN TNOTADEBETB B1 ON A1.VOUCHER=B1.VOUCHER WHERE DATE(A1.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY B1.NO_FAKTUR) A " & vbCrLf
            sSQL &= "ON LHUTANGDAGANG.BUKTI=A.NO_FAKTUR SET LHUTANGDAGANG.DEBET=A.BAYAR"
            ExecuteSQL(sSQL)

            ' Runs after the debit notes and recomputes every row, e.g. AWAL 1000 plus DEBET 200
            ' gives 1200.
            sSQL = "UPDATE LHUTANGDAGANG SET AKHIR=AWAL+DEBET-KREDIT-DISC"
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Rethrows with the original stack trace, so a failing statement stops the sequence
            ' and the error reaches the caller. Earlier statements stay applied.
            Throw
        End Try
    End Sub

#End Region

End Class
