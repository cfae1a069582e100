' Builds a supplier sales report. A button click first checks that the user may use the chosen
' warehouse. It then assembles one WHERE clause from the form's filters and refills the LPENJUALAN
' work table from invoice headers, lines and serial records, optionally adding paid cashier sales.
' After the inserts, ProsesGetSupplier runs, the grouping column SORT1 may be overwritten with the
' supplier, and the report layout opens with a supplier filter and date-range and company
' parameters. User-typed text that goes into SQL literals is passed through EscapeSql.
Imports BELREVEX.CELLULAR
Imports BELREVEX.FileOperations

Partial Public Class frmLapPenjualanSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal: Nothing becomes an empty string, backslashes
    ''' are doubled and single quotes are doubled, so O'Neil\x becomes O''Neil\\x and cannot close
    ''' the literal early.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the whole report pipeline in a fixed order: validate, build the filter, clear and
    ''' refill LPENJUALAN, post-process supplier data, then show the report. Everything reads the
    ''' form controls at click time.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""
        Dim sTotal As String
        Dim arrParameterName() As String
        Dim arrParameterValue() As String

        ' The warehouse check applies only when a warehouse is typed, the installation is not
        ' multi-branch, MSYSTEM.MLOGIN_GD is "0" and the user is not ADMINISTRATOR. It returns
        ' before the work table is touched, so a rejected run leaves the previous LPENJUALAN
        ' contents intact.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        ' A matching MLOGIN_GD row for this user and warehouse is required;
                        ' without it the message is shown and focus moves back to the warehouse
                        ' box.
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(sUserName) & "' AND GD='" & EscapeSql(txtGD.Text) & "'") Then
                            MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Perhatian")
                            txtGD.Focus()
                            Return
                        End If
                    End If
                End If
            End If
        End If

        ' JFORM=1 is always the first condition, which lets every later clause start with AND
        ' regardless of which filters are filled.
        sWhere = sWhere & "WHERE T1.JFORM=1 " & vbCrLf
        ' Index 0 filters on the transaction date TGL and index 1 on the due date JTGL. Any other
        ' selection adds no date condition to the invoice queries.
        If cboKriteria.SelectedIndex = 0 Then
            sWhere = sWhere & "AND DATE(T1.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sWhere = sWhere & "AND DATE(T1.JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        ' The customer filter compares the customer name exposed by T1, not the code. With only
        ' the "to" box filled, the Else branch still runs, e.g. BETWEEN '' AND 'ZETA'.
        If CheckEdit2.Checked = False Then
            'Pelanggan
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sWhere = sWhere & "AND T1.PELANGGAN = '" & EscapeSql(txtNamaPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sWhere = sWhere & "AND T1.PELANGGAN Between '" & EscapeSql(txtNamaPelanggan_d.Text) & "' AND '" & EscapeSql(txtNamaPelanggan_s.Text) & "' " & vbCrLf
            End If
        Else
            ' With CheckEdit2 ticked, the range becomes an exclusion of the single "from" customer
            ' name, and the "to" name is ignored.
            If txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sWhere = sWhere & "AND T1.PELANGGAN <> '" & EscapeSql(txtNamaPelanggan_d.Text) & "' " & vbCrLf
            End If
        End If

        'Pelanggan Binaan User
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sWhere = sWhere & "AND T1.CUST IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "') " & vbCrLf
            End If
        End If

        If txtSalesman.Text <> "" Then sWhere = sWhere & " AND T1.SALESMAN = '" & EscapeSql(txtNamaSalesman.Text) & "' " & vbCrLf
        ' Invoice numbers: "from" alone means NO_FAKTUR >= from, both filled gives an inclusive
        ' BETWEEN, and only "to" gives BETWEEN '' AND to.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & " And T1.NO_FAKTUR>='" & EscapeSql(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sWhere = sWhere & " And T1.NO_FAKTUR Between '" & EscapeSql(txtFaktur_d.Text) & "' and '" & EscapeSql(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' Item filters are mutually exclusive by priority: an exact group plus code, else a name
        ' substring, else every group sharing the chosen group's INISIAL prefix.
        If txtKodeBarang.Text <> "" Then
            sWhere = sWhere & " AND T1.KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND T1.KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtNamaBarang.Text <> "" Then
                sWhere = sWhere & "AND T1.NAMA LIKE '%" & EscapeSql(txtNamaBarang.Text) & "%' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sTmp = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim ds As New DataSet
                    ' Groups are matched by prefix. A group whose INISIAL is "HP" pulls in every
                    ' group whose INISIAL starts with "HP".
                    ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sTmp) & "%'")
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        ' Builds a quoted list from the group codes, e.g. codes A1 and A2 give "
                        ' AND T1.KLP IN ( 'A1','A2')". When no group matches, no item condition is
                        ' added at all.
                        sWhere = sWhere & " AND T1.KLP IN ( "
                        For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            sWhere = sWhere & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                            If i = ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                            Else
                                sWhere = sWhere & ","
                            End If
                        Next
                        sWhere = sWhere & ")" & vbCrLf
                    End If
                End If
            End If
        End If

        ' A % in the "from" part number switches to a LIKE pattern, and the "to" value is then
        ' ignored even if filled.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND T1.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND T1.PN='" & EscapeSql(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND T1.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND T1.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then sWhere = sWhere & " And T1.GD='" & EscapeSql(txtGD.Text) & "' " & vbCrLf
        ' The branch filter applies only when bAdaToko is set. It matches invoices through
        ' TJUALA.CABANG because the T1 projection has no branch column.
        If bAdaToko And txtToko.Text <> "" Then sWhere = sWhere & " AND T1.NO_FAKTUR IN (SELECT NO_FAKTUR FROM TJUALA WHERE CABANG='" & EscapeSql(txtToko.Text) & "') " & vbCrLf
        ' Only index 1 restricts to zero-priced lines; other selections leave prices unfiltered.
        If cboHargaNol.SelectedIndex = 1 Then
            sWhere = sWhere & " And T1.HARGA = 0 " & vbCrLf
        End If
        If txtRef.Text <> "" Then
            ' With chkKecuali ticked, the reference is excluded by substring. Otherwise it is an
            ' inclusive range, and an empty "to" box turns it into an exact match on the "from"
            ' value.
            If chkKecuali.Checked = True Then
                sWhere = sWhere & " AND T1.REF NOT LIKE '%" & EscapeSql(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhere = sWhere & " AND T1.REF BETWEEN '" & EscapeSql(txtRef.Text) & "' AND '" & EscapeSql(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            End If
        End If
        If txtKet.Text <> "" Then
            If CheckEdit3.Checked = True Then
                sWhere = sWhere & " AND T1.KET NOT LIKE '%" & EscapeSql(txtKet.Text) & "%' " & vbCrLf
            Else
                sWhere = sWhere & " AND T1.KET LIKE '%" & EscapeSql(txtKet.Text) & "%' " & vbCrLf
            End If
        End If

        ' sTotal is an SQL expression, not a value, copied verbatim into both SELECTs as SORT1,
        ' the report's grouping key. Cases 0 and 8 give a constant group; case 8 is overwritten
        ' with the supplier later.
        sTotal = "T1.PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0, 8 : sTotal = "'-Blank-'"
            Case 1 : sTotal = "T1.PELANGGAN"
            ' Case 2 groups by customer-group name via a correlated subquery. IFNULL turns a
            ' customer without a group into an empty group name rather than NULL.
            Case 2 : sTotal = "IFNULL((SELECT IFNULL(A.NAMA,'') FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=T1.CUST),'')"
            Case 3 : sTotal = "T1.SALESMAN"
            Case 4 : sTotal = "T1.NO_FAKTUR"
            Case 5 : sTotal = "T1.REF"
            Case 6 : sTotal = "DATE(T1.TGL)"
            Case 7 : sTotal = "DATE(T1.JTGL)"
        End Select

        frmProgress2.Show()
        ' The work table is emptied completely before each run, so the report shows only rows
        ' produced by this click.
        sSQL = "DELETE FROM LPENJUALAN" & vbCrLf
        ExecuteSQL(sSQL)
        ' The first insert covers lines that have rows in TJUALC. The inner join yields one report
        ' row per serial record, so a line with three serials appears three times.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL = sSQL & "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM,KTP,INPOS_SN,SN_DUMMY)" & vbCrLf
        sSQL = sSQL & "SELECT " & sTotal & " AS SORT1,T1.NO_FAKTUR,T1.REF,T1.TGL,T1.TGL2,T1.TERM,T1.JTGL,T1.KET,T1.DISC_BAPAK,T1.ONGKOS,T1.PPN,T1.NILAI_PPN,T1.LAIN2,T1.NETTO,T1.USER_NAME,T1.ICETAK,T1.KLP,T1.KODE,T1.TRACKING," & vbCrLf
        ' The filters are applied outside the derived table T1 so sWhere can use its output names
        ' (PELANGGAN as customer name, CUST as code, JFORM). Each column sWhere mentions must stay
        ' in the inner projection of both inserts.
        sSQL = sSQL & "T1.NAMA,T1.GD,T1.QTY,T1.SATUAN,T1.DISC,T1.NILAI_DISC,T1.HARGA,T1.TOTAL,T1.HPP,T1.SN,T1.PELANGGAN,T1.SALESMAN,T1.KONTAK,T1.AL1,T1.TELP,T1.FAX,T1.AL2,T1.NAMA_UMUM,T1.AL1_UMUM,T1.AL2_UMUM,T1.TELP_UMUM,T1.PN,T1.CUST,T1.BAYAR,T1.LUNAS,T1.RECNUM,T1.KTP,T1.INPOS_SN,T1.SN_DUMMY FROM (" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL2,A.TERM,A.JTGL,A.KET,A.DISC AS DISC_BAPAK,A.ONGKOS,A.PPN,A.NILAI_PPN,A.LAIN2,A.NETTO,A.USER_NAME,A.ICETAK," & vbCrLf
        ' SN shows just C.SN when SERIAL_NUMBER is empty, otherwise "SN/SERIAL_NUMBER", e.g.
        ' "IMEI1/ABC".
        sSQL = sSQL & "B.KLP, B.KODE, B.TRACKING, B.NAMA, B.GD, B.QTY, B.SATUAN, B.DISC, B.NILAI_DISC, B.HARGA, B.TOTAL, B.HPP, CASE WHEN C.SERIAL_NUMBER='' THEN C.SN ELSE CONCAT(C.SN,'/',C.SERIAL_NUMBER) END AS SN, MPELANGGAN.NAMA AS PELANGGAN, MSALESMAN.NAMA AS SALESMAN," & vbCrLf
        sSQL = sSQL & "MPELANGGAN.KONTAK, MPELANGGAN.AL1, MPELANGGAN.TELP, MPELANGGAN.FAX, MPELANGGAN.AL2, A.NAMA_UMUM, A.AL1_UMUM, A.AL2_UMUM, A.TELP_UMUM, MBARANG.PN, A.PELANGGAN AS CUST, 0 AS BAYAR,'' AS LUNAS, B.RECNUM, A.KTP, C.INPOS AS INPOS_SN, A.JFORM, C.SN AS SN_DUMMY " & vbCrLf
        sSQL = sSQL & "FROM TJUALA A INNER Join TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER Join MBARANG ON B.KLP=MBARANG.KLP And B.KODE=MBARANG.KODE" & vbCrLf
        sSQL = sSQL & "INNER Join MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER Join MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
        sSQL = sSQL & ") T1" & vbCrLf
        sSQL = sSQL & sWhere & vbCrLf
        ExecuteSQL(sSQL)
        ' The second insert adds lines whose TRACKING is not '1', with an empty SN and no serial
        ' join. It omits the INPOS_SN and SN_DUMMY columns, so they get the table's defaults.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL = sSQL & "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM,KTP)" & vbCrLf
        sSQL = sSQL & "SELECT " & sTotal & " AS SORT1,T1.NO_FAKTUR,T1.REF,T1.TGL,T1.TGL2,T1.TERM,T1.JTGL,T1.KET,T1.DISC_BAPAK,T1.ONGKOS,T1.PPN,T1.NILAI_PPN,T1.LAIN2,T1.NETTO,T1.USER_NAME,T1.ICETAK,T1.KLP,T1.KODE,T1.TRACKING," & vbCrLf
        sSQL = sSQL & "T1.NAMA,T1.GD,T1.QTY,T1.SATUAN,T1.DISC,T1.NILAI_DISC,T1.HARGA,T1.TOTAL,T1.HPP,T1.SN,T1.PELANGGAN,T1.SALESMAN,T1.KONTAK,T1.AL1,T1.TELP,T1.FAX,T1.AL2,T1.NAMA_UMUM,T1.AL1_UMUM,T1.AL2_UMUM,T1.TELP_UMUM,T1.PN,T1.CUST,T1.BAYAR,T1.LUNAS,T1.RECNUM,T1.KTP FROM (" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL2,A.TERM,A.JTGL,A.KET,A.DISC AS DISC_BAPAK,A.ONGKOS,A.PPN,A.NILAI_PPN,A.LAIN2,A.NETTO,A.USER_NAME,A.ICETAK," & vbCrLf
        sSQL = sSQL & "B.KLP, B.KODE, B.TRACKING, B.NAMA, B.GD, B.QTY, B.SATUAN, B.DISC, B.NILAI_DISC, B.HARGA, B.TOTAL, B.HPP, '' AS SN, MPELANGGAN.NAMA AS PELANGGAN, MSALESMAN.NAMA AS SALESMAN," & vbCrLf
        sSQL = sSQL & "MPELANGGAN.KONTAK, MPELANGGAN.AL1, MPELANGGAN.TELP, MPELANGGAN.FAX, MPELANGGAN.AL2, A.NAMA_UMUM, A.AL1_UMUM, A.AL2_UMUM, A.TELP_UMUM, MBARANG.PN, A.PELANGGAN AS CUST, 0 AS BAYAR,'' AS LUNAS, B.RECNUM, A.KTP, A.JFORM " & vbCrLf
        sSQL = sSQL & "FROM TJUALA A INNER Join TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER Join MBARANG ON B.KLP=MBARANG.KLP And B.KODE=MBARANG.KODE" & vbCrLf
        sSQL = sSQL & "INNER Join MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER Join MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        ' The TRACKING condition sits inside T1 because it filters the raw line, while the shared
        ' sWhere is appended outside as in the first insert.
        sSQL = sSQL & "WHERE B.TRACKING<>'1') T1" & vbCrLf
        sSQL = sSQL & sWhere & vbCrLf
        ExecuteSQL(sSQL)

        ' CheckEdit1 adds paid cashier sales (STATUS 'BAYAR') with SORT1, customer and salesman
        ' all fixed to 'POS'. These rows therefore ignore the grouping choice except for the
        ' supplier overwrite below.
        If CheckEdit1.Checked Then
            sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
            sSQL = sSQL & "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM,ID_COM,KTP)" & vbCrLf
            sSQL = sSQL & "SELECT 'POS' AS SORT1,A.INV,'' AS REF,A.TGL,A.TGL AS TGL2,0 AS TERM,A.TGL AS JTGL,'' AS KET,A.NILAI_DISC AS DISC_BAPAK,0 AS ONGKOS,A.PPN,A.NILAI_PPN,0 AS LAIN2,A.TOTAL_HARGA AS NETTO,A.KASIR AS USER_NAME," & vbCrLf
            sSQL = sSQL & "0 AS ICETAK,B.KLP,B.KODE,'2' AS TRACKING,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.DISC1,B.NILAI_DISC1,B.HARGA,B.TOTAL_GRID,0 AS HPP,'' AS SN,'POS' AS PELANGGAN,'POS' AS SALESMAN,'' AS KONTAK,'' AS AL1,'' AS TELP,'' AS FAX,'' AS AL2," & vbCrLf
            sSQL = sSQL & "'' AS NAMA_UMUM,'' AS AL1_UMUM,'' AS AL2_UMUM,'' AS TELP_UMUM,'' AS PN,'' AS CUST,A.TOTAL_HARGA AS BAYAR,'LUNAS' AS LUNAS,B.ID AS RECNUM,'" & RANDOM_ID & "' AS ID_COM,'' AS KTP FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbCrLf
            ' Cashier sales are always filtered on their own TGL, whatever cboKriteria selects.
            ' The customer, salesman, invoice, reference and note filters are not applied to them.
            sSQL = sSQL & "AND DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' Repeats the invoice item-filter logic against TPOSB columns, so item, name and
            ' group-prefix selections behave the same for cashier rows.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND B.KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtNamaBarang.Text <> "" Then
                    sSQL = sSQL & "AND B.NAMA LIKE '%" & EscapeSql(txtNamaBarang.Text) & "%' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sTmp = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim ds As New DataSet
                        ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sTmp) & "%'")
                        If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sSQL = sSQL & " AND B.KLP IN ( "
                            For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                                sSQL = sSQL & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                If i = ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                Else
                                    sSQL = sSQL & ","
                                End If
                            Next
                            sSQL = sSQL & ")" & vbCrLf
                        End If
                    End If
                End If
            End If
            If txtGD.Text <> "" Then sSQL = sSQL & " AND B.GD='" & EscapeSql(txtGD.Text) & "' " & vbCrLf
            ' The cashier filter compares A.KASIR with the cashier name box, not the code box.
            If txtKasir.Text <> "" Then sSQL = sSQL & " AND A.KASIR='" & EscapeSql(txtNamaKasir.Text) & "' " & vbCrLf
            ExecuteSQL(sSQL)
        End If
        ' Runs only after all inserts, so it sees the complete work table. The SORT1 update that
        ' follows reads NSUPPLIER from the same rows.
        ProsesGetSupplier()
        ' For grouping option 8, every row's SORT1, cashier rows included, becomes its NSUPPLIER
        ' value, replacing the '-Blank-' placeholder set earlier.
        If rgTotal.SelectedIndex = 8 Then
            sSQL = "UPDATE LPENJUALAN SET SORT1=NSUPPLIER"
            ExecuteSQL(sSQL)
        End If

        ' The supplier range is not part of the SQL. It becomes a report filter on the [SUPPLIER]
        ' field, with quotes doubled, and the same from/to rules as the other ranges.
        Dim sFilter As String = ""
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sFilter = sFilter & "[SUPPLIER] = '" & Replace(txtSupp_d.Text, "'", "''") & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            sFilter = sFilter & "[SUPPLIER] BETWEEN ('" & Replace(txtSupp_d.Text, "'", "''") & "','" & Replace(txtSupp_s.Text, "'", "''") & "') "
        End If

        ' The names must match parameters defined in the report layout; the values are paired by
        ' position. RangeTgl is formatted day-first for display, unlike the year-first dates used
        ' in SQL.
        arrParameterName = {"RangeTgl", "NamaPerusahaan"}
        arrParameterValue = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                             GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The report layout is loaded from the Report folder beside the executable, so the file
        ' must be deployed there.
        ShowReportRibbon(Application.StartupPath & "\Report\LPenjualanSupplier.repx", sFilter, arrParameterName, arrParameterValue,
                         "Print Laporan Penjualan Supplier", False, True, "", "", Nothing,
                         Nothing, QuaviFen.ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub


End Class
