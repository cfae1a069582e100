' Builds and shows a report of service-invoice deductions per supplier. Clicking the print button
' clears the LPOTONGNOTASERVICE table, refills it with rows from TPOTONGNOTASERVICE2 that match
' the date, supplier and invoice filters on the form, then opens the LPotongNotaService report
' with the date range and company name as parameters. Supplier boxes can be filled from a lookup
' prompt, by button or F1, and each box shows the matching supplier name as its code changes.
' Invoice boxes are filled from a prompt over TPOTONGNOTASERVICE.
Imports BELREVEX.CELLULAR
Public Class frmLapPotongNotaSupplier

    ''' <summary>
    ''' Doubles each backslash and single quote so a typed value can sit inside a quoted SQL
    ''' literal, and turns Nothing into an empty string, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub createTempTable()
        ' The whole table is emptied first, so each run replaces the previous report's rows rather
        ' than adding to them.
        ExecuteSQL("DELETE FROM LPOTONGNOTASERVICE")
        sSQL = "INSERT INTO LPOTONGNOTASERVICE " & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.SN,A.KLP,A.KODE,A.NAMA,A.GD,B.NAMA AS NGD,A.SUPP AS RELASI,C.NAMA AS NRELASI,A.FAKTUR_BELI,A.TGL_BELI,A.NILAI_BELI,A.NILAI_PR " & vbCrLf
        sSQL = sSQL & "FROM TPOTONGNOTASERVICE2 A INNER JOIN MGUDANG B ON A.GD=B.KODE INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE " & vbCrLf
        ' Only the calendar date of TGL is compared, so rows stamped at any time on the end date
        ' are still included.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' With only the "from" code filled, the match is exact. Any other case except both boxes
        ' empty uses BETWEEN, so a lone "to" code of S05 gives BETWEEN '' AND 'S05', meaning every
        ' code up to S05.
        If txtSupplier_d.Text <> "" And txtSupplier_s.Text = "" Then
            sSQL = sSQL & "AND A.SUPP = '" & SqlText(txtSupplier_d.Text) & "' " & vbCrLf
        ElseIf Not (txtSupplier_d.Text = "" And txtSupplier_s.Text = "") Then
            sSQL = sSQL & "AND A.SUPP BETWEEN '" & SqlText(txtSupplier_d.Text) & "' AND '" & SqlText(txtSupplier_s.Text) & "' " & vbCrLf
        End If
        ' Unlike the supplier filter, a lone "from" invoice is an open lower bound (>=), not an
        ' exact match. Both boxes empty adds no invoice condition.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf Not (txtFaktur_d.Text = "" And txtFaktur_s.Text = "") Then
            sSQL = sSQL & " AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ' The statement is built in the sSQL variable from outside this method, the same one the
        ' invoice prompt handlers overwrite.
        ExecuteSQL(sSQL)
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = ""
        ' The progress form is shown before the table is rebuilt, and nothing in this handler
        ' closes it.
        frmProgress2.Show()
        ' The table must be refilled before the report opens so that the report reflects the
        ' current filters.
        createTempTable()
        Dim aParam() As String = {"RangeTgl", "NamaPerusahaan"}
        ' The values pair with aParam by position: the date range as dd/MM/yyyy text, then the
        ' company name read from MSYSTEM.
        Dim aNilai() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LPotongNotaService.repx", sFilter, aParam, aNilai, "Print Laporan Potong Nota Service Supplier", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPotongNotaSupplier_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, the same as Tab.
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub frmLapPotongNotaSupplier_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to the present moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupplier_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        Dim sSQL As String
        sSQL = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
        If ShowPrompt("Prompt Supplier", sSQL, "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 is KODE, because the prompt query selects NAMA, KODE, AL1 in that order.
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupplier_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupplier_d.KeyDown
        Dim sSQL As String

        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
            If ShowPrompt("Prompt Supplier", sSQL, "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' As with the button, sValues(1) is the supplier code.
                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupplier_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupplier_d.EditValueChanged
        ' This runs on every change, including values set by the prompt, so the name label follows
        ' the code. The lookup gets an empty default.
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupplier_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupplier_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_s.ButtonClick
        Dim sSQL As String
        sSQL = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
        If ShowPrompt("Prompt Supplier", sSQL, "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 is the supplier code, matching the column order of the query.
            txtSupplier_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupplier_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupplier_s.KeyDown
        Dim sSQL As String

        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
            If ShowPrompt("Prompt Supplier", sSQL, "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' F1 opens the same prompt as the button and stores the code in the upper-bound
                ' box.
                txtSupplier_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupplier_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupplier_s.EditValueChanged
        ' This keeps the "to" supplier name in step with its code in the same way as the "from"
        ' box.
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupplier_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The prompt lists TPOTONGNOTASERVICE, while the report is built from TPOTONGNOTASERVICE2.
        ' The LEFT JOIN keeps invoices with no matching supplier and shows their name as empty.
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, CBool(IIf(bAdaToko = False, False, True)), {"NO_FAKTUR DESC"}, {150, 100, 80, 100, 200, 120}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 0 is NO_FAKTUR, the first selected column.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, CBool(IIf(bAdaToko = False, False, True)), {"NO_FAKTUR DESC"}, {150, 100, 80, 100, 200, 120}, {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The chosen invoice number becomes the upper bound of the BETWEEN invoice filter.
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
