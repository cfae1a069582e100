' Prints a report of the notes in TPOTONGNOTA2A within a date, customer and note-number range,
' together with the payments recorded against them and the balance left on each. The print button
' first rebuilds the LSALDOPOTONGNOTA work table through createTempTable, then passes a balance
' filter plus the date-range and company-name parameters to ShowReportRibbon with the
' LSaldoPotongNotaPelanggan layout. Customer, note and salesman codes are typed in or picked
' through ShowPrompt lookups, and the chosen row is read back from sValues. The work table is
' emptied and refilled on every print, so its rows follow the filters of the latest run only.
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Imports System.Environment
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Public Class frmLapSaldoPotongNotaPelanggan
    ''' <summary>
    ''' Fills LSALDOPOTONGNOTA in three statements: clear, insert the filtered note and payment
    ''' rows, then compute SISA per note. The insert must come before the update, because SISA is
    ''' summed from the rows just inserted.
    ''' </summary>
    Private Sub createTempTable()
        ' Clearing first keeps rows from an earlier run out of the report and out of the SUM in
        ' the SISA update below.
        ExecuteSQL("DELETE FROM LSALDOPOTONGNOTA")
        sSQL = "INSERT INTO LSALDOPOTONGNOTA(NO_FAKTUR,TGL,REF,RELASI,NRELASI,TOTAL,VOUCHER,TGL_VOUCHER,UNTUK_FAKTUR,BAYAR) " & vbCrLf
        ' The left join yields one row per payment line found for the note. A note with no payment
        ' still gets one row with VOUCHER '' and BAYAR 0, while its payment TGL and UNTUK_FAKTUR
        ' stay NULL.
        sSQL = sSQL + "SELECT A.NO_FAKTUR,A.TGL,A.REF,A.PELANGGAN,B.NAMA AS NPELANGGAN,A.TOTAL,IFNULL(C.VOUCHER,'') AS VOUCHER,C.TGL,C.UNTUK_FAKTUR,IFNULL(C.BAYAR,0) AS BAYAR " & vbCrLf
        sSQL = sSQL + "FROM TPOTONGNOTA2A A " & vbCrLf
        ' The inner join drops any note whose PELANGGAN code has no MPELANGGAN row, so such notes
        ' never reach the report.
        sSQL = sSQL + "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & vbCrLf
        sSQL = sSQL + "LEFT JOIN " & vbCrLf
        sSQL = sSQL + "(SELECT X.VOUCHER,X.TGL,Y.NO_FAKTUR AS UNTUK_FAKTUR,Y.FAKTUR_POT_NOTA,Y.BAYAR FROM TPENERIMAANA X INNER JOIN TPENERIMAANB Y ON X.VOUCHER=Y.VOUCHER) C " & vbCrLf
        sSQL = sSQL + "ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA " & vbCrLf
        ' Only the date part of A.TGL is compared, and both ends are inclusive. The time held in
        ' dtTgl_s (set to Now on load) is discarded by the format string.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' A filled start code with an empty end code matches that one customer exactly. Both empty
        ' adds no filter. Any other mix uses BETWEEN, so an empty start with end 'C050' becomes
        ' BETWEEN '' AND 'C050'.
        If txtPelanggan.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.PELANGGAN = '" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' " & vbCrLf
        ElseIf txtPelanggan.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND '" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        ' Unlike the customer filter, a filled start note number with an empty end gives an open
        ' range (>=), not an exact match. An empty start with a filled end again uses BETWEEN ''
        ' AND the end value.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & " AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)
        ' The remaining balance is written onto every row of the note. For example, a note with
        ' TOTAL 100 and two payment rows of 30 and 20 gets SISA 50 on both rows, and a note with
        ' no payment gets SISA 100, since its BAYAR was stored as 0.
        sSQL = "UPDATE LSALDOPOTONGNOTA INNER JOIN (SELECT NO_FAKTUR,TOTAL,SUM(BAYAR) AS BAYAR,TOTAL-SUM(BAYAR) AS SISA FROM LSALDOPOTONGNOTA GROUP BY NO_FAKTUR,TOTAL) A ON LSALDOPOTONGNOTA.NO_FAKTUR=A.NO_FAKTUR SET LSALDOPOTONGNOTA.SISA=A.SISA"
        ExecuteSQL(sSQL)

    End Sub
    ''' <summary>
    ''' Shows the progress form, rebuilds the work table, then opens the report with a row filter
    ''' chosen from cboSisaSaldo.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        createTempTable()
        Dim sKondisi As String = ""
        ' Index 0 keeps notes with a balance left, index 1 keeps settled notes that have a
        ' voucher, and index 2 keeps every row. Any other index, such as -1 when nothing is
        ' selected, also leaves the filter empty.
        Select Case cboSisaSaldo.SelectedIndex
            Case 0
                sKondisi = sKondisi & "[SISA]>0 "
            Case 1
                ' The VOUCHER test drops settled rows with no payment. For example, a note with
                ' TOTAL 0 and no payment has SISA 0 but VOUCHER '', so it appears under neither
                ' index 0 nor index 1.
                sKondisi = sKondisi & "[SISA]=0 AND [VOUCHER]<>'' "
            Case 2
                sKondisi = sKondisi & ""
        End Select
        ' Names and values are paired by position: RangeTgl receives the dd/MM/yyyy range text and
        ' NamaPerusahaan receives the company name from MSYSTEM.
        Dim aOP() As String = New String() {"RangeTgl", "NamaPerusahaan"}
        Dim aParam() As String = New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") + " s.d " + dtTgl_s.DateTime.ToString("dd/MM/yyyy"), _
                                               GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LSaldoPotongNotaPelanggan.repx", sKondisi, aOP, aParam, "Print Laporan Potong Nota Service Pelanggan", _
                         False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapSaldoPotongNotaPelanggan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Enter is turned into Tab so it moves to the next field.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapSaldoPotongNotaPelanggan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' Defaults the range to the first day of the current month through the current date.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 matches KODE, the second column of the prompt query, so the code is stored
            ' rather than the name.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Shows the name for the typed or picked code. The code is escaped before it is put into
        ' the lookup condition.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The shared sSQL variable is overwritten here. That is harmless to createTempTable, which
        ' rebuilds sSQL from scratch on each print.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, _
                                            New String() {"BUKTI DESC"}, _
                                            New Integer() {150, 100, 100, 200, 60, 150, 150}, _
                                            New Boolean() {True, True, True, True, True, True, True}, _
                                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota2, "", "") Then
            ' Index 0 is the BUKTI column, the note number that the note-number range filter
            ' compares against.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL, "TPOTONGNOTA2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, _
                                            New String() {"BUKTI DESC"}, _
                                            New Integer() {150, 100, 100, 200, 60, 150, 150}, _
                                            New Boolean() {True, True, True, True, True, True, True}, _
                                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.PotongNota2, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter jumps straight to the start note-number field instead of sending Tab.
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' As with the customer prompt, index 1 is the KODE column of MSALESMAN.
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
