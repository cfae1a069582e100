' Collects report filters on a form (supplier code range, invoice range, date range, a limit
' choice and, when bAdaToko is set, a branch) and, on the print button, prepares database tables
' and opens the "Print Hutang Dagang Detil" report with header parameters. Lookup prompts all
' follow one pattern: ShowPrompt returns True when a row is picked, and the handler reads the
' picked columns from the shared sValues array by their position in the prompt query. Filling a
' code box raises its EditValueChanged handler, which looks up and shows the matching name.
' Pressing Enter moves focus along a fixed chain of fields that ends by clicking the print button.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Partial Public Class frmLapHutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil and a\b becomes a\\b. Nothing gives an empty
    ''' string, so callers can pass an unset variable without a null check.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Empties LHUTPUTDETIL at the start of every run so rows from an earlier print are not
        ' mixed into this one.
        ExecuteSQL("DELETE FROM LHUTPUTDETIL")
        frmProgress2.Show()
        Dim ds As DataSet = New DataSet
        ' Checks for payment detail rows whose TGL_A is still null. Only if one exists does the
        ' update run, and it then copies TGL and REF from the header onto every joined detail row,
        ' not just the null ones.
        ds = GetDataSet("TGL", "SELECT A.* FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER WHERE B.TGL_A IS NULL")
        If ds.Tables("TGL").Rows.Count > 0 Then
            ExecuteSQL("UPDATE TPEMBAYARANB B INNER JOIN TPEMBAYARANA A ON B.VOUCHER=A.VOUCHER SET B.TGL_A=A.TGL,B.REF_A=A.REF;")
        End If

        Dim ds1 As DataSet = New DataSet
        ' Same header-to-detail date and reference sync for the TNOTADEBETA/TNOTADEBETB pair, with
        ' the same check-then-update-all behaviour.
        ds1 = GetDataSet("TGL", "SELECT A.* FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER WHERE B.TGL_A IS NULL")
        If ds1.Tables("TGL").Rows.Count > 0 Then
            ExecuteSQL("UPDATE TNOTADEBETB B INNER JOIN TNOTADEBETA A ON B.VOUCHER=A.VOUCHER SET B.TGL_A=A.TGL,B.REF_A=A.REF;")
        End If
        ' Index 1 runs only NewSaldoAwal, and index 3 runs NewSaldoAwal and then NewTempTable.
        ' Indexes 2 and 4 and every other value, including 0 and -1 for no selection, run only
        ' NewTempTable.
        If Me.cboBatasan.SelectedIndex = 1 Then
            NewSaldoAwal()
        ElseIf Me.cboBatasan.SelectedIndex = 2 Then
            NewTempTable()
        ElseIf Me.cboBatasan.SelectedIndex = 3 Then
            NewSaldoAwal()
            NewTempTable()
        ElseIf Me.cboBatasan.SelectedIndex = 4 Then
            NewTempTable()
        Else
            NewTempTable()
        End If
        Dim strSupp As String = ""
        ' Both supplier boxes empty gives the "all suppliers" caption. If only one box is filled,
        ' the range text is still built, with an empty code and empty brackets for the other side.
        If Me.txtSupp_d.Text = "" And Me.txtSupp_s.Text = "" Then
            strSupp = "Semua Supplier"
        Else
            strSupp = "Dari Supplier : " + Me.txtSupp_d.Text + " [" & CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" + SqlQuote(Me.txtSupp_d.Text) + "'", "NAMA", "") & "] " & "s/d " & Me.txtSupp_s.Text & " [" & CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" + SqlQuote(Me.txtSupp_s.Text) + "'", "NAMA", "") & "]"
        End If
        ' sNames and sValues are parallel arrays matched by position, so a parameter added to one
        ' must be added at the same index in the other. This local sValues hides the shared
        ' sValues that the prompt handlers read, but only inside this method.
        Dim sNames() As String = {"RangeTgl", "NamaPerusahaan", "sSupp", "MERAH"}
        ' The first value is the date range as two dd/MM/yyyy strings joined by " - ", and MERAH
        ' receives "Y" when chkMerah is ticked and "N" otherwise.
        Dim sValues() As String = {Format(Me.dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(Me.dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, strSupp, CStr(IIf(Me.chkMerah.Checked = True, "Y", "N"))}
        ' The report layout file is loaded from the Report folder under the application's startup
        ' path, so it must ship alongside the executable.
        ShowReportRibbon(Application.StartupPath + "\Report\LNewHutangDetil.repx", "", sNames, sValues, "Print Hutang Dagang Detil", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub
    Private Sub frmLapHutangDagangDetil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmLapHutangDagangDetil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5
        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7
        ' Defaults the range to the first day of the current month through the current moment,
        ' including the time of day.
        Me.dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        Me.dtTgl_s.DateTime = Now
        ' Branch controls start hidden and are shown only when bAdaToko is True, which keeps this
        ' check in step with the Enter handling in cboBatasan_KeyDown.
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko = True Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
        Me.txtSupp_d.Focus()

    End Sub
    Private Sub frmLapHutangDagangDetil_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the supplier code. Setting
        ' Text raises txtSupp_d_EditValueChanged, which fills in the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from supplier-from to supplier-to, then to invoice-from, invoice-to, the
    ''' criteria box, both dates and finally cboBatasan. F1 opens the same prompt as the edit
    ''' button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                Me.txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                Me.txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The prompt query selects NO_FAKTUR first, so sValues(0) is the invoice number. With
        ' bAdaToko the list is limited to the current sToko branch. IIf evaluates both branches,
        ' so SqlQuote(sToko) runs even when bAdaToko is False, and it tolerates Nothing.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlQuote(sToko) & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlQuote(sToko) & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                Me.txtFaktur_d.Text = sValues(0)
            End If
        End If

    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlQuote(sToko) & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtFaktur_s.Text = sValues(0)
        End If

    End Sub

    ''' <summary>
    ''' Enter on the last invoice box jumps to cboKriteria rather than to the dates, so the criteria
    ''' choice comes before the date range it relabels.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlQuote(sToko) & "' "), "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                Me.txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_s.Focus()

        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cboBatasan.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Without branches, Enter here prints straight away. With branches, focus goes to txtToko,
    ''' whose own Enter handler triggers the print.
    ''' </summary>
    Private Sub cboBatasan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = False Then
                Me.SimpleButton1.PerformClick()
            Else
                Me.txtToko.Focus()
            End If
        End If

    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The UNION ALL adds the company row from MSystem to the branch list, so the head office
        ' can be picked as if it were a branch. sValues(1) is its code column in both halves.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            Me.txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                Me.txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch box opens the prompt instead of printing, so printing from
            ' this box needs a branch code entered first.
            If Me.txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    Me.txtToko.Text = sValues(1)
                End If
            Else
                Me.SimpleButton1.PerformClick()
            End If

        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 captions the date range as a transaction date, and any other index, including no
    ''' selection, captions it as a due date.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If Me.cboKriteria.SelectedIndex = 0 Then
            Me.LabelControl6.Text = "Tanggal :"
        Else
            Me.LabelControl6.Text = "Jatuh Tempo :"
        End If

    End Sub


    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        ' Runs on every edit, including each keystroke, with an empty string as the fallback value
        ' passed to GetFieldValue.
        Me.txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" + SqlQuote(Me.txtSupp_s.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        Me.txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" + SqlQuote(Me.txtSupp_d.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub chkKecualiRetur_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKecualiRetur.CheckedChanged

    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Shows the branch name for the typed code. A code picked from the MSystem row may find no
        ' row in MCABANG, in which case the fallback empty string is passed.
        Me.txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" + SqlQuote(Me.txtToko.Text) + "'", "NAMA", "").ToString
    End Sub
End Class
