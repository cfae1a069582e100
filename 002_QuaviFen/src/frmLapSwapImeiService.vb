' Builds a customer-swap report from filters the user sets on this form. The print button first
' empties the staging table LSWAPSTOCKSERVICE. It then refills that table from TSWAPSTOCKSERVICE,
' joined to customer and warehouse names, and opens the report layout with a date-range caption
' and the company name. The lookup buttons and F1 keys fill the customer-code and invoice-number
' boxes from prompt lists, and customer code changes refresh the name labels beside them. The
' shared sSQL variable is overwritten by both the table build and the invoice prompts, so each use
' builds its statement fresh.
Imports BELREVEX.CELLULAR
Public Class frmLapSwapImeiService
    ''' <summary>
    ''' Escapes text for embedding inside single-quoted SQL literals by doubling backslashes and
    ''' then single quotes; for example O'Ne\x becomes O''Ne\\x.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the staging table so it holds only rows that match the current filters, because any
    ''' earlier run's rows are deleted first.
    ''' </summary>
    Private Sub createTempTable()
        ExecuteSQL("DELETE FROM LSWAPSTOCKSERVICE")

        sSQL = "INSERT INTO LSWAPSTOCKSERVICE " & vbCrLf
        ' Inner joins drop any swap row whose TERIMA, GD or GD2 has no matching customer or
        ' warehouse record.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.TGL,A.TERIMA,B.NAMA AS NTERIMA,A.KLP,A.KODE,A.NAMA,A.SN,A.GD,C.NAMA AS NGD,A.HPP_PLUS,A.KLP2,A.KODE2,A.NAMA2,A.SN2,A.GD2,D.NAMA AS NGD2,A.HPP_MIN " & vbCrLf
        sSQL = sSQL & "FROM TSWAPSTOCKSERVICE A INNER JOIN MPELANGGAN B ON A.TERIMA=B.KODE " & vbCrLf
        sSQL = sSQL & "INNER JOIN MGUDANG C ON A.GD=C.KODE " & vbCrLf
        sSQL = sSQL & "INNER JOIN MGUDANG D ON A.GD2=D.KODE " & vbCrLf
        ' Both dates are formatted as yyyy/MM/dd and compared against DATE(A.TGL), so whole days
        ' are included at both ends regardless of time of day.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Me.dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & Me.dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' With only the first customer box filled, the filter matches that exact code. With both
        ' boxes empty there is no customer filter. Any other case uses BETWEEN, and if only the
        ' second box is filled, the range runs from an empty string up to that code.
        If Me.txtPelanggan.Text <> "" And Me.txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.TERIMA = '" & SqlText(Me.txtPelanggan.Text) & "' " & vbCrLf
        ElseIf Me.txtPelanggan.Text = "" And Me.txtPelanggan_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.TERIMA BETWEEN '" & SqlText(Me.txtPelanggan.Text) & "' AND '" & SqlText(Me.txtPelanggan_s.Text) & "' " & vbCrLf
        End If

        ' The invoice filter differs from the customer one: a lone first value means every invoice
        ' number at or above it, not an exact match.
        If Me.txtFaktur_d.Text <> "" And Me.txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & SqlText(Me.txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf Me.txtFaktur_d.Text = "" And Me.txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & " AND A.NO_FAKTUR BETWEEN '" & SqlText(Me.txtFaktur_d.Text) & "' AND '" & SqlText(Me.txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' sSQL is shared, so the statement must be executed before any other handler reuses that
        ' variable.
        ExecuteSQL(sSQL)
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim rptPath As String = ""
        frmProgress2.Show()
        ' The staging table is filled before the report is opened, so the report reads this run's
        ' rows.
        createTempTable()

        ' Names and values pair up by index: RangeTgl gets both dates joined by " s.d " in
        ' dd/MM/yyyy, and NamaPerusahaan gets the company name from MSYSTEM.
        Dim NamaFields() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim ValueFields() As String = {Me.dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & Me.dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ShowReportRibbon(Application.StartupPath & "\Report\LSwapImeiService.repx", rptPath, NamaFields, ValueFields, "Print Laporan Swap Imei Service", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapSwapImeiService_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form and Enter is turned into Tab, so Enter moves focus to the next
        ' control.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapSwapImeiService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month up to now.
        Me.dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        Me.dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
              New String() {"Nama", "Kode", "Alamat"}, False, _
              New String() {"NAMA"}, _
              New Integer() {250, 100, 230}, _
              New Boolean() {True, True, True}, _
              ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' sValues(1) lines up with KODE in the prompt query's column order NAMA, KODE, AL1, so
            ' the box receives the code, not the name.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                  New String() {"Nama", "Kode", "Alamat"}, False, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 230}, _
                  New Boolean() {True, True, True}, _
                  ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Runs on every edit, typed or picked, so the name label follows whatever code is
        ' currently in the box.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
              New String() {"Nama", "Kode", "Alamat"}, False, _
              New String() {"NAMA"}, _
              New Integer() {250, 100, 230}, _
              New Boolean() {True, True, True}, _
              ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Same column mapping as the first customer box, filling the upper bound of the
            ' customer range.
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                  New String() {"Nama", "Kode", "Alamat"}, False, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 230}, _
                  New Boolean() {True, True, True}, _
                  ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Keeps the upper-bound name label in step with its code, the same way as the lower-bound
        ' box.
        Me.txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL FROM TSWAPSTOCKSERVICE A"
        ' The IIf expression passes the same truth value as bAdaToko, and sValues(0) lines up with
        ' NO_FAKTUR in this query.
        If ShowPrompt("Prompt Swap Stock Service", sSQL, "TSWAPSTOCKSERVICE", _
              New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal"}, CBool(IIf(bAdaToko = False, False, True)), _
              New String() {"NO_FAKTUR DESC"}, _
              New Integer() {150, 150, 80, 150}, _
              New Boolean() {True, True, True, True}, _
              ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL FROM TSWAPSTOCKSERVICE A"
        If ShowPrompt("Prompt Swap Stock Service", sSQL, "TSWAPSTOCKSERVICE", _
              New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal"}, CBool(IIf(bAdaToko = False, False, True)), _
              New String() {"NO_FAKTUR DESC"}, _
              New Integer() {150, 150, 80, 150}, _
              New Boolean() {True, True, True, True}, _
              ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Fills the upper bound of the invoice range. Leaving it empty turns the filter into
            ' an open-ended lower bound.
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
