' Builds the opening-stock recap report. The print button first checks the user's warehouse
' access. It then turns the four sort-group choices into SQL expressions and rebuilds the
' LREKAPBELI table from opening-stock headers and lines, filtered by the form's ranges. Finally it
' opens the LRekapPersediaanAwal report layout with a date-range caption and the company name. The
' other handlers fill the filter boxes from lookup prompts (F1 or the edit button), and Enter
' moves focus through the boxes in a fixed chain. Every value taken from a filter box passes
' through SqlText before it is joined into SQL.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks warehouse access, runs one INSERT ... SELECT that refills LREKAPBELI, then shows the
    ''' report. The access check runs only when a warehouse is typed, the install is not
    ''' multi-branch, the MSYSTEM setting MLOGIN_GD reads "0" and the user is not ADMINISTRATOR.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        If txtGD.Text <> "" Then
            If Not bMultiCabang = True Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        ' The user passes if MLOGIN_GD links them to the typed warehouse or to GD
                        ' 'SG'. Otherwise the message below is shown and no report is built.
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sReportPath As String = ""
        ' Each sort group defaults to the SQL literal '' so that an unchecked group still yields a
        ' valid column, giving every row the same empty value.
        Dim colSort1 As String = "''"

        ' The first checked box wins, in the order tested. For example, with CheckEdit2 checked
        ' SORT1 becomes the invoice number, and CheckEdit3 is ignored even if it is also checked.
        ' The expressions use the aliases A (header), B (line) and MSUPPLIER from the query built
        ' below, so they only work inside that FROM.
        If CheckEdit0.Checked = True Then
            colSort1 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            colSort1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            colSort1 = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked = True Then
            colSort1 = "A.REF"
        ElseIf CheckEdit4.Checked = True Then
            ' Dates are formatted year/month/day so that a text sort on this value still follows
            ' calendar order.
            colSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit5.Checked = True Then
            colSort1 = "B.NAMA"
        ElseIf CheckEdit6.Checked = True Then
            ' The group value is "code - name", so rows order by group code first.
            colSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit7.Checked = True Then
            colSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' SORT2, SORT3 and SORT4 repeat the same eight choices and the same '' default. They read
        ' from CheckEdit8 to 15, 16 to 23 and 24 to 31 respectively.
        Dim colSort2 As String = "''"
        If CheckEdit8.Checked = True Then
            colSort2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit9.Checked = True Then
            colSort2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit10.Checked = True Then
            colSort2 = "A.NO_FAKTUR"
        ElseIf CheckEdit11.Checked = True Then
            colSort2 = "A.REF"
        ElseIf CheckEdit12.Checked = True Then
            colSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit13.Checked = True Then
            colSort2 = "B.NAMA"
        ElseIf CheckEdit14.Checked = True Then
            colSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit15.Checked = True Then
            colSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Dim colSort3 As String = "''"
        If CheckEdit16.Checked = True Then
            colSort3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit17.Checked = True Then
            colSort3 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit18.Checked = True Then
            colSort3 = "A.NO_FAKTUR"
        ElseIf CheckEdit19.Checked = True Then
            colSort3 = "A.REF"
        ElseIf CheckEdit20.Checked = True Then
            colSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit21.Checked = True Then
            colSort3 = "B.NAMA"
        ElseIf CheckEdit22.Checked = True Then
            colSort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit23.Checked = True Then
            colSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Dim colSort4 As String = "''"
        If CheckEdit24.Checked = True Then
            colSort4 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit25.Checked = True Then
            colSort4 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit26.Checked = True Then
            colSort4 = "A.NO_FAKTUR"
        ElseIf CheckEdit27.Checked = True Then
            colSort4 = "A.REF"
        ElseIf CheckEdit28.Checked = True Then
            colSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit29.Checked = True Then
            colSort4 = "B.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            colSort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit31.Checked = True Then
            colSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Empties LREKAPBELI first so the table holds only this run's rows, since the INSERT below
        ' adds to it rather than replacing it.
        ExecuteSQL("DELETE FROM LREKAPBELI")
        ' The INSERT fills columns by position, so the outer SELECT's DISC_BAPAK lands in DISC and
        ' HPPN lands in PPN. Reordering either list shifts values into the wrong columns.
        sSQL = "INSERT INTO LREKAPBELI(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,ONGKOS,PPN,LAIN2,NETTO,SORT4,RATA2)" & vbCrLf
        ' RATA2 is the net value per unit: for example, NETTO 150000 over QTY 3 gives 50000.
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.QTY AS QTY,T1.SATUAN AS SATUAN,T1.GROSS AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.ONGKOS AS ONGKOS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO,T1.SORT4,(T1.NETTO/T1.QTY) AS RATA2 FROM(" & vbCrLf
        ' Discount, tax, shipping and other costs are fixed at 0 here, and both GROSS and NETTO
        ' take the line TOTAL, so gross equals net for every row.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & colSort1 & " AS SORT1," & colSort2 & " AS SORT2," & colSort3 & " AS SORT3,B.QTY,B.SATUAN,B.TOTAL AS GROSS,0 AS DISC_BAPAK,0 AS HPPN,0 AS ONGKOS,0 AS LAIN2,B.TOTAL AS NETTO," & colSort4 & " AS SORT4 FROM TPERSEDIAANAWALA A" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        ' The inner joins drop any header without a matching supplier, any line without a header,
        ' and any line whose group and code are missing from MBARANG. The MBARANG join is also
        ' what the part number filter below depends on.
        sSQL = sSQL & "INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' When the upper supplier box is empty, the range runs from the lower box up to 'ZZZ'.
        If txtSupp_s.Text = "" Then
            ' With both boxes empty this becomes BETWEEN '' AND 'ZZZ', which takes every code that
            ' sorts at or below 'ZZZ'.
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
        End If
        ' Invoice numbers follow the same rule: an empty upper box means up to 'ZZZ'.
        If txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' DATE(A.TGL) drops the time of day, so a row stamped late on the end date still falls
        ' inside the range.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd 23:59:59") & "') " & vbCrLf

        Dim aReportParams() As String
        Dim aValuesParams() As String

        ' A product code filters on both group and code. A group alone widens to every group whose
        ' INISIAL starts with that group's INISIAL, so INISIAL "A" also takes "A1" and "AB". A group
        ' with no INISIAL (an unknown code) matches that code alone.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                Dim oRs3 As New DataSet
                oRs3 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%' AND '" & SqlText(sInisial) & "'<>''")
                If oRs3.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' For example, matching codes 01 and 07 give " AND B.KLP IN ( '01','07')". The
                    ' comma is skipped after the last code.
                    sSQL = sSQL & " AND B.KLP IN ( "
                    For X As Integer = 0 To oRs3.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & oRs3.Tables("MKLPBARANG").Rows(X)("KODE") & "'"
                        If X <> oRs3.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                Else
                    sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
        End If

        ' When only the lower part number box is filled, it is an exact match, or a LIKE pattern
        ' when it holds %. For example, "AB%" takes every PN starting with AB.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

        Else
            ' When an upper value is given, a % in the lower box still makes this a LIKE on the
            ' lower box alone, and the upper box is not used. Otherwise it is a BETWEEN range, and
            ' an empty lower box gives BETWEEN '' AND the upper value.
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If

        ' A chosen warehouse limits lines to that warehouse. With none chosen, the same branch,
        ' setting and user conditions as the access check apply: users without an 'SG' row see
        ' only warehouses listed for them in MLOGIN_GD, and everyone else sees all.
        If txtGD.Text <> "" Then
            sSQL = sSQL & "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        Else
            If Not bMultiCabang = True Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND B.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If

        ' The reference range applies only when the lower box is filled; an empty upper box
        ' becomes 'ZZZ'.
        If txtRef.Text <> "" Then
            sSQL = sSQL & " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & If(txtRef_s.Text = "", "ZZZ", SqlText(txtRef_s.Text)) & "' " & vbCrLf
        End If

        ' The store filter needs both the store feature turned on and a store code typed.
        If bAdaToko = True And txtToko.Text <> "" Then
            sSQL = sSQL & "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
        End If
        ' Closes the derived table T1 that the outer SELECT and its RATA2 division read from.
        sSQL = sSQL & ") T1" & vbCrLf
        ExecuteSQL(sSQL)

        ' When bHideHPP is False, every money column in the rebuilt rows, RATA2 included, is set
        ' to 0, leaving only quantities, units and sort values.
        If bHideHPP = False Then
            ExecuteSQL("UPDATE LREKAPBELI SET GROSS=0,DISC=0,ONGKOS=0,PPN=0,LAIN2=0,NETTO=0,RATA2=0")
        End If

        ' Names and values pair by index. RangeTgl gets both dates as dd/MM/yyyy joined by " - ",
        ' and NamaPerusahaan gets the company name from MSYSTEM.
        aReportParams = New String() {"RangeTgl", "NamaPerusahaan"}
        aValuesParams = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The layout file is loaded from the Report folder under the program's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPersediaanAwal.repx", sReportPath, aReportParams, aValuesParams, "Print Rekap Persediaan Awal", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapRekapAwal_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapAwal_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the present moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The store controls start hidden and are shown only when bAdaToko is True, which matches
        ' the store filter applied when printing.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapAwal_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

#Region "Supplier"
    ''' <summary>
    ''' Both supplier boxes use the same prompt. sValues(1) lines up with KODE, the second column of
    ''' the prompt query, so the box receives the supplier code, not the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus down the chain: lower supplier, upper supplier, lower invoice, upper
    ''' invoice, start date, end date, group, item, part number. F1 opens the same prompt as the
    ''' edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub
#End Region

#Region "Faktur"
    ''' <summary>
    ''' The invoice prompt lists purchase headers from TBELIA, newest first, limited to the current
    ''' store sToko when bAdaToko is on. sValues(0) is NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

#Region "Kelompok Barang"
    ''' <summary>
    ''' The group prompt returns KODE as sValues(0), the code whose INISIAL the group filter in
    ''' SimpleButton1_Click looks up.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

#Region "Barang"
    ''' <summary>
    ''' Picking an item fills the group, code and name boxes together from prompt columns 2, 3 and
    ''' 0, so the code filter gets the group that belongs with it.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub


    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns an empty string for Nothing. Otherwise MySqlHelper.EscapeString escapes quotes and
    ''' backslashes, so a quote in the input does not end the surrounding SQL literal early.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

End Class
