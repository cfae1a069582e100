' Collects filter choices for the customer service-return report, turns them into a criteria
' string for LReturServicePelanggan.repx, and opens the preview through ShowReportRibbon. Lookup
' fields are filled from ShowPrompt pickers, opened by the edit button or F1, and each code
' field's change handler shows the matching name from its master table. The report filter reads
' those names for customer and salesman. When serial numbers are requested, CreateSN rebuilds the
' same conditions as a MySQL WHERE clause and calls a stored procedure per matching invoice before
' the preview opens. Enter moves focus along a fixed chain of fields that ends by running the
' report.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Public Class frmLapReturServicePelanggan

    ''' <summary>
    ''' Escapes text for statements sent straight to the database, where a backslash is an escape
    ''' character and a quote ends a literal. Backslashes are doubled first, then single quotes, so
    ''' O'Ne\il becomes O''Ne\\il. Used by CreateSN, the lookups and the name handlers.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Escapes text for the report's criteria string, where only the single quote needs doubling:
    ''' O'Neil becomes O''Neil. Backslashes are left alone because the criteria text is not run as
    ''' SQL by this form.
    ''' </summary>
    Private Function CriteriaText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Builds the report filter piece by piece. The date condition comes first with no leading AND,
    ''' and every later condition is appended with its own AND. Empty fields add nothing. The same
    ''' choices are rebuilt in SQL form by CreateSN, so a change to one filter here needs the
    ''' matching change there.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim sWhere As String = ""

        ' Index 0 filters on the transaction date TGL and index 1 on the due date JTGL. The upper
        ' bound is stretched to 23:59:59 so rows stamped later on the last chosen day still fall
        ' inside the range.
        If cboKriteria.SelectedIndex = 0 Then
            sWhere = sWhere & " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sWhere = sWhere & " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"
        End If


        ' Compares [PELANGGAN] with the customer names shown next to the code fields, not with the
        ' codes. One code alone gives an exact match, and two codes give an inclusive name range.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sWhere = sWhere & "AND [PELANGGAN] = '" & CriteriaText(txtNamaPelanggan_d.Text) & "' "
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            'kosong
        Else
            sWhere = sWhere & "AND ([PELANGGAN] >= '" & CriteriaText(txtNamaPelanggan_d.Text) & "' AND [PELANGGAN] <= '" & CriteriaText(txtNamaPelanggan_s.Text) & "') "
        End If

        ' Like the customer filter, this matches on the salesman name looked up by
        ' txtSalesman_EditValueChanged.
        If txtSalesman.Text <> "" Then sWhere = sWhere & " AND [SALESMAN] = '" & CriteriaText(txtNamaSalesman.Text) & "' "

        ' A lower invoice number alone selects that number and every later one, since it uses >=
        ' rather than equality. If both numbers are filled, or only the upper one, the range is
        ' inclusive.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & " AND [NO_FAKTUR]>='" & CriteriaText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            'kosong
        Else
            sWhere = sWhere & " AND ([NO_FAKTUR]>='" & CriteriaText(txtFaktur_d.Text) & "' AND [NO_FAKTUR]<='" & CriteriaText(txtFaktur_s.Text) & "') "
        End If
        ' An item code narrows the report to that exact group and item. With only a group code,
        ' the group's INISIAL is read and every group whose INISIAL starts with it is included.
        ' For example, a group with INISIAL AB also pulls in groups with INISIAL ABX.
        If txtKodeBarang.Text <> "" Then
            sWhere = sWhere & " AND [KLP] = '" & CriteriaText(txtKlpBarang.Text) & "' AND [KODE] = '" & CriteriaText(txtKodeBarang.Text) & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim dsGudang As New DataSet
            dsGudang = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
            ' If no group matches the prefix, no group condition is added at all.
            If dsGudang.Tables("MKLPBARANG").Rows.Count > 0 Then
                sWhere = sWhere & " AND [KLP] IN ( "
                ' Joins the codes with commas, leaving none after the last one, so codes K1 and K2
                ' yield AND [KLP] IN ( 'K1','K2').
                For i As Integer = 0 To dsGudang.Tables("MKLPBARANG").Rows.Count - 1
                    sWhere = sWhere & "'" & CriteriaText(dsGudang.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                    If i <> dsGudang.Tables("MKLPBARANG").Rows.Count - 1 Then
                        sWhere = sWhere & ","
                    End If
                Next
                sWhere = sWhere & ")"
            End If
        End If
        ' A % in the lower part number switches to a LIKE pattern, and the upper value is then
        ' ignored. Otherwise a lower value alone is an exact match, and two values use the
        ' criteria language's BETWEEN(a, b) form.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND [PN] LIKE '" & CriteriaText(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND [PN]='" & CriteriaText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            'kosong
        Else
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND [PN] LIKE '" & CriteriaText(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND [PN] BETWEEN ('" & CriteriaText(txtPN_d.Text) & "', '" & CriteriaText(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If

        If txtGD.Text <> "" Then sWhere = sWhere & " AND [GD] = '" & CriteriaText(txtGD.Text) & "' "
        ' Index 1 of the zero-price choice keeps only rows whose HARGA is exactly 0. Any other
        ' index adds no price condition.
        If cboHargaNol.SelectedIndex = 1 Then sWhere = sWhere & " AND [HARGA] = 0 "

        ' The reference range is applied only when the lower field is filled; the lower field
        ' alone gives an exact match.
        If txtRef.Text <> "" Then sWhere = sWhere & " AND [REF] BETWEEN ('" & CriteriaText(txtRef.Text) & "', '" & CriteriaText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "') "
        ' The report's rows carry no branch, so the branch's return numbers are listed.
        If bAdaToko And txtToko.Text <> "" Then sWhere &= FilterFakturCabang("TRETURJUAL2A", txtToko.Text)

        ' Serial records are created before the report opens, so CreateSN's calls have finished by
        ' the time ShowReportRibbon runs. If they fail, a message is shown and the report still
        ' opens.
        If cboSN.SelectedIndex = 1 Then
            CreateSN()
        End If

        ' Both arrays are declared with upper bound 1, giving two entries each that pair by index.
        ' RangeTgl receives the chosen dates as dd/MM/yyyy - dd/MM/yyyy, and NamaPerusahaan
        ' receives the company name from MSYSTEM.
        Dim ParamStr(1), ParamData(1) As String
        ParamStr(0) = "RangeTgl"
        ParamStr(1) = "NamaPerusahaan"
        ParamData(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        ParamData(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The serial-number flag passed here is True for any cboSN index other than 0, which
        ' matches the case where CreateSN was called.
        ShowReportRibbon(Application.StartupPath & "\Report\LReturServicePelanggan.repx", sWhere, ParamStr, ParamData, "Print Retur Service Pelanggan", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                         "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    ''' <summary>
    ''' Calls sp_createSNRETURJUAL2 once for every invoice in qry_freturjual2 that matches the
    ''' form's filters. Any exception is caught and shown, which ends the remaining calls, and the
    ''' preview still follows.
    ''' </summary>
    Private Sub CreateSN()
        ' Uses SQL syntax for qry_freturjual2 rather than report criteria. Dates are compared
        ' through DATE(), so the plain yyyy/MM/dd bounds already take in the whole last day
        ' without the 23:59:59 used by the report filter.
        Try
            Dim sWhere As String = ""

            If cboKriteria.SelectedIndex = 0 Then
                sWhere = sWhere & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If
            If cboKriteria.SelectedIndex = 1 Then
                sWhere = sWhere & "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If


            ' Mirrors the report's customer condition, still comparing PELANGGAN with the
            ' looked-up names, but escaped with SqlText for direct execution.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sWhere = sWhere & "AND PELANGGAN = '" & SqlText(txtNamaPelanggan_d.Text) & "' "
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                'kosong
            Else
                sWhere = sWhere & "AND (PELANGGAN >= '" & SqlText(txtNamaPelanggan_d.Text) & "' AND PELANGGAN <= '" & SqlText(txtNamaPelanggan_s.Text) & "') "
            End If

            If txtSalesman.Text <> "" Then sWhere = sWhere & " AND SALESMAN = '" & SqlText(txtNamaSalesman.Text) & "' "

            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sWhere = sWhere & " AND NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                'kosong
            Else
                sWhere = sWhere & " AND (NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' AND NO_FAKTUR<='" & SqlText(txtFaktur_s.Text) & "') "
            End If
            ' Repeats the report's group-prefix expansion, with its own MKLPBARANG queries, so
            ' both filters name the same groups.
            If txtKodeBarang.Text <> "" Then
                sWhere = sWhere & " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' "
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsGudang As New DataSet
                dsGudang = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                If dsGudang.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sWhere = sWhere & " AND KLP IN ( "
                    For i As Integer = 0 To dsGudang.Tables("MKLPBARANG").Rows.Count - 1
                        sWhere = sWhere & "'" & SqlText(dsGudang.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If i <> dsGudang.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sWhere = sWhere & ","
                        End If
                    Next
                    sWhere = sWhere & ")"
                End If
            End If
            ' The part number cases follow the report filter: LIKE when the lower value has %,
            ' an exact match for a lower bound alone, otherwise BETWEEN lower AND upper.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sWhere = sWhere & " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sWhere = sWhere & " AND PN='" & SqlText(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                'kosong
            Else
                If txtPN_d.Text.Contains("%") Then
                    sWhere = sWhere & " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sWhere = sWhere & " And PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The warehouse, zero-price, reference and branch conditions follow the report filter
            ' one for one. The branch here is a subquery on TRETURJUAL2A.CABANG rather than the
            ' FilterFakturCabang call.
            If txtGD.Text <> "" Then sWhere = sWhere & " AND GD = '" & SqlText(txtGD.Text) & "' "
            If cboHargaNol.SelectedIndex = 1 Then sWhere = sWhere & " AND HARGA = 0 "

            If txtRef.Text <> "" Then sWhere = sWhere & " AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            If bAdaToko And txtToko.Text <> "" Then sWhere &= " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TRETURJUAL2A WHERE CABANG='" & SqlText(txtToko.Text) & "') "

            'Proses create 
            Dim dsE As New DataSet
            ' sSQL is a variable shared with other code, and the invoice prompt handlers in this
            ' form overwrite it too. GROUP BY NO_FAKTUR removes repeated invoice numbers, so each
            ' invoice is passed to the procedure once.
            sSQL = "SELECT NO_FAKTUR FROM qry_freturjual2 " & sWhere & " GROUP BY NO_FAKTUR"
            dsE = GetDataSet("RETUR", sSQL)
            ' Each invoice is its own statement. If one call throws, the loop stops there, and
            ' invoices already processed keep their results.
            If dsE.Tables("RETUR").Rows.Count > 0 Then
                For i As Integer = 0 To dsE.Tables("RETUR").Rows.Count - 1
                    ExecuteSQL("call sp_createSNRETURJUAL2('" & SqlText(dsE.Tables("RETUR").Rows(i).Item("NO_FAKTUR").ToString) & "','N')")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmLapReturServicePelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any control, provided the key reaches the form's KeyDown
        ' handler.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapReturServicePelanggan_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to the first day of the current month through now. Because the report
        ' bound adds 23:59:59 to the end date, the whole of today is covered.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch label, code and name are hidden first and shown only when bAdaToko is set.
        ' The branch filters in both queries are also skipped without bAdaToko.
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

    Private Sub frmLapReturServicePelanggan_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt query lists NAMA, KODE, AL1, and the value taken is sValues(1), the KODE column.
    ''' Setting the text fires txtPelanggan_d_EditValueChanged, which fills the name the report
    ''' filter reads.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the upper customer code, while F1 opens the same picker as the edit
    ''' button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the focus chain to the salesman field.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the KODE column, sValues(1), from the NAMA, KODE, AL1 list. The change handler then
    ''' fills txtNamaSalesman, which is what both filters compare against.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists return invoices newest first, by BUKTI DESC, with the invoice number as the first
    ''' column, so sValues(0) is NO_FAKTUR. The flag after the column titles is True only when
    ''' bAdaToko is set.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK," & _
                    "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), _
                      New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.ReturPenjualan2, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared sSQL before the prompt. The same query text is repeated in all four
    ''' invoice handlers, so a change must be made in each.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK," & _
                    "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), _
                          New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.ReturPenjualan2, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK," & _
                    "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), _
                      New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.ReturPenjualan2, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the upper invoice number moves to the date-criteria choice.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,ICETAK," & _
                    "A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TRETURJUAL2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ShowPrompt("Prompt Retur Service Pelanggan", sSQL, "TRETURJUAL2A", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto", "Cetak", "User", "USer Edit"}, IIf(bAdaToko = False, False, True), _
                          New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 100, 60, 150, 150}, New Boolean() {True, True, True, True, False, True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.ReturPenjualan2, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the end date jumps to the item group field.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lists only warehouses whose TIPE is not '1'. IFNULL makes a null TIPE count as '0', so those
    ''' warehouses are listed too. The first column is KODE, hence sValues(0).
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, _
                      New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the warehouse to the serial-number choice.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                          New String() {"Kode", "Daftar Gudang"}, True, _
                          New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the displayed warehouse name on every edit. The warehouse filters use txtGD's code
    ''' directly, not this name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter ends the chain here when there are no branches. With branches, focus goes to txtToko,
    ''' whose own Enter handler starts the report.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Combines MCABANG rows with the company's own code and name from MSystem through UNION ALL,
    ''' so both can be picked. sValues(1) is the KODE column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                      "UNION ALL " & _
                      "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the picker. Enter opens it only while the field is empty, and once a branch
    ''' is filled Enter runs the report through SimpleButton1.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                         "UNION ALL " & _
                         "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                         New String() {"Nama", "Kode", "Alamat"}, False, _
                         New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                         eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG " & _
                      "UNION ALL " & _
                      "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only relabels the date fields. The filters read cboKriteria.SelectedIndex themselves when
    ''' the report is run.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    ''' <summary>
    ''' Fills the customer name that the report and CreateSN filters compare with [PELANGGAN].
    ''' Clearing the code looks up an empty KODE.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the group name only. The group filters themselves use txtKlpBarang's code and its
    ''' INISIAL.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The list shows KODE, INISIAL and NAMA, and the code, sValues(0), is kept. INISIAL is the
    ''' value the filters later use as a prefix to gather related groups.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                          New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One pick fills three fields from the NAMA, PN, KLP, KODE columns: group from sValues(2),
    ''' item code from sValues(3) and name from sValues(0). The filters need both the group and the
    ''' item code when an item is chosen.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                         New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                         New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, _
                         eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The PN column comes first in the list, so sValues(0) is the part number. A % typed by hand
    ''' instead turns the filter into a LIKE pattern.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"PN", "Kelompok", "Kode"}, False, _
                          New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                      eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the upper part number moves to the item group field, the same place the end date
    ''' leads to.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"PN", "Kelompok", "Kode"}, False, _
                          New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, _
                          eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
End Class
