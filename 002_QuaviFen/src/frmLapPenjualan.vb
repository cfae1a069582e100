' Produces the sales report. The click handler checks the user's warehouse access, then builds one
' SQL WHERE clause from the filter fields. It clears LPENJUALAN and fills it from QRY_FJUALDETIL,
' putting a chosen grouping expression in SORT1, and can add paid POS sales from TPOSA/TPOSB. It
' then opens LPenjualan.repx with the date range and company name as title values. Load sets the
' button images, defaults the dates to the current month so far, and shows the store fields only
' when bAdaToko is set.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal. For
    ''' example, O'Neil\A becomes O''Neil\\A. Neither replacement creates the other's character, so
    ''' the order of the two calls does not change the result.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The steps must run in order: access check, filter text, optional serial-number call, clear,
    ''' insert, optional POS insert, then the report. The report reads what the inserts left in
    ''' LPENJUALAN.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sWHERE As String
        Dim sGROUP As String

        ' The check runs only for a single-branch setup with MSYSTEM.MLOGIN_GD = "0" and a user
        ' other than ADMINISTRATOR (any letter case). The typed warehouse passes if the user has
        ' an MLOGIN_GD row for it or a row with GD='SG'. Otherwise the handler stops before any
        ' table is touched.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "' AND GD='" & SqlStr(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' Every later piece starts with AND, so the clause must open with a real condition. Pieces
        ' are joined without extra spacing, so each keeps its own leading or trailing space or
        ' newline.
        sWHERE = ""
        sWHERE += "WHERE JFORM=1 " & vbNewLine

        ' Index 0 filters on TGL and index 1 on JTGL. Any other index adds no date filter. DATE()
        ' drops the time part, so a "to" value of 15:30 still covers that whole day.
        If cboKriteria.SelectedIndex = 0 Then
            sWHERE += "AND DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbNewLine
        End If

        If cboKriteria.SelectedIndex = 1 Then
            sWHERE += "AND DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbNewLine
        End If

        If CheckEdit2.Checked = False Then

            ' Only "from" filled gives an exact name match, both filled a name range. Below, with
            ' AD13 = "1", every choice keeps to the user's MLOGIN_CUST customers.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sWHERE += "AND PELANGGAN = '" & SqlStr(txtNamaPelanggan_d.Text) & "' " & vbNewLine
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                ' Reached when both fields are filled or only "to" is filled. In the second case
                ' the lower bound is the empty name, so the range runs up to the "to" name.
                sWHERE += "AND PELANGGAN Between '" & SqlStr(txtNamaPelanggan_d.Text) & "' AND '" & SqlStr(txtNamaPelanggan_s.Text) & "' " & vbNewLine
            End If

        Else

            ' When the exclusion box is checked, either code field being filled excludes only the
            ' "from" name. The "to" name is ignored.
            If txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sWHERE += "AND PELANGGAN <> '" & SqlStr(txtNamaPelanggan_d.Text) & "' " & vbNewLine
            End If

        End If

        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sWHERE += "AND CUST IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "') " & vbNewLine
            End If
        End If

        If txtSalesman.Text <> "" Then
            sWHERE += " AND SALESMAN = '" & SqlStr(txtNamaSalesman.Text) & "' " & vbNewLine
        End If

        ' Unlike the customer filter, "from" alone is open-ended (>=) rather than an exact match.
        ' "to" alone falls into BETWEEN with an empty lower bound.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWHERE += " And NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' " & vbNewLine
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sWHERE += " And NO_FAKTUR Between '" & SqlStr(txtFaktur_d.Text) & "' and '" & SqlStr(txtFaktur_s.Text) & "' " & vbNewLine
        End If

        ' An item code wins over a name, and a name wins over a group. Only one of the three
        ' filters is ever applied.
        If txtKodeBarang.Text <> "" Then
            sWHERE += " AND KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbNewLine
        Else
            If txtNamaBarang.Text <> "" Then
                sWHERE += "AND NAMA LIKE '%" & SqlStr(txtNamaBarang.Text) & "%' " & vbNewLine
            ElseIf txtKlpBarang.Text <> "" Then
                ' The group filter widens to every group whose INISIAL starts with the chosen
                ' group's INISIAL. For example, INISIAL A1 also takes groups A10 and A1X. If no
                ' group row matches, no item filter is added.
                Dim sINISIALBARANG As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sINISIALBARANG) & "%'")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sWHERE += " AND KLP IN ( "
                    ' A comma goes after every code except the last. Three codes give 'X','Y','Z'.
                    For n = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sWHERE += "'" & SqlStr(ds.Tables("MKLPBARANG").Rows(n).Item("KODE").ToString) & "'"
                        If n < ds.Tables("MKLPBARANG").Rows.Count - 1 Then sWHERE += ","
                    Next
                    sWHERE += ")" & vbCrLf
                End If
            End If
        End If

        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            ' A % in "from" switches to LIKE on that value alone. Even with both fields filled,
            ' "to" is then ignored.
            If txtPN_d.Text.Contains("%") Then
                sWHERE += " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sWHERE += " AND PN='" & SqlStr(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") Then
                sWHERE += " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sWHERE += " AND PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then
            sWHERE += " And GD='" & SqlStr(txtGD.Text) & "' " & vbNewLine

        Else

            ' With no warehouse typed, a restricted user (same conditions as the check above) is
            ' limited to their MLOGIN_GD warehouses. A user with an SG row is not limited.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sWHERE += "AND GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "') " & vbNewLine
                        End If
                    End If
                End If
            End If

        End If

        ' The same bAdaToko flag controls whether Load shows the store fields. An invoice
        ' qualifies only if TJUALA lists it under that CABANG.
        If bAdaToko And txtToko.Text <> "" Then sWHERE += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TJUALA WHERE CABANG='" & SqlStr(txtToko.Text) & "') " & vbNewLine
        If cboHargaNol.SelectedIndex = 1 Then
            sWHERE += " And HARGA = 0 " & vbNewLine
        End If

        If txtRef.Text <> "" Then
            ' chkKecuali turns the value into a substring exclusion. Otherwise an empty "to"
            ' collapses the range to an exact match. For example, R01 with no "to" gives BETWEEN
            ' 'R01' AND 'R01'.
            If chkKecuali.Checked = True Then
                sWHERE += " AND REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbNewLine
            Else
                sWHERE += " AND REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            End If
        End If

        If txtKet.Text <> "" Then
            If CheckEdit3.Checked = True Then
                sWHERE += " AND KET NOT LIKE '%" & SqlStr(txtKet.Text) & "%' " & vbNewLine
            Else
                sWHERE += " AND KET LIKE '%" & SqlStr(txtKet.Text) & "%' " & vbNewLine
            End If
        End If


        ' sGROUP is an SQL expression, not a value, and is selected as SORT1. An index outside
        ' 0–7, such as -1, keeps PELANGGAN. Index 0 gives every row the constant 'TIDAK', so all
        ' rows fall in one group.
        sGROUP = "PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0
                sGROUP = "'TIDAK'"
            Case 1
                sGROUP = "PELANGGAN"
            Case 2
                ' Looks up the customer group's name through CUST. A customer with no group gets
                ' an empty SORT1.
                sGROUP = "IFNULL((SELECT IFNULL(A.NAMA,'') FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=CUST),'')"
            Case 3
                sGROUP = "SALESMAN"
            Case 4
                sGROUP = "NO_FAKTUR"
            Case 5
                sGROUP = "REF"
            Case 6
                sGROUP = "DATE(TGL)"
            Case 7
                sGROUP = "DATE(JTGL)"
        End Select


        Call frmProgress2.Show()

        ' With index 1, the stored procedure runs once for each distinct invoice matching the same
        ' filters. This happens before LPENJUALAN is filled.
        If cboSN.SelectedIndex = 1 Then
            Dim ds As New DataSet
            ds = GetDataSet("JUAL", "SELECT NO_FAKTUR FROM QRY_FJUALDETIL " & sWHERE & " GROUP BY NO_FAKTUR")
            If ds.Tables("JUAL").Rows.Count > 0 Then
                For i = 0 To ds.Tables("JUAL").Rows.Count - 1
                    ExecuteSQL("call sp_createSNJUAL('" & SqlStr(ds.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString) & "','N')")
                Next i
            End If
        End If

        ' The table is emptied on every run, so the report shows only the rows inserted below.
        sSQL = "DELETE FROM LPENJUALAN" & vbNewLine
        ExecuteSQL(sSQL)

        ' The column list and the SELECT list are matched by position. A column added to one must
        ' be added to the other at the same place.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbNewLine
        sSQL += "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM)" & vbNewLine
        sSQL += "SELECT " & sGROUP & " AS SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM FROM QRY_FJUALDETIL " & sWHERE & vbNewLine
        ExecuteSQL(sSQL)

        ' simpan TPOSA dan TPOSB ke LPENJUALAN
        If CheckEdit1.Checked = True Then

            ' Only POS sales with STATUS='BAYAR' are taken. The date always filters on A.TGL,
            ' whatever cboKriteria says. Only the item and warehouse filters are repeated, with
            ' the B. prefix; the customer, invoice, PN, salesman, store, reference, note and
            ' zero-price filters do not apply. SORT1, PELANGGAN and SALESMAN are fixed to 'POS',
            ' so these rows form their own group. Only this insert sets ID_COM.
            sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbNewLine
            sSQL += "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM,ID_COM)" & vbNewLine
            sSQL += "SELECT 'POS' AS SORT1,A.INV,'' AS REF,A.TGL,A.TGL AS TGL2,0 AS TERM,A.TGL AS JTGL,'' AS KET,A.NILAI_DISC AS DISC_BAPAK,0 AS ONGKOS,A.PPN,A.NILAI_PPN,0 AS LAIN2,A.TOTAL_HARGA AS NETTO,A.KASIR AS USER_NAME," & vbNewLine
            sSQL += "0 AS ICETAK,B.KLP,B.KODE,'2' AS TRACKING,B.NAMA,B.GD,B.QTY,B.UNIT AS SATUAN,B.DISC1,B.NILAI_DISC1,B.HARGA,B.TOTAL_GRID,0 AS HPP,'' AS SN,'POS' AS PELANGGAN,'POS' AS SALESMAN,'' AS KONTAK,'' AS AL1,'' AS TELP,'' AS FAX,'' AS AL2," & vbNewLine
            sSQL += "'' AS NAMA_UMUM,'' AS AL1_UMUM,'' AS AL2_UMUM,'' AS TELP_UMUM,'' AS PN,'' AS CUST,A.TOTAL_HARGA AS BAYAR,'LUNAS' AS LUNAS,B.ID AS RECNUM,'" & RANDOM_ID & "' AS ID_COM FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE A.STATUS='BAYAR' " & vbNewLine
            sSQL += "AND DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbNewLine

            If txtKodeBarang.Text <> "" Then
                sSQL += " AND B.KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbNewLine
            Else
                If txtNamaBarang.Text <> "" Then
                    sSQL += "AND B.NAMA LIKE '%" & SqlStr(txtNamaBarang.Text) & "%' " & vbNewLine
                ElseIf txtKlpBarang.Text <> "" Then
                    Dim sINISIALBARANG As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim ds As New DataSet
                    ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sINISIALBARANG) & "%'")
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL += " AND B.KLP IN ( "
                        For n = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL += "'" & SqlStr(ds.Tables("MKLPBARANG").Rows(n).Item("KODE").ToString) & "'"
                            If n < ds.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                        Next
                        sSQL += ")" & vbCrLf
                    End If
                End If
            End If

            If txtGD.Text <> "" Then
                sSQL += " AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbNewLine
            Else

                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                sSQL += "AND B.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "') " & vbNewLine
                            End If
                        End If
                    End If
                End If

            End If

            If txtKasir.Text <> "" Then
                ' Matches the cashier by the name field, while the emptiness test uses the code
                ' field.
                sSQL += " AND A.KASIR='" & SqlStr(txtNamaKasir.Text) & "' " & vbNewLine
            End If

            ExecuteSQL(sSQL)

        End If


        ' Both arrays hold two entries, paired by index: the range goes with RangeTgl, the company
        ' name with NamaPerusahaan. The title shows dates as dd/MM/yyyy, while the SQL used
        ' yyyy/MM/dd.
        Dim TitleAction(1) As String
        Dim ValueTitleAction(1) As String

        TitleAction(0) = "RangeTgl"
        TitleAction(1) = "NamaPerusahaan"

        ValueTitleAction(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        ValueTitleAction(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The report file is read from the Report folder under the startup path. The Boolean
        ' passed after the title is True whenever cboSN is not at index 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LPenjualan.repx", "", TitleAction, ValueTitleAction, "Print Laporan Penjualan", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapPenjualan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapPenjualan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now. Because of DATE()
        ' in the filters, all of today is included.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' Hidden first, then shown only with bAdaToko, so the store filter is never visible when
        ' it could not apply.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtPelanggan_d.Focus()

    End Sub
End Class
