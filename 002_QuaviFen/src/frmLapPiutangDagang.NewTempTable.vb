' Builds an outstanding-balance report in LPIUTANGDAGANG by staging charges and settlements in two
' per-run scratch tables. NewTempTable first turns the form's filters into a shared WHERE fragment
' and a SORT1 expression. It then fills scratch table A with charge documents and table B with
' settlement lines, and aggregates them per document into rows tagged with the user name. For
' transaction index 0 it empties both tables and repeats the process for credit-side documents.
' User text passes through SqlText before being spliced into SQL, and the Finally block drops both
' tables once their name has been assigned.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal, and turns Nothing into an
    ''' empty string. Callers still supply the surrounding quotes.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Runs in a fixed order: build the filters, create the scratch tables, fill A, fill B,
    ''' aggregate, then optionally run the credit pass. A and B must both be filled before each
    ''' aggregate INSERT because it joins them on NO_FAKTUR. Exceptions are caught and shown, and
    ''' never leave the method.
    ''' </summary>
    Private Sub NewTempTable()
        ' Declared outside the Try so that Finally can see whether a scratch name was assigned. An
        ' empty value means nothing is dropped.
        Dim sTemp As String = ""
        Try
            Dim sKondisi As String = ""
            ' Dates are formatted as yyyy/MM/dd text, which MySQL reads as dates, and DATE(TGL)
            ' drops the time so the whole end day matches. This fragment is reused verbatim on
            ' several source tables, so each of them needs TGL, PELANGGAN, SALESMAN and REF
            ' columns.
            sKondisi &= "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & _
                dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' An empty upper customer box becomes 'ZZZ', so only the lower bound limits the range.
            ' With both boxes empty the range is '' to 'ZZZ'.
            If txtSupp_s.Text = "" Then
                sKondisi &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sKondisi &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                ' An equality filter is added at the source only in include mode and outside
                ' logistics mode. Exclude mode is applied later on the grouped rows.
                If Not bMenuLogistik AndAlso Not chkKecuali.Checked Then sKondisi &= "AND SALESMAN='" & SqlText(txtSalesman.Text) & "'" & vbCrLf
            End If
            ' The reference range is applied even with no reference given, as '' to 'ZZZ'. A given
            ' lower bound with an empty upper box also falls back to 'ZZZ'.
            If txtRef.Text = "" Then
                sKondisi &= "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sKondisi &= "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "'" & vbCrLf
            End If

            ' Sets the SORT1 expression for both aggregate INSERTs, chosen by rgTotal. The default
            ' looks up the customer name by T1.RELASI and is kept for any index outside 0 to 6.
            ' Dates are rendered as yyyy/MM/dd text, so they sort chronologically as strings.
            Dim sField As String = "(SELECT NAMA FROM MPELANGGAN WHERE KODE=T1.RELASI)"
            Select Case rgTotal.SelectedIndex

                Case 0
                    sField = "T1.NRELASI"
                Case 1
                    ' Looks up the customer's group name through the customer's KLP code.
                    sField = "(SELECT MKLPPELANGGAN.NAMA FROM MKLPPELANGGAN INNER JOIN MPELANGGAN ON MKLPPELANGGAN.KODE=MPELANGGAN.KLP WHERE MPELANGGAN.KODE=T1.RELASI)"
                Case 2
                    sField = "IFNULL(T1.NSALESMAN,'')"
                Case 3
                    sField = "T1.NO_FAKTUR"
                Case 4
                    sField = "T1.REF"
                Case 5
                    sField = "date_format(T1.TGL,'%Y/%m/%d')"
                Case 6
                    sField = "date_format(T1.JTGL,'%Y/%m/%d')"

            End Select

            frmProgress2.Show()
            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Create Temporary Table"
            frmProgress2.lblInfo.Update()
            ' This is the base name, new on each run; the queries below add the suffixes A and B.
            sTemp = "TEMPTABLE_" & Guid.NewGuid().ToString("N")
            ' The INSERTs below assume that after this call, tables named sTemp & "A" and sTemp &
            ' "B" exist with the columns they list.
            TemporaryTable(sTemp)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Insert Temporary Table A"
            frmProgress2.lblInfo.Update()
            ' Table A gets one row per charge document along with its customer and salesman names.
            ' TJUALA is always read, and the other sources are unioned in only for transaction
            ' index 0.
            sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
            sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & sKondisi & vbCrLf
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL &= "UNION ALL" & vbCrLf
                ' SALDO is renamed NETTO so that every branch of the union yields the same seven
                ' columns in the same order.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & sKondisi & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & sKondisi & vbCrLf
                If sVersi = eVersi.Jawa Or sVersi = eVersi.Sumatera Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Only positive NETTO rows count as charges here. The negative ones are read,
                    ' sign-flipped, in the credit pass. sKondisi already ends with a line break,
                    ' so the extra AND follows cleanly.
                    sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sKondisi & " AND NETTO>0 " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' These rows have no due date, so TGL also serves as JTGL.
                    sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,SALESMAN,TOTAL AS NETTO FROM TPOTONGNOTA2A " & sKondisi & vbCrLf
                End If
                If bMenuLogistik Then
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Replace swaps the customer column for PENGIRIM, since sKondisi names
                    ' PELANGGAN only in its customer clause. In logistics mode sKondisi holds no
                    ' salesman clause, and these rows get a blank salesman.
                    sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PENGIRIM AS PELANGGAN,'' AS SALESMAN,NETTO FROM TLOGISTIKA " & sKondisi.Replace("PELANGGAN", "PENGIRIM") & vbCrLf
                End If
            End If
            ' The inner join drops any document whose customer code is missing from MPELANGGAN.
            ' The left join keeps documents without a matching salesman, leaving NSALESMAN null,
            ' which is why later SQL wraps it in IFNULL.
            sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Insert Temporary Table B"
            frmProgress2.lblInfo.Update()
            ' Table B gets settlement lines filtered only by date. The aggregate step keeps just
            ' the lines whose NO_FAKTUR matches a row in A.
            sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
            sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' A line with FAKTUR_POT_NOTA set is inserted a second time under that number, so its
            ' BAYAR, DISC and BIAYA count against both its own NO_FAKTUR and the referenced
            ' document.
            sSQL &= "SELECT B.FAKTUR_POT_NOTA AS NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.BAYAR,B.BIAYA,B.DISC,B.DISC1,B.DISC2,B.DISC3,B.DISC4,B.DISC5,B.NO_GIRO,B.UANG_MUKA,B.FAKTUR_POT_NOTA,B.SALDO_POT_NOTA FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
            sSQL &= "WHERE IFNULL(B.FAKTUR_POT_NOTA,'')<>'' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ExecuteSQL(sSQL)

            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Proses Query"
            frmProgress2.lblInfo.Update()
            ' For a normal document, DEBET is NETTO, KREDIT is BAYAR and AKHIR is
            ' NETTO-BAYAR-DISC+BIAYA. For a number starting with PP-, the roles swap and AKHIR is
            ' BAYAR-DISC+BIAYA-NETTO. Example: NETTO 1,000,000, BAYAR 600,000, DISC 50,000 and
            ' BIAYA 10,000 give AKHIR 360,000, or -440,000 under a PP- number. UMUR counts the
            ' days from TGL to today.
            sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
            sSQL &= "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)='PP-' THEN T1.BAYAR ELSE T1.NETTO END AS DEBET,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.BAYAR ELSE T1.NETTO END AS KREDIT,CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA ELSE T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO END AS AKHIR," & sField & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
            ' With the left join plus IFNULL, a document that has no settlement lines sums to 0
            ' instead of NULL, so its AKHIR equals its NETTO.
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,B.FAKTUR_POT_NOTA,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
            sSQL &= "FROM " & sTemp & "A A" & vbCrLf
            sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' Rows with an empty number, a zero amount or an empty customer are discarded before
            ' grouping.
            sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
            ' WHERE 1=1 lets each optional filter below start with AND, whether or not any filter
            ' is added.
            sSQL &= ") T1 WHERE 1=1 " & vbCrLf
            ' Index 0 adds no filter, and index 4 keeps settled rows. Every other index keeps rows
            ' with a remaining balance. Each row is tested with the form of the AKHIR balance that
            ' its PP- prefix gives. FLOOR drops fractions before the comparison.
            Select Case cboBatasan.SelectedIndex

                Case 0 'SEMUA
                Case 4 'LUNAS
                    sSQL &= "AND CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0 ELSE FLOOR(T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)>=0 END " & vbCrLf
                Case Else
                    ' FLOOR rounds toward minus infinity. A remainder of 0.4 becomes 0 and is
                    ' treated as settled, while -0.4 becomes -1 and is still treated as open.
                    sSQL &= "AND CASE WHEN SUBSTRING(T1.NO_FAKTUR,1,3)<>'PP-' THEN FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0 ELSE FLOOR(T1.BAYAR-T1.DISC+T1.BIAYA-T1.NETTO)<>0 END" & vbCrLf

            End Select
            If txtSalesman.Text <> "" Then
                If Not bMenuLogistik Then
                    ' Exclude mode takes effect only here, on grouped rows. Include mode repeats
                    ' the equality already in sKondisi. Logistics mode gets no salesman filter in
                    ' this pass.
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
            End If
            ' The document-number range is always applied, and its upper end defaults to 'ZZZ'.
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ' Repeats the reference range at the aggregate level, but only when a lower reference
            ' was entered.
            If txtRef.Text <> "" Then
                sSQL &= "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)


            frmProgress2.lblInfo.Text = "[OUTSTANDING PENERIMAAN] : Clear Temporary Table"
            frmProgress2.lblInfo.Update()
            ' DELETE keeps both scratch tables and their columns for the credit pass, which reuses
            ' them.
            sSQL = "DELETE FROM " & sTemp & "A"
            ExecuteSQL(sSQL)

            sSQL = "DELETE FROM " & sTemp & "B"
            ExecuteSQL(sSQL)


            ' The credit pass runs only for transaction index 0. Here NETTO is the credit
            ' document's amount and BAYAR is what has been applied against it.
            If cboTransaksi.SelectedIndex = 0 Then

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Insert Temporary Table A"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & sTemp & "A(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,SALESMAN,NSALESMAN,NETTO)"
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI,A.SALESMAN,C.NAMA AS NSALESMAN,A.NETTO FROM("
                ' Sales returns take the full sKondisi, including any salesman clause.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TRETURJUALA " & sKondisi & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' Refunds are summed per note across their detail lines. They get their own date
                ' and customer filter, no reference or salesman filter, and a blank salesman.
                sSQL &= "SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND F1.PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' "
                End If
                sSQL &= "GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN" & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' The negative rows skipped in the charge pass come in here with their sign
                ' flipped, so NETTO is positive like the other credit sources. Unlike in the
                ' charge pass, this source is read for every sVersi value.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO*-1 AS NETTO FROM TGANTIRETUR2A " & sKondisi & " AND NETTO<0 " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' This source gets the date, customer and reference clauses but no salesman
                ' clause.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO FROM TGANTIUANGA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_s.Text = "" Then
                    sSQL &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ' "
                Else
                    sSQL &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' "
                End If
                If txtRef.Text = "" Then
                    sSQL &= "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "'" & vbCrLf
                End If
                sSQL &= ") A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE LEFT JOIN MSALESMAN C ON A.SALESMAN=C.KODE"
                ExecuteSQL(sSQL)

                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Insert Temporary Table B"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO " & sTemp & "B(NO_FAKTUR,VOUCHER,TGL,REF,TIPE_BAYAR,NTIPE_BAYAR,BAYAR,BIAYA,DISC,DISC1,DISC2,DISC3,DISC4,DISC5,NO_GIRO,UANG_MUKA,FAKTUR_POT_NOTA,SALDO_POT_NOTA)" & vbCrLf
                ' Credit-note lines supply DK as BAYAR. Every other amount is zero and the text
                ' columns are blank, so the later DISC and BIAYA sums come to 0.
                sSQL &= "SELECT B.NO_FAKTUR,A.VOUCHER,A.TGL,A.REF,B.TIPE_BAYAR,C.NAMA AS NTIPE_BAYAR,B.DK AS BAYAR,0 AS BIAYA,0 AS DISC,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,'' AS NO_GIRO,'' AS UANG_MUKA,'' AS FAKTUR_POT_NOTA,0 AS SALDO_POT_NOTA FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
                sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ExecuteSQL(sSQL)


                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Proses Query"
                frmProgress2.lblInfo.Update()
                sSQL = "INSERT INTO LPIUTANGDAGANG(UID,BUKTI,REF,TGL,JTGL,RELASI,NAMA,AWAL,DEBET,KREDIT,AKHIR,SORT1,SORT2,SORT3,DISC,UMUR)" & vbCrLf
                ' AKHIR is BAYAR-NETTO. Example: a 500,000 credit with 200,000 applied gives DEBET
                ' 200,000, KREDIT 500,000 and AKHIR -300,000.
                sSQL &= "SELECT '" & SqlText(sUserName) & "' AS UID,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.RELASI,T1.NRELASI,0 AS AWAL,T1.BAYAR AS DEBET,T1.NETTO AS KREDIT,T1.BAYAR-T1.NETTO AS AKHIR," & sField & " AS SORT1,'' AS SORT2,IFNULL(T1.NSALESMAN,'') AS SORT3,T1.DISC,DATEDIFF(DATE(NOW()),DATE(T1.TGL)) AS UMUR FROM(" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.NRELASI,A.SALESMAN,A.NSALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA " & vbCrLf
                sSQL &= "FROM " & sTemp & "A A" & vbCrLf
                sSQL &= "LEFT JOIN " & sTemp & "B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
                sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.RELASI<>''" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.RELASI,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL &= ") T1 WHERE 1=1 " & vbCrLf
                ' The test value NETTO-BAYAR-DISC+BIAYA equals minus AKHIR, because DISC and BIAYA
                ' are zero. In the example above it is 300,000, so the row stays under the
                ' outstanding choices and stays out of LUNAS until the full 500,000 has been
                ' applied.
                Select Case cboBatasan.SelectedIndex

                    Case 0 'SEMUA
                    Case 4 'LUNAS
                        sSQL &= "AND FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<=0" & vbCrLf
                    Case Else
                        sSQL &= "AND FLOOR(T1.NETTO-T1.BAYAR-T1.DISC+T1.BIAYA)<>0" & vbCrLf

                End Select
                ' Unlike in the charge pass, this salesman filter is applied in logistics mode as
                ' well.
                If txtSalesman.Text <> "" Then
                    If chkKecuali.Checked = True Then
                        sSQL &= "AND T1.SALESMAN<>'" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    Else
                        sSQL &= "AND T1.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
                    End If
                End If
                If txtFaktur_s.Text = "" Then
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                If txtRef.Text <> "" Then
                    sSQL &= "AND T1.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
                End If
                ExecuteSQL(sSQL)


                frmProgress2.lblInfo.Text = "[OUTSTANDING NOTA KREDIT] : Clear Temporary Table"
                frmProgress2.lblInfo.Update()
                ' These drops end the credit pass. The IF EXISTS drops in Finally then find
                ' nothing and do not fail.
                sSQL = "DROP TABLE " & sTemp & "A"
                ExecuteSQL(sSQL)

                sSQL = "DROP TABLE " & sTemp & "B"
                ExecuteSQL(sSQL)

            End If


        Catch ex As Exception
            ' The error is reported in a message box and not rethrown, so the caller continues as
            ' if the method had returned normally.
            frmProgress2.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            ' Runs on success and on failure. When the transaction index is not 0, this is where
            ' the scratch tables get dropped, and IF EXISTS keeps it from failing if they were
            ' already dropped or never created.
            If sTemp <> "" Then
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "A")
                ExecuteSQL("DROP TABLE IF EXISTS " & sTemp & "B")
            End If
        End Try

    End Sub
End Class
