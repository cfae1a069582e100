' Builds a customer report of service note deductions for a chosen date range, with optional
' customer-code and invoice-number ranges. The user fills the filter fields, using lookup prompts
' or by typing codes. The print button then empties the LPOTONGNOTASERVICE table and refills it
' with the matching joined rows before opening the report layout. Lookups and the report rely on
' sSQL, sValues and helper routines that this class does not declare, so the prompt handlers
' overwrite the shared sSQL text each time.
Imports BELREVEX
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraExport

Public Class frmLapPotongNotaPelanggan
    ''' <summary>
    ''' Escapes text for embedding in a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so a'b becomes a''b. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Emptied first so the report reads only rows for the current filter, not rows left from an
    ''' earlier run.
    ''' </summary>
    Private Sub createTempTable()
        ExecuteSQL("DELETE FROM LPOTONGNOTASERVICE")
        sSQL = "INSERT INTO LPOTONGNOTASERVICE " & vbCrLf
        sSQL += "SELECT A.NO_FAKTUR,A.TGL,A.SN,A.KLP,A.KODE,A.NAMA,A.GD,B.NAMA AS NGD,A.PELANGGAN AS RELASI,C.NAMA AS NRELASI,A.FAKTUR_JUAL,A.TGL_JUAL,A.NILAI_JUAL,A.NILAI_SR " & vbCrLf
        sSQL += "FROM TPOTONGNOTASERVICE A INNER JOIN MGUDANG B ON A.GD=B.KODE INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE " & vbCrLf
        ' DATE() drops the time part, so rows stamped late on the end date still fall inside the
        ' range.
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' With only the first code filled, the filter is an exact match. If only the second is
        ' filled, the range runs from '' up to that code. Leaving both empty adds no customer
        ' filter.
        If txtPelanggan.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND A.PELANGGAN = '" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
        ElseIf txtPelanggan.Text <> "" Or txtPelanggan_s.Text <> "" Then
            sSQL += "AND A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        ' Unlike the customer filter, a lone start invoice is open-ended. For example, F001 alone
        ' gives NO_FAKTUR>='F001', while only an end value gives BETWEEN '' AND that value.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text <> "" Or txtFaktur_s.Text <> "" Then
            sSQL += " AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)
    End Sub

    ''' <summary>
    ''' The temp table must be filled before the report opens, because the layout reads from it.
    ''' sCriteria stays empty, so the report receives no extra criteria. The RangeTgl and
    ''' NamaPerusahaan parameters pass the date span, formatted as dd/MM/yyyy, and the company name
    ''' from MSYSTEM.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        frmProgress2.Show()
        createTempTable()
        ShowReportRibbon(Application.StartupPath & "\Report\LPotongNotaService2.repx", sCriteria, New String() {"RangeTgl", "NamaPerusahaan"}, New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan Potong Nota Service Pelanggan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPotongNotaPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapPotongNotaPelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to the first day of the current month through today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The prompt query selects NAMA, KODE, AL1, so index 1 is the customer code.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the displayed name whenever the code changes, whether it was typed or picked, by
    ''' looking it up in MPELANGGAN.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same lookup as the start customer, but it fills the end of the range.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Builds the query in the shared sSQL, so any statement left there from createTempTable is
    ''' replaced. The left join keeps invoices with no matching customer and shows an empty name for
    ''' them. The list is ordered by newest invoice number first.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_SR " & _
               "FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE"
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Pelanggan", "Nilai SR"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 80, 100, 200, 120}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' NO_FAKTUR is the first column selected, hence index 0.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Repeats the start-invoice lookup but fills the upper bound of the invoice range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_SR " & _
                "FROM TPOTONGNOTASERVICE A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE"
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", New String() {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Pelanggan", "Nilai SR"}, IIf(bAdaToko = False, False, True), New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 80, 100, 200, 120}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
