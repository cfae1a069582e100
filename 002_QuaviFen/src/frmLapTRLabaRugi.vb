' Builds a sales profit/loss report. createTempTable empties LTRLABARUGI_GL and refills it from
' the sales header, line and serial tables, filtered by the date range and by the optional
' customer, salesman, warehouse, item group and PN boxes. The print button refills the table first
' and opens LTRLabaRugi.repx only if that succeeds. The lookup handlers fill the filter boxes from
' pick lists, opened by the button or by F1, and show the matching name beside each code.
Imports BELREVEX.CELLULAR
Public Class frmLapTRLabaRugi
    ''' <summary>
    ''' Doubles backslashes and single quotes so a typed value can sit inside a single-quoted SQL
    ''' literal, for example O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns False after showing the error text if the delete or the insert fails, so the caller
    ''' can stop before opening the report.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try
            ' Clears the previous run's rows first, because the insert below only appends.
            ExecuteSQL("DELETE FROM LTRLABARUGI_GL")
            ' Any cboRekap index outside 0 to 5, such as -1 with nothing selected, keeps this
            ' empty literal, so every row gets the same sort key.
            Dim sOrderBy1 As String = "''"
            Select Case cboRekap.SelectedIndex
                Case 0
                    sOrderBy1 = "MPELANGGAN.NAMA"
                Case 1
                    sOrderBy1 = "MSALESMAN.NAMA"
                Case 2
                    sOrderBy1 = "A.NO_FAKTUR"
                Case 3
                    sOrderBy1 = "A.REF"
                Case 4
                    sOrderBy1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Case 5
                    sOrderBy1 = "B.NAMA"
            End Select

            ' The outer SELECT * relies on column position: the inner query yields 19 columns,
            ' SORT1 through HPP_SN, and the outer query adds LABA_RUGI and DETIL to match these 21
            ' target columns in order.
            sSQL = "INSERT INTO LTRLABARUGI_GL(SORT1,BUKTI,REF,TGL,RELASI,NRELASI,SALESMAN,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,DISC,TOTAL,SN,HARGA_SN,HPP_SN,LABA_RUGI,DETIL)" & vbCrLf
            ' Profit is per row: HARGA_SN minus HPP_SN. DETIL is 'Y' only when the first cboDetil
            ' entry is chosen.
            sSQL += "SELECT *,T1.HARGA_SN-T1.HPP_SN AS LABA_RUGI,'" & IIf(cboDetil.SelectedIndex = 0, "Y", "N") & "' AS DETIL FROM(" & vbCrLf
            sSQL += "SELECT " & sOrderBy1 & " AS SORT1,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,IFNULL(MSALESMAN.NAMA,'') AS SALESMAN," & vbCrLf
            ' For tracked items (TRACKING='1') each serial row counts as quantity 1, priced at the
            ' unit price less the three per-unit discounts and costed at HPP divided by QTY. For
            ' example, HARGA 100 with discounts 5, 0 and 0 gives 95, and HPP 160 over QTY 2 gives
            ' 80, so LABA_RUGI is 15. Untracked lines use TOTAL and HPP whole.
            sSQL += "B.KLP,B.KODE,B.NAMA,B.GD,CASE WHEN B.TRACKING='1' THEN 1 ELSE B.QTY END AS QTY,B.SATUAN,B.HARGA,B.NILAI_DISC AS DISC,B.TOTAL,IFNULL(C.SN,'') AS SN,CASE WHEN B.TRACKING='1' THEN (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) ELSE B.TOTAL END AS HARGA_SN,CASE WHEN B.TRACKING='1' THEN B.HPP/B.QTY ELSE B.HPP END AS HPP_SN FROM TJUALA A" & vbCrLf
            sSQL += "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL += "LEFT JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            ' The left join gives one row per serial number recorded for a line, so a tracked line
            ' with two serials appears twice. A line with no serials appears once with an empty
            ' SN.
            sSQL += "LEFT JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG" & vbCrLf

            ' Compares the date part only, so both end days are included whatever the time stored
            ' in TGL.
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            ' Each of these filters is added only when its box is non-empty. An empty box means no
            ' restriction.
            If txtPelanggan_d.Text <> "" Then
                sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            End If

            If txtSalesman.Text <> "" Then
                sSQL += "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' " & vbCrLf
            End If

            If txtGD.Text <> "" Then
                sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If

            If txtKlpBarang.Text <> "" Then
                sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
            End If

            ' If only the start PN is filled, the match is exact. If both are filled, the range is
            ' inclusive. If only the end PN is filled, no PN filter is applied.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                sSQL += "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' " & vbCrLf
            ElseIf txtPN_d.Text <> "" Then
                sSQL += "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
            End If

            ' Closes the derived table T1 opened in the outer SELECT, and the whole statement runs
            ' as a single INSERT ... SELECT.
            sSQL += ") T1 " & vbCrLf
            ExecuteSQL(sSQL)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The progress form is closed here only when building the table fails.
        frmProgress2.Show()
        Dim sCrit As String = ""
        If Not createTempTable() Then
            frmProgress2.Close()
            Exit Sub
        End If
        ' The report gets the company name and a dd/MM/yyyy range string as its two parameters.
        ' The flag after False is True only when the first cboSN entry is chosen.
        ShowReportRibbon(Application.StartupPath & "\Report\LTRLabaRugi.repx", sCrit, New String() {"NamaPerusahaan", "RangeTgl"}, New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString(), dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")}, "Print Laporan TR-Laba/Rugi", False, CBool(IIf(cboSN.SelectedIndex = 0, True, False)), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapTRLabaRugi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapTRLabaRugi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list, at indexes 5 and
        ' 7.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtPelanggan_d.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The pick query lists NAMA before KODE, so index 1 is the customer code, not the
            ' name.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Runs on every edit, so typing a code fills the name box. A code with no match passes ""
        ' as the default value.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Index 1 is KODE because the salesman query also lists NAMA first.
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The warehouse query lists KODE first, so index 0 is the code.
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name for the typed code each time the code changes.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Index 0 is KODE in the item group query.
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the item group name for the typed code each time the code changes.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Index 0 is the PN column of the chosen item.
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        ' Enter moves from the start PN to the end PN, and Enter there moves on to the warehouse,
        ' giving a keyboard path through the range.
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' This fills the end of the PN range. It has no effect on the report unless the start
            ' PN is also filled.
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus jumps to the warehouse box, skipping any controls in between.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
End Class
