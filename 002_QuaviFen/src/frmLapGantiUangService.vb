' Collects a date range, an optional customer code range and an optional invoice number range, and
' turns them into a filter expression. It then opens the LGantiUangService report layout from the
' Report folder beside the executable with that filter. The customer and invoice boxes are filled
' from lookup prompts, and the chosen row is read back from sValues. Whenever a customer box's
' code changes, the matching name is looked up into its companion name box. On load, the date
' boxes default to the month to date.
Imports BELREVEX

Public Class frmLapGantiUangService

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim sFilter As String = ""

        ' The end date carries 23:59:59 so that records from any time on the last day pass, while
        ' the start date has no time part and so begins at midnight; a TGL at 18:30 on the end day
        ' is still included.
        sFilter = sFilter & " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        ' A lone first code means an exact match; if the second box is filled a range is used
        ' instead. With an empty first box the lower bound is the empty string, so the filter
        ' keeps every code up to the second one. Single quotes are doubled so a quote stays inside
        ' the literal.
        If txtPelanggan.Text <> "" And txtPelanggan_s.Text = "" Then
            sFilter = sFilter & "AND [PELANGGAN] = '" & Replace(txtPelanggan.Text, "'", "''") & "' "
        ElseIf txtPelanggan.Text <> "" Or txtPelanggan_s.Text <> "" Then
            sFilter = sFilter & "AND [PELANGGAN] >= '" & Replace(txtPelanggan.Text, "'", "''") & "' AND [PELANGGAN] <= '" & Replace(txtPelanggan_s.Text, "'", "''") & "' "
        End If
        ' A lone first invoice number is an open lower bound, not an exact match: F001 with an
        ' empty second box keeps every NO_FAKTUR that sorts at or after F001 as text.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sFilter = sFilter & " AND [NO_FAKTUR] >='" & Replace(txtFaktur_d.Text, "'", "''") & "' "
        ElseIf txtFaktur_d.Text <> "" Or txtFaktur_s.Text <> "" Then
            sFilter = sFilter & " AND [NO_FAKTUR] >='" & Replace(txtFaktur_d.Text, "'", "''") & "' AND [NO_FAKTUR] <='" & Replace(txtFaktur_s.Text, "'", "''") & "' "
        End If

        ' Names and values pair by position: RangeTgl gets both dates as dd/MM/yyyy joined by s.d,
        ' and NamaPerusahaan gets NAMA_PERUSAHAAN read from MSYSTEM.
        Dim ParamName() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim ParamValue() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The built filter string is handed to the report as is, together with the parameter
        ' pairs.
        ShowReportRibbon(Application.StartupPath & "\Report\LGantiUangService.repx", sFilter, ParamName, ParamValue, "Print Laporan Ganti Uang Service", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapGantiUangService_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Enter is sent on as Tab so it moves focus to the next field.
        If e.KeyCode = Keys.Escape Then Me.Close() Else If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub frmLapGantiUangService_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' Month to date: the first day of the current month through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' On confirm, sValues(1) is taken, which lines up with KODE, the second column of the
        ' SELECT, so the box holds the code rather than the name; the resulting value change
        ' drives the name lookup.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt as the edit button.
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Backslashes are doubled before quotes so that a backslash in the code is not read as an
        ' escape inside the literal.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        ' Same prompt as the first customer box, writing the upper bound of the range.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same lookup as for the first customer box, feeding the second name box.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(Replace(txtPelanggan_s.Text, "\", "\\"), "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' sSQL is shared beyond this method and is overwritten before each prompt. The LEFT JOIN
        ' keeps invoices whose customer has no master row, showing an empty name for them.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIUANGA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        ' sValues(0) is the BUKTI column, i.e. NO_FAKTUR, the field the report filter compares
        ' against.
        If ShowPrompt("Prompt Ganti Uang Pelanggan", sSQL, "TGANTIUANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.GantiUang, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Same query as the lower bound; only the target box differs. Unlike the customer boxes,
        ' the invoice boxes have no F1 handler.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TGANTIUANGA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Ganti Uang Pelanggan", sSQL, "TGANTIUANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.GantiUang, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub
End Class
