' Builds a filter over receipt dates, supplier codes and invoice numbers from the form's inputs,
' then opens the service money receipt report with that filter. When the form loads, the date
' pickers are set to run from the first of the month up to now. The supplier and invoice boxes can
' be typed into by hand or filled through lookup prompts. Setting a supplier code fills the
' matching name box. The print button puts together the condition string, the report parameters
' and the company name, then passes them to the report viewer.
Imports BELREVEX

Public Class frmLapTerimaUangService

    ''' <summary>
    ''' Builds the condition one clause at a time. Every later clause starts with AND, so the date
    ''' clause has to come first.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim Kondisi As String = ""


        ' The end date is given the time 23:59:59, so records from later in the last chosen day
        ' still fall in the range. The start date is taken at midnight of its day.
        Kondisi = Kondisi & " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "

        ' The supplier filter has three cases. If only the first box is filled, it matches that
        ' code exactly. If both boxes are empty, nothing is added. Any other mix gives an
        ' inclusive range between the two box values. Single quotes in the text are doubled so
        ' they stay inside the quoted literal.
        If txtSupplier_d.Text <> "" And txtSupp_s.Text = "" Then
            Kondisi = Kondisi & "AND [SUPP] = '" & txtSupplier_d.Text.Replace("'", "''") & "' "
        ElseIf txtSupplier_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            Kondisi = Kondisi & "AND [SUPP] >= '" & txtSupplier_d.Text.Replace("'", "''") & "' AND [SUPP] <= '" & txtSupp_s.Text.Replace("'", "''") & "' "
        End If

        ' Unlike the supplier filter, a lone first invoice number filters from that number upward
        ' instead of matching it exactly.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            Kondisi = Kondisi & " AND [NO_FAKTUR] >='" & txtFaktur_d.Text.Replace("'", "''") & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            Kondisi = Kondisi & " AND [NO_FAKTUR] >='" & txtFaktur_d.Text.Replace("'", "''") & "' AND [NO_FAKTUR] <='" & txtFaktur_s.Text.Replace("'", "''") & "' "
        End If
        Dim sign() As String = New String() {"RangeTgl", "NamaPerusahaan"}
        ' These values pair by position with the parameter names. The first is the date range,
        ' shown as dd/MM/yyyy with "s.d" between the two dates. The second is the company name
        ' read from MSYSTEM.
        Dim val() As String = New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' Loads the report layout from the Report folder under the application's startup path and
        ' passes in the condition and both parameter arrays.
        ShowReportRibbon(Application.StartupPath & "\Report\LTerimaUangService.repx", Kondisi, sign, val, "Print Laporan Terima Uang Service", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapTerimaUangService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        Else
            ' Enter acts like Tab, so users can move through the fields by keyboard. Escape closes
            ' the form.
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub frmLapTerimaUangService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

   
    ''' <summary>
    ''' This button handler and the F1 handler below open the same supplier prompt. sValues(1) is
    ''' the second column of its query, KODE, so the box receives the code rather than the name.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        Dim sCaption As String = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
        If ShowPrompt("Prompt Supplier", sCaption, "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupplier_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim sCaption As String = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
            If ShowPrompt("Prompt Supplier", sCaption, "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupplier_d.EditValueChanged
        ' Runs on every change to the box. It looks up NAMA in MSUPPLIER for the code as typed,
        ' with backslashes and single quotes escaped before the code goes into the KODE condition.
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupplier_d.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Opens the same supplier prompt, but writes the chosen code into the upper-bound box.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        Dim sCaption As String = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
        If ShowPrompt("Prompt Supplier", sCaption, "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim sCaption As String = "SELECT NAMA,KODE,AL1 FROM MSUPPLIER"
            If ShowPrompt("Prompt Supplier", sCaption, "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same name lookup as the first supplier box, this time for the upper-bound code.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & txtSupp_s.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub


    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' sSQL is not declared here, so this query is written into that outer variable. The prompt
        ' lists receipt headers with their supplier names, sorted by BUKTI in descending order.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMAUANGA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Terima Uang Supplier", sSQL, "TTERIMAUANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 100, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaUang, "", "") Then
            ' sValues(0) is the BUKTI column, which holds the invoice number.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Opens the same invoice prompt, filling the upper bound of the invoice range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TTERIMAUANGA A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Terima Uang Supplier", sSQL, "TTERIMAUANGA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {150, 100, 100, 200, 60, 150, 150}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.TerimaUang, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
