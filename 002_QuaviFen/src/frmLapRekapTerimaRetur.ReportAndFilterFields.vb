' Builds a summary report of received purchase returns from the filter and grouping choices on
' this form. The print button clears LREKAPBELI and refills it with one INSERT…SELECT over
' TTERIMARETURA, TTERIMARETURB, MSUPPLIER and MBARANG. It then opens the LRekapTerimaRetur.repx
' layout with a date-range and company-name parameter. Four groups of check boxes choose the SQL
' expressions for SORT1 to SORT4, and the text boxes add WHERE conditions. The other handlers fill
' those boxes from lookup prompts (button click or F1) and move focus with Enter.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Partial Public Class frmLapRekapTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds and runs the whole report query, then shows the report. The statement is assembled in
    ''' the shared sSQL string, so every filter below appends to the text already there, and the
    ''' closing ") T1" and GROUP BY must come after them.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim RptFileName As String
        Dim aPar() As String
        Dim aNilai() As String
        Dim sFilter$ = ""
        ' Each level defaults to the SQL literal '' when none of its boxes is checked. That level
        ' then has the same empty value on every row and does not split the summary.
        Dim sOpt1$ = "''"
        Dim sOpt2$ = "''"
        Dim sOpt3$ = "''"
        'Option 1 ============================================================
        If CheckEdit0.Checked = True Then
            sOpt1 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            sOpt1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            sOpt1 = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked = True Then
            sOpt1 = "A.REF"
        ElseIf CheckEdit4.Checked = True Then
            sOpt1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit5.Checked = True Then
            sOpt1 = "B.NAMA"
        ElseIf CheckEdit6.Checked = True Then
            sOpt1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit7.Checked = True Then
            sOpt1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        'Option 2 ============================================================
        If CheckEdit8.Checked = True Then
            sOpt2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit9.Checked = True Then
            sOpt2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit10.Checked = True Then
            sOpt2 = "A.NO_FAKTUR"
        ElseIf CheckEdit11.Checked = True Then
            sOpt2 = "A.REF"
        ElseIf CheckEdit12.Checked = True Then
            sOpt2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit13.Checked = True Then
            sOpt2 = "B.NAMA"
        ElseIf CheckEdit14.Checked = True Then
            sOpt2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit15.Checked = True Then
            sOpt2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        'Option 3 ============================================================
        If CheckEdit16.Checked = True Then
            sOpt3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit17.Checked = True Then
            sOpt3 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit18.Checked = True Then
            sOpt3 = "A.NO_FAKTUR"
        ElseIf CheckEdit19.Checked = True Then
            sOpt3 = "A.REF"
        ElseIf CheckEdit20.Checked = True Then
            sOpt3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit21.Checked = True Then
            sOpt3 = "B.NAMA"
        ElseIf CheckEdit22.Checked = True Then
            sOpt3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit23.Checked = True Then
            sOpt3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If
        'Option 4 ============================================================
        Dim sSort As String = "''"
        ' SORT4 is chosen from the same eight expressions, ending up in the last column of
        ' LREKAPBELI and in the GROUP BY.
        If CheckEdit24.Checked = True Then
            sSort = "MSUPPLIER.NAMA"
        ElseIf CheckEdit25.Checked = True Then
            sSort = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit26.Checked = True Then
            sSort = "A.NO_FAKTUR"
        ElseIf CheckEdit27.Checked = True Then
            sSort = "A.REF"
        ElseIf CheckEdit28.Checked = True Then
            ' The date is sorted as year-first text, so the order is chronological, as in the
            ' date grouping options.
            sSort = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit29.Checked = True Then
            sSort = "B.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            sSort = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit31.Checked = True Then
            sSort = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Every run first empties LREKAPBELI, so the report shows only the rows inserted by this
        ' click and never leftovers from an earlier run.
        ExecuteSQL("DELETE FROM LREKAPBELI")
        ' The INSERT columns are matched by position, not name. DISC_BAPAK fills DISC and the
        ' summed HPPN fills PPN, and SATUAN is always stored as ''.
        sSQL = "INSERT INTO LREKAPBELI(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,ONGKOS,PPN,LAIN2,NETTO,SORT4)" + vbCrLf
        sSQL += "SELECT T1.SORT1,T1.SORT2,T1.SORT3,SUM(T1.QTY) AS QTY,'' AS SATUAN,SUM(T1.GROSS) AS GROSS,SUM(T1.DISC_BAPAK) AS DISC_BAPAK,SUM(T1.ONGKOS) AS ONGKOS,SUM(T1.HPPN) AS PPN,SUM(T1.LAIN2) AS LAIN2,SUM(T1.NETTO) AS NETTO,T1.SORT4 FROM(" + vbCrLf
        ' NETTO per line is TOTAL - HDISC + HPPN + HONGKOS + HLAIN2, with each NULL treated as 0
        ' so one missing part cannot make the whole sum NULL. For example, TOTAL 100000, HDISC
        ' 5000, HPPN 10500, HONGKOS 2000 and HLAIN2 NULL give 100000 - 5000 + 10500 + 2000 + 0 =
        ' 107500.
        sSQL += "SELECT A.NO_FAKTUR,B.NAMA," + sOpt1 + " AS SORT1," + sOpt2 + " AS SORT2," + sOpt3 + " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(B.HDISC,0) AS DISC_BAPAK,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HONGKOS,0) AS ONGKOS,IFNULL(B.HLAIN2,0) AS LAIN2,B.TOTAL-IFNULL(B.HDISC,0)+IFNULL(B.HPPN,0)+IFNULL(B.HONGKOS,0)+IFNULL(B.HLAIN2,0) AS NETTO," + sSort + " AS SORT4 FROM TTERIMARETURA A" + vbCrLf
        sSQL += "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" + vbCrLf
        sSQL += "INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
        ' The MBARANG join needs both KLP and KODE to match. It provides MBARANG.PN for the PN
        ' filter, and, being an inner join, it also drops detail lines with no matching MBARANG
        ' row.
        sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" + vbCrLf
        'Supplier
        If txtSupp_s.Text = "" Then
            ' With no upper supplier code, 'ZZZ' is used as the top of the BETWEEN range. Codes
            ' that sort above it are left out, and an empty lower box makes the range start at ''.
            sSQL += "WHERE (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND 'ZZZ') " + vbCrLf
        Else
            sSQL += "WHERE (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "') " + vbCrLf
        End If
        'Faktur
        If txtFaktur_s.Text = "" Then
            ' The NO_FAKTUR range follows the same rule as the supplier range: an empty upper box
            ' falls back to 'ZZZ'.
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND 'ZZZ') " + vbCrLf
        Else
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "') " + vbCrLf
        End If
        'Range Tgl
        sSQL += "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd 23:59:59") & "') " + vbCrLf
        'Barang
        If txtKodeBarang.Text <> "" Then
            ' A chosen item filters on both B.KLP and B.KODE, so txtKlpBarang must hold that
            ' item's group. The item prompt fills both boxes for that reason, and the group
            ' expansion below is skipped.
            sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " + vbCrLf
        Else
            'Tambah Filter Sub Kelompok
            If txtKlpBarang.Text <> "" Then
                ' With only a group chosen, its INISIAL is read and every MKLPBARANG row whose
                ' INISIAL starts with that text is included. For example, INISIAL 'AB' also takes
                ' in groups with INISIAL 'AB1' or 'ABX'. If no rows come back, no group condition
                ' is added at all.
                Dim InisialKLP As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DS_KLP As New DataSet
                DS_KLP = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(InisialKLP) & "%'")
                If DS_KLP.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL += " AND B.KLP IN ( "
                    ' Each code is quoted and followed by a comma except the last. Codes 01 and 02
                    ' give " AND B.KLP IN ( '01','02')".
                    For i As Integer = 0 To DS_KLP.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL += "'" & DS_KLP.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> DS_KLP.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL += ","
                        End If
                    Next
                    sSQL += ")" + vbCrLf
                End If
            End If
        End If
        'PN
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL += "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            ' The jump to SKIP_PN adds no PN condition, leaving the query unchanged.
            GoTo SKIP_PN
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL += "AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' "
            End If
        End If
SKIP_PN:
        'Gudang
        If txtGD.Text <> "" Then
            ' The warehouse filter works on the detail line's B.GD, not on the header, so one
            ' document can be partly included.
            sSQL += "AND B.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " + vbCrLf
        End If
        'Toko
        If bAdaToko = True Then
            ' The store condition is applied only when bAdaToko is set, which matches the form
            ' showing txtToko only in that case.
            If txtToko.Text <> "" Then
                sSQL += "AND A.CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "' " + vbCrLf
            End If
        End If

        ' This closes the derived table T1 opened in the outer SELECT, and the GROUP BY that
        ' follows works on T1's columns.
        sSQL += ") T1" + vbCrLf
        ' Lines of one invoice that share all sort keys are combined into one row here, with
        ' quantity and amounts summed, so the outer SELECT list and this GROUP BY have to stay in
        ' step.
        sSQL += "GROUP BY T1.NO_FAKTUR,T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4" + vbCrLf
        ' This one statement computes and stores all report rows. Nothing is inserted row by row
        ' from the application.
        ExecuteSQL(sSQL)
        ' When bHideHPP is False, every amount column in LREKAPBELI is set to 0 after the insert,
        ' leaving only QTY and the sort values with meaningful content.
        If bHideHPP = False Then
            'Kosongkan Data Yang Tidak Boleh Tampil
            ExecuteSQL("UPDATE LREKAPBELI SET GROSS=0,DISC=0,ONGKOS=0,PPN=0,LAIN2=0,NETTO=0")
        End If
        ' The parameter names are paired with aNilai by index, so both arrays must stay in the
        ' same order and length.
        aPar = New String() {"RangeTgl", "NamaPerusahaan"}
        ' RangeTgl is shown as day/month/year, for example 01/03/yyyy - 17/03/yyyy, regardless of
        ' the yyyy/MM/dd form used in the query. The company name is read from MSYSTEM with no
        ' condition.
        aNilai = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout is loaded from the Report folder under the application's startup path.
        ' sFilter stays empty because all filtering has already been done when LREKAPBELI was
        ' filled.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapTerimaRetur.repx", sFilter, aPar, aNilai, "Print Rekap Terima Retur Pembelian", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Pressing Escape anywhere on the form closes it, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapRekapTerimaRetur_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets button images from the main form's image list and sets the default date range from day
    ''' 1 of the current month to now. It shows the store controls only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapRekapTerimaRetur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' Focus starts at the first box of the Enter chain, which continues through supplier,
        ' NO_FAKTUR, dates, group, item and PN.
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapTerimaRetur_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Closes the form without building the report.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The supplier prompt lists NAMA, KODE, AL1. Index 1 of sValues is read because KODE is the
    ''' second column of that query, so the range compares supplier codes, not names.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper supplier box, and F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper bound of the supplier range with KODE, the second prompt column, as for the
    ''' lower box.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the lower NO_FAKTUR box, and F1 opens the supplier prompt.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The NO_FAKTUR prompt lists headers newest first by TGL and then NO_FAKTUR. When bAdaToko is
    ''' set, the list is limited to A.TOKO = sToko and the fourth argument becomes True. Index 0 is
    ''' NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper NO_FAKTUR box, and F1 repeats the prompt used by the button.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper NO_FAKTUR bound with the same store-aware prompt and column 0.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date, and F1 opens the NO_FAKTUR prompt.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt returns KODE at index 0. That code is later used to look up INISIAL for the
    ''' group expansion.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the item box, and F1 opens the group prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an item sets the group, code and name together, from columns KLP (index 2), KODE
    ''' (index 3) and NAMA (index 0). This keeps the KLP/KODE pair used in the item filter
    ''' consistent.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the lower PN box, and F1 runs the same item prompt as the button, filling the
    ''' same three boxes.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The PN prompt returns PN at index 0. A value picked here never contains % unless it is
    ''' stored that way, so it is matched exactly or used as a range start.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper PN box, and F1 opens the PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper PN bound from column 0. It is used only when the lower box has no %.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
End Class
