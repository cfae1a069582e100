' Builds a sales recap report from sales invoice headers (TJUALA) and their lines (TJUALB). The
' print handler turns four groups of checkboxes into SQL expressions that serve as up to four sort
' or grouping keys. It then empties and refills the LREKAPJUAL table under the date, customer,
' invoice, item, part number, warehouse, salesman, reference and branch filters on the form. Next
' it counts the distinct values of the deepest chosen key and passes the report layout and its
' parameters to ShowReportRibbon. The other handlers fill code boxes from prompt dialogs, move
' focus on Enter, and set sSQL immediately before each prompt that uses it.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmLapRekapJual
    Inherits XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a single-quoted SQL literal;
    ''' for example O'Neil\A becomes O''Neil\\A. A Nothing value becomes an empty string, so the
    ''' filter compares against ''.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Each sort slot starts as the two-character literal '' so that an unchosen slot selects a
        ' constant empty string into its SORT column; the count step later compares against "''"
        ' to tell which slots were chosen.
        Dim sFilter As String = "", sSort1 As String = "''", sSort2 As String = "''", sSort3 As String = "''", sSort4 As String = "''"
        ' Group one sets SORT1, and because of the ElseIf chain only the first ticked box counts.
        ' The nine choices are customer name plus walk-in name and phone, customer group name,
        ' salesman, invoice number, reference, date as zero-padded yyyy/mm/dd text (so text order
        ' follows calendar order), item name, item group code and name, and warehouse name.
        If CheckEdit0.Checked = True Then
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
            sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit6.Checked = True Then
            sSort1 = "B.NAMA"
        ElseIf CheckEdit7.Checked = True Then
            sSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit8.Checked = True Then
            sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' Group two offers the same nine expressions for SORT2.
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
        ' Group three offers the same nine expressions for SORT3.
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
        ' Group four offers the same nine expressions for SORT4.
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
        ' Empties the table before refilling it, so a run never shows rows left over from an
        ' earlier run.
        ExecuteSQL("DELETE FROM LREKAPJUAL")
        ' The INSERT maps columns by position, so the select's DISC_BAPAK and HPPN go into DISC
        ' and PPN. The innermost query gives one row per invoice line, TA sums per invoice and
        ' item name, and T1 adds RATA2 as NETTO divided by QTY; for example, NETTO 1,000 over QTY
        ' 4 gives 250.
        sSQL = "INSERT INTO LREKAPJUAL(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,PPN,ONGKOS,LAIN2,NETTO,SORT4,RATA2)" & vbCrLf
        sSQL &= "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.QTY AS QTY,T1.SATUAN AS SATUAN,T1.GROSS AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.HPPN AS HPPN,T1.ONGKOS AS ONGKOS,T1.LAIN2 AS LAIN2,T1.NETTO,T1.SORT4,(T1.NETTO/T1.QTY) AS RATA2 FROM(" & vbCrLf
        sSQL &= "SELECT TA.NO_FAKTUR,TA.NAMA,TA.SORT1,TA.SORT2,TA.SORT3,SUM(TA.QTY) AS QTY,TA.SATUAN,SUM(TA.GROSS) AS GROSS,SUM(TA.DISC_BAPAK) AS DISC_BAPAK,SUM(TA.HPPN) AS HPPN,SUM(TA.ONGKOS) AS ONGKOS,SUM(TA.LAIN2) AS LAIN2,SUM(TA.NETTO) AS NETTO,TA.SORT4 FROM(" & vbCrLf
        ' The sort expressions are spliced in as raw SQL, so they may only refer to the aliases A,
        ' B, MPELANGGAN and MSALESMAN joined below. NETTO is the line total minus HDISC plus HPPN,
        ' HONGKOS and HLAIN2, with each null counted as 0. For example, total 1,000, HDISC 100,
        ' HPPN 90, HONGKOS 10 and HLAIN2 null give 1,000.
        sSQL &= "SELECT A.NO_FAKTUR,B.NAMA," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(HDISC,0) AS DISC_BAPAK,IFNULL(HPPN,0) AS HPPN,IFNULL(HONGKOS,0) AS ONGKOS,IFNULL(HLAIN2,0) AS LAIN2,(B.TOTAL-IFNULL(HDISC,0)+IFNULL(HPPN,0)+IFNULL(HONGKOS,0)+IFNULL(HLAIN2,0)) AS NETTO," & sSort4 & " AS SORT4 FROM TJUALA A" & vbCrLf
        sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL &= "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL &= "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' These are inner joins, so a line is dropped when its invoice's customer or salesman, or
        ' its item group and code, has no master row. The MBARANG join supplies PN for the
        ' part-number filter.
        sSQL &= "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' DATE(A.TGL) drops the time part, so sales made later on the end date still fall inside
        ' the inclusive range.
        sSQL &= "WHERE (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
        ' Customer filter: a value only in the "from" box means an exact match, and two empty
        ' boxes mean no filter. Any other case becomes BETWEEN, so an empty "from" with "to" set
        ' to C010 matches every code from '' up to C010.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL &= "AND A.PELANGGAN='" & EscapeSqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL &= "AND (A.PELANGGAN BETWEEN '" & EscapeSqlText(txtPelanggan_d.Text) & "' AND '" & EscapeSqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' When system flag AD13 is "1", users other than ADMINISTRATOR (compared after ToUpper)
        ' are limited to the customers linked to their UID in MLOGIN_CUST. The customer prompts
        ' below apply the same restriction.
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL &= "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "') " & vbCrLf
            End If
        End If
        ' Invoice numbers follow the same three cases as the customer filter.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL &= "AND A.NO_FAKTUR='" & EscapeSqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf (txtFaktur_d.Text = "" And txtFaktur_s.Text = "") Then
            'do nothing
        Else
            sSQL &= "AND (A.NO_FAKTUR BETWEEN '" & EscapeSqlText(txtFaktur_d.Text) & "' AND '" & EscapeSqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' An item code matches the exact group-and-code pair; if the group box is empty, the
        ' condition becomes B.KLP = ''.
        If txtKodeBarang.Text <> "" Then
            sSQL &= " AND B.KLP = '" & EscapeSqlText(txtKlpBarang.Text) & "'" _
                & " AND B.KODE = '" & EscapeSqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group given, the code reads that group's INISIAL and widens the filter
            ' to every group whose initial starts with it; initial AB matches AB, ABC and AB1. The
            ' '<>'' test makes an empty initial return no rows, which falls back to the exact
            ' group.
            If txtKlpBarang.Text <> "" Then
                ' cek jika ada inisial barang sama
                Dim StrInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim MyDataSet1 As New DataSet
                MyDataSet1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSqlText(StrInisial) & "%' AND '" & EscapeSqlText(StrInisial) & "'<>''")
                If MyDataSet1.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL &= " AND B.KLP IN ( "
                    For i As Integer = 0 To MyDataSet1.Tables("MKLPBARANG").Rows.Count - 1
                        ' Codes read from MKLPBARANG are quoted and joined with commas, and no
                        ' comma is added after the last one.
                        sSQL &= "'" & MyDataSet1.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> MyDataSet1.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL &= ","
                        End If
                    Next
                    sSQL &= ")" & vbCrLf
                Else
                    sSQL &= " AND B.KLP = '" & EscapeSqlText(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
        End If
        ' Part-number filter: a % in the "from" box switches to a LIKE pattern and ignores the
        ' "to" box; otherwise it uses equality or BETWEEN under the same three cases as the other
        ' ranges. These lines end in a space instead of vbCrLf, which keeps the next AND apart.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") = True Then
                sSQL &= "AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN='" & EscapeSqlText(txtPN_d.Text) & "' "
            End If
        ElseIf (txtPN_d.Text = "" And txtPN_s.Text = "") Then
            'abaikan
        Else
            If txtPN_d.Text.Contains("%") = True Then
                sSQL &= "AND MBARANG.PN LIKE '" & EscapeSqlText(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN BETWEEN '" & EscapeSqlText(txtPN_d.Text) & "' AND '" & EscapeSqlText(txtPN_s.Text) & "' "
            End If
        End If
        ' Warehouse, salesman and branch are exact matches against a single code.
        If txtGD.Text <> "" Then
            sSQL &= "AND B.GD='" & EscapeSqlText(txtGD.Text) & "' " & vbCrLf
        End If

        If txtSalesman.Text <> "" Then
            sSQL &= " AND A.SALESMAN='" & EscapeSqlText(txtSalesman.Text) & "' " & vbCrLf
        End If
        ' Reference range: an empty "to" box reuses the "from" value, so BETWEEN x AND x acts as
        ' an exact match.
        If txtRef.Text <> "" Then
            sSQL &= " AND A.REF BETWEEN '" & EscapeSqlText(txtRef.Text) & "' AND '" & EscapeSqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If
        ' The branch filter applies only when bAdaToko is set, the same flag under which the Load
        ' handler shows the branch fields.
        If bAdaToko = True And txtToko.Text <> "" Then
            sSQL &= "AND A.CABANG='" & EscapeSqlText(txtToko.Text) & "' " & vbCrLf
        End If

        ' Lines with the same item name on one invoice collapse into a single row with summed
        ' quantity and amounts.
        sSQL &= ") TA GROUP BY TA.NO_FAKTUR,TA.NAMA" & vbCrLf
        sSQL &= ") T1" & vbCrLf
        ExecuteSQL(sSQL)

        ' TotalData counts the distinct values of the deepest chosen key, but only for the chains
        ' SORT1, SORT1-2, SORT1-3 or SORT1-4. Any other pattern, such as SORT2 without SORT1 or no
        ' choice at all, leaves it at 0. For example, sorting by customer and then invoice counts
        ' distinct invoice numbers.
        Dim TotalData As Double = 0
        If sSort1 <> "''" And sSort2 = "''" And sSort3 = "''" And sSort4 = "''" Then
            Dim MyDataSet As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT1) AS DATAS FROM(SELECT SORT1 FROM LREKAPJUAL GROUP BY SORT1) T1")
            If MyDataSet.Tables("DATA").Rows.Count > 0 Then
                TotalData = MyDataSet.Tables("DATA").Rows(0).Item("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 = "''" And sSort4 = "''" Then
            Dim MyDataSet As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT2) AS DATAS FROM(SELECT SORT2 FROM LREKAPJUAL GROUP BY SORT2) T1")
            If MyDataSet.Tables("DATA").Rows.Count > 0 Then
                TotalData = MyDataSet.Tables("DATA").Rows(0).Item("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 <> "''" And sSort4 = "''" Then
            Dim MyDataSet As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT3) AS DATAS FROM(SELECT SORT3 FROM LREKAPJUAL GROUP BY SORT3) T1")
            If MyDataSet.Tables("DATA").Rows.Count > 0 Then
                TotalData = MyDataSet.Tables("DATA").Rows(0).Item("DATAS")
            End If
        ElseIf sSort1 <> "''" And sSort2 <> "''" And sSort3 <> "''" And sSort4 <> "''" Then
            Dim MyDataSet As DataSet = GetDataSet("DATA", "SELECT COUNT(T1.SORT4) AS DATAS FROM(SELECT SORT4 FROM LREKAPJUAL GROUP BY SORT4) T1")
            If MyDataSet.Tables("DATA").Rows.Count > 0 Then
                TotalData = MyDataSet.Tables("DATA").Rows(0).Item("DATAS")
            End If
        End If

        ' Parameter names pair with values by position: the date range as dd/MM/yyyy - dd/MM/yyyy,
        ' the company name from MSYSTEM, and the count text. Format "#,#0" groups thousands, so
        ' 1234 shows as 1,234 and 0 shows as 0.
        Dim arrParamBrg() As String = {"RangeTgl", "NamaPerusahaan", "JUMLAH"}
        Dim StrParamValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                                         GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString,
                                          "Jumlah : " & TotalData.ToString("#,#0") & " data"}
        ' The report layout is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPenjualan.repx", sFilter,
                    arrParamBrg, StrParamValue, "Print Rekap Penjualan", False, True, "", "", Nothing, Nothing,
                    ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub frmLapRekapJual_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Takes the button icons from the main form's image list, then sets the default range to run
    ''' from the 1st of the current month up to now.
    ''' </summary>
    Private Sub frmLapRekapJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch fields are hidden first and shown only when bAdaToko is set, so the filter at
        ' the branch step and what the user can see stay in step.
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
    Private Sub frmLapRekapJual_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the same AD13-restricted customer query as the report filter, so the prompt lists
    ''' only customers the report would keep. On confirm, it copies sValues(1) into the box.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL &= "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                  {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the "to" box, and F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL &= "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                      {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the "to" customer box using the same restricted query.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL &= "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                  {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter continues the focus chain to salesman, and from there to the first invoice box.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL &= "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSqlText(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                      {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The salesman prompt has no per-user restriction and copies sValues(1) into the box on
    ''' confirm.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                  {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the first invoice box, and F1 repeats the salesman prompt.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230},
                          {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub
End Class
