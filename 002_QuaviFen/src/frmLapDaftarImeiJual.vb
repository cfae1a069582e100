' Shows a filter form for a sales IMEI list report and previews it with those filters. The run
' button builds a filter in the report's expression syntax. It then calls adaSN, which rebuilds
' similar conditions as SQL against QRY_FPENJUALAN and runs sp_createSNJUAL once per matching
' invoice. The preview opens only if adaSN returns True. The remaining handlers open lookup
' prompts on F1 or the edit button, move focus along a fixed Enter-key chain, and fill the name
' labels beside the code boxes.
Imports BELREVEX.CELLULAR

Public Class frmLapDaftarImeiJual
    ''' <summary>
    ''' The run button builds sClause piece by piece from whichever boxes are filled. Every piece
    ''' after the date criterion starts with And, so the date criterion must come first. The clause
    ''' goes to ShowReportRibbon as the report filter, using # date literals and Between(…) calls.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()

        'JUAL
        Dim sClause As String = ""
        ' The end bound is given 23:59:59, so the whole last day is included. A start and end on
        ' the same day therefore cover that full day. Index 0 filters on TGL and index 1 on JTGL;
        ' cboKriteria_SelectedIndexChanged relabels the date caption to match.
        If Me.cboKriteria.SelectedIndex = 0 Then sClause = sClause & " ([TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)) "
        If Me.cboKriteria.SelectedIndex = 1 Then sClause = sClause & " ([JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)) "
        ' Customer matching compares PELANGGAN with the name shown in txtNamaPelanggan_d, not with
        ' the code typed in the box. With only a start customer, the match is exact equality.
        If Me.txtPelanggan_d.Text <> "" And Me.txtPelanggan_s.Text = "" Then
            sClause = sClause & "And [PELANGGAN] = '" & FilterStr(txtNamaPelanggan_d.Text) & "' "
        ElseIf Me.txtPelanggan_d.Text = "" And Me.txtPelanggan_s.Text = "" Then
            Dim dsCust As DataSet = GetDataSet("CUST", "SELECT PELANGGAN,NAMA FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "'")
            If dsCust.Tables("CUST").Rows.Count > 0 Then
                ' The first row opens the IN list, every row but the last adds a comma, and the
                ' last row closes the bracket. For example, two rows named A and B give AND
                ' [PELANGGAN] IN ('A','B').
                For I As Integer = 0 To dsCust.Tables("CUST").Rows.Count - 1
                    If I = 0 Then
                        sClause = sClause & "AND [PELANGGAN] IN ("
                    End If
                    sClause = sClause & "'" & FilterStr(dsCust.Tables("CUST").Rows(I)("NAMA").ToString) & "'"
                    If I <> dsCust.Tables("CUST").Rows.Count - 1 Then
                        sClause = sClause & ","
                    Else
                        sClause = sClause & ")"
                    End If
                Next
            End If
        Else
            ' This branch runs when the end box is filled, with or without a start. An empty start
            ' with end name X gives Between('', 'X').
            sClause = sClause & "And ([PELANGGAN] Between('" & FilterStr(txtNamaPelanggan_d.Text) & "', '" & FilterStr(txtNamaPelanggan_s.Text) & "')) "
        End If

        ' The salesman is matched by the name in txtNamaSalesman, not by the code.
        If Me.txtSalesman.Text <> "" Then sClause = sClause & " And [SALESMAN] = '" & FilterStr(txtNamaSalesman.Text) & "' "

        ' A start invoice alone means "this number and after" (>=). If only the end is filled, the
        ' Else branch gives Between('', end).
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sClause = sClause & " And [NO_FAKTUR]>='" & FilterStr(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sClause = sClause & " And ([NO_FAKTUR] Between('" & FilterStr(txtFaktur_d.Text) & "', '" & FilterStr(txtFaktur_s.Text) & "')) "
        End If

        ' An item code narrows the report to that exact group and code. Without a code, the chosen
        ' group widens to every group whose INISIAL begins with the chosen group's INISIAL. For
        ' example, an initial of HP also takes in a group with initial HPX.
        If txtKodeBarang.Text <> "" Then
            sClause = sClause & " AND [KLP] = '" & FilterStr(Me.txtKlpBarang.Text) & "' AND [KODE] = '" & FilterStr(txtKodeBarang.Text) & "' "
        ElseIf Me.txtKlpBarang.Text <> "" Then
            Dim psInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim dsKlp As New DataSet
            ' If the lookup yields an empty initial, the pattern is just % and matches every group
            ' with a non-null INISIAL.
            dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(psInisial) & "%'")
            If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                sClause = sClause & " AND [KLP] IN ( "
                For I As Integer = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                    sClause = sClause & "'" & FilterStr(dsKlp.Tables("MKLPBARANG").Rows(I)("KODE").ToString) & "'"
                    If I <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then sClause = sClause & ","
                Next
                sClause = sClause & ")"
            End If
        End If

        ' A % in the start part number switches to LIKE, and the end box is then ignored. An end
        ' value with an empty start falls to the Else branch and becomes BETWEEN ('', end).
        If Me.txtPN_d.Text <> "" And Me.txtPN_s.Text = "" Then
            If Me.txtPN_d.Text.Contains("%") Then
                sClause = sClause & " AND [PN] LIKE '" & FilterStr(txtPN_d.Text) & "' "
            Else
                sClause = sClause & " AND [PN]='" & FilterStr(txtPN_d.Text) & "' "
            End If
        ElseIf Me.txtPN_d.Text = "" And Me.txtPN_s.Text = "" Then
        Else
            If Me.txtPN_d.Text.Contains("%") Then
                sClause = sClause & " AND [PN] LIKE '" & FilterStr(txtPN_d.Text) & "' "
            Else
                sClause = sClause & " AND [PN] BETWEEN ('" & FilterStr(txtPN_d.Text) & "', '" & FilterStr(txtPN_s.Text) & "') "
            End If
        End If

        If txtGD.Text <> "" Then sClause = sClause & " And [GD]='" & FilterStr(txtGD.Text) & "' "
        'IMEI
        If Not adaSN() Then frmProgress2.Close() : Exit Sub


        ' Parameter names and values are paired by array position. RangeTgl receives the two dates
        ' as dd/MM/yyyy - dd/MM/yyyy, and NamaPerusahaan receives the company name read from
        ' MSYSTEM.
        Dim sArrFN() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sArrFV() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), _
                                  GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The report layout is read from the Report folder under the application's startup path.
        ' The clause built above is passed as its filter.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LDaftarImeiJual.repx", sClause, sArrFN, sArrFV, _
                         "Print Daftar Imei Penjualan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, _
                         eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub
    ''' <summary>
    ''' Builds the serial-number records for every matching invoice before the report opens, because
    ''' the report only reads records that already exist. Its WHERE clause goes to the database, not
    ''' to the report, so it uses SqlStr, DATE() and quoted dates instead of the report's #
    ''' literals. Any exception ends the work, closes the progress form, shows the error and
    ''' keeps the preview from opening.
    ''' </summary>
    Private Function adaSN() As Boolean
        Try
            Dim sClause As String = ""
            ' The fixed JFORM=1 condition opens the WHERE clause, so each optional condition after
            ' it can begin with And. Each piece ends with vbCrLf, which only affects the layout of
            ' the SQL text.
            sClause = sClause & "WHERE JFORM=1 " & vbCrLf
            ' DATE() drops the time part and the bounds have no time, so both end days are
            ' included whole. This matches the 23:59:59 bound used in the report filter.
            If Me.cboKriteria.SelectedIndex = 0 Then sClause = sClause & "AND DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If Me.cboKriteria.SelectedIndex = 1 Then sClause = sClause & "AND DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If Me.txtPelanggan_d.Text <> "" And Me.txtPelanggan_s.Text = "" Then
                sClause = sClause & "And PELANGGAN = '" & SqlStr(txtNamaPelanggan_d.Text) & "' " & vbCrLf
            ElseIf Me.txtPelanggan_d.Text = "" And Me.txtPelanggan_s.Text = "" Then
            Else
                sClause = sClause & "And PELANGGAN Between '" & SqlStr(txtNamaPelanggan_d.Text) & "' AND '" & SqlStr(txtNamaPelanggan_s.Text) & "' " & vbCrLf
            End If

            If Me.txtSalesman.Text <> "" Then sClause = sClause & " And SALESMAN = '" & SqlStr(txtNamaSalesman.Text) & "' " & vbCrLf

            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sClause = sClause & " And NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sClause = sClause & " And (NO_FAKTUR Between '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "') " & vbCrLf
            End If

            ' This mirrors the report filter's group logic, but escapes with SqlStr because the
            ' text goes into a database statement.
            If txtKodeBarang.Text <> "" Then
                sClause = sClause & " AND KLP = '" & SqlStr(Me.txtKlpBarang.Text) & "' AND KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf Me.txtKlpBarang.Text <> "" Then
                Dim psInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsKlp As New DataSet
                dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(psInisial) & "%'")
                If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sClause = sClause & " AND KLP IN ( "
                    For I As Integer = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                        sClause = sClause & "'" & SqlStr(dsKlp.Tables("MKLPBARANG").Rows(I)("KODE").ToString) & "'"
                        If I <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then sClause = sClause & ","
                    Next
                    sClause = sClause & ")" & vbCrLf
                End If
            End If

            ' The part number follows the report filter: LIKE with a %, equality with only a start
            ' value, otherwise a BETWEEN on both boxes.
            If Me.txtPN_d.Text <> "" Then
                If Me.txtPN_d.Text.Contains("%") Then
                    sClause = sClause & " And PN LIKE '" & SqlStr(txtPN_d.Text) & "' " & vbCrLf
                ElseIf Me.txtPN_s.Text = "" Then
                    sClause = sClause & " And PN='" & SqlStr(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sClause = sClause & " And PN Between '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The warehouse filter, like the others, is skipped when its box is empty.
            If txtGD.Text <> "" Then sClause = sClause & " And GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf

            Dim dsJual As New DataSet
            ' Grouping by NO_FAKTUR returns each invoice once, so the stored procedure runs once
            ' per invoice even when the query has several lines for it.
            dsJual = GetDataSet("JUAL", "SELECT NO_FAKTUR FROM QRY_FPENJUALAN " & sClause & " GROUP BY NO_FAKTUR")

            ' With no matching invoices, nothing is called and the function still returns True.
            ' The report then opens over whatever records already exist.
            If dsJual.Tables("JUAL").Rows.Count > 0 Then
                frmProgress.Show()
                ' The bar runs from 0 to the invoice count and moves one step per invoice, so it
                ' is full after the last one. For example, 40 invoices give Maximum 40 and 40
                ' calls to PerformStep.
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dsJual.Tables("JUAL").Rows.Count
                frmProgress.PB.Properties.Step = 1

                For I As Integer = 0 To dsJual.Tables("JUAL").Rows.Count - 1
                    frmProgress.lblInfo.Text = dsJual.Tables("JUAL").Rows(I)("NO_FAKTUR").ToString
                    ' The loop runs on the UI thread, so each Update call forces the label and bar
                    ' to repaint while the loop continues.
                    frmProgress.lblInfo.Update()
                    ' Each invoice number is escaped with SqlStr before it is embedded in the call
                    ' text.
                    ExecuteSQL("call sp_createSNJUAL('" & SqlStr(dsJual.Tables("JUAL").Rows(I)("NO_FAKTUR").ToString) & "','N')")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' An exception at any point, including partway through the invoice loop, leaves
            ' earlier calls already executed. Only the progress form is closed here.
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Escape closes the form from any control that lets the key reach the form.
    ''' </summary>
    Private Sub frmLapDaftarImeiJual_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapDaftarImeiJual_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' By default the range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now()

        ' The store fields start hidden and are shown only when bAdaToko is set.
        ' cboHargaNol_KeyDown reads the same flag to decide where Enter goes next.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True

        txtPelanggan_d.Focus()
    End Sub
    Private Sub frmLapDaftarImeiJual_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The group control follows the form's size, staying 25 pixels smaller in each direction.
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' When MSYSTEM.AD13 is "1", users other than ADMINISTRATOR see only customers linked to
        ' them in MLOGIN_CUST. ToUpper makes the name check case-insensitive. Index 1 of sValues
        ' is KODE, the second selected column.
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPelanggan_d.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: customers, salesman, invoices, criterion, dates,
    ''' group, item, part numbers, warehouse, then the two combos. F1 opens the same prompt as the
    ''' edit button and repeats its SQL and settings.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPelanggan_s.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlStr(sUserName) & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' With bAdaToko set, the invoice list is limited to the current sToko and the fifth
        ' argument becomes True. sValues(0) is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtFaktur_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter on the end invoice jumps to cboKriteria, then to the dates, so the chain is not in
    ''' screen order.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A " & _
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlStr(sToko) & "' "), "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The group prompt returns KODE at index 0. Setting txtKlpBarang fires
        ' txtKlpBarang_EditValueChanged, which fills txtNamaKel.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' Picking an item fills the group, code and name together, so the group and code match in
        ' the report filter. The indices follow the SELECT order: 0 NAMA, 2 KLP, 3 KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The start part number can also be typed with a % to get a pattern match. Picking from the
    ''' list always returns an exact PN.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPN_d.Text = sValues(0)
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPN_s.Text = sValues(0)
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL counts a null TIPE as '0', so only warehouses whose TIPE is exactly '1' are left
        ' out.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, _
                      New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, _
                      New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Any edit, typed or picked, looks up the warehouse name again. An unknown code shows an empty
    ''' name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When the store fields are hidden, Enter on the last combo runs the report directly.
            ' Otherwise focus moves on to the store box.
            If bAdaToko Then txtToko.Focus() Else SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The list joins the branches from MCABANG with the company row from MSystem using UNION
        ' ALL, so the company itself can also be picked. sValues(1) is the code column.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
           Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
               Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty store box opens the prompt instead of running. Once a store is
            ' filled, Enter runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                                    New String() {"Nama", "Kode", "Alamat"}, False, _
                                    New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") _
                         Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 means the transaction date. Any other index, including no selection, shows the
    ''' due-date caption.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' This name, not the code, is what the report filter compares with PELANGGAN. Clearing the
        ' code clears the name, which removes that customer condition.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' The salesman filter reads txtNamaSalesman, so an unknown code leaves an empty name.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' SqlStr doubles backslashes and single quotes before text is placed inside quoted SQL
    ''' literals, and turns Nothing into an empty string. For example, a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' FilterStr is used only for the report filter and doubles single quotes only, leaving
    ''' backslashes as they are. For example, a'b becomes a''b.
    ''' </summary>
    Private Function FilterStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("'", "''")
    End Function
End Class
