' Builds the supplier "potong nota" recap report. The run button first empties the
' LREKAPPOTONGNOTA work table, then refills it with one INSERT…SELECT that joins TPOTONGNOTA1A
' headers, TPOTONGNOTA1B lines and MSUPPLIER, filtered by date range and optional supplier and
' invoice ranges, and finally opens a .repx report with two header parameters. Three check-box
' groups choose the SQL expressions stored in SORT1 to SORT3. The supplier and invoice boxes are
' filled from ShowPrompt lookups that return the picked row through sValues, and the sSQL string
' is reused by both the prompts and the report builder.
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmLapRekapPotongNota2Supp

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' The table is cleared before the insert so rows from an earlier run do not appear again
        ' in this report.
        ExecuteSQL("DELETE FROM LREKAPPOTONGNOTA")
        ' Defaults to the SQL literal '' so every row gets the same constant when no box in the
        ' group is checked; otherwise the first checked box in the If chain wins.
        Dim sSortSN As String = "''"
        If CheckEdit0.Checked = True Then
            sSortSN = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            ' Gives one text key per invoice made of the invoice number, the day/month/year date
            ' and REF, separated by three spaces each.
            sSortSN = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit2.Checked = True Then
            sSortSN = "A.REF"
        ElseIf CheckEdit3.Checked = True Then
            ' Year/month/day ordering makes the text sort in calendar order, which the day-first
            ' format would not.
            sSortSN = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit4.Checked = True Then
            sSortSN = "B.NAMA"
        End If
        ' Second sort key, chosen from CheckEdit5–9 with the same expressions and the same
        ' fallback as the first.
        Dim sSortSN2 As String = "''"
        If CheckEdit5.Checked = True Then
            sSortSN2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit6.Checked = True Then
            sSortSN2 = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit7.Checked = True Then
            sSortSN2 = "A.REF"
        ElseIf CheckEdit8.Checked = True Then
            sSortSN2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit9.Checked = True Then
            sSortSN2 = "B.NAMA"
        End If
        ' Third sort key, chosen from CheckEdit10–14 in the same way.
        Dim sSortSN3 As String = "''"
        If CheckEdit10.Checked = True Then
            sSortSN3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit11.Checked = True Then
            sSortSN3 = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit12.Checked = True Then
            sSortSN3 = "A.REF"
        ElseIf CheckEdit13.Checked = True Then
            sSortSN3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit14.Checked = True Then
            sSortSN3 = "B.NAMA"
        End If
        sSQL = "INSERT INTO LREKAPPOTONGNOTA(SORT1,SORT2,SORT3,SN,TGL_RETUR,REF_RETUR,KLP,KODE,NAMA,KERUSAKAN,NILAI_RETUR) " & vbCrLf
        ' The INSERT maps columns by position, so the select list must keep these eleven values in
        ' the INSERT's column order; the SORTS1 alias has no effect.
        sSQL = sSQL & "SELECT " & sSortSN & " AS SORTS1," & sSortSN2 & " AS SORT2," & sSortSN3 & " AS SORT3,B.SN,B.TGL_RETUR,B.REF_RETUR,B.KLP,B.KODE,B.NAMA,B.KERUSAKAN,B.NILAI_RETUR FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE " & vbCrLf
        ' DATE() drops the time part so transactions at any hour of the end day are included.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
        ' Supplier filter: only the lower box filled gives an exact match; both empty gives no
        ' filter; any other case gives an inclusive range, so an empty lower box with an upper
        ' code S050 becomes SUPP>='' AND SUPP<='S050'.
        If txtSupplier_d.Text <> "" And txtSupplier_s.Text = "" Then
            sSQL = sSQL & "AND A.SUPP='" & MySqlHelper.EscapeString(txtSupplier_d.Text) & "' "
        ElseIf txtSupplier_d.Text = "" And txtSupplier_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.SUPP>='" & MySqlHelper.EscapeString(txtSupplier_d.Text) & "' AND A.SUPP<='" & MySqlHelper.EscapeString(txtSupplier_s.Text) & "' "
        End If
        ' Unlike the supplier filter, only the lower invoice box filled gives an open-ended
        ' NO_FAKTUR>= bound rather than an exact match.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND A.NO_FAKTUR<='" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' "
        End If

        ExecuteSQL(sSQL)
        ' Parameter names and values are paired by index, so the two arrays must stay the same
        ' length and order.
        Dim nama() As String = {"RangeTgl", "NamaPerusahaan"}
        ' The range parameter reads "dd/MM/yyyy s.d dd/MM/yyyy", and the company name is read from
        ' MSYSTEM.
        Dim Values() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The report layout is loaded from the Report folder under the application's startup
        ' directory.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath() & "\Report\LRekapPotongNotaServiceSupplier.repx", "", nama, Values, "Print Laporan Rekap Potong Nota Service Supplier", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0R, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapRekapPotongNota2Supp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form, and Enter is turned into Tab so it moves focus to the next
        ' field.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapRekapPotongNota2Supp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtSupplier_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        ' sValues(1) is the KODE column, because the prompt query selects NAMA, KODE and AL1 in
        ' that order.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSupplier_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same supplier lookup as the edit button.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtSupplier_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier_d.EditValueChanged
        ' Runs on every change of the code, including values set by the prompt, and shows the
        ' matching supplier name.
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupplier_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupplier_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupplier_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupplier_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupplier_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the lower-bound handler for the upper supplier code.
    ''' </summary>
    Private Sub txtSupplier_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier_s.EditValueChanged
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupplier_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' This overwrites the shared sSQL, which is harmless for the report because the run button
        ' rebuilds sSQL from scratch.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota1, "", "") = True Then
            ' sValues(0) is the BUKTI alias, which is NO_FAKTUR.
            txtFaktur_d.Text = sValues(0)
        End If

    End Sub
    ''' <summary>
    ''' Upper invoice bound, filled from the same lookup; neither invoice box has an F1 shortcut.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier", sSQL, "TPOTONGNOTA1A", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota1, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
