' Builds the filter for the supplier service-return report and opens it, optionally generating
' serial numbers for the matching returns first. The print button turns the entered criteria into
' a bracketed report filter expression and passes it to ShowReportRibbon. When serial numbers are
' requested, CreateSN first rebuilds the same criteria as a SQL WHERE clause over qry_freturbeli2
' and calls a stored procedure once per matching invoice. Lookup fields fill themselves from
' ShowPrompt through the shared sValues array, and code fields show their names through
' GetFieldValue. The shared sSQL is overwritten by both CreateSN and the invoice prompts.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Public Class frmLapReturServiceSupp

    ''' <summary>
    ''' Doubles each single quote so a typed value cannot close the quoted literal in the report
    ''' filter expression; for example O'Neil becomes O''Neil. Nothing passes through unchanged.
    ''' </summary>
    Private Function EscFilter(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Escapes a value for SQL sent to the database: backslashes are doubled first, then single
    ''' quotes, so a\b' becomes a\\b''. Nothing passes through unchanged. Used for every
    ''' GetFieldValue, GetDataSet and CreateSN clause, while EscFilter serves the report filter.
    ''' </summary>
    Private Function EscSql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each criterion adds a clause only when its fields are filled. Every clause after the date
    ''' range starts with AND, so the date clause must come first for the expression to read as one
    ''' condition.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim myFilter As String = ""

        ' Index 0 filters on the transaction date and index 1 on the due date. The upper bound is
        ' given 23:59:59 so that rows timed during the last selected day still fall inside the
        ' range.
        If cboKriteria.SelectedIndex = 0 Then
            myFilter &= " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If

        If cboKriteria.SelectedIndex = 1 Then
            myFilter &= " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"
        End If

        ' One filled start code gives an exact match, two empty codes add nothing, and any other
        ' combination gives an inclusive range. With only the end code filled, the start is '' and
        ' the range runs from the lowest code up to the end.
        If (txtSupp_d.Text <> "" And txtSupp_s.Text = "") Then
            myFilter = myFilter + "AND [SUPP] = '" & EscFilter(txtSupp_d.Text) & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then

        Else
            myFilter = myFilter + "AND ([SUPP] >= '" & EscFilter(txtSupp_d.Text) & "' AND [SUPP] <= '" & EscFilter(txtSupp_s.Text) & "') "
        End If

        ' Unlike the supplier, a lone start invoice number is an open lower bound (>=), not an
        ' exact match, so it selects that invoice and every later number.
        If (txtFaktur_d.Text <> "" And txtFaktur_s.Text = "") Then
            myFilter &= " AND [NO_FAKTUR]>='" & EscFilter(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            'Do Nothing for Code Improvement

        Else
            myFilter &= " AND ([NO_FAKTUR]>='" & EscFilter(txtFaktur_d.Text) & "' AND [NO_FAKTUR]<='" & EscFilter(txtFaktur_s.Text) & "') "
        End If

        ' A chosen item code is matched together with its group code, because the item prompt
        ' fills both fields.
        If txtKodeBarang.Text <> "" Then
            myFilter = myFilter & " AND [KLP] = '" & EscFilter(txtKlpBarang.Text) & "' AND [KODE] = '" & EscFilter(txtKodeBarang.Text) & "' "
        Else
            If txtKlpBarang.Text <> "" Then
                ' With only a group chosen, its INISIAL is read so that every group whose initial
                ' starts with it is included too. For example, initial AB also pulls in groups
                ' with initials AB1 or ABX.
                Dim sNama As String = GetFieldValue("MKLPBARANG", "KODE='" & EscSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim mySet As DataSet = New DataSet()
                mySet = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscSql(sNama) & "%'")
                ' When no group matches the prefix, no group clause is added and the report is not
                ' narrowed by group.
                If mySet.Tables("MKLPBARANG").Rows.Count > 0 Then
                    myFilter &= " AND [KLP] IN ( "
                    Dim i As Integer = 0
                    ' Each code is quoted, and a comma is added after every code except the last,
                    ' giving for example [KLP] IN ( 'A','B').
                    For i = 0 To mySet.Tables("MKLPBARANG").Rows.Count - 1
                        myFilter = myFilter & "'" & mySet.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If (i <> mySet.Tables("MKLPBARANG").Rows.Count - 1) Then
                            myFilter &= ","
                        End If
                    Next
                    myFilter &= ")"
                End If
            End If

        End If

        ' A % in the start P/N makes it a LIKE pattern and the end P/N is then ignored. Otherwise
        ' a lone start is an exact match and two values give an inclusive BETWEEN.
        If (txtPN_d.Text <> "" And txtPN_s.Text = "") Then
            If txtPN_d.Text.Contains("%") Then
                myFilter = myFilter & " AND [PN] LIKE '" & EscFilter(txtPN_d.Text) & "' "
            Else
                myFilter = myFilter & " AND [PN]='" & EscFilter(txtPN_d.Text) & "' "
            End If

        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

        Else
            If txtPN_d.Text.Contains("%") Then
                myFilter = myFilter & " AND [PN] LIKE '" & EscFilter(txtPN_d.Text) & "' "
            Else
                ' This branch also runs when only the end P/N is filled, in which case the range
                ' starts at ''.
                myFilter = myFilter & " AND [PN] BETWEEN ('" & EscFilter(txtPN_d.Text) & "', '" & EscFilter(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If

        If txtGD.Text <> "" Then
            myFilter = myFilter & " AND [GD] = '" & EscFilter(txtGD.Text) & "' "
        End If

        ' Index 1 keeps only lines whose price is zero; any other index leaves prices unfiltered.
        If cboHargaNol.SelectedIndex = 1 Then
            myFilter &= " AND [HARGA] = 0 "
        End If

        ' The reference range is applied only when the first reference is filled; its upper bound
        ' comes from txtRef_s, or is the first reference when txtRef_s is empty.
        If txtRef.Text <> "" Then
            myFilter = myFilter & " AND [REF] BETWEEN ('" & EscFilter(txtRef.Text) & "', '" & EscFilter(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "') "
        End If
        ' The report's rows carry no branch, so the branch's return numbers are listed.
        If bAdaToko And txtToko.Text <> "" Then myFilter &= FilterFakturCabang("TRETURBELI2A", txtToko.Text)

        ' Serial numbers are generated before the report opens, so the report can read them. A
        ' failure inside CreateSN only shows a message, and the report still opens.
        If cboSN.SelectedIndex = 1 Then
            CreateSN()
        End If

        ' The names and values are paired by position: the first value is the date range shown as
        ' dd/MM/yyyy, and the second is the company name from MSYSTEM.
        Dim myNames() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim myValues() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' When bHideHPP is set the plain layout is loaded; otherwise the file name gets a TH
        ' suffix. The argument after False is True whenever any serial-number option other than
        ' index 0 is selected.
        ShowReportRibbon(Application.StartupPath & "\Report\LReturServiceSupp" & IIf(bHideHPP, "", "TH") & ".repx", myFilter, myNames, myValues, "Print Retur Service Supplier", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Rebuilds the print button's criteria as SQL against qry_freturbeli2 and runs
    ''' sp_createSNRETURBELI2 for each matching invoice. The clauses mirror the report filter, so a
    ''' criterion added to one should be added to the other.
    ''' </summary>
    Private Sub CreateSN()
        Try
            Dim sFilter As String = ""
            If cboKriteria.SelectedIndex = 0 Then
                ' DATE() strips the time from the column, so a plain day bound already includes
                ' the whole last day, with no 23:59:59 as in the report filter. The date clause
                ' carries the WHERE, and every later clause starts with AND.
                sFilter = sFilter & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If

            If cboKriteria.SelectedIndex = 1 Then
                sFilter = sFilter & "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If

            If (txtSupp_d.Text <> "" And txtSupp_s.Text = "") Then
                sFilter = sFilter & "AND SUPP = '" & EscSql(txtSupp_d.Text) & "' "
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
                'Do Nothing for Code Improvement
            Else
                sFilter = sFilter & "AND (SUPP >= '" & EscSql(txtSupp_d.Text) & "' AND SUPP <= '" & EscSql(txtSupp_s.Text) & "') "
            End If

            If (txtFaktur_d.Text <> "" And txtFaktur_s.Text = "") Then
                sFilter = sFilter & " AND NO_FAKTUR>='" & EscSql(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                'Do Nothing for Code Improvement
            Else
                sFilter = sFilter & " AND (NO_FAKTUR>='" & EscSql(txtFaktur_d.Text) & "' AND NO_FAKTUR<='" & EscSql(txtFaktur_s.Text) & "') "
            End If

            If txtKodeBarang.Text <> "" Then
                sFilter = sFilter & " AND KLP = '" & EscSql(txtKlpBarang.Text) & "' AND KODE = '" & EscSql(txtKodeBarang.Text) & "' "
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sNama As String = GetFieldValue("MKLPBARANG", "KODE='" & EscSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim mySet As DataSet = New DataSet()
                    mySet = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscSql(sNama) & "%'")
                    If mySet.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sFilter &= " AND KLP IN ( "
                        Dim i As Integer = 0
                        For i = 0 To mySet.Tables("MKLPBARANG").Rows.Count - 1
                            sFilter = sFilter & "'" & mySet.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                            If (i <> mySet.Tables("MKLPBARANG").Rows.Count - 1) Then
                                sFilter &= ","
                            End If
                        Next
                        sFilter &= ")"
                    End If
                End If
            End If

            ' The P/N clause follows the report filter: a % gives LIKE, a lone P/N an exact match.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") Then
                    sFilter = sFilter & " AND PN LIKE '" & EscSql(txtPN_d.Text) & "' "
                ElseIf txtPN_s.Text = "" Then
                    sFilter = sFilter & " AND PN = '" & EscSql(txtPN_d.Text) & "' "
                Else
                    ' Reached only when the start has no % and the end is filled, so here both
                    ' bounds are given.
                    sFilter = sFilter & " And PN BETWEEN'" & EscSql(txtPN_d.Text) & "' AND '" & EscSql(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If

            If txtGD.Text <> "" Then
                sFilter = sFilter & " AND GD = '" & EscSql(txtGD.Text) & "' "
            End If

            If cboHargaNol.SelectedIndex = 1 Then
                sFilter &= " AND HARGA = 0 "
            End If

            If txtRef.Text <> "" Then
                sFilter = sFilter & " AND REF BETWEEN '" & EscSql(txtRef.Text) & "' AND '" & EscSql(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            End If
            ' The report filter gets this through FilterFakturCabang; here the same restriction is
            ' written directly as a subquery of invoice numbers on TRETURBELI2A for the chosen
            ' branch.
            If bAdaToko And txtToko.Text <> "" Then
                sFilter &= " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TRETURBELI2A WHERE CABANG='" & EscSql(txtToko.Text) & "') "
            End If

            Dim BeliSet As DataSet = New DataSet()
            ' GROUP BY returns each invoice number once even when it has several lines, so the
            ' procedure runs once per invoice.
            sSQL = "SELECT NO_FAKTUR FROM qry_freturbeli2 " & sFilter & " GROUP BY NO_FAKTUR"
            ' Any error from here on ends serial generation with a message, and the caller still
            ' opens the report.
            BeliSet = GetDataSet("RETUR", sSQL)
            If BeliSet.Tables("RETUR").Rows.Count > 0 Then
                For i As Integer = 0 To BeliSet.Tables("RETUR").Rows.Count - 1
                    ' Invoices are processed one at a time in query order, always with the 'N'
                    ' argument. An error partway through leaves the earlier invoices already
                    ' processed.
                    ExecuteSQL("call sp_createSNRETURBELI2('" & BeliSet.Tables("RETUR").Rows(i).Item("NO_FAKTUR").ToString & "','N')")

                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form from any control.
    ''' </summary>
    Private Sub frmLapReturServiceSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list, the default period and the branch
    ''' fields before the user starts at the first supplier field.
    ''' </summary>
    Private Sub frmLapReturServiceSupp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch fields are shown only when bAdaToko is set, which matches the print button
        ' using the branch only under the same flag.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()

    End Sub

    Private Sub frmLapReturServiceSupp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' sValues follows the column order of the prompt's SELECT, so index 1 is KODE; the code
        ' goes into the field, not the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: suppliers, invoices, criterion, dates, group, item,
    ''' warehouse, serial option, zero price, then branch or print.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The query is stored in the shared sSQL before the prompt uses it. The Netto column shows
        ' A.NETTO when bHideHPP is set and 0 otherwise.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        ' The argument after the column titles is True only when bAdaToko is set. Rows are sorted
        ' by invoice number descending, and sValues(0) is the invoice number aliased BUKTI.
        If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA," & IIf(bHideHPP, "A.NETTO", "0 AS NETTO") & ",A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURBELI2A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
            If ShowPrompt("Prompt Retur Service Supplier", sSQL, "TRETURBELI2A", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto", "Cetak", "User", "User Edit"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.ReturPembelian2, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The date label follows the criterion, matching the date column that index 0 or 1 filters on.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are excluded from the list; a null TIPE counts as '0' and
        ' is listed.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' The name is looked up again on each change to the code, so a typed code also shows its
        ' name; the last argument is passed as the value used when nothing is found.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The end of the Enter chain: with branches, focus goes to the branch field; without
            ' them, the report is printed directly.
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the lookup instead of printing; once a branch
            ' is filled, Enter prints.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscSql(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscSql(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaktur_d.EditValueChanged
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Fills the branch name shown next to the code whenever the code changes.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the group name for the typed or chosen group code.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item prompt fills group, item code and name together from sValues indexes 2, 3 and
        ' 0, following the SELECT column order NAMA, PN, KLP, KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only the P/N itself, sValues(0), is taken; group and code are shown in the list but not
        ' copied.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The P/N fields sit outside the main Enter chain; leaving the end P/N joins that
            ' chain at the group field.
            txtKlpBarang.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub
End Class
