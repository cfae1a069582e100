' Builds a report filter from the form's date, SUPP, KLP/KODE, PN, GD and NO_NOTA inputs and opens
' the LRefundPembelian report preview through ShowReportRibbon. SimpleButton1_Click writes the
' filter as a bracketed expression escaped with EscFilter. When cboSN's second item is chosen,
' CreateSN first rebuilds the same conditions as a SQL WHERE clause over qry_frefundbeli, escaped
' with EscSQL, and calls sp_createSNREFUNDBELI once for each NO_NOTA it finds. Lookup editors open
' ShowPrompt and copy one column of the picked row from the shared sValues array. Their
' EditValueChanged handlers then fetch the matching NAMA for the label beside them.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Public Class frmLapRefundPembelian

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal sent through CELLULAR by doubling both
    ''' backslashes and single quotes, for a server that treats backslash as an escape inside
    ''' literals. For example, A'B\C becomes A''B\\C. Nothing is returned unchanged.
    ''' </summary>
    Private Function EscSQL(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Prepares text for the report filter expression, where only the single quote is doubled and
    ''' backslashes are kept as typed. For example, A'B becomes A''B, and Nothing is returned
    ''' unchanged.
    ''' </summary>
    Private Function EscFilter(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return sValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Appends one clause per filled input to sSQL. Every clause after the date clause starts with
    ''' AND, so the date clause must stay first. If serial generation is wanted, it runs CreateSN
    ''' and then opens the report with the finished filter.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sSQL As String = ""
        ' The start date is formatted without a time, so it means midnight. The end date gets
        ' 23:59:59 appended so that the whole last day falls inside the range.
        sSQL &= "[TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' A start value with an empty end value gives equality, and two empty fields add nothing.
        ' Any other case gives BETWEEN with both values, so an end value alone, such as S9,
        ' becomes BETWEEN ('', 'S9').
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sSQL &= "AND [SUPP] = '" & EscFilter(txtSupp_d.Text) & "'  "
        Else
            If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL &= "AND [SUPP] BETWEEN ('" & EscFilter(txtSupp_d.Text) & "', '" & EscFilter(txtSupp_s.Text) & "') "
            End If
        End If

        ' The KLP filter applies only when a group code is entered. With an item code as well, the
        ' match is the exact KLP and KODE pair.
        If txtKlpBarang.Text <> "" Then
            If txtKodeBarang.Text <> "" Then
                sSQL &= " AND [KLP]='" & EscFilter(txtKlpBarang.Text) & "' AND [KODE]='" & EscFilter(txtKodeBarang.Text) & "'  "
            Else
                ' Without an item code, reads the INISIAL of the chosen group, then collects every
                ' group whose INISIAL starts with it. The <>'' test on the INISIAL itself returns
                ' no rows when it is empty, so the code falls back to the exact KLP comparison
                ' below.
                Dim sLike As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscSQL(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                Dim dsTmp As New DataSet
                dsTmp = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscSQL(sLike) & "%' AND '" & EscSQL(sLike) & "'<>''")
                If dsTmp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL &= " AND [KLP] IN ( "
                    ' Quotes each KODE and puts commas between them, leaving none after the last.
                    ' Two rows K1 and K2 give AND [KLP] IN ( 'K1','K2').
                    For x As Integer = 0 To dsTmp.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & dsTmp.Tables("MKLPBARANG").Rows(x)("KODE") & "'"
                        If Not x = dsTmp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL &= ","
                    Next
                    sSQL &= ")"
                Else
                    sSQL &= " AND [KLP]='" & EscFilter(txtKlpBarang.Text) & "' "
                End If
            End If
        End If

        ' PN follows the same rules as SUPP, except that a % anywhere in the start value turns the
        ' clause into a LIKE pattern.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL &= " AND [PN] LIKE '" & EscFilter(txtPN_d.Text) & "' "
            Else
                sSQL &= " AND [PN]='" & EscFilter(txtPN_d.Text) & "' "
            End If
        Else
            If txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                ' In the range case a % in the start value still wins, and the end value is then
                ' ignored.
                If txtPN_d.Text.Contains("%") Then
                    sSQL &= " AND [PN] LIKE '" & EscFilter(txtPN_d.Text) & "' "
                Else
                    ' The trailing vbCrLf only adds a line break between clauses.
                    sSQL &= " AND [PN] BETWEEN ('" & EscFilter(txtPN_d.Text) & "', '" & EscFilter(txtPN_s.Text) & "') " & vbCrLf
                End If
            End If
        End If

        ' GD is compared exactly, and no clause is added when it is empty.
        If txtGD.Text <> "" Then
            sSQL &= " AND [GD]='" & EscFilter(txtGD.Text) & "' "
        End If

        ' Unlike SUPP and PN, a start value alone is a lower bound (>=) and not an equality. Both
        ' values give an inclusive range. An end value alone gives >= '' AND <= end.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL &= " AND [NO_NOTA]>='" & EscFilter(txtFaktur_d.Text) & "' "
        Else
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sSQL &= " AND ([NO_NOTA]>='" & EscFilter(txtFaktur_d.Text) & "' AND [NO_NOTA]<='" & EscFilter(txtFaktur_s.Text) & "') "
            End If
        End If

        ' Runs only for the second cboSN item. Any exception from CreateSN is shown as a critical
        ' message and the preview is not opened. Serials already created for earlier notes stay in
        ' place.
        If cboSN.SelectedIndex = 1 Then
            Try
                CreateSN()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If

        ' bHideHPP picks the template: True loads LRefundPembelian.repx, otherwise
        ' LRefundPembelianTH.repx. The RangeTgl parameter gets the dd/MM/yyyy date range, and
        ' NamaPerusahaan gets NAMA_PERUSAHAAN read from MSYSTEM. The flag after the title is False
        ' only when cboSN index 0 is selected. All later arguments are fixed.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath() & "\Report\LRefundPembelian" & IIf(bHideHPP = True, "", "TH") & ".repx", sSQL, New String() {"RangeTgl", "NamaPerusahaan"}, New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & _
                        Format(dtTgl_s.DateTime, "dd/MM/yyyy"), _
                        CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}, "Print Refund Pembelian", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                        "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Repeats the filter logic in SQL syntax: bare column names, EscSQL escaping, quoted dates and
    ''' BETWEEN ... AND instead of the report's Between(...). It then selects each NO_NOTA once and
    ''' calls the stored procedure for each one. Its conditions must be kept in step with
    ''' SimpleButton1_Click, or serials would be generated for a different set of notes than the
    ''' report shows.
    ''' </summary>
    Private Sub CreateSN()
        ' An error here ends serial generation and is passed to SimpleButton1_Click, which shows
        ' it and skips the preview.
        Try

            Dim sSQL As String = ""
            ' DATE(TGL) drops the time part, so comparing it with the end date as yyyy/MM/dd
            ' includes the whole last day without a 23:59:59 suffix.
            sSQL &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "

            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL &= "AND SUPP = '" & EscSQL(txtSupp_d.Text) & "'  "
            Else
                If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
                Else
                    sSQL &= "AND SUPP BETWEEN '" & EscSQL(txtSupp_d.Text) & "' AND '" & EscSQL(txtSupp_s.Text) & "' "
                End If
            End If

            If txtKlpBarang.Text <> "" Then
                If txtKodeBarang.Text <> "" Then
                    sSQL &= " AND KLP='" & EscSQL(txtKlpBarang.Text) & "' AND KODE='" & EscSQL(txtKodeBarang.Text) & "'  "
                Else
                    ' Same group expansion as in SimpleButton1_Click. An empty INISIAL yields no
                    ' rows and falls back to the exact KLP comparison.
                    Dim sLike As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscSQL(txtKlpBarang.Text) & "'", "INISIAL", "").ToString()
                    Dim dsTmp As New DataSet
                    dsTmp = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscSQL(sLike) & "%' AND '" & EscSQL(sLike) & "'<>''")
                    If dsTmp.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL &= " AND KLP IN ( "
                        For x As Integer = 0 To dsTmp.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & dsTmp.Tables("MKLPBARANG").Rows(x)("KODE") & "'"
                            If Not x = dsTmp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL &= ","
                        Next
                        sSQL &= ")"
                    Else
                        sSQL &= " AND KLP='" & EscSQL(txtKlpBarang.Text) & "' "
                    End If
                End If
            End If

            ' The branch order differs from SimpleButton1_Click but gives the same outcomes. A %
            ' in the start value means LIKE, a start value alone means equality, and an end value
            ' means BETWEEN, with '' as the start when the start field is empty. Two empty fields
            ' add nothing.
            If txtPN_d.Text.Contains("%") Then
                sSQL &= " AND PN LIKE '" & EscSQL(txtPN_d.Text) & "' "
            ElseIf txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                sSQL &= " AND PN='" & EscSQL(txtPN_d.Text) & "' "
            ElseIf txtPN_s.Text <> "" Then
                sSQL &= " And PN BETWEEN '" & EscSQL(txtPN_d.Text) & "' AND '" & EscSQL(txtPN_s.Text) & "' " & vbCrLf
            End If

            If txtGD.Text <> "" Then
                sSQL &= " AND GD='" & EscSQL(txtGD.Text) & "' "
            End If

            ' Same NO_NOTA rules as the report filter: a start value alone is a lower bound, and
            ' otherwise both values form an inclusive range.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL &= " AND NO_NOTA>='" & EscSQL(txtFaktur_d.Text) & "' "
            Else
                If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                Else
                    sSQL &= " AND (NO_NOTA>='" & EscSQL(txtFaktur_d.Text) & "' AND NO_NOTA<='" & EscSQL(txtFaktur_s.Text) & "') "
                End If
            End If

            Dim dsTmpSN As New DataSet
            ' sSQL already begins with WHERE, so it can go straight after the view name. GROUP BY
            ' NO_NOTA returns each note once even when it has several detail rows.
            sSQL = "SELECT NO_NOTA FROM qry_frefundbeli " & sSQL & " GROUP BY NO_NOTA"


            ' The query text is kept in CELLULAR.sSQL, and the same value is passed to GetDataSet.
            CELLULAR.sSQL = sSQL
            dsTmpSN = CELLULAR.GetDataSet("REFUND", CELLULAR.sSQL)
            If dsTmpSN.Tables("REFUND").Rows.Count > 0 Then
                For x As Integer = 0 To dsTmpSN.Tables("REFUND").Rows.Count - 1
                    ' Each note gets its own call, with 'N' as the fixed second argument. The
                    ' calls are separate, so a failure part way through leaves the earlier notes
                    ' processed.
                    CELLULAR.ExecuteSQL("call sp_createSNREFUNDBELI('" & EscSQL(dsTmpSN.Tables("REFUND").Rows(x)("NO_NOTA").ToString) & "','N')")
                Next
            End If

        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace, so the caller's message shows
            ' the real cause.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapRefundPembelian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRefundPembelian_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared toolbar image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The store lookup controls are hidden first and shown again only when bAdaToko is True.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRefundPembelian_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ShowPrompt returns the picked row in sValues in SELECT order, so index 1 is KODE from
    ''' NAMA,KODE,AL1. Setting Text raises EditValueChanged, which fills txtNamaSupp_d.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtSupp_s. F1 opens the same prompt as the editor button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same supplier prompt as the start field, storing KODE into the end field.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to txtFaktur_d. From there the chain runs txtFaktur_s, cboSN, dtTgl_d.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists NO_NOTA, REF, TGL and the joined supplier NAMA from TREFUNDBELIA. When bAdaToko is
    ''' True, only rows whose TOKO equals sToko are listed. sValues(0) is the picked NO_NOTA.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA " & _
                                    "FROM TREFUNDBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to txtFaktur_s. F1 opens the same note prompt.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA " & _
                                     "FROM TREFUNDBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA " & _
                                    "FROM TREFUNDBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to cboSN. F1 fills the end note from the prompt.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_NOTA,A.REF,A.TGL,B.NAMA " & _
                                    "FROM TREFUNDBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TREFUNDBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier"}, True, New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date chain runs dtTgl_d, dtTgl_s, txtPN_d, txtPN_s, txtKlpBarang, txtKodeBarang. After
    ''' that it goes to txtToko or runs the report.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtPN_d.Focus()
    End Sub

    ''' <summary>
    ''' Enter on cboSN loops back to dtTgl_d, joining the supplier chain to the date chain.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    ''' <summary>
    ''' sValues(0) is KODE from KODE,INISIAL,NAMA. Setting it refreshes txtNamaKel through
    ''' EditValueChanged.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills three editors from one row: KLP (index 2), KODE (index 3) and NAMA (index 0). Because
    ''' both KLP and KODE get values, the report then uses the exact pair and not the group
    ''' expansion.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the report directly unless bAdaToko is True, in which case it moves on to txtToko
    ''' first.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else

                SimpleButton1.PerformClick()
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE from NAMA,KODE,AL1 of MCABANG.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty store field opens the prompt instead of leaving. Once a code is present,
    ''' Enter runs the report through SimpleButton1.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else

                SimpleButton1.PerformClick()
            End If

        End If

    End Sub


    ''' <summary>
    ''' Runs on every edit, typing included, so each change makes one lookup of NAMA for the KODE
    ''' entered. Each name lookup passes "" as the last argument to GetFieldValue.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscSQL(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscSQL(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscSQL(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & EscSQL(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub


    ''' <summary>
    ''' sValues(0) is PN from PN,KLP,KODE. Only the PN is taken, so the KLP and KODE filters are
    ''' left as they are.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to txtPN_s. F1 opens the same PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub


    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to txtKlpBarang. F1 fills the end PN from the prompt.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' IFNULL turns a NULL TIPE into '0', so those rows are listed too. Only rows whose TIPE is '1'
    ''' are left out. sValues(0) is the picked KODE.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to txtToko when stores are enabled, otherwise back to dtTgl_d. F1 opens the same
    ''' prompt as the button.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                dtTgl_d.Focus()
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills txtNamaGD with the NAMA of the entered code, and runs again on every edit.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscSQL(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtKodeBarang.EditValueChanged

    End Sub

    Private Sub LabelControl10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelControl10.Click


    End Sub
End Class
