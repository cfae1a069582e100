' Builds a summary report of replacement-return transactions. The print button clears LREKAPJUAL,
' then fills it with one INSERT ... SELECT that joins TGANTIRETURA headers to TGANTIRETURB detail
' lines and to the customer, salesman and item masters. It filters those rows by the values in the
' form's boxes, sums them per invoice and per four user-chosen sort expressions, and opens the
' LRekapGantiRetur.repx layout with a date-range parameter and a company-name parameter. The
' lookup handlers fill the filter boxes from ShowPrompt and read the chosen row from sValues once
' the prompt returns True. Enter moves focus through the boxes in a fixed order.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports BELREVEX

Partial Public Class frmLapRekapGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes user text fit inside a single-quoted SQL literal by doubling each backslash and each
    ''' single quote, so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an empty
    ''' string, so callers never concatenate a null.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the report in a fixed order: it picks four sort expressions, empties LREKAPJUAL, builds
    ''' and executes the insert, and only then opens the report. Each filter clause is appended to
    ''' the shared sSQL buffer, and the string starts fresh at the INSERT line.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim cReport As String = ""
        ' Within each group of nine boxes the first checked box in If/ElseIf order wins. If none
        ' is checked, the expression stays the SQL literal '' and the column is a constant that
        ' never splits groups. In order, the nine choices are customer name, customer group name,
        ' salesman name, invoice number, REF, date, item name, item group, and warehouse name.
        Dim sField1 As String = "''"
        If CheckEdit0.Checked Then
            sField1 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit1.Checked Then
            sField1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit2.Checked Then
            sField1 = "MSALESMAN.NAMA"
        ElseIf CheckEdit3.Checked Then
            sField1 = "A.NO_FAKTUR"
        ElseIf CheckEdit4.Checked Then
            sField1 = "A.REF"
        ElseIf CheckEdit5.Checked Then
            ' Year/month/day text keeps the string sort in chronological order when this column is
            ' used for sorting.
            sField1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit6.Checked Then
            sField1 = "B.NAMA"
        ElseIf CheckEdit7.Checked Then
            ' Produces the group code, a dash and the group name, for example "K01 - " followed by
            ' that group's NAMA.
            sField1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit8.Checked Then
            sField1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' SORT2 uses the same nine expressions as SORT1, chosen by boxes 9 through 17.
        Dim sField2 As String = "''"
        If CheckEdit9.Checked Then
            sField2 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit10.Checked Then
            sField2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit11.Checked Then
            sField2 = "MSALESMAN.NAMA"
        ElseIf CheckEdit12.Checked Then
            sField2 = "A.NO_FAKTUR"
        ElseIf CheckEdit13.Checked Then
            sField2 = "A.REF"
        ElseIf CheckEdit14.Checked Then
            sField2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit15.Checked Then
            sField2 = "B.NAMA"
        ElseIf CheckEdit16.Checked Then
            sField2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit17.Checked Then
            sField2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' SORT3 uses the same nine expressions, chosen by boxes 18 through 26.
        Dim sField3 As String = "''"
        If CheckEdit18.Checked Then
            sField3 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit19.Checked Then
            sField3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit20.Checked Then
            sField3 = "MSALESMAN.NAMA"
        ElseIf CheckEdit21.Checked Then
            sField3 = "A.NO_FAKTUR"
        ElseIf CheckEdit22.Checked Then
            sField3 = "A.REF"
        ElseIf CheckEdit23.Checked Then
            sField3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit24.Checked Then
            sField3 = "B.NAMA"
        ElseIf CheckEdit25.Checked Then
            sField3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit26.Checked Then
            sField3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' SORT4 uses the same nine expressions, chosen by boxes 27 through 35.
        Dim sField4 As String = "''"
        If CheckEdit27.Checked Then
            sField4 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit28.Checked Then
            sField4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit29.Checked Then
            sField4 = "MSALESMAN.NAMA"
        ElseIf CheckEdit30.Checked Then
            sField4 = "A.NO_FAKTUR"
        ElseIf CheckEdit31.Checked Then
            sField4 = "A.REF"
        ElseIf CheckEdit32.Checked Then
            sField4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit33.Checked Then
            sField4 = "B.NAMA"
        ElseIf CheckEdit34.Checked Then
            sField4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit35.Checked Then
            sField4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        ' Every run rebuilds the whole table, so rows from an earlier run with other filters are
        ' never summed into this one.
        ExecuteSQL("DELETE FROM LREKAPJUAL")
        ' The target columns are matched by position: DISC_BAPAK lands in DISC and HPPN lands in
        ' PPN. SATUAN is always written as an empty string because units from different lines are
        ' summed together.
        sSQL = "INSERT INTO LREKAPJUAL(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,PPN,ONGKOS,LAIN2,NETTO,SORT4)" & vbCrLf
        sSQL &= "SELECT T1.SORT1,T1.SORT2,T1.SORT3,SUM(T1.QTY) AS QTY,'' AS SATUAN,SUM(T1.GROSS) AS GROSS,SUM(T1.DISC_BAPAK) AS DISC_BAPAK,SUM(T1.HPPN) AS HPPN,SUM(T1.ONGKOS) AS ONGKOS,SUM(T1.LAIN2) AS LAIN2,SUM(T1.NETTO) AS NETTO,T1.SORT4 FROM(" & vbCrLf
        ' Each detail line gets NETTO = TOTAL - HDISC + HPPN + HONGKOS + HLAIN2, with NULL parts
        ' counted as 0. For example, TOTAL 100000 with HDISC 5000, HPPN 9500 and the other two
        ' NULL gives 104500.
        sSQL &= "SELECT A.NO_FAKTUR,B.NAMA," & sField1 & " AS SORT1," & sField2 & " AS SORT2," & sField3 & " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(HDISC,0) AS DISC_BAPAK,IFNULL(HPPN,0) AS HPPN,IFNULL(HONGKOS,0) AS ONGKOS,IFNULL(HLAIN2,0) AS LAIN2,(B.TOTAL-IFNULL(HDISC,0)+IFNULL(HPPN,0)+IFNULL(HONGKOS,0)+IFNULL(HLAIN2,0)) AS NETTO," & sField4 & " AS SORT4 FROM TGANTIRETURA A" & vbCrLf
        sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL &= "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL &= "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' All joins are inner joins. A header with no matching customer or salesman drops out, and
        ' so does a detail line with no MBARANG row matching both KLP and KODE.
        sSQL &= "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' With the end customer box empty, the upper bound is the literal 'ZZZ', so only codes that
        ' sort at or below it pass.
        If txtPelanggan_s.Text = "" Then
            sSQL &= "WHERE (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            ' Both customer bounds are inclusive and are compared as text.
            sSQL &= "WHERE (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' For the invoice filter, only the first box filled gives an exact match and both boxes
        ' empty gives no filter. Any other case, including only the second box filled, gives an
        ' inclusive BETWEEN on the two boxes.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL &= "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            'TIDAK USAH ADA WHERE
        Else
            sSQL &= "AND (A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' DATE() drops the time of day, so every transaction on the end date is included even
        ' though the end box defaults to the current time.
        sSQL &= "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
        ' An item code is always matched together with its group, because item codes are keyed by
        ' KLP plus KODE. Picking an item through the prompt fills both boxes.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & " AND B.KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group entered, the filter widens to every group whose INISIAL starts
            ' with this group's INISIAL. For example, INISIAL "AB" also takes in groups with
            ' "ABC", giving B.KLP IN ('K1','K2'). If the lookup returns no rows, no group clause
            ' is added.
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim rsKlp As New DataSet
                rsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%'")
                If rsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND B.KLP IN ( "
                    For i As Integer = 0 To rsKlp.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & SqlStr(rsKlp.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                        ' A comma goes after every code except the last, so the IN list stays
                        ' valid.
                        If i <> rsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                End If
            End If
        End If
        ' For the part-number filter, a % in the first box always switches to LIKE on that box
        ' alone, and the second box is then ignored. Without a %, one box gives equality and two
        ' boxes give an inclusive BETWEEN. These clauses end with a space instead of a line break,
        ' and that space keeps the next AND separate.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL &= "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN='" & SqlStr(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            'TIDAK USAH DIBERI WHERE
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL &= "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' "
            End If
        End If
        ' Warehouse and salesman are exact matches. The branch filter is applied only when
        ' bAdaToko is set, which is also the only case where its box is visible.
        If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
        If bAdaToko And txtToko.Text <> "" Then sSQL = sSQL & "AND A.CABANG='" & SqlStr(txtToko.Text) & "' " & vbCrLf
        ' Grouping includes NO_FAKTUR even though the outer SELECT does not return it. Each stored
        ' row is therefore the total for one invoice and one sort combination, and equal sort
        ' values from different invoices stay as separate rows.
        sSQL &= ") T1" & vbCrLf
        sSQL &= "GROUP BY T1.NO_FAKTUR,T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4" & vbCrLf
        ExecuteSQL(sSQL)
        ' The report receives parameters by name. RangeTgl reads as the two dates in dd/MM/yyyy
        ' joined by " - ". NamaPerusahaan is NAMA_PERUSAHAAN read from MSYSTEM with no condition.
        Dim ParamName() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim ParamValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                             GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
                            }
        ' The layout path is resolved under the Report folder next to the executable.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapGantiRetur.repx", cReport, ParamName, ParamValue, "Print Rekap Ganti Retur Penjualan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmLapRekapGantiRetur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' On load the form sets the button icons from the main form's image list and defaults the date
    ''' range. The branch label and boxes stay hidden unless bAdaToko is set.
    ''' </summary>
    Private Sub frmLapRekapGantiRetur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' DateSerial with day 1 starts the range on the first day of the current month, and the
        ' end box gets the current date and time.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapRekapGantiRetur_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA, KODE, AL1, so sValues(1) is the customer code, not the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along the chain: customer from, customer to, salesman, invoice from,
    ''' invoice to, start date, end date, item group, item code, part number. F1 opens the same
    ''' lookup as the box's button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter skips to the salesman box. F1 fills the upper customer bound from the prompt's code
    ''' column.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman prompt has the same column layout as the customer prompt, so sValues(1) is the
    ''' salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is NO_FAKTUR. With bAdaToko set, the list is limited to headers whose TOKO equals
    ''' sToko. Rows are ordered newest first by TGL and then by NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETURA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA",
                              {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETURA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA",
                              {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETURA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA",
                              {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date, and F1 fills the upper invoice bound from the same prompt.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETURA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA",
                              {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtKlpBarang.Focus()
    End Sub

    ''' <summary>
    ''' The group prompt lists KODE first, so sValues(0) is the group code that the filter compares
    ''' against B.KLP.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One pick fills the group from KLP at index 2, the item code from index 3 and the name from
    ''' index 0. This keeps the group and code pair consistent for the item filter in the print
    ''' handler.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the first part-number box. F1 repeats the item lookup and fills group,
    ''' code and name the same way as the button.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
End Class
