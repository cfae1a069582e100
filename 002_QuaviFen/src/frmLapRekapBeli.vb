' Fills the LREKAPBELI work table from TBELIA headers joined to their TBELIB lines, MSUPPLIER and
' MBARANG, then opens the LRekapPembelian report over it. The print button first checks the user's
' warehouse access. It then turns four groups of check boxes into SQL expressions for SORT1 to
' SORT4, appends a WHERE clause built from the form's ranges, and runs one INSERT … SELECT. The
' lookup handlers fill the filter boxes through ShowPrompt, which leaves the chosen row's columns
' in sValues, and Enter moves focus down the fields in a fixed order. Globals such as
' bMultiCabang, bAdaToko, bHideHPP, sUserName and sSQL come from outside the form and decide which
' filters apply.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapRekapBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prepares a typed value to sit inside a single-quoted MySQL literal. It doubles backslashes
    ''' first, so the quotes doubled next are not read as escaped. For example O'Neil becomes
    ''' O''Neil and a\b becomes a\\b. Nothing returns Nothing unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Validates the warehouse, builds the SQL into the shared sSQL, refills LREKAPBELI and shows
    ''' the report. The whole WHERE clause is assembled as text, so the order of the appended pieces
    ''' must keep every AND after the first WHERE.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The warehouse check runs only when a warehouse is typed, on a single-branch setup, when
        ' MSYSTEM.MLOGIN_GD is "0", and for users other than ADMINISTRATOR (compared
        ' case-insensitively). The user passes with an MLOGIN_GD row for that exact GD or a row
        ' with GD='SG'. Otherwise the method stops before any table is touched.
        If txtGD.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") Then
                            If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim tmpRptUrut As String = ""

        ' Each of the four groups maps eight check boxes to the same eight SQL expressions, and
        ' the first checked box in If order wins. With none checked the literal '' is used, so the
        ' SORT column is an empty string on every row.
        Dim RptSortBedaSupp As String = "''"
        If CheckEdit0.Checked = True Then
            RptSortBedaSupp = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            ' A correlated subquery, so each line gets its supplier group's name, or NULL when
            ' MKLPSUPPLIER has no matching code.
            RptSortBedaSupp = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            RptSortBedaSupp = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked = True Then
            RptSortBedaSupp = "A.REF"
        ElseIf CheckEdit4.Checked = True Then
            ' Formatted as year/month/day text so that sorting the text column matches date order.
            RptSortBedaSupp = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit5.Checked = True Then
            RptSortBedaSupp = "B.NAMA"
        ElseIf CheckEdit6.Checked = True Then
            RptSortBedaSupp = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit7.Checked = True Then
            RptSortBedaSupp = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Dim RptSortStlhSupp As String = "''"
        If CheckEdit8.Checked = True Then
            RptSortStlhSupp = "MSUPPLIER.NAMA"
        ElseIf CheckEdit9.Checked = True Then
            RptSortStlhSupp = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit10.Checked = True Then
            RptSortStlhSupp = "A.NO_FAKTUR"
        ElseIf CheckEdit11.Checked = True Then
            RptSortStlhSupp = "A.REF"
        ElseIf CheckEdit12.Checked = True Then
            RptSortStlhSupp = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit13.Checked = True Then
            RptSortStlhSupp = "B.NAMA"
        ElseIf CheckEdit14.Checked = True Then
            RptSortStlhSupp = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit15.Checked = True Then
            RptSortStlhSupp = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Dim RptSortSum As String = "''"
        If CheckEdit16.Checked = True Then
            RptSortSum = "MSUPPLIER.NAMA"
        ElseIf CheckEdit17.Checked = True Then
            RptSortSum = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit18.Checked = True Then
            RptSortSum = "A.NO_FAKTUR"
        ElseIf CheckEdit19.Checked = True Then
            RptSortSum = "A.REF"
        ElseIf CheckEdit20.Checked = True Then
            RptSortSum = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit21.Checked = True Then
            RptSortSum = "B.NAMA"
        ElseIf CheckEdit22.Checked = True Then
            RptSortSum = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit23.Checked = True Then
            RptSortSum = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Dim RptSortRata2 As String = "''"
        If CheckEdit24.Checked = True Then
            RptSortRata2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit25.Checked = True Then
            RptSortRata2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit26.Checked = True Then
            RptSortRata2 = "A.NO_FAKTUR"
        ElseIf CheckEdit27.Checked = True Then
            RptSortRata2 = "A.REF"
        ElseIf CheckEdit28.Checked = True Then
            RptSortRata2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit29.Checked = True Then
            RptSortRata2 = "B.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            RptSortRata2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit31.Checked = True Then
            RptSortRata2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Empties the work table first, so the report shows only the rows inserted by this run.
        ExecuteSQL("DELETE FROM LREKAPBELI")
        sSQL = "INSERT INTO LREKAPBELI(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,ONGKOS,PPN,LAIN2,NETTO,SORT4,RATA2)" & vbCrLf
        ' The outer query takes each line from the derived table T1 and adds RATA2 = NETTO/QTY.
        ' Columns are matched to the INSERT list by position, so DISC_BAPAK lands in DISC and HPPN
        ' in PPN. Example: QTY 4 and NETTO 1000 give RATA2 250.
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.QTY AS QTY,T1.SATUAN AS SATUAN,T1.GROSS AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.ONGKOS AS ONGKOS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO,T1.SORT4,(T1.NETTO/T1.QTY) AS RATA2 FROM(" & vbCrLf
        ' NETTO per line is TOTAL − HDISC + HPPN + HONGKOS + HLAIN2, with each missing amount
        ' counted as 0. Example: TOTAL 1000, HDISC 100, HPPN 90, HONGKOS 10 and HLAIN2 NULL give
        ' 1000 − 100 + 90 + 10 + 0 = 1000. The four chosen sort expressions are spliced in here as
        ' raw SQL.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & RptSortBedaSupp & " AS SORT1," & RptSortStlhSupp & " AS SORT2," & RptSortSum & " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(B.HDISC,0) AS DISC_BAPAK,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HONGKOS,0) AS ONGKOS,IFNULL(B.HLAIN2,0) AS LAIN2,B.TOTAL-IFNULL(B.HDISC,0)+IFNULL(B.HPPN,0)+IFNULL(B.HONGKOS,0)+IFNULL(B.HLAIN2,0) AS NETTO," & RptSortRata2 & " AS SORT4 FROM TBELIA A" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' Inner joins drop any line whose supplier or item (KLP plus KODE) has no master row.
        ' MBARANG is joined so the part-number filter can test MBARANG.PN.
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf

        ' With both supplier boxes empty, the range becomes '' to 'ZZZ'. In every other case the
        ' two boxes are used exactly as typed.
        If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & "ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
        End If

        ' Invoice numbers follow the same rule: both empty gives '' to 'ZZZ', otherwise the typed
        ' bounds are used.
        If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & "ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        ' Both ends of the date range are inclusive. Only the calendar day of A.TGL is compared,
        ' so every entry on the end day counts.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd 23:59:59") & "') " & vbCrLf

        ' A chosen item is filtered by group and code together. Picking an item through the prompt
        ' also fills txtKlpBarang, so both values match the MBARANG row.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group chosen, every group whose INISIAL starts with that group's INISIAL
            ' is included. A group with no INISIAL (an unknown code) matches that code alone.
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim rsTmp As New DataSet
                ' The constant test on sInisial returns no rows when the group's INISIAL is empty.
                ' The single-code filter below is then used instead of the prefix list.
                rsTmp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInisial & "%' AND '" & SqlText(sInisial) & "'<>''")
                If rsTmp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Builds a comma-separated IN list from the returned codes. For example, rows
                    ' K1 and K2 give B.KLP IN ( 'K1','K2').
                    sSQL = sSQL & " AND B.KLP IN ( "
                    For i As Integer = 0 To rsTmp.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & rsTmp.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        If i <> rsTmp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                Else
                    sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
        End If

        ' Part-number filter: a lone lower bound matches exactly, or with LIKE if it holds %. Two
        ' empty boxes skip the filter. Otherwise BETWEEN is used, but a % in the lower bound
        ' switches to LIKE and the upper bound is ignored.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            GoTo NEXT_LINE01
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If
NEXT_LINE01:

        ' A typed warehouse filters by that code alone. With none typed, the same single-branch,
        ' MLOGIN_GD = "0" and non-administrator conditions as the access check apply. A user
        ' without a GD='SG' row then sees only the warehouses listed for them in MLOGIN_GD.
        If txtGD.Text <> "" Then
            sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        Else
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL = sSQL & "AND B.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If

        If txtRef.Text <> "" Then
            ' An empty upper reference falls back to the lower one, so a single reference becomes
            ' an exact match.
            sSQL = sSQL & " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If

        ' The branch filter applies only when bAdaToko is set. That flag is also what makes the
        ' branch controls visible on load.
        If bAdaToko And txtToko.Text <> "" Then
            sSQL = sSQL & "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
        End If

        ' Closes the derived table T1 that the outer SELECT reads.
        sSQL = sSQL & ") T1" & vbCrLf

        BELREVEX.CELLULAR.ExecuteSQL(sSQL)

        ' When bHideHPP is False, every money column in the work table is set to 0. The report
        ' then keeps quantities and sort keys but shows no amounts.
        If Not bHideHPP Then
            ExecuteSQL("UPDATE LREKAPBELI SET GROSS=0,DISC=0,ONGKOS=0,PPN=0,LAIN2=0,NETTO=0,RATA2=0")
        End If

        ' Parameter names and values pair by index. RangeTgl is shown as dd/MM/yyyy - dd/MM/yyyy,
        ' and NamaPerusahaan is read from MSYSTEM.
        Dim ParamName As String() = New String() {"RangeTgl", "NamaPerusahaan"}
        Dim ParamValue As String() = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPembelian.repx", tmpRptUrut, ParamName, ParamValue, "Print Rekap Pembelian", False, True, "", "", Nothing, Nothing,
                                    ModuleProject.eJTrans.Master, "", False, 1.0R, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapRekapBeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list. It defaults the date range to the
    ''' first day of the current month through now, and shows the branch fields only when bAdaToko
    ''' is set.
    ''' </summary>
    Private Sub frmLapRekapBeli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapBeli_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' ShowPrompt returns True when a row is picked. sValues then holds that row's columns in
        ' SELECT order, so index 1 is KODE.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp_d.Text = sValues(1)
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter moves focus along a fixed chain: supplier from, supplier to, invoice from, invoice
        ' to, both dates, item group, item code, then part number. F1 opens the same lookup as the
        ' button.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp_s.Text = sValues(1)

    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                             New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice lookup lists TBELIA joined to its supplier. When bAdaToko is set, it is
        ' limited to rows whose TOKO equals sToko, and the fifth argument becomes True. sValues(0)
        ' is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                        IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                        IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                        New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                        IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                        IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                        New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                        IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                        IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                        New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                            IIf(Not bAdaToko, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                            IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                            New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Index 0 of the picked row is KODE, the group code that the item-group filter compares
        ' against B.KLP.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                        False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                                                       False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item lookup returns NAMA, PN, KLP and KODE in that order. Indexes 2, 3 and 0 fill
        ' the group, code and name boxes, so the group and code used in the filter stay
        ' consistent.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                        False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            ' Same lookup as the button. Filling txtKlpBarang here replaces any group typed
            ' earlier, because the item filter tests group and code together.
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                             False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

End Class
