' Builds a return summary report: the print button turns the filter and grouping choices into one
' INSERT ... SELECT that copies matching TRETURJUAL2A/TRETURJUAL2B detail rows into
' LREKAPRETURJUAL, then opens LRekapReturServicePelanggan.repx with a date-range caption and the
' company name. LREKAPRETURJUAL is emptied at the start of every run, so the report only ever sees
' the latest run's rows. The lookup handlers open ShowPrompt and copy one column of the shared
' sValues array into their text box, and Enter moves focus along a fixed chain of fields. The
' shared sSQL string is written both by the report build and by the invoice lookups, and bAdaToko
' decides both whether the branch fields are shown and whether their filter is applied.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Data.Odbc
Imports DevExpress.XtraPrinting
Partial Public Class frmLapRekapReturServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash and each single quote so the value can sit inside a quoted SQL
    ''' literal; for example a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the whole statement in sSQL piece by piece. The customer condition always opens the
    ''' WHERE clause, so every later filter can simply append "AND ...". The insert runs before the
    ''' report opens because the report reads LREKAPRETURJUAL.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim xFilter As String = ""
        ' The starting value is the two-character SQL literal '', not an empty VB string, so an
        ' unselected level still leaves a valid expression in the SELECT list.
        Dim sSort1 As String = "''"
        Dim sSort2 As String = "''"
        Dim sSort3 As String = "''"
        Dim sSort4 As String = "''"
        ' Each grouping level has eight check boxes, and the first checked box wins. If none is
        ' checked, the level keeps the literal '' and the SORT column is filled with empty
        ' strings. The date option produces yyyy/mm/dd text, which sorts in date order.
        If CheckEdit0.Checked = True Then sSort1 = "MPELANGGAN.NAMA" Else If CheckEdit1.Checked = True Then sSort1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)" Else If CheckEdit2.Checked = True Then sSort1 = "MSALESMAN.NAMA" Else If CheckEdit3.Checked = True Then sSort1 = "A.NO_FAKTUR" Else If CheckEdit4.Checked = True Then sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')" Else If CheckEdit5.Checked = True Then sSort1 = "B.NAMA" Else If CheckEdit6.Checked = True Then sSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))" Else If CheckEdit7.Checked = True Then sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        ' Levels two to four repeat the first level's eight choices in the same order, with the
        ' check box numbers shifted by eight per level (8–15, 16–23, 24–31).
        If CheckEdit8.Checked = True Then sSort2 = "MPELANGGAN.NAMA" Else If CheckEdit9.Checked = True Then sSort2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)" Else If CheckEdit10.Checked = True Then sSort2 = "MSALESMAN.NAMA" Else If CheckEdit11.Checked = True Then sSort2 = "A.NO_FAKTUR" Else If CheckEdit12.Checked = True Then sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')" Else If CheckEdit13.Checked = True Then sSort2 = "B.NAMA" Else If CheckEdit14.Checked = True Then sSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))" Else If CheckEdit15.Checked = True Then sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        If CheckEdit16.Checked = True Then sSort3 = "MPELANGGAN.NAMA" Else If CheckEdit17.Checked = True Then sSort3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)" Else If CheckEdit18.Checked = True Then sSort3 = "MSALESMAN.NAMA" Else If CheckEdit19.Checked = True Then sSort3 = "A.NO_FAKTUR" Else If CheckEdit20.Checked = True Then sSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')" Else If CheckEdit21.Checked = True Then sSort3 = "B.NAMA" Else If CheckEdit22.Checked = True Then sSort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))" Else If CheckEdit23.Checked = True Then sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        If CheckEdit24.Checked = True Then sSort4 = "MPELANGGAN.NAMA" Else If CheckEdit25.Checked = True Then sSort4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)" Else If CheckEdit26.Checked = True Then sSort4 = "MSALESMAN.NAMA" Else If CheckEdit27.Checked = True Then sSort4 = "A.NO_FAKTUR" Else If CheckEdit28.Checked = True Then sSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')" Else If CheckEdit29.Checked = True Then sSort4 = "B.NAMA" Else If CheckEdit30.Checked = True Then sSort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))" Else If CheckEdit31.Checked = True Then sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        ' Without this delete, rows from earlier runs would stay in the table and be counted again
        ' by the report.
        ExecuteSQL("DELETE FROM LREKAPRETURJUAL")
        sSQL = "INSERT INTO LREKAPRETURJUAL(SORT1,SORT2,SORT3,SORT4,QTY,SATUAN,GROSS,PPN,LAIN2,NETTO)" & vbCrLf
        ' The outer SELECT renames HPPN to PPN and writes an empty SATUAN, so the unit carried by
        ' the inner query never reaches the report table.
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4,T1.QTY AS QTY,'' AS SATUAN,T1.GROSS AS GROSS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO FROM(" & vbCrLf
        ' NETTO for each detail row is B.TOTAL plus HPPN plus HLAIN2, with nulls counted as zero;
        ' for example TOTAL 100000, HPPN 10000 and a null HLAIN2 give 110000.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3," & sSort4 & " AS SORT4,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(HPPN,0) AS HPPN,IFNULL(HLAIN2,0) AS LAIN2,(B.TOTAL+IFNULL(HPPN,0)+IFNULL(HLAIN2,0)) AS NETTO FROM TRETURJUAL2A A" & vbCrLf
        ' These are inner joins, so a return whose customer, salesman or item has no matching
        ' master row is left out of the report. The MBARANG join also supplies the PN column used
        ' by the part-number filter.
        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' When the upper customer code is empty, the upper bound becomes the literal 'ZZZ', and
        ' the lower box is used as typed.
        If txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "WHERE (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "WHERE (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' Lower invoice only gives an exact match, and both empty adds no condition. Any other
        ' combination, including a filled upper box with an empty lower one, becomes a BETWEEN of
        ' the two texts.
        If (txtFaktur_d.Text <> "") And (txtFaktur_s.Text = "") Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf (txtFaktur_d.Text = "") And (txtFaktur_s.Text = "") Then
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' DATE() drops the time part of A.TGL, so rows from anywhere within the end day are
        ' included even though dtTgl_s may carry a time of day.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
        ' A filled item code gives an exact match on both B.KLP and B.KODE, so the group box must
        ' hold the item's group too. The group-only branch below runs only when the item code is
        ' empty.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' Reads the INISIAL of the chosen group, then collects every group whose INISIAL
                ' starts with it. If the INISIAL is A1, groups with A1 and A10 both qualify. When
                ' no group matches, no group condition is added at all.
                Dim sIns As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                Dim ds As New DataSet
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sIns) & "%'")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND B.KLP IN ( "
                    ' Adds a comma after every code except the last, so codes X and Y give "B.KLP
                    ' IN ('X','Y')".
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                End If
            End If
        End If
        ' The lower part number alone matches exactly, or with LIKE when it contains %. When both
        ' boxes are filled and the lower one contains %, the upper box is ignored and LIKE is
        ' used. These fragments end in a space rather than a line break, which still keeps them
        ' apart from the next fragment.
        If (txtPN_d.Text <> "") And (txtPN_s.Text = "") Then
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf (txtPN_d.Text = "") And (txtPN_s.Text = "") Then
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If
        ' Warehouse and salesman filters are exact matches and apply only when their box is
        ' filled.
        If txtGD.Text <> "" Then
            sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If
        If txtSalesman.Text <> "" Then
            sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
        End If
        ' The reference filter applies only when the lower reference is filled. The lower reference
        ' alone gives an exact match.
        If txtRef.Text <> "" Then
            sSQL = sSQL & " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If
        ' The branch filter is applied only when bAdaToko is set, which is the same flag that
        ' makes the branch fields visible in Load.
        If bAdaToko = True And txtToko.Text <> "" Then
            sSQL = sSQL & "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
        End If
        ' Closes the derived table opened after FROM( in the outer SELECT. MySQL requires an alias
        ' such as T1 for a subquery used in FROM.
        sSQL = sSQL & ") T1" & vbCrLf
        ExecuteSQL(sSQL)
        frmProgress.Close()
        ' sField and sContent are parallel arrays, so each report parameter name takes the value
        ' at the same index. RangeTgl is shown in dd/MM/yyyy - dd/MM/yyyy form. xFilter stays
        ' empty, so no extra filter is passed to the report.
        Dim sField() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sContent() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}
        'SHOW REPORT
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapReturServicePelanggan.repx", xFilter, sField, sContent, "Print Rekap Retur Service Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapRekapReturServicePelanggan_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, the same as SimpleButton2.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapReturServicePelanggan_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now, which the date
        ' filter widens to the whole of today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls are hidden first and shown again only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' Starts the cursor at the first field of the Enter-key chain.
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapRekapReturServicePelanggan_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The button and F1 run the same customer prompt. The query lists NAMA, KODE, AL1, so
        ' sValues(1) is the customer code, not the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtPelanggan_d.Text = sValues(1)
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter advances through lower customer, upper customer, salesman, lower invoice,
            ' upper invoice, start date, end date and then the lower part number.
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        ' Same prompt as the lower customer box, but writing into the upper bound. Enter then
        ' jumps to the salesman box.
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' The salesman query lists NAMA first, so sValues(1) again holds the code.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Overwrites the shared sSQL. The LEFT JOIN keeps returns with no matching customer,
        ' showing an empty name. BUKTI is the first column, so sValues(0) is the invoice number.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan2, "", "") = True Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            ' F1 runs the same invoice prompt as the button and fills the lower invoice box.
            If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan2, "", "") = True Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        ' Same invoice prompt, filling the upper bound of the invoice range.
        If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan2, "", "") = True Then txtFaktur_s.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 variant of the upper invoice lookup. Enter instead moves on to the start date.
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPenjualan2, "", "") = True Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        ' The date editors only pass focus on. The end date hands over to the lower part-number
        ' box.
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The warehouse list excludes rows whose TIPE is '1', and a null TIPE counts as '0', so
        ' those rows are kept. KODE is listed first here, so sValues(0) is the code.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes to the branch box only when it is visible. Otherwise it goes to the first
            ' grouping check box.
            If bAdaToko = False Then CheckEdit0.Focus() Else txtToko.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every edit, including typing, so the warehouse name always follows the code
        ' currently in the box.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch query lists NAMA, KODE, AL1, so sValues(1) is the branch code that the CABANG
        ' filter compares against.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtToko.Text = sValues(1)
    End Sub

End Class
