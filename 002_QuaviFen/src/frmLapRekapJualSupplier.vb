' Builds a sales recap report from sales invoice headers and lines. The run button turns four
' groups of check boxes into up to four grouping expressions. It empties the LREKAPJUAL work table
' and fills it with one filtered, aggregated INSERT…SELECT. It then counts the distinct values at
' the deepest chosen level and opens the report layout with the date range, company name and that
' count. The other handlers fill customer and salesman code boxes from lookup prompts, and Enter
' moves focus between the filter boxes. Every handler rebuilds the shared sSQL variable from
' scratch, so no handler depends on what another left in it.
Imports DevExpress.XtraReports.UI
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports System.Data.Odbc

Partial Public Class frmLapRekapJualSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash and each single quote so typed text can sit inside a '...' literal in
    ''' the concatenated SQL. For example, O'Neil\ becomes O''Neil\\. Nothing is returned as
    ''' Nothing.
    ''' </summary>
    Private Function EscapeSqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Four groups of nine check boxes choose the SQL expression for each sort level. Boxes 0–8 set
    ''' SORT1, 9–17 set SORT2, 18–26 set SORT3 and 27–35 set SORT4. Within a group, the first
    ''' checked box in the ElseIf chain wins.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sParameter As String = ""
        Dim sSort1, sSort2, sSort3, sSort4 As String

        ' The SQL empty-string literal is both the column value when no box is checked and the
        ' marker the counting step compares against later.
        sSort1 = "''"
        If CheckEdit0.Checked = True Then
            ' In MySQL, CONCAT yields NULL if any part is NULL, so a sale missing either walk-in
            ' field gets a NULL key here.
            sSort1 = "CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM,' ',A.TELP_UMUM)"
        ElseIf CheckEdit1.Checked = True Then
            sSort1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            sSort1 = "MSALESMAN.NAMA"
        ElseIf CheckEdit3.Checked = True Then
            sSort1 = "A.NO_FAKTUR"
        ElseIf CheckEdit4.Checked = True Then
            sSort1 = "A.REF"
        ElseIf CheckEdit5.Checked = True Then
            ' Year/month/day with zero padding makes the text sort in date order.
            sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit6.Checked = True Then
            sSort1 = "B.NAMA"
        ElseIf CheckEdit7.Checked = True Then
            sSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit8.Checked = True Then
            sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' The same nine choices, in the same order, repeat for SORT2, SORT3 and SORT4.
        sSort2 = "''"
        If CheckEdit9.Checked = True Then
            sSort2 = "CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM,' ',A.TELP_UMUM)"
        ElseIf CheckEdit10.Checked = True Then
            sSort2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit11.Checked = True Then
            sSort2 = "MSALESMAN.NAMA"
        ElseIf CheckEdit12.Checked = True Then
            sSort2 = "A.NO_FAKTUR"
        ElseIf CheckEdit13.Checked = True Then
            sSort2 = "A.REF"
        ElseIf CheckEdit14.Checked = True Then
            sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit15.Checked = True Then
            sSort2 = "B.NAMA"
        ElseIf CheckEdit16.Checked = True Then
            sSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit17.Checked = True Then
            sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        sSort3 = "''"
        If CheckEdit18.Checked = True Then
            sSort3 = "CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM,' ',A.TELP_UMUM)"
        ElseIf CheckEdit19.Checked = True Then
            sSort3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit20.Checked = True Then
            sSort3 = "MSALESMAN.NAMA"
        ElseIf CheckEdit21.Checked = True Then
            sSort3 = "A.NO_FAKTUR"
        ElseIf CheckEdit22.Checked = True Then
            sSort3 = "A.REF"
        ElseIf CheckEdit23.Checked = True Then
            sSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit24.Checked = True Then
            sSort3 = "B.NAMA"
        ElseIf CheckEdit25.Checked = True Then
            sSort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit26.Checked = True Then
            sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        sSort4 = "''"
        If CheckEdit27.Checked = True Then
            sSort4 = "CONCAT(MPELANGGAN.NAMA,' ',A.NAMA_UMUM,' ',A.TELP_UMUM)"
        ElseIf CheckEdit28.Checked = True Then
            sSort4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit29.Checked = True Then
            sSort4 = "MSALESMAN.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            sSort4 = "A.NO_FAKTUR"
        ElseIf CheckEdit31.Checked = True Then
            sSort4 = "A.REF"
        ElseIf CheckEdit32.Checked = True Then
            sSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit33.Checked = True Then
            sSort4 = "B.NAMA"
        ElseIf CheckEdit34.Checked = True Then
            sSort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit35.Checked = True Then
            sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' The table is cleared first, so the count query and the report see only this run's rows.
        ExecuteSQL("DELETE FROM LREKAPJUAL") '(HAPUS DATA REKAP)
        ' The SELECT feeds these columns by position, not by alias. DISC receives DISC_BAPAK, PPN
        ' receives HPPN, and SORT4 and RATA2 come last, so reordering either list shifts the data.
        sSQL = "INSERT INTO LREKAPJUAL(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,PPN,ONGKOS,LAIN2,NETTO,SORT4,RATA2)" & vbCrLf
        ' RATA2 is the average net value per unit; for example, NETTO 150000 over QTY 3 gives
        ' 50000.
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.QTY AS QTY,T1.SATUAN AS SATUAN,T1.GROSS AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.HPPN AS HPPN,T1.ONGKOS AS ONGKOS,T1.LAIN2 AS LAIN2,T1.NETTO,T1.SORT4,(T1.NETTO/T1.QTY) AS RATA2 FROM(" & vbCrLf
        ' Sums quantities and money per invoice and item name. SATUAN and the sort columns are not
        ' aggregated and are taken from the group as they are.
        sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.NAMA,TA.SORT1,TA.SORT2,TA.SORT3,SUM(TA.QTY) AS QTY,TA.SATUAN,SUM(TA.GROSS) AS GROSS,SUM(TA.DISC_BAPAK) AS DISC_BAPAK,SUM(TA.HPPN) AS HPPN,SUM(TA.ONGKOS) AS ONGKOS,SUM(TA.LAIN2) AS LAIN2,SUM(TA.NETTO) AS NETTO,TA.SORT4 FROM(" & vbCrLf
        ' Each sale line's NETTO is the line total minus HDISC plus HPPN, HONGKOS and HLAIN2, with
        ' NULLs read as 0. For example, TOTAL 100000, HDISC 10000, HPPN 9000 and NULL others give
        ' 99000.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(HDISC,0) AS DISC_BAPAK,IFNULL(HPPN,0) AS HPPN,IFNULL(HONGKOS,0) AS ONGKOS,IFNULL(HLAIN2,0) AS LAIN2,(B.TOTAL-IFNULL(HDISC,0)+IFNULL(HPPN,0)+IFNULL(HONGKOS,0)+IFNULL(HLAIN2,0)) AS NETTO," & sSort4 & " AS SORT4 FROM TJUALA A" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' Items are matched on group and code together, since the same code can appear under
        ' different groups.
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' DATE() drops the time part, so the whole end day is included and both bounds are
        ' inclusive. A NULL TRACKING also fails the <> test and is left out.
        sSQL = sSQL & "WHERE B.TRACKING<>'1' AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf

        ' With only the first box filled, the customer must match exactly. With both boxes filled,
        ' it is a range. With only the second filled, the range starts at ''. The per-user
        ' customer list applies whenever AD13 is "1" and the user is not ADMINISTRATOR, checked
        ' case-insensitively.
        If txtPelanggan_d.Text <> ("") And txtPelanggan_s.Text = ("") Then
            sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = ("") And txtPelanggan_s.Text = ("") Then
        Else
            sSQL = sSQL & "AND (A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = ("1") Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
            End If
        End If

        ' Invoice numbers follow the customer pattern: the first box alone is exact, both boxes
        ' form a range, and the second alone ranges up from an empty string.
        If txtFaktur_d.Text <> ("") And txtFaktur_s.Text = ("") Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = ("") And txtFaktur_s.Text = ("") Then
            'abaikan ...
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        'Kode Barang
        If txtKodeBarang.Text <> ("") Then
            ' An item code filters only together with its group, so both boxes must match the
            ' line.
            sSQL = sSQL & " AND B.KLP = '" & EscapeSqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> ("") Then
                ' A group alone widens to every group whose INISIAL starts with its INISIAL. For
                ' example, "A1" also takes "A12". A group with no INISIAL (an unknown code) matches
                ' that code alone.
                Dim sKls As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ' The literal comparison in this query makes it return no rows when INISIAL is
                ' empty, which sends control to the exact-group branch below.
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(sKls) & "%' AND '" & EscapeSqlText(sKls) & "'<>''")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Builds a quoted, comma-separated list with no comma after the last item; for
                    ' rows A1 and A12 it yields " AND B.KLP IN ( 'A1','A12')".
                    sSQL = sSQL & " AND B.KLP IN ( "
                    For i = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & ds.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                Else
                    sSQL = sSQL & " AND B.KLP = '" & EscapeSqlText(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
        End If

        ' A % in the first part-number box switches to LIKE on that value alone, in both branches,
        ' so the second box is ignored; for example, "AB%" takes every PN starting with AB.
        ' Without %, the filter is an exact match or a BETWEEN range.
        If txtPN_d.Text <> ("") And txtPN_s.Text = ("") Then
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = ("") And txtPN_s.Text = ("") Then
            'abaikan saja
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> ("") Then
            sSQL = sSQL & "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
        End If

        If txtSalesman.Text <> ("") Then
            sSQL = sSQL & " AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
        End If

        If txtRef.Text <> ("") Then
            ' The second reference box defaults to the first, so a single reference becomes
            ' BETWEEN x AND x, which is an exact match.
            sSQL = sSQL & " AND A.REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & EscapeSqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If

        ' The branch filter applies only when bAdaToko is set, the same flag that decides in Load
        ' whether the branch boxes are shown.
        If bAdaToko = True And txtToko.Text <> ("") Then
            sSQL = sSQL & "AND A.CABANG='" & EscapeSqlText(txtToko.Text) & "' " & vbCrLf
        End If

        ' Closes the TA and T1 derived tables opened by the two "FROM(" fragments above; the
        ' brackets must stay balanced with them.
        sSQL = sSQL & ") TA GROUP BY TA.NO_FAKTUR,TA.NAMA" & vbCrLf
        sSQL = sSQL & ") T1" & vbCrLf
        ExecuteSQL(sSQL)

        Dim nJml As Double = 0
        ' Counts the distinct values of the deepest chosen level, but only when levels are filled
        ' from SORT1 onward without gaps. For example, SORT1 and SORT2 chosen counts distinct
        ' SORT2 values. No choice, or a gap such as SORT2 without SORT1, leaves the count at 0.
        ' COUNT on the column skips a NULL group.
        If sSort1 <> "''" And sSort2 = "''" And sSort3 = "''" And sSort4 = "''" Then
            Dim ds As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT1) AS DATAS FROM(SELECT SORT1 FROM LREKAPJUAL GROUP BY SORT1) T1")
            If ds.Tables("DATA").Rows.Count > 0 Then
                nJml = ds.Tables("DATA").Rows(0)("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 = "''" And sSort4 = "''" Then
            Dim ds As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT2) AS DATAS FROM(SELECT SORT2 FROM LREKAPJUAL GROUP BY SORT2) T1")
            If ds.Tables("DATA").Rows.Count > 0 Then
                nJml = ds.Tables("DATA").Rows(0)("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 <> "''" And sSort4 = "''" Then
            Dim ds As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT3) AS DATAS FROM(SELECT SORT3 FROM LREKAPJUAL GROUP BY SORT3) T1")
            If ds.Tables("DATA").Rows.Count > 0 Then
                nJml = ds.Tables("DATA").Rows(0)("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 <> "''" And sSort4 <> "''" Then
            Dim ds As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT4) AS DATAS FROM(SELECT SORT4 FROM LREKAPJUAL GROUP BY SORT4) T1")
            If ds.Tables("DATA").Rows.Count > 0 Then
                nJml = ds.Tables("DATA").Rows(0)("DATAS")
            End If
        End If

        '(PANGGIL REPORTNYA)=========================================================================
        Dim arrFormulas() As String = {"RangeTgl", "NamaPerusahaan", "JUMLAH"}
        ' Values pair with arrFormulas by index. The count is shown with digit grouping, for
        ' example "Jumlah : 1,234 data", using the current culture's separator.
        Dim arrValues() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, "Jumlah : " & nJml.ToString("#,#0") & " data"}
        ' The layout file is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPenjualan.repx", sParameter, arrFormulas, arrValues, "Print Rekap Penjualan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Closes the form when Escape is pressed.
    ''' </summary>
    Private Sub frmLapPembelian_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapRekapJualSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's toolbar image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls are hidden first and shown again only when bAdaToko is set.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPembelian_Resize(sender As Object, e As EventArgs)

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The lookup lists every customer unless AD13 is "1" and the user is not ADMINISTRATOR. In
        ' that case, it lists only the customers assigned to the user in MLOGIN_CUST, the same
        ' rule the report filter applies.
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = ("1") Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' sValues(1) is the second column of the chosen row, which is KODE in the NAMA, KODE,
            ' AL1 select.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        ' Enter moves from the first customer box to the second, and F1 opens the same lookup as
        ' the button.
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = ("1") Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = ("1") Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        ' Enter continues the focus chain from the second customer box to the salesman box.
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = ("1") Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Unlike the customer lookup, the salesman list has no per-user restriction.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        ' Enter moves from salesman to the first invoice box, and F1 repeats the salesman lookup.
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

End Class
