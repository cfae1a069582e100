' Builds a sales recap report from the form's filters. The Click handler turns four groups of sort
' checkboxes into SQL expressions and adds a WHERE clause for each filled field. It then empties
' the LREKAPJUAL work table and writes one row into it for each selected sales line, before
' opening the report layout over that table. The lookup handlers fill the filter boxes from
' ShowPrompt, reading the picked row from the shared sValues array. The shared flag bAdaToko both
' shows the branch fields at load time and decides whether the branch filter joins the query.
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports DevExpress.XtraCharts
Partial Public Class frmLapRekapJualKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Backslashes are doubled first, then single quotes, so a value can sit inside a quoted SQL
    ''' literal. For example, A'B\C becomes A''B\\C. Every text value pasted into the queries below
    ''' goes through this function.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' The order of steps matters. The work table is cleared before any insert, so the report shows
    ''' only the rows from this run. The progress form is closed before the report opens.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sTemp As String = ""
        ' Each sort slot starts as the SQL literal '', so if no box in its group is checked, that
        ' column holds the same empty value on every row. When several boxes are checked, the
        ' first one in the ElseIf chain wins. The group option yields the group code, " - " and
        ' the group name from MKLPBARANG, for example "01 - <name>".
        Dim sSORT1 As String = "''"
        If CheckEdit0.Checked = True Then : sSORT1 = "D.NAMA"
        ElseIf CheckEdit1.Checked = True Then : sSORT1 = "E.NAMA"
        ElseIf CheckEdit2.Checked = True Then : sSORT1 = "G.NAMA"
        ElseIf CheckEdit3.Checked = True Then : sSORT1 = "A.NO_FAKTUR"
        ElseIf CheckEdit4.Checked = True Then : sSORT1 = "A.REF"
        ElseIf CheckEdit5.Checked = True Then : sSORT1 = "DATE(A.TGL)"
        ElseIf CheckEdit6.Checked = True Then : sSORT1 = "B.NAMA"
        ElseIf CheckEdit7.Checked = True Then : sSORT1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit8.Checked = True Then : sSORT1 = "F.NAMA"
        End If

        ' This is the second sort slot, with the same nine expressions in the same order, taken
        ' from CheckEdit9 to CheckEdit17.
        Dim sSORT2 As String = "''"
        If CheckEdit9.Checked = True Then : sSORT2 = "D.NAMA"
        ElseIf CheckEdit10.Checked = True Then : sSORT2 = "E.NAMA"
        ElseIf CheckEdit11.Checked = True Then : sSORT2 = "G.NAMA"
        ElseIf CheckEdit12.Checked = True Then : sSORT2 = "A.NO_FAKTUR"
        ElseIf CheckEdit13.Checked = True Then : sSORT2 = "A.REF"
        ElseIf CheckEdit14.Checked = True Then : sSORT2 = "DATE(A.TGL)"
        ElseIf CheckEdit15.Checked = True Then : sSORT2 = "B.NAMA"
        ElseIf CheckEdit16.Checked = True Then : sSORT2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit17.Checked = True Then : sSORT2 = "F.NAMA"
        End If

        ' This is the third sort slot, with the same nine choices taken from CheckEdit18 to
        ' CheckEdit26.
        Dim sSORT3 As String = "''"
        If CheckEdit18.Checked = True Then : sSORT3 = "D.NAMA"
        ElseIf CheckEdit19.Checked = True Then : sSORT3 = "E.NAMA"
        ElseIf CheckEdit20.Checked = True Then : sSORT3 = "G.NAMA"
        ElseIf CheckEdit21.Checked = True Then : sSORT3 = "A.NO_FAKTUR"
        ElseIf CheckEdit22.Checked = True Then : sSORT3 = "A.REF"
        ElseIf CheckEdit23.Checked = True Then : sSORT3 = "DATE(A.TGL)"
        ElseIf CheckEdit24.Checked = True Then : sSORT3 = "B.NAMA"
        ElseIf CheckEdit25.Checked = True Then : sSORT3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit26.Checked = True Then : sSORT3 = "F.NAMA"
        End If

        ' This is the fourth sort slot, from CheckEdit27 to CheckEdit35. Its column is written
        ' last in the INSERT below.
        Dim sSORT4 As String = "''"
        If CheckEdit27.Checked = True Then : sSORT4 = "D.NAMA"
        ElseIf CheckEdit28.Checked = True Then : sSORT4 = "E.NAMA"
        ElseIf CheckEdit29.Checked = True Then : sSORT4 = "G.NAMA"
        ElseIf CheckEdit30.Checked = True Then : sSORT4 = "A.NO_FAKTUR"
        ElseIf CheckEdit31.Checked = True Then : sSORT4 = "A.REF"
        ElseIf CheckEdit32.Checked = True Then : sSORT4 = "DATE(A.TGL)"
        ElseIf CheckEdit33.Checked = True Then : sSORT4 = "B.NAMA"
        ElseIf CheckEdit34.Checked = True Then : sSORT4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit35.Checked = True Then : sSORT4 = "F.NAMA"
        End If

        'isi tabel tantem
        BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM LREKAPJUAL")

        'ambil bon penjualan
        BELREVEX.CELLULAR.sSQL = "SELECT " & sSORT1 & " AS SORT1," & sSORT2 & " AS SORT2," & sSORT3 & " AS SORT3," & sSORT4 & " AS SORT4,B.QTY,B.SATUAN,B.TOTAL,A.DISC,A.ONGKOS,A.LAIN2,A.NETTO " & _
                                "FROM TJUALA A INNER JOIN MPELANGGAN D ON A.PELANGGAN=D.KODE INNER JOIN MSALESMAN G ON A.SALESMAN=G.KODE " & vbCrLf & _
                                "INNER JOIN MKLPPELANGGAN E ON D.KLP=E.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE INNER JOIN MGUDANG F ON B.GD=F.KODE" & vbCrLf & _
                                "LEFT JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf & _
                                "WHERE A.JFORM=2 " & vbCrLf

        ' With the second customer field empty, the range runs from the first (or '') to 'ZZZ', so
        ' only customer codes that sort at or below 'ZZZ' are included.
        If txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND (A.PELANGGAN >= '" & SqlText(txtPelanggan_d.Text) & "' AND A.PELANGGAN <= 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "AND (A.PELANGGAN >= '" & SqlText(txtPelanggan_d.Text) & "' AND A.PELANGGAN <= '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' There are three invoice cases. With only a start value, the match is exact. With both
        ' fields empty, no invoice filter is added. In every other case an inclusive range is
        ' used. So with only an end value of F010, the range runs from '' to 'F010'.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' AND A.NO_FAKTUR<='" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' DATE() strips the time of day from A.TGL, and BETWEEN includes both ends. A sale made
        ' late on the end date therefore still counts.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf

        ' An item code takes precedence and is matched together with its group, and the group
        ' prefix filter applies only when no item code is given.
        If txtKodeBarang.Text <> "" Then
            ' Both the group and the code must match, because the item picker fills the group box
            ' together with the code.
            sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' "
        Else
            ' The group filter matches every group whose INISIAL starts with the chosen group's
            ' INISIAL, so groups sharing that prefix are included too. A group with no INISIAL (an
            ' unknown code) matches that code alone.
            If txtKlpBarang.Text <> "" Then
                Dim sInisialKlp As String = BELREVEX.CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                ' For example, if the chosen group has INISIAL AK, then groups with INISIAL AK or
                ' AKB are also included, but a group with INISIAL BAK is not.
                sSQL = sSQL & IIf(sInisialKlp = "", "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' ", "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisialKlp) & "%')") & vbCrLf
            End If
        End If

        ' The part-number range applies only when a start value is given. Both bounds are
        ' inclusive, and an empty end value leaves the range open above.
        If txtPN_d.Text <> "" Then sSQL &= " AND MBARANG.PN >= '" & SqlText(txtPN_d.Text) & "' "
        If txtPN_d.Text <> "" And txtPN_s.Text <> "" Then sSQL &= " AND MBARANG.PN <= '" & SqlText(txtPN_s.Text) & "' "

        ' The salesman and warehouse filters are exact matches, added only when their box is
        ' filled.
        If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
        If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        ' The branch code counts only when bAdaToko is set. This is the same flag that makes the
        ' branch fields visible at load time, so text left in hidden fields is ignored.
        If bAdaToko = True Then
            If txtToko.Text <> "" Then
                sSQL = sSQL & "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
            End If
        End If

        Dim oDS As New DataSet
        ' The result table is named TJUALA, and every later read uses that name.
        oDS = BELREVEX.CELLULAR.GetDataSet("TJUALA", sSQL)
        ' The bar steps by one for each row. Its maximum is set only when there are rows, so with
        ' one hundred rows it reaches 100 percent on the last insert.
        frmProgress.PB.Text = 0
        frmProgress.PB.Properties.Step = 1
        frmProgress.PB.Properties.PercentView = True
        frmProgress.PB.Properties.Minimum = 0

        frmProgress.Show()

        ' With no rows, nothing is inserted. The report still opens, but over a work table that
        ' was already emptied.
        If oDS.Tables("TJUALA").Rows.Count > 0 Then
            frmProgress.PB.Properties.Maximum = oDS.Tables("TJUALA").Rows.Count

            For a = 0 To oDS.Tables("TJUALA").Rows.Count - 1
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' The values follow the column list: SORT1, SORT2, SORT3, QTY, SATUAN, TOTAL (as
                ' GROSS), DISC, ONGKOS, LAIN2, NETTO, then SORT4 last.
                sSQL = "INSERT INTO LREKAPJUAL(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,ONGKOS,LAIN2,NETTO,SORT4) VALUES ("
                ' Text values are quoted and passed through SqlText. The numeric values that
                ' follow are not quoted.
                sSQL &= "'" & SqlText(oDS.Tables("TJUALA").Rows(a).Item("SORT1").ToString) & "',"
                sSQL &= "'" & SqlText(oDS.Tables("TJUALA").Rows(a).Item("SORT2").ToString) & "',"
                sSQL &= "'" & SqlText(oDS.Tables("TJUALA").Rows(a).Item("SORT3").ToString) & "',"
                ' Numbers are converted with CDbl and written in the invariant culture, so the
                ' decimal separator is always a point. For example, 1234.5 stays 1234.5 and never
                ' becomes 1234,5 under a comma locale. A DBNull value makes CDbl raise an error,
                ' which stops the loop with the earlier rows already inserted.
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= "'" & SqlText(oDS.Tables("TJUALA").Rows(a).Item("SATUAN").ToString) & "',"
                ' The detail line TOTAL goes into the GROSS column. DISC, ONGKOS, LAIN2 and NETTO
                ' come from the header, so they repeat on every line of the same invoice.
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("TOTAL")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("ONGKOS")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("LAIN2")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= CDbl(oDS.Tables("TJUALA").Rows(a).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= "'" & SqlText(oDS.Tables("TJUALA").Rows(a).Item("SORT4").ToString) & "')"
                ' Each sales line is sent as its own INSERT statement, one round trip per row.
                BELREVEX.CELLULAR.ExecuteSQL(sSQL)
            Next
        End If
        frmProgress.Close()

        ' sRange and sIsi are paired by position. label1 gets the title, RangeTgl gets the start
        ' and end dates as dd/MM/yyyy, and NamaPerusahaan gets the company name read from MSYSTEM.
        Dim sRange() As String = {"label1", "RangeTgl", "NamaPerusahaan"}
        Dim sIsi() As String = {"REKAPITULASI PENJUALAN KANVASER", Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The layout file is loaded from the Report folder under the startup path, with sTemp
        ' still empty.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LRekapPenjualan.repx", sTemp, sRange, sIsi, "Print Rekap Penjualan Kanvaser", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Pressing Escape anywhere the form receives the key closes it.
    ''' </summary>
    Private Sub frmLapPembelian_KeyDown(ByVal sender As Object, _
                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                 Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The buttons take their icons from the main form's image list at fixed indexes. The default
    ''' date range runs from day 1 of the current month through now. The branch label and boxes are
    ''' hidden first and shown again only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapRekapJualKanvaser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapRekapJualKanvaser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ShowPrompt returns True when a row is picked, and sValues holds that row's columns in the
    ''' order of the SELECT. Index 1 is therefore KODE, not the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: customer start, customer end, salesman, invoice
    ''' start, invoice end, date start, date end, group, item, then part-number start. F1 opens the
    ''' same lookup as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the end-of-range customer lookup. Index 1 is again KODE.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman field, and F1 repeats the button's lookup.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman lookup reads index 1, which is KODE in the column order NAMA, KODE, AL1.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the invoice start field, and F1 opens the salesman lookup.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is NO_FAKTUR. When bAdaToko is set, the list keeps only invoices whose TOKO equals
    ''' sToko. The order list passed is TGL DESC, then NO_FAKTUR DESC.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the invoice end field, and F1 repeats the invoice lookup with the same branch
    ''' restriction.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the end-of-range invoice lookup. It is built like the start lookup and writes
    ''' NO_FAKTUR into the end box.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the start date, and F1 opens the invoice lookup for the end box.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TJUALA", {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date fields only pass focus on, from the start date to the end date and then to the
    ''' group.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group lookup reads index 0, which is KODE. The INISIAL shown beside it is what the
    ''' report query later uses to widen the group filter.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the item code, and F1 opens the group lookup.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The prompt columns are NAMA, PN, KLP, KODE, so indexes 2, 3 and 0 give the group, code
        ' and name. Picking an item also fills the group field, and the query matches the item on
        ' both its group and its code.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the part-number start field. F1 fills the group, code and name just like the
    ''' button.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

End Class
