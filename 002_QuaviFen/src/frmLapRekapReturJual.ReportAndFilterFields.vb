' Builds a sales-return recap report: the filter boxes and four groups of sort check boxes are
' turned into one INSERT…SELECT that refills the LREKAPRETURJUAL table from return headers
' (TRETURJUALA) and detail lines (TRETURJUALB), and then a report file that reads that table is
' opened. The print handler runs in a fixed order: pick the sort expressions, empty the table,
' append every filter to the shared sSQL text, run the insert, close frmProgress, show the report.
' The lookup handlers open ShowPrompt pick lists and copy one column of the chosen row from the
' shared sValues array into a code box. The Enter-key handlers move focus from field to field in a
' set chain. The bAdaToko flag decides whether the branch controls are shown and whether branch
' filtering is applied.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmLapRekapReturJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills four sort levels from four groups of eight check boxes. Within each group the first
    ''' checked box in the If chain wins, so a lower-numbered box takes priority. For example, with
    ''' CheckEdit3 and CheckEdit12 checked, SORT1 becomes A.NO_FAKTUR and SORT2 becomes the
    ''' formatted return date.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""
        ' The default is the SQL literal '' and not an empty VB string, so the SELECT still gets a
        ' valid SORT1 column. That column is the same blank value on every row when no box in the
        ' group is checked.
        Dim sSort1 As String = "''"
        If CheckEdit0.Checked = True Then
            sSort1 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            sSort1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            sSort1 = "MSALESMAN.NAMA"
        ElseIf CheckEdit3.Checked = True Then
            sSort1 = "A.NO_FAKTUR"
        ElseIf CheckEdit4.Checked = True Then
            ' The date is stored as zero-padded year/month/day text, so sorting it as a string
            ' still gives date order.
            sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit5.Checked = True Then
            sSort1 = "B.NAMA"
        ElseIf CheckEdit6.Checked = True Then
            ' The item group code is joined to its name with " - ", so a row sorts by code first
            ' and shows both parts.
            sSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit7.Checked = True Then
            sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' Second level, using the same eight expressions in the same order, driven by CheckEdit8
        ' to CheckEdit15.
        Dim sSort2 As String = "''"
        If CheckEdit8.Checked = True Then
            sSort2 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit9.Checked = True Then
            sSort2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit10.Checked = True Then
            sSort2 = "MSALESMAN.NAMA"
        ElseIf CheckEdit11.Checked = True Then
            sSort2 = "A.NO_FAKTUR"
        ElseIf CheckEdit12.Checked = True Then
            sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit13.Checked = True Then
            sSort2 = "B.NAMA"
        ElseIf CheckEdit14.Checked = True Then
            sSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit15.Checked = True Then
            sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' Third level, driven by CheckEdit16 to CheckEdit23.
        Dim sSort3 As String = "''"
        If CheckEdit16.Checked = True Then
            sSort3 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit17.Checked = True Then
            sSort3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit18.Checked = True Then
            sSort3 = "MSALESMAN.NAMA"
        ElseIf CheckEdit19.Checked = True Then
            sSort3 = "A.NO_FAKTUR"
        ElseIf CheckEdit20.Checked = True Then
            sSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit21.Checked = True Then
            sSort3 = "B.NAMA"
        ElseIf CheckEdit22.Checked = True Then
            sSort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit23.Checked = True Then
            sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' Fourth level, driven by CheckEdit24 to CheckEdit31.
        Dim sSort4 As String = "''"
        If CheckEdit24.Checked = True Then
            sSort4 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit25.Checked = True Then
            sSort4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit26.Checked = True Then
            sSort4 = "MSALESMAN.NAMA"
        ElseIf CheckEdit27.Checked = True Then
            sSort4 = "A.NO_FAKTUR"
        ElseIf CheckEdit28.Checked = True Then
            sSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit29.Checked = True Then
            sSort4 = "B.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            sSort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit31.Checked = True Then
            sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' The table is emptied first because the insert only adds rows; without this, rows from an
        ' earlier run would be mixed into the report.
        ExecuteSQL("DELETE FROM LREKAPRETURJUAL")

        ' The insert column list must stay in step with the outer SELECT column by column, since
        ' values are matched by position.
        sSQL = "INSERT INTO LREKAPRETURJUAL(SORT1,SORT2,SORT3,SORT4,QTY,SATUAN,GROSS,PPN,LAIN2,NETTO)" & vbCrLf
        ' The outer query keeps only the four sort keys and the amounts. SATUAN is always written
        ' as an empty string, and the inner HPPN and LAIN2 values are stored as PPN and LAIN2.
        sSQL += "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4,T1.QTY AS QTY,'' AS SATUAN,T1.GROSS AS GROSS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO FROM(" & vbCrLf
        ' The sort expressions are spliced in as raw SQL, but they come only from the fixed
        ' strings picked above. NETTO is the line TOTAL plus header tax plus other charges, with
        ' NULL counted as zero; for example, TOTAL 100000, HPPN NULL and HLAIN2 2500 give NETTO
        ' 102500.
        sSQL += "SELECT A.NO_FAKTUR,B.NAMA," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3," & sSort4 & " AS SORT4,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(HPPN,0) AS HPPN,IFNULL(HLAIN2,0) AS LAIN2,(B.TOTAL+IFNULL(HPPN,0)+IFNULL(HLAIN2,0)) AS NETTO FROM TRETURJUALA A" & vbCrLf
        sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL += "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL += "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' Because these are inner joins, a return only appears when its customer, salesman and
        ' item master rows all exist. The MBARANG join is also what makes the MBARANG.PN filter
        ' below possible.
        sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' A WHERE clause is always written here because every later filter begins with AND. With
        ' the end customer box empty, 'ZZZ' is used as the upper bound.
        If txtPelanggan_s.Text = "" Then
            sSQL += "WHERE (A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL += "WHERE (A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' Invoice filter: a start number alone gives an exact match, and two empty boxes add
        ' nothing. Any other mix uses BETWEEN; for example, an empty start with an end of R005
        ' gives BETWEEN '' AND 'R005'.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' DATE() drops the time of day, so every return made on the end date is included even
        ' though dtTgl_s is set to the current time when the form loads.
        sSQL += "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf

        ' A filled item code gives an exact group-plus-code match, and the group box is used
        ' exactly as typed.
        If txtKodeBarang.Text <> "" Then
            sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' With no item code, the group's INISIAL is looked up, and every group whose
                ' INISIAL starts with it is accepted. For example, INISIAL A1 also brings in
                ' groups A10 and A1B, so a parent group covers its subgroups.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim rRs2 As New DataSet
                rRs2 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%'")

                ' When the prefix query returns no groups, no group condition is added at all.
                If rRs2.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL += " AND B.KLP IN ( "
                    ' Builds a quoted, comma-separated list, adding a comma after every code
                    ' except the last one.
                    For n As Integer = 0 To rRs2.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & rRs2.Tables("MKLPBARANG").Rows(n).Item("KODE") & "'"
                        If Not (n = rRs2.Tables("MKLPBARANG").Rows.Count - 1) Then
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL += ")" & vbCrLf
                End If
            End If
        End If

        ' Part-number filter: a start value alone is matched exactly, or with LIKE when it
        ' contains %. With two values, BETWEEN is used unless the start contains %, in which case
        ' the end value is ignored and only LIKE is applied.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' "
            End If
        End If

        ' The warehouse is checked on the detail line (B.GD) and not on the header.
        If txtGD.Text <> "" Then
            sSQL += "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
        End If
        If txtSalesman.Text <> "" Then
            sSQL += "AND A.SALESMAN='" & MySqlHelper.EscapeString(txtSalesman.Text) & "' " & vbCrLf
        End If
        ' The reference range only applies when the start box is filled. An empty end box makes
        ' the end equal to the start, which gives an exact match, and an end value alone is
        ' ignored.
        If txtRef.Text <> "" Then
            sSQL += " AND A.REF BETWEEN '" & MySqlHelper.EscapeString(txtRef.Text) & "' AND '" & MySqlHelper.EscapeString(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If
        ' The branch is filtered only when bAdaToko is set, matching the form load, which shows
        ' the branch box only in that case.
        If bAdaToko = True And txtToko.Text <> "" Then
            sSQL += "AND A.CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "' " & vbCrLf
        End If

        ' Closes the derived table T1 that was opened in the outer SELECT.
        sSQL += ") T1" & vbCrLf

        ExecuteSQL(sSQL)

        ' The progress form is closed after the insert has finished and before the report window
        ' opens.
        frmProgress.Close()

        ' Parameter names and values are paired by index: the first value is the date range shown
        ' as dd/MM/yyyy, and the second is the company name read from MSYSTEM.
        Dim sParam As String() = {"RangeTgl", "NamaPerusahaan"}
        Dim sValue As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}

        ' sWhere is never changed and is passed as an empty string. The report's rows come from
        ' the LREKAPRETURJUAL table filled above, and the layout file is looked up under the
        ' application's Report folder.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapReturPenjualan.repx", sWhere, _
                                      sParam, sValue, "Print Rekap Retur Penjualan", False, True, "", "", Nothing, Nothing, eJTrans.Master, _
                                      "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapRekapReturJual_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapReturJual_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default date range runs from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch label, code box and name box are hidden first and shown again only when
        ' bAdaToko is set.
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

    Private Sub frmLapRekapReturJual_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The pick list selects NAMA, KODE and AL1, so sValues(1) is the customer code. The index must
    ''' change if the column order changes.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
            False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the end-customer box, and F1 opens the same customer pick list as the
    ''' button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same customer pick list as for the start box, but it fills the end of the range.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
            False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman box.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                    "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                    False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE, the second selected column.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
            "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, _
            False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the invoice start box.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, _
                False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the invoice list is limited to rows whose TOKO equals sToko.
        ' NO_FAKTUR is the first column, so sValues(0) is the invoice number.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                     "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                     New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the invoice end box, and F1 repeats the button's invoice pick list.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                     "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                     New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same invoice pick list, but it fills the end of the invoice range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                     "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                     New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                     "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                     New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the end date, and from there to the part-number start box.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Warehouses whose TIPE is '1' are left out, while warehouses with a NULL TIPE are counted as
    ''' '0' and kept. KODE is the first column here, so sValues(0) holds the code.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
            "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
            True, New String() {"KODE"}, New Integer() {100, 230}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the branch box only when it is shown; otherwise it goes to the first sort
    ''' check box.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                CheckEdit0.Focus()
            Else
                txtToko.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                "MGUDANG", New String() {"Kode", "Daftar Gudang"}, _
                True, New String() {"KODE"}, New Integer() {100, 230}, _
                New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then

                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The warehouse name is refreshed on every edit, and an empty or unknown code gives the ""
    ''' default passed to GetFieldValue.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Branch pick list: sValues(1) is KODE, the second selected column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                "MCABANG", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
End Class
