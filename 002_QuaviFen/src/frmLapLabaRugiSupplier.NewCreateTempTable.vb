' Rebuilds the LTRLABARUGI work table from the transaction tables, using the form's date range and
' filter boxes. The method first empties the table. It then appends rows through up to five INSERT
' ... SELECT statements. Each one is built as text in the shared sSQL field and run by
' ExecuteSQLParam with the same oFilter array. In order they add serial-record rows from the C
' detail tables, line rows with TRACKING '2', optional TRACKING '3' and KAS MASUK rows when
' CheckEdit1 is checked, TRACKING '4' lines, and optional KAS KELUAR rows when CheckEdit2 is
' checked. rgTotal picks the SORT1 expression spliced into every item SELECT, cboTransaksi picks
' the source tables of the first two statements, and cboDetil stamps DETIL on every row.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Partial Public Class frmLapLabaRugiSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The steps run in a fixed order: the DELETE must come first, so that only the rows appended
    ''' afterwards sit in LTRLABARUGI. No later statement reads LTRLABARUGI, so the order of the
    ''' appends only changes the order rows are inserted. The date range from dtTgl_d and dtTgl_s is
    ''' written into every statement as a yyyy/MM/dd literal, while the text boxes reach the
    ''' database only through the oFilter parameters, apart from the group INISIAL lookup result.
    ''' </summary>
    Private Sub NewCreateTempTable()
        Try
            ' SORT1 holds SQL text, not a value. It is pasted after SELECT in every item
            ' statement, so any choice may only reference columns that exist under alias A, or
            ' MPELANGGAN, in all of those FROM clauses, including the derived tables built for
            ' TTUKARSNJUAL and TPOSA.
            Dim SORT1, NCUST As String
            ' The filter boxes reach the statements below as parameters @p0 to @p10, in this order.
            Dim oFilter() As Object = {txtPelanggan_d.Text, txtSalesman.Text, txtGD.Text, txtFaktur_d.Text, txtFaktur_s.Text, txtPN_d.Text, txtPN_s.Text, txtKlpBarang.Text, txtKodeBarang.Text, txtRef.Text, txtRef_s.Text}
            ' These defaults apply when rgTotal.SelectedIndex matches no Case below, for example
            ' -1 when no option is selected. They are the same as the Case 0 and Case 6 choices.
            SORT1 = "MPELANGGAN.NAMA"
            NCUST = "MSUPPLIER.NAMA"
            ' Each Case only decides what is stored in SORT1 for item rows. The KAS rows added
            ' later ignore it and store a fixed label.
            Select Case rgTotal.SelectedIndex
                Case 0
                    SORT1 = "MPELANGGAN.NAMA"
                    NCUST = "MSUPPLIER.NAMA"
                Case 1
                    ' Case 1 stores a scalar subquery that returns at most one NAMA because of
                    ' LIMIT 1. When no row matches, the subquery yields NULL and SORT1 is stored
                    ' as NULL, except in the POS part, where IFNULL replaces it with POS.
                    SORT1 = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                    NCUST = "(SELECT A.NAMA FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Case 2
                    ' Case 2 joins code and name: salesman code S01 whose MSALESMAN.NAMA is ALPHA
                    ' gives 'S01 - ALPHA'. MySQL CONCAT returns NULL when any argument is NULL, so
                    ' a code with no MSALESMAN row produces a NULL SORT1.
                    SORT1 = "CONCAT(A.SALESMAN,' - ',(SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN))"
                    NCUST = "''"
                Case 3
                    ' Cases 3 and 4 store the document number or the REF text, so rows of one
                    ' document share a SORT1 value.
                    SORT1 = "A.NO_FAKTUR"
                    NCUST = "A.NO_FAKTUR"
                Case 4
                    SORT1 = "A.REF"
                    NCUST = "A.REF"
                Case 5
                    ' Case 5 writes the date year first, so that sorting SORT1 as text follows
                    ' calendar order. A day-first string would put the 1st of every month ahead of
                    ' any 2nd.
                    SORT1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                    NCUST = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case 6
                    SORT1 = "MPELANGGAN.NAMA"
                    NCUST = "MSUPPLIER.NAMA"
            End Select

            'BARANG
            ExecuteSQL("DELETE FROM LTRLABARUGI")
            ' First statement, one row per serial record. The 24 listed columns are filled by
            ' position, not by the AS names, so the last selected value, C.INPOS, lands in
            ' RETUR_KET. Any added or reordered column has to change in this list and in every
            ' SELECT of the UNION together.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,RETUR_KET)" & vbCrLf
            ' Index 1 reads only the TJUAL tables and index 2 only the TRETURJUAL tables. Any
            ' other index, including 0, joins five sources with UNION ALL. The second statement
            ' repeats the same three-way choice.
            If cboTransaksi.SelectedIndex = 1 Then
                ' Joining TJUALC on RECNUM_BARANG gives one row per C record, so lines with
                ' TRACKING 1 get QTY 1. LABA_RUGI is HARGA_SN minus HPP_SN, with NULL read as 0:
                ' 150 and 100 give 50, and a NULL HPP_SN gives 150. DETIL is the literal 'Y' when
                ' cboDetil index is 0, and 'N' for any other index including -1.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TJUALA A" & vbCrLf
                ' These inner joins drop any document whose PELANGGAN or SALESMAN code has no
                ' master row. They also drop any line with no MBARANG or TJUALC match, so that
                ' data never reaches the table.
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' DATE() strips the time from TGL, so BETWEEN includes both end days in full. A
                ' document timed late on the dtTgl_s day is still kept.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' Each optional filter is appended only when its box is filled, so an empty box
                ' means no restriction on that field. Every fragment can start with AND because
                ' the WHERE always holds the date condition first.
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                ' If only the first invoice box is filled, the match is exact. If both are filled,
                ' it is an inclusive text range. If only txtFaktur_s is filled, neither branch
                ' runs and no invoice filter is applied.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                ' The part-number filter has four cases. The first box alone gives an exact match,
                ' or LIKE when it contains %. Both boxes empty add nothing. Otherwise a % in the
                ' first box still means LIKE and the second box is ignored, while no % gives an
                ' inclusive BETWEEN of the two boxes, even when only the second box is filled.
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        ' These fragments end with a space rather than vbCrLf. The leading and
                        ' trailing spaces are what keep them apart from the next appended AND.
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                ' An item code takes precedence over a group. It filters on both KLP (@p7, from
                ' txtKlpBarang) and KODE (@p8), so the group box must hold the item's group for
                ' any row to match. Only when txtKodeBarang is empty does a filled group box start
                ' the INISIAL lookup.
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    ' GetFieldValue reads INISIAL from MKLPBARANG for the typed group code. The
                    ' result is pasted into the next line's SQL text instead of being passed as a
                    ' parameter.
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    ' This is a prefix match on INISIAL: a group whose INISIAL is AB selects every
                    ' group whose INISIAL starts with AB, such as AB and ABC.
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                ' chkKecuali turns the REF filter into an exclusion. Any REF containing txtRef
                ' anywhere is dropped, so txtRef 12 removes REF A123, and txtRef_s is ignored.
                ' Rows whose REF is NULL are dropped too, because NOT LIKE on NULL is not true.
                ' Without the check, REF follows the same exact-or-range rule as the invoice
                ' boxes.
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
            ElseIf cboTransaksi.SelectedIndex = 2 Then
                ' Return rows mirror sale rows: QTY is negated and the two C prices swap places. A
                ' C record with price 150 and cost 100 therefore gives HARGA_SN 100, HPP_SN 150
                ' and LABA_RUGI -50, the opposite of the 50 the TJUAL formula yields.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                ' The joins and filters are the same as in the TJUAL branch, but against
                ' TRETURJUALB and TRETURJUALC.
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' The date range uses the return header's own TGL.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
            Else
                ' Default branch: the same TJUAL SELECT as index 1, followed by UNION ALL parts
                ' for TTUKARTAMBAH, TRETURJUAL, TGANTIRETUR and TTUKARSNJUAL. Each part repeats
                ' the whole filter set because its conditions refer to that part's own A, B and Z
                ' aliases, so any new filter must be added to every part.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                ' UNION ALL keeps duplicate rows from different parts. The column names of the
                ' combined result come from the first SELECT, so a later part may leave a column
                ' unaliased, as the TTUKARSNJUAL part does with NO_FAKTUR.
                sSQL += "UNION ALL" & vbCrLf
                ' TTUKARTAMBAH rows use the sale sign convention, with positive QTY and LABA_RUGI.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TTUKARTAMBAHA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' Only TTUKARTAMBAHB lines whose TIPE_BARANG is K enter; other line types are
                ' skipped before the date check.
                sSQL = sSQL & "WHERE B.TIPE_BARANG='K' AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                sSQL += "UNION ALL" & vbCrLf
                ' This part is identical to the index 2 statement. In the default mode, return
                ' rows therefore carry negative QTY and LABA_RUGI next to the positive rows of the
                ' parts above.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HPP_SN,0) AS HARGA_SN,IFNULL(C.HARGA_SN,0) AS HPP_SN,(IFNULL(C.HPP_SN,0)-IFNULL(C.HARGA_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                sSQL += "UNION ALL" & vbCrLf
                ' TGANTIRETUR rows use the same sale signs and C-price formula as the TJUAL part.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,C.RECNUM,C.SN,IFNULL(C.HARGA_SN,0) AS HARGA_SN,IFNULL(C.HPP_SN,0) AS HPP_SN,(IFNULL(C.HARGA_SN,0)-IFNULL(C.HPP_SN,0)) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,C.INPOS FROM TGANTIRETURA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                ' The whole-day range is applied to the TGANTIRETURA header TGL.
                sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                sSQL += "UNION ALL" & vbCrLf
                ' TTUKARSNJUAL has no line table, so each header row counts as one unit: QTY and
                ' RECNUM are 1, DISC is 0, TOTAL equals HARGA, and SN2, HARGA2, HPP_SN2 and INPOS3
                ' feed SN, HARGA_SN, HPP_SN and RETUR_KET. LABA_RUGI is HARGA2 minus HPP_SN2, with
                ' a NULL cost read as 0, while a NULL HARGA2 leaves it NULL. The derived table
                ' adds an empty SALESMAN so that an A.SALESMAN reference in SORT1 resolves.
                sSQL += "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,'' AS SALESMAN,A.KLP,A.KODE,A.NAMA,A.GD,1 AS QTY,MBARANG.SATUAN,A.HARGA,0 AS DISC,A.HARGA AS TOTAL,1 AS RECNUM,SN2 AS SN,A.HARGA2 AS HARGA_SN,IFNULL(A.HPP_SN2,0) AS HPP_SN,A.HARGA2-IFNULL(A.HPP_SN2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'1' AS TRACKING,A.INPOS3 AS INPOS FROM(SELECT *,'' AS SALESMAN FROM TTUKARSNJUAL) A" & vbCrLf
                ' MBARANG is joined under its own name, so the part-number conditions below use
                ' MBARANG.PN instead of Z.PN.
                sSQL += "INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE" & vbCrLf
                sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' There is no salesman condition here because this source has no salesman join, so
                ' txtSalesman does not limit these rows. The warehouse filter reads A.GD from the
                ' header.
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND A.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND MBARANG.PN LIKE @p5 "
                    Else
                        sSQL += " AND MBARANG.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND MBARANG.PN LIKE @p5 "
                    Else
                        sSQL += " AND MBARANG.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                ' Item and group filters apply to the header's own KLP and KODE.
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND A.KLP=@p7 AND A.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND A.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
            End If
            ' This runs the first statement. The whole oFilter array goes with every statement
            ' even when the text uses only some placeholders, so the order of boxes in oFilter
            ' must not change.
            ExecuteSQLParam(sSQL, oFilter)

            ' Second statement, one row per line item with TRACKING '2' and no C join. The list
            ' adds REFUND_KET, REFUND_BELI, REFUND_JUAL and RETUR, which every SELECT here fills
            ' with '' or 0, and RETUR_KET now receives ''.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            If cboTransaksi.SelectedIndex = 1 Then
                'BARANG NON TRACKING ITEM
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0) AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' The first statement takes any line that has C records, whereas this one selects
                ' lines by their TRACKING value.
                sSQL += "WHERE B.TRACKING='2'" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
            ElseIf cboTransaksi.SelectedIndex = 2 Then
                'BARANG NON TRACKING ITEM
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN -1 ELSE B.QTY*-1 END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))*-1 AS HARGA_SN,IFNULL(B.HPP,0)*-1 AS HPP_SN,IFNULL((B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0)*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' The same TRACKING '2' restriction is applied against TRETURJUALB.
                sSQL += "WHERE B.TRACKING='2'" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
            Else
                'BARANG NON TRACKING ITEM
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0) AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((B.TOTAL-TRUNCATE(B.HDISC,0)+TRUNCATE(B.HONGKOS,0)+TRUNCATE(B.HPPN,0)+TRUNCATE(B.HLAIN2,0))-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL += "WHERE B.TRACKING='2'" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                sSQL += "UNION ALL" & vbCrLf
                ' TTUKARTAMBAH lines use a different price basis: HARGA less NILAI_DISC1 to
                ' NILAI_DISC3 (NULL read as 0), times QTY. For example, HARGA 100, discounts 10, 5
                ' and NULL, and QTY 3 give (100-15)*3 = 255. A NULL HARGA makes the whole price 0.
                ' HPP_SN is B.HPP unchanged.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TTUKARTAMBAHA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' Lines must satisfy both TIPE_BARANG='K' and TRACKING '2' to enter.
                sSQL = sSQL & "WHERE B.TIPE_BARANG='K' AND B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                'RETUR TRACKING ITEM
                sSQL += "UNION ALL" & vbCrLf
                ' In this default-mode return part, QTY is always negated without a CASE. HARGA_SN
                ' is the negated net price times QTY, HPP_SN is the negated net unit price, and
                ' LABA_RUGI is fixed at 0. Net price 85 and QTY 2 give QTY -2, HARGA_SN -170,
                ' HPP_SN -85 and LABA_RUGI 0. The index 2 statement instead negates the
                ' TOTAL-based values.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*-1 AS HPP_SN,0 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                'GANTI RETUR TRACKING ITEM
                sSQL += "UNION ALL" & vbCrLf
                ' TGANTIRETUR lines take net price times QTY, as TTUKARTAMBAH does, but take their
                ' cost from HPP_T2. Net 85, QTY 2 and HPP_T2 120 give HARGA_SN 170 and LABA_RUGI
                ' 50. There is no outer IFNULL, so a NULL QTY leaves LABA_RUGI NULL.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0) AS HPP_SN,(IFNULL((B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))),0)*B.QTY)-IFNULL(B.HPP_T2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TGANTIRETURA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='2'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If

                'POS BARANG NON TRACKING ITEM
                sSQL += "UNION ALL" & vbCrLf
                ' POS sales come from TPOSA and TPOSB. The derived table exposes INV as NO_FAKTUR
                ' and adds empty REF and SALESMAN, so SORT1 choices that name A.NO_FAKTUR or A.REF
                ' still work. A PELANGGAN that is NULL or empty becomes UMUM in RELASI and
                ' NRELASI. Prices are HARGA times QTY with no discount subtracted, cost comes from
                ' HPP_T2, and A.KASIR fills SALESMAN.
                sSQL = sSQL & "SELECT IFNULL(" & SORT1 & ",'POS') AS SORT1,A.INV AS BUKTI,'' AS REF,A.TGL,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE A.PELANGGAN END AS RELASI,CASE WHEN IFNULL(A.PELANGGAN,'')='' THEN 'UMUM' ELSE MPELANGGAN.NAMA END AS NRELASI,A.KASIR AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.HARGA,B.TOTAL_DISC AS DISC,B.TOTAL_GRID,B.ID AS RECNUM,'' AS SN,IFNULL(B.HARGA,0)*B.QTY AS HARGA_SN,IFNULL(B.HPP_T2,0) AS HPP_SN,(IFNULL(B.HARGA,0)*B.QTY)-IFNULL(B.HPP_T2,0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM(SELECT *,INV AS NO_FAKTUR,'' AS REF,'' AS SALESMAN FROM TPOSA) A" & vbCrLf
                ' This is a LEFT join, unlike the inner joins elsewhere, so a POS header with no
                ' MPELANGGAN match is kept with NULL customer columns. Those NULLs are what the
                ' UMUM and POS substitutions above handle.
                sSQL += "LEFT JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL += "INNER JOIN TPOSB B ON A.INV=B.INV" & vbCrLf
                sSQL += "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                ' The whole-day range is applied to the TPOSA header TGL.
                sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' A customer filter here also drops every UMUM sale, since an empty or NULL
                ' PELANGGAN never equals a typed code. The warehouse filter uses the TPOSB line
                ' GD.
                If txtPelanggan_d.Text <> "" Then sSQL = sSQL & "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD=@p2 " & vbCrLf
                ' The invoice boxes compare against INV. No salesman or REF condition is added,
                ' because those columns are empty in this source.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.INV=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.INV BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    ' Every part calls GetFieldValue again for the same group code, so each part
                    ' receives the same INISIAL prefix.
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If
            End If
            ' This runs the second statement with the same parameter array.
            ExecuteSQLParam(sSQL, oFilter)

            ' CheckEdit1 adds TRACKING '3' lines from TJUAL plus KAS MASUK rows. It does not
            ' depend on cboTransaksi, so these rows are added even when index 2 limited the
            ' earlier statements to TRETURJUAL.
            If CheckEdit1.Checked Then
                'NON TRACKING FROM TJUAL OF SN
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                ' This uses the same net-price-times-QTY formula as the TTUKARTAMBAH part, stored
                ' with TRACKING '3'. The TJUAL part takes the customer, salesman, warehouse,
                ' invoice, part-number and item filters. The REF block further down follows the
                ' last SELECT, so it applies to the KAS part only.
                sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0) AS HPP_SN,IFNULL((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-IFNULL(B.HPP,0),0) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
                sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
                sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN MBARANG Z ON B.KLP=Z.KLP AND B.KODE=Z.KODE" & vbCrLf
                sSQL = sSQL & "WHERE B.TRACKING='3'" & vbCrLf
                sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
                If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
                If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN=@p5 "
                    End If
                ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                    'SKIP
                Else
                    If txtPN_d.Text.Contains("%") Then
                        sSQL += " AND Z.PN LIKE @p5 "
                    Else
                        sSQL += " AND Z.PN BETWEEN @p5 AND @p6 " & vbCrLf
                    End If
                End If
                If txtKodeBarang.Text <> "" Then
                    sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
                End If

                'AKUMULASI KE NOTA JUAL
                sSQL += "UNION ALL" & vbCrLf
                ' Each TKASDETIL line of a KAS header with JFORM '1' and LINK_LR 0 becomes one
                ' row. SORT1, RELASI and NRELASI hold the fixed text KAS MASUK whatever rgTotal
                ' says, and QTY is 1. NILAI fills HARGA, TOTAL, HARGA_SN and LABA_RUGI while
                ' HPP_SN is 0, so NILAI 250 adds 250 to LABA_RUGI.
                sSQL = sSQL & "SELECT '" & "KAS MASUK" & "' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'" & "KAS MASUK" & "' AS RELASI,'" & "KAS MASUK" & "' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI AS TOTAL,B.RECNUM,'' AS SN,B.NILAI AS HARGA_SN,0 AS HPP_SN,B.NILAI AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'3' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "WHERE A.JFORM='1' AND A.LINK_LR=0" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                ' Only the invoice and REF filters apply to KAS rows; the customer, salesman,
                ' warehouse and item boxes have no column to match here.
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
                ExecuteSQLParam(sSQL, oFilter)
            End If

            ' This statement always runs, for TRACKING '4' lines: a TJUAL part with positive
            ' values and a TRETURJUAL part with the same values negated. Unlike the other
            ' line-item parts, HPP_SN here is B.HPP times QTY. Net price 85, HPP 60 and QTY 2 give
            ' HARGA_SN 170, HPP_SN 120 and LABA_RUGI 50, and the return part stores -170, -120 and
            ' -50.
            sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
            'BARANG NON TRACKING ITEM REFUND
            sSQL += "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,B.QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY AS HARGA_SN,IFNULL(B.HPP,0)*B.QTY AS HPP_SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY) AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TJUALA A" & vbCrLf
            ' There is no MBARANG join here, so no part-number filter is built for these lines.
            ' Lines are still dropped when the customer or salesman master row is missing.
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' TRACKING '4' lines are written with TRACKING '2', so after the insert that column no
            ' longer separates them from the second statement's rows.
            sSQL += "WHERE B.TRACKING='4'" & vbCrLf
            sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
            If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
            End If
            If chkKecuali.Checked Then
                If txtRef.Text <> "" Then
                    sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL += " AND A.REF=@p9 " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                End If
            End If

            'BARANG NON TRACKING ITEM REFUND RETUR
            sSQL += "UNION ALL" & vbCrLf
            ' The QTY CASE can only take B.QTY, because the WHERE keeps TRACKING '4'. The result
            ' is negated together with HARGA_SN, HPP_SN and LABA_RUGI.
            sSQL = sSQL & "SELECT " & SORT1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,MSALESMAN.NAMA AS SALESMAN,B.KLP,B.KODE,B.NAMA,B.GD,(CASE WHEN B.TRACKING=1 THEN 1 ELSE B.QTY END)*-1 AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,B.RECNUM,'' AS SN,(IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)*-1 AS HARGA_SN,(IFNULL(B.HPP,0)*B.QTY)*-1 AS HPP_SN,((IFNULL(B.HARGA-(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0)),0)*B.QTY)-(IFNULL(B.HPP,0)*B.QTY))*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'2' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "WHERE B.TRACKING='4'" & vbCrLf
            ' The same whole-day range is applied to the TRETURJUALA header.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtPelanggan_d.Text <> "" Then sSQL += "AND A.PELANGGAN=@p0 " & vbCrLf
            If txtSalesman.Text <> "" Then sSQL += "AND A.SALESMAN=@p1 " & vbCrLf
            If txtGD.Text <> "" Then sSQL += "AND B.GD=@p2 " & vbCrLf
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += "AND B.KLP=@p7 AND B.KODE=@p8 " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInKlpBrg = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInKlpBrg & "%')" & vbCrLf
            End If
            If chkKecuali.Checked Then
                If txtRef.Text <> "" Then
                    sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                End If
            Else
                If txtRef.Text <> "" And txtRef_s.Text = "" Then
                    sSQL += " AND A.REF=@p9 " & vbCrLf
                ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                    sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                End If
            End If
            ' This runs the TRACKING '4' statement whatever cboTransaksi holds.
            ExecuteSQLParam(sSQL, oFilter)

            ' CheckEdit2 adds KAS rows with JFORM '2', labelled KAS KELUAR and tagged TRACKING
            ' '4'. HARGA keeps the positive NILAI, while TOTAL, HARGA_SN and LABA_RUGI take it
            ' negated. NILAI 500 is stored as HARGA 500, TOTAL -500 and LABA_RUGI -500.
            If CheckEdit2.Checked Then
                sSQL = "INSERT INTO LTRLABARUGI(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,RECNUM,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL,TRACKING,REFUND_KET,REFUND_BELI,REFUND_JUAL,RETUR_KET,RETUR)" & vbCrLf
                sSQL = sSQL & "SELECT '" & "KAS KELUAR" & "' AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,'" & "KAS KELUAR" & "' AS RELASI,'" & "KAS KELUAR" & "' AS NRELASI,'' AS SALESMAN,'' AS KLP,'' AS KODE,B.PERINCIAN AS NAMA,'' AS GD,1 AS QTY,'' AS SATUAN,B.NILAI AS HARGA,0 AS DISC,B.NILAI*-1 AS TOTAL,B.RECNUM,'' AS SN,B.NILAI*-1 AS HARGA_SN,0 AS HPP_SN,B.NILAI*-1 AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL,'4' AS TRACKING,'' AS REFUND_KET,0 AS REFUND_BELI,0 AS REFUND_JUAL,'' AS RETUR_KET,0 AS RETUR FROM TKAS A INNER JOIN TKASDETIL B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                ' As with the KAS MASUK rows, only headers with LINK_LR equal to 0 are taken, and
                ' only the invoice and REF filters apply.
                sSQL += "WHERE A.JFORM='2' AND A.LINK_LR=0" & vbCrLf
                sSQL += "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
                If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                    sSQL += "AND A.NO_FAKTUR=@p3 " & vbCrLf
                ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                    sSQL += "AND A.NO_FAKTUR BETWEEN @p3 AND @p4 " & vbCrLf
                End If
                If chkKecuali.Checked Then
                    If txtRef.Text <> "" Then
                        sSQL += " AND A.REF NOT LIKE CONCAT('%',@p9,'%') " & vbCrLf
                    End If
                Else
                    If txtRef.Text <> "" And txtRef_s.Text = "" Then
                        sSQL += " AND A.REF=@p9 " & vbCrLf
                    ElseIf txtRef.Text <> "" And txtRef_s.Text <> "" Then
                        sSQL += " AND A.REF BETWEEN @p9 AND @p10 " & vbCrLf
                    End If
                End If
                ' This is the last statement. A failure here leaves all earlier batches already in
                ' the table.
                ExecuteSQLParam(sSQL, oFilter)
            End If
        Catch ex As Exception
            ' Any failure while building or running a statement ends up here. The message is shown
            ' and the method returns. Nothing in this method rolls back the statements already
            ' run, so LTRLABARUGI may hold only the earlier batches.
            MsgBox(ex.Message)
        End Try
    End Sub


End Class
