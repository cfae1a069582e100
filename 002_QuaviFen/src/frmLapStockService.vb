' Builds and prints a stock-service report for items in service. When the print button is clicked,
' the form empties two report tables and refills LSTOCKSERVICE with one INSERT…SELECT from
' STATUS_SERVICE, filtered by the chosen customer, location, due-date limit and condition. It then
' opens a report layout that reads those rows. The remaining handlers let the user look up
' customer, supplier and employee codes, and show the matching name beside each code.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmLapStockService

    Private Sub createTempTable()
        Try
            ' Each source row is labelled by LOKASI. For example, LOKASI=2 gives SORT1 '2.
            ' EXTERNAL', takes RELASI from the supplier named by SUPP_EXTERNAL, and counts DURASI
            ' in days from GET_TGLSERVICEKIRIM(SN). A LOKASI other than 1 or 2 always falls to '3.
            ' SELESAI' and uses the customer name.
            sSQL = "INSERT INTO LSTOCKSERVICE(SORT1,RELASI,LOKASI,BUKTI,SN,KLP,KODE,GD,NAMA,PELANGGAN,NPELANGGAN,SUPP,NSUPPLIER,MK,TGL,DURASI,INPOS,KERUSAKAN) " & vbCrLf
            sSQL += "SELECT CASE WHEN LOKASI=1 THEN '1. INTERNAL' WHEN LOKASI=2 THEN '2. EXTERNAL' ELSE '3. SELESAI' END AS SORT1,CASE WHEN LOKASI=1 THEN NPELANGGAN WHEN LOKASI=2 THEN (SELECT NAMA FROM MSUPPLIER WHERE KODE=SUPP_EXTERNAL) ELSE NPELANGGAN END AS RELASI,LOKASI,BUKTI,SN,KLP,KODE,GD,NAMA,PELANGGAN,NPELANGGAN,SUPP,(SELECT NAMA FROM MSUPPLIER WHERE KODE=SUPP) AS NSUPPLIER,MK,TGL,CASE WHEN LOKASI=1 THEN DATEDIFF(NOW(),GET_TGLSERVICE(SN)) WHEN LOKASI=2 THEN DATEDIFF(NOW(),GET_TGLSERVICEKIRIM(SN)) ELSE DATEDIFF(NOW(),GET_TGLSERVICEKEMBALI(SN)) END AS DURASI,'' AS INPOS,CONCAT(KERUSAKAN1,' ',KERUSAKAN2,' ',KERUSAKAN3) AS KERUSAKAN FROM STATUS_SERVICE" & vbCrLf
            ' These two conditions apply to every run; the WHERE clause lets the optional filters
            ' below be appended as plain AND clauses.
            sSQL += "WHERE JFORM<>'7' AND MK='M' " & vbCrLf
            ' An empty customer code adds no customer filter, so all customers are included.
            If txtPelanggan.Text <> "" Then
                sSQL += "AND PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' " & vbCrLf
            End If
            ' Index 0 adds no location condition. The supplier filter only applies when index 2 is
            ' chosen, so a supplier code typed under another location is ignored.
            Select Case cboLokasi.SelectedIndex
                Case 1
                    sSQL += "AND LOKASI='1' " & vbCrLf
                Case 2
                    sSQL += "AND LOKASI='2' " & vbCrLf
                    If txtSupp.Text <> "" Then
                        sSQL += "AND SUPP_EXTERNAL='" & MySqlHelper.EscapeString(txtSupp.Text) & "' " & vbCrLf
                    End If
                Case 3
                    sSQL += "AND LOKASI='3' " & vbCrLf
            End Select

            ' "Jatuh Tempo" keeps rows whose TGL_FINISH is today or later. MySQL reads the
            ' yyyy/MM/dd string as a date.
            If cboBatasan.SelectedIndex = 1 Then
                sSQL += "AND DATE(TGL_FINISH)>='" & Now.ToString("yyyy/MM/dd") & "' " & vbCrLf
            End If
            ' Index 0 means any condition. Any other index is compared directly as the KONDISI
            ' value, so index 2 yields KONDISI='2'; the combo items must stay in that code order.
            If cboStatus.SelectedIndex = 0 Then
            Else
                sSQL += "AND KONDISI='" & cboStatus.SelectedIndex & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The order of steps matters: empty the tables, refill LSTOCKSERVICE, then show the report.
    ''' Reversing it would print stale rows.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        frmProgress2.Show()
        ' Both tables are cleared on every run, so rows from an earlier print never mix with the
        ' current filter.
        ExecuteSQL("DELETE FROM LSTOCKSERVICETEMP")
        ExecuteSQL("DELETE FROM LSTOCKSERVICE")
        createTempTable()

        Dim param As String() = {"rangeTgl", "NamaPerusahaan"}
        ' Values pair with the names in param by position: rangeTgl receives today's date as
        ' dd/MM/yyyy, and NamaPerusahaan receives the company name read from MSYSTEM.
        Dim value As String() = {Now.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LStockService.repx", sCriteria, param, value, "Print Laporan Stock Service", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapStockService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form. Enter is turned into Tab, so pressing Enter moves focus to the
        ' next control.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapStockService_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared toolbar image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        txtPelanggan.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' If the user accepts the prompt, the code box takes sValues(1). Setting the text raises
        ' EditValueChanged, which fills the customer name.
        If ModulGlobal.ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan.Text = ModulGlobal.sValues(1)
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' The typed or picked code is escaped before the lookup. A code with no match yields an
        ' empty name, because the default passed is "".
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp.Text = ModulGlobal.sValues(1)
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The supplier box is read-only unless location index 2 is selected, and F1 is ignored
            ' then too; the ButtonClick path is blocked by hiding the button instead.
            If txtSupp.Properties.ReadOnly = True Then Exit Sub
            If ModulGlobal.ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSupp.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Despite the txtTeknisi names, the Handles clauses bind these three handlers to txtDivisi.
    ''' The name is looked up in MKARYAWAN.
    ''' </summary>
    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtDivisi.EditValueChanged
        txtNamaDivisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtDivisi.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtTeknisi_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDivisi.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtDivisi.Text = ModulGlobal.sValues(1)
    End Sub

    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDivisi.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtDivisi.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub cboLokasi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLokasi.SelectedIndexChanged
        ' Only the second location choice enables the supplier filter. Any other choice locks the
        ' box, hides its lookup button and clears the code, which in turn clears the supplier name
        ' through EditValueChanged.
        If cboLokasi.SelectedIndex = 2 Then
            txtSupp.Properties.ReadOnly = False
            txtSupp.Properties.Buttons(0).Visible = True
        Else
            txtSupp.Properties.ReadOnly = True
            txtSupp.Properties.Buttons(0).Visible = False
            txtSupp.Text = ""
        End If
    End Sub
End Class
