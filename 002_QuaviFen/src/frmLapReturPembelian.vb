' Builds the "Print Retur Pembelian" report from the filter boxes on this form and opens it
' through ShowReportRibbon. The print button turns each filled box into a condition string for the
' report. When the SN option is chosen, it first calls CreateSN, which rebuilds the same
' conditions as a MySQL WHERE clause and runs a stored procedure once per matching invoice. Each
' code box has a prompt, opened by its button or by F1, that writes the picked code back, and most
' also have an edit handler that shows the matching name. Enter moves focus from one filter to the
' next, and the chain ends by pressing the print button.
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports BELREVEX

Public Class frmLapReturPembelian

    ''' <summary>
    ''' Escapes a value for a MySQL string literal by doubling backslashes and single quotes, so
    ''' A'B\C becomes A''B\\C. Nothing is returned unchanged. It is used wherever a value goes into
    ''' SQL sent through CELLULAR, including the name lookups and CreateSN.
    ''' </summary>
    Private Function SqlStr(ByVal sNilai As String) As String
        If sNilai Is Nothing Then Return sNilai
        Return sNilai.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Doubles single quotes only, for literals inside the report filter string, where backslashes
    ''' are left as they are: A'B\C becomes A''B\C. Nothing is returned unchanged.
    ''' </summary>
    Private Function FilterStr(ByVal sNilai As String) As String
        If sNilai Is Nothing Then Return sNilai
        Return sNilai.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the report's row filter from the boxes, runs CreateSN when serial numbers are chosen,
    ''' then opens the preview. Conditions are appended in a fixed order starting with the date
    ''' clause, and every later clause begins with AND on the assumption that a clause is already
    ''' there. CreateSN repeats these rules in MySQL syntax, so a change to one filter must be made
    ''' in both places.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sSQL As String = ""
        ' Index 0 filters on TGL and index 1 on JTGL. The upper bound is pushed to 23:59:59 so
        ' that rows timed during the end day, for example at 14:00, still fall inside the range.
        If cboKriteria.SelectedIndex = 0 Then
            sSQL += " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sSQL += " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"
        End If
        ' A lower supplier code alone gives an exact match, and two empty boxes add nothing. Any
        ' other mix is an inclusive text range, so with only the upper code filled, the lower
        ' bound is written blank.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sSQL += "AND [SUPP] = '" & FilterStr(txtSupp_d.Text) & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            sSQL += "AND ([SUPP] >= '" & FilterStr(txtSupp_d.Text) & "' AND [SUPP] <= '" & FilterStr(txtSupp_s.Text) & "') "
        End If
        ' Unlike the supplier filter, a lower invoice number alone gives an open range: every
        ' NO_FAKTUR that sorts at or after it is kept, so R-0005 also keeps R-0100 because the
        ' comparison is done as text.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += " AND [NO_FAKTUR]>='" & FilterStr(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL += " AND ([NO_FAKTUR]>='" & FilterStr(txtFaktur_d.Text) & "' AND [NO_FAKTUR]<='" & FilterStr(txtFaktur_s.Text) & "') "
        End If

        ' A chosen item pins both KLP and KODE, since the item prompt fills the group box together
        ' with the code.
        If txtKodeBarang.Text <> "" Then
            sSQL += " AND [KLP] = '" & FilterStr(txtKlpBarang.Text) & "' AND [KODE] = '" & FilterStr(txtKodeBarang.Text) & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sInis As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim dsLoks As New DataSet
            dsLoks = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInis) & "%'")
            If dsLoks.Tables("MKLPBARANG").Rows.Count > 0 Then
                sSQL = sSQL & " AND [KLP] IN ( "
                ' Writes the codes separated by commas and skips the comma after the last row,
                ' giving for example ('G1','G2').
                For a As Integer = 0 To dsLoks.Tables("MKLPBARANG").Rows.Count - 1
                    sSQL = sSQL & "'" & FilterStr(dsLoks.Tables("MKLPBARANG").Rows(a)("KODE").ToString) & "'"
                    If a <> dsLoks.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                Next
                sSQL = sSQL & ")"
            End If
        End If

        ' A % in the lower part number turns it into a LIKE pattern, and the upper box is then
        ' ignored. Otherwise the lower box alone is an exact match, and both boxes together give
        ' an inclusive range.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL += " AND [PN] LIKE '" & FilterStr(txtPN_d.Text) & "' "
            Else
                sSQL += " AND [PN]='" & FilterStr(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            ' Same rules as the single-box case. The range here uses the function form BETWEEN (a,
            ' b), while CreateSN writes BETWEEN a AND b.
            If txtPN_d.Text.Contains("%") Then
                sSQL += " AND [PN] LIKE '" & FilterStr(txtPN_d.Text) & "' "
            Else
                sSQL += " AND [PN] BETWEEN ('" & FilterStr(txtPN_d.Text) & "', '" & FilterStr(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If
        If txtGD.Text <> "" Then
            sSQL += " AND [GD] = '" & FilterStr(txtGD.Text) & "' "
        End If
        ' Index 1 keeps only rows whose HARGA is zero; any other index leaves the price
        ' unfiltered.
        If cboHargaNol.SelectedIndex = 1 Then
            sSQL += " AND [HARGA] = 0 "
        End If
        ' The reference range is applied only when the lower box is filled; the lower box alone
        ' gives an exact match.
        If txtRef.Text <> "" Then sSQL += " AND [REF] BETWEEN ('" & FilterStr(txtRef.Text) & "', '" & FilterStr(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "') "
        ' The report's rows carry no branch, so the branch's return numbers are listed.
        If bAdaToko And txtToko.Text <> "" Then sSQL += FilterFakturCabang("TRETURBELIA", txtToko.Text)
        ' CreateSN runs before the preview opens, so each stored-procedure call has finished by
        ' the time the report is shown. Its own errors are shown in a message and do not stop the
        ' preview.
        If cboSN.SelectedIndex = 1 Then
            CreateSN()
        End If
        ' aParam and aNilai pair up by position. RangeTgl gets the two dates as dd/MM/yyyy joined
        ' by " - ", and NamaPerusahaan is read from MSYSTEM with an empty condition.
        Dim aParam As String() = {
            "RangeTgl",
            "NamaPerusahaan"
            }
        Dim aNilai As String() = {
            Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
            CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        }
        ' bHideHPP selects LReturPembelian.repx, otherwise LReturPembelianTH.repx, from the Report
        ' folder under the startup path. The IIf argument is True for every cboSN index other than
        ' 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LReturPembelian" & IIf(bHideHPP, "", "TH") & ".repx", sSQL, aParam, aNilai, "Print Retur Pembelian", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    ''' <summary>
    ''' Repeats the screen filters as a MySQL WHERE clause on qry_freturbeli, then calls
    ''' sp_createSNRETURBELI once for each matching invoice. Any exception is caught here and
    ''' shown in a message, and the caller goes on to the preview either way.
    ''' </summary>
    Private Sub CreateSN()
        ' If a call fails partway through the loop, the invoices already passed to the procedure
        ' stay processed and the rest are skipped.
        Try
            Dim sSQL As String = ""
            ' Dates are compared through DATE(), so the time part is dropped and the whole end day
            ' is included without the 23:59:59 the report filter uses. Only these two clauses
            ' begin with WHERE; every later clause starts with AND.
            If cboKriteria.SelectedIndex = 0 Then
                sSQL += "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If
            If cboKriteria.SelectedIndex = 1 Then
                sSQL += "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If
            ' Same three-way supplier rule as the report filter, but escaped with SqlStr because
            ' this text goes to MySQL.
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND SUPP = '" & SqlStr(txtSupp_d.Text) & "' "
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL += "AND (SUPP >= '" & SqlStr(txtSupp_d.Text) & "' AND SUPP <= '" & SqlStr(txtSupp_s.Text) & "') "
            End If
            ' As in the report filter, a lower invoice number alone is an open range, not an exact
            ' match.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += " AND NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sSQL += " AND (NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' AND NO_FAKTUR<='" & SqlStr(txtFaktur_s.Text) & "') "
            End If
            ' Group and item rules match the report filter, including the INISIAL prefix expansion
            ' for a lone group.
            If txtKodeBarang.Text <> "" Then
                sSQL += " AND KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND KODE = '" & SqlStr(txtKodeBarang.Text) & "' "
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInis As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsLoks As New DataSet
                dsLoks = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInis) & "%'")
                If dsLoks.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND KLP IN ( "
                    For a As Integer = 0 To dsLoks.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & SqlStr(dsLoks.Tables("MKLPBARANG").Rows(a)("KODE").ToString) & "'"
                        If a <> dsLoks.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL = sSQL & ")"
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                ' Part numbers follow the same LIKE, exact-match and range rules as the report
                ' filter.
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    sSQL += " AND PN='" & SqlStr(txtPN_d.Text) & "' "
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
                Else
                    ' Here the range is written as MySQL BETWEEN lower AND upper, which includes
                    ' both ends.
                    sSQL += " And PN BETWEEN'" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If txtGD.Text <> "" Then
                sSQL += " AND GD = '" & SqlStr(txtGD.Text) & "' "
            End If
            If cboHargaNol.SelectedIndex = 1 Then
                sSQL += " AND HARGA = 0 "
            End If
            ' A lone reference becomes BETWEEN x AND x, which is an exact match.
            If txtRef.Text <> "" Then
                sSQL += " AND REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            End If
            ' The branch choice becomes a subquery on TRETURBELIA by CABANG, so only invoices
            ' recorded for that branch remain.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TRETURBELIA WHERE CABANG='" & SqlStr(txtToko.Text) & "') "
            End If
            Dim ds As DataSet
            ds = New DataSet
            ' GROUP BY NO_FAKTUR leaves one row per invoice, so an invoice with many matching rows
            ' is passed to the procedure only once. The query text is also left in CELLULAR.sSQL.
            CELLULAR.sSQL = "SELECT NO_FAKTUR FROM qry_freturbeli " & sSQL & " GROUP BY NO_FAKTUR"
            ds = CELLULAR.GetDataSet("RETUR", CELLULAR.sSQL)
            If ds.Tables("RETUR").Rows.Count > 0 Then
                For a As Integer = 0 To ds.Tables("RETUR").Rows.Count - 1
                    ' Each invoice number is escaped with SqlStr, and the second argument is 'N'
                    ' for every call.
                    CELLULAR.ExecuteSQL("call sp_createSNRETURBELI('" & SqlStr(ds.Tables("RETUR").Rows(a)("NO_FAKTUR").ToString) & "','N')")
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form, in the same way as SimpleButton2.
    ''' </summary>
    Private Sub frmLapReturPembelian_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Takes the button images from frmUtama and sets the date range from the first day of the
    ''' current month to now. The branch controls are shown only when bAdaToko is set, matching the
    ''' only case in which the branch filter is applied.
    ''' </summary>
    Private Sub frmLapReturPembelian_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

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

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapReturPembelian_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The supplier prompt lists NAMA, KODE and AL1, and sValues(1) is read: the KODE column. The
    ''' box therefore holds the code, and its EditValueChanged handler fills in the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier",
                "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                "MSUPPLIER",
                {"Nama", "Kode", "Alamat"},
                False, {"NAMA"},
                {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
            If ShowPrompt("Prompt Supplier",
                "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                "MSUPPLIER",
                {"Nama", "Kode", "Alamat"},
                False, {"NAMA"},
                {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same supplier prompt for the upper bound of the range.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier",
                "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                "MSUPPLIER",
                {"Nama", "Kode", "Alamat"},
                False, {"NAMA"},
                {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the lower invoice box.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier",
                "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                "MSUPPLIER",
                {"Nama", "Kode", "Alamat"},
                False, {"NAMA"},
                {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With bAdaToko set, the invoice list is limited to the current sToko. sValues(0) is
    ''' NO_FAKTUR, the first column.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TRETURBELIA",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"},
                      {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TRETURBELIA",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"},
                      {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TRETURBELIA",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"},
                      {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the invoice range to the date criterion, then through dtTgl_d and dtTgl_s
    ''' to the group box.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TRETURBELIA",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"},
                      {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    ''' <summary>
    ''' Relabels the date boxes to match the column the filters use: Tanggal for index 0 (TGL) and
    ''' Jatuh Tempo otherwise (index 1 uses JTGL).
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtKlpBarang.Focus()
    End Sub

    ''' <summary>
    ''' Lists warehouses whose TIPE is not '1', with a null TIPE counted as '0'. sValues(0) is KODE.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang",
                      "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                      "MGUDANG",
                      {"Kode", "Daftar Gudang"},
                      True, {"KODE"},
                      {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter passes from the warehouse to the SN choice and then to cboHargaNol.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang",
                      "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                      "MGUDANG",
                      {"Kode", "Daftar Gudang"},
                      True, {"KODE"},
                      {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the warehouse name on every edit, so both typed codes and prompt picks show their
    ''' name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then cboHargaNol.Focus()
    End Sub

    ''' <summary>
    ''' Enter ends the chain here: with branches in use it moves to txtToko, otherwise it presses
    ''' the print button.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Branch prompt; sValues(1) is the KODE column.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang",
                "SELECT NAMA,KODE,AL1 FROM MCABANG",
                "MCABANG",
                {"Nama", "Kode", "Alamat"},
                False, {"NAMA"},
                {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the prompt. Enter opens it only when the box is empty and otherwise runs the
    ''' report, so a second Enter after picking a branch prints.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang",
                    "SELECT NAMA,KODE,AL1 FROM MCABANG",
                    "MCABANG",
                    {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"},
                    {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang",
                    "SELECT NAMA,KODE,AL1 FROM MCABANG",
                    "MCABANG",
                    {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"},
                    {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same name lookup as the lower supplier box, written into the upper box's name field.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed or picked code.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the group's NAMA. The INISIAL used by the group filter is read separately at print
    ''' time.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' sValues(0) is the group KODE, the first column of the prompt.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang",
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG",
                      {"Kode", "Inisial", "Kelompok Barang"},
                      False, {"KODE"},
                 {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the group box to the item box.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang",
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG",
                      {"Kode", "Inisial", "Kelompok Barang"},
                      False, {"KODE"},
                 {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picking an item fills the group, code and name together, so the item filter, which needs
    ''' both KLP and KODE, gets them from one choice.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang",
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"Nama", "PN", "Kelompok", "Kode"},
                      False, {"NAMA"},
                 {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the item box to the warehouse box.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang",
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"Nama", "PN", "Kelompok", "Kode"},
                      False, {"NAMA"},
                 {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PN prompt; sValues(0) is PN. A picked value contains no %, so it is matched exactly unless a
    ''' % is typed.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"PN", "Kelompok", "Kode"},
                      False, {"PN"},
                 {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper PN box.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"PN", "Kelompok", "Kode"},
                      False, {"PN"},
                 {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"PN", "Kelompok", "Kode"},
                      False, {"PN"},
                 {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the upper PN box goes to the group box.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      {"PN", "Kelompok", "Kode"},
                      False, {"PN"},
                 {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
End Class
