' Collects filter choices for a stock report (LPersediaanAkhir), fills per-user report tables,
' shows the report and then deletes those rows again. SimpleButton1_Click runs the whole path: it
' checks access to the codes in txtGD_d and txtGD_s, clears and rebuilds this user's rows, fills
' empty RELASI values, flags old rows and passes a filter and header parameters to
' ShowReportRibbon. The lookup handlers call ShowPrompt and, when it returns True, copy columns
' from the shared sValues array in the order of their SELECT list. The Enter key moves focus along
' a fixed chain of fields that ends by clicking SimpleButton1. Several handlers overwrite the
' shared BELREVEX.CELLULAR.sSQL, so its value is only valid right after it is built.
Partial Public Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Quotes a value for a single-quoted SQL literal by doubling backslashes and then single
    ''' quotes, and turns Nothing into an empty string. For example, O'Neil becomes O''Neil and A\B
    ''' becomes A\\B. The backslash step matters for servers that read a backslash inside quotes as
    ''' an escape character, as MySQL-style servers do; these queries use IFNULL and
    ''' DATEDIFF(NOW(),...).
    ''' </summary>
    Private Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the report from start to end: access checks, clearing old rows, building the data, the
    ''' header text, filling suppliers, flagging old rows, showing the report and a final cleanup.
    ''' An early Exit Sub in the checks leaves the tables untouched.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' SelectedIndex 1 means a chosen past date, which later switches the build to
        ' CreateTempTable and dtTgl. Answering No stops the run before any data changes.
        If cboTgl.SelectedIndex = 1 Then
            If MsgBox("Mundur Tanggal akan membutuhkan waktu proses perhitungan lebih lama dibandingkan Tanggal hari ini." & vbCrLf & _
                      "Apakah proses akan tetap dilanjutkan???", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian!!!") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The access check applies only when bMultiCabang is off, MSYSTEM.MLOGIN_GD is "0" and the
        ' user is not ADMINISTRATOR (compared case-insensitively). The code passes if MLOGIN_GD
        ' has a row for this user and this exact code, or a row with GD='SG' for this user.
        ' Otherwise the field gets focus and the run stops.
        If txtGD_d.Text <> "" Then
            If Not bMultiCabang Then
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" & SqlEscape(sUserName) & "' AND GD='" & SqlEscape(txtGD_d.Text) & "'") Then
                            If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_d.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Same check as above, repeated for the second code field so that both ends of the range
        ' are checked on their own.
        If txtGD_s.Text <> "" Then
            If Not bMultiCabang Then
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" & SqlEscape(sUserName) & "' AND GD='" & SqlEscape(txtGD_s.Text) & "'") Then
                            If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_s.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sGD As String = ""
        Dim sSupp As String = ""

        ' frmProgress2 is opened here and is not closed anywhere in this handler.
        frmProgress2.Show()

        ' Removes only this user's rows (keyed by UID) from both tables, so a previous run does
        ' not mix into this one and other users' data stays as it is.
        BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & SqlEscape(sUserName) & "'")
        BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM LPersediaanAkhirTemp WHERE UID='" & SqlEscape(sUserName) & "'")
        '-- hitung

        Dim dSampaiTanggal As Date = Now
        ' Picks how the data is built. Index 0 on a non-demo version uses TglHariIni. A demo
        ' version, or index 1, uses CreateTempTable. In demo mode cboTgl is hidden at load, so its
        ' index normally stays at 0, yet the demo still takes the CreateTempTable branch.
        If Me.cboTgl.SelectedIndex = 0 Then
            If BELREVEX.CELLULAR.sVersi = BELREVEX.CELLULAR.eVersi.DEMO Then
                CreateTempTable()
            Else
                TglHariIni()
            End If
        Else
            CreateTempTable()
            dSampaiTanggal = dtTgl.DateTime
        End If
        CreateTempTable2() '-- untuk menampung data sesuai gudang dituliskan

        ' Builds the GD part of the report header. Both fields empty gives "Semua Gudang". Equal
        ' codes give one code with its NAMA from MGUDANG. Any other pair gives a from/to text. If
        ' only txtGD_d is filled, with "A", the code reaches the last branch and the right side
        ' shows an empty code.
        If txtGD_d.Text = "" And txtGD_s.Text = "" Then
            sGD = "Semua Gudang"
        ElseIf txtGD_d.Text = txtGD_s.Text Then
            sGD = "Gudang " & txtGD_d.Text & " [" & BELREVEX.CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlEscape(txtGD_d.Text) & "'", "NAMA", "").ToString & "]"
        Else
            sGD = "Dari Gudang : " & txtGD_d.Text & " [" & BELREVEX.CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlEscape(txtGD_d.Text) & "'", "NAMA", "").ToString & "] s/d " & txtGD_s.Text & " [" & BELREVEX.CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlEscape(txtGD_s.Text) & "'", "NAMA", "").ToString & "]"
        End If
        ' The header shows the supplier name text from txtNamaSupp_d, not the code, and only when
        ' txtSupp_d is filled in.
        If txtSupp_d.Text <> "" Then
            sSupp = "Supplier : " & txtNamaSupp_d.Text
        Else
            sSupp = "Semua Supplier"
        End If

        ' This filter goes to the report rather than to the database. It keeps rows with a
        ' non-zero QTY that belong to this user, and cboHargaNol index 1 narrows it further to
        ' rows whose HARGA_BELI is zero.
        Dim sFilterTambahan As String = "[QTY]<>0 "
        sFilterTambahan &= "AND [UID]='" & Replace(sUserName, "'", "''") & "' "

        If cboHargaNol.SelectedIndex = 1 Then
            sFilterTambahan &= "AND [HARGA_BELI]=0 "
        End If

        ' When MSYSTEM.FILL_SUPP_PERSEDIAAN_AKHIR is "0", rows with RELASI equal to '' get a name
        ' from GetNamaSupplier_SN(SN, INPOS). In SQL, rows where RELASI is NULL do not match =''
        ' and are not picked up.
        If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "FILL_SUPP_PERSEDIAAN_AKHIR", "").ToString = "0" Then
            BELREVEX.CELLULAR.sSQL = "SELECT SN,INPOS FROM LPERSEDIAANAKHIR WHERE RELASI='' AND UID='" & SqlEscape(sUserName) & "'"
            Dim ds As DataSet

            ds = BELREVEX.CELLULAR.GetDataSet("RELASI", BELREVEX.CELLULAR.sSQL)
            If ds.Tables("RELASI").Rows.Count > 0 Then
                frmProgress3.Show()
                frmProgress3.Text = "Proses Isi Nama Supplier yang Kosong"
                frmProgress3.lblInfo.Text = "0 of " & ds.Tables("RELASI").Rows.Count
                ' The bar maximum is count-1 and the step is 1, while the label counts from 1. For
                ' 3 rows the maximum is 2 and the label reads "1 of 3", "2 of 3", "3 of 3".
                frmProgress3.PB.Properties.Maximum = ds.Tables("RELASI").Rows.Count - 1
                frmProgress3.PB.Properties.Step = 1

                Dim sNamaSupp As String = ""
                For i As Integer = 0 To ds.Tables("RELASI").Rows.Count - 1
                    sNamaSupp = GetNamaSupplier_SN(ds.Tables("RELASI").Rows(i).Item("SN").ToString, ds.Tables("RELASI").Rows(i).Item("INPOS").ToString)

                    ' The UPDATE matches on SN and UID, not on one single row. Every row of this
                    ' user that has the same SN gets the same name, and a repeated SN in the
                    ' DataSet repeats the lookup and the update.
                    BELREVEX.CELLULAR.ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET RELASI='" & SqlEscape(sNamaSupp) & "' WHERE SN='" & SqlEscape(ds.Tables("RELASI").Rows(i).Item("SN").ToString) & "' AND UID='" & SqlEscape(sUserName) & "'")

                    frmProgress3.PB.PerformStep()
                    frmProgress3.PB.Update()
                    frmProgress3.lblInfo.Text = i + 1 & " of " & ds.Tables("RELASI").Rows.Count
                Next
                frmProgress3.Close()
            End If
        End If
        ' Marks rows whose TGL is more than 60 days before the database server's current date, as
        ' DATEDIFF(NOW(),TGL) returns a day count. A row dated 61 days ago is flagged and one
        ' dated 60 days ago is not. The date chosen for the report does not affect this.
        BELREVEX.CELLULAR.sSQL = "UPDATE LPERSEDIAANAKHIR SET MERAH='Y' WHERE DATEDIFF(NOW(),TGL)>60 AND UID='" & SqlEscape(sUserName) & "'"
        BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)

        ' The header date is the current time unless a past date was chosen with cboTgl index 1.
        ' It is printed as dd/MM/yyyy.
        Dim dSampaiTgl As Date = Now
        If Me.cboTgl.SelectedIndex = 1 Then
            dSampaiTgl = dtTgl.DateTime
        End If
        ' Names and values are matched by position, so GD takes the combined GD and supplier text,
        ' NamaPerusahaan takes the company name from MSYSTEM and sTGL takes the date line. Both
        ' arrays must keep the same order and length.
        Dim sParameter As String() = New String() {"GD", "NamaPerusahaan", "sTGL"}
        Dim sNilai As String() = New String() {sGD & ", " & sSupp, _
                           BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                           "Sampai Tanggal : " & dSampaiTgl.ToString("dd/MM/yyyy")}
        ' When MSYSTEM.AD11 is "1", cboDenganGambar index 1 picks the template with the "WP"
        ' suffix. Load shows cboDenganGambar only in that same case. Both calls pass True for the
        ' cboSN argument whenever its index is not 0.
        If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AD11", "").ToString = "1" Then
            ShowReportRibbon(Application.StartupPath & "\Report\LPersediaanAkhir" & IIf(cboDenganGambar.SelectedIndex = 1, "WP", "") & ".repx", sFilterTambahan, _
                             sParameter, sNilai, _
                             "Print Persediaan Barang", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                             "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Else
            ShowReportRibbon(Application.StartupPath & "\Report\LPersediaanAkhir.repx", sFilterTambahan, _
                             sParameter, sNilai, _
                             "Print Persediaan Barang", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                             "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        End If

        ' This cleanup runs as soon as ShowReportRibbon returns, so any reading of these tables
        ' for the report has to finish inside that call.
        BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & SqlEscape(sUserName) & "'")
        BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM LPersediaanAkhirTemp WHERE UID='" & SqlEscape(sUserName) & "'")
    End Sub

    ''' <summary>
    ''' Closes the form on Escape. Under WinForms rules this form-level handler sees keys typed in a
    ''' child control only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub frmLapPersediaanAkhir_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets up the controls by setting and mode. The branch controls appear only when bAdaToko is
    ''' set. A demo version hides cboTgl, moves dtTgl up, enables it and fills it with the current
    ''' time; other versions show cboTgl and leave dtTgl disabled and blank. cboDenganGambar is
    ''' visible only when AD11 is "1", which matches the template choice in SimpleButton1_Click.
    ''' </summary>
    Private Sub frmLapPersediaanAkhir_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        If BELREVEX.CELLULAR.sVersi = BELREVEX.CELLULAR.eVersi.DEMO Then
            Me.cboTgl.Visible = False
            Me.dtTgl.Location = New Point(114, 104)
            Me.dtTgl.Enabled = True
            Me.dtTgl.Text = Now
        Else
            Me.cboTgl.Visible = True
            Me.dtTgl.Location = New Point(114, 135)
            Me.dtTgl.Enabled = False
            Me.dtTgl.Text = ""
        End If

        If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "AD11", "").ToString = "1" Then
            Me.LabelControl18.Visible = True
            Me.cboDenganGambar.Visible = True
        Else
            Me.LabelControl18.Visible = False
            Me.cboDenganGambar.Visible = False
        End If
        Me.txtKlpBarang.Focus()
    End Sub

    Private Sub frmLapPersediaanAkhir_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On success, ShowPrompt leaves the chosen row's columns in sValues in SELECT order (NAMA,
    ''' KODE, INISIAL), so index 1 is the KODE.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False, _
                      New String() {"KODE"}, New Integer() {300, 100, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtKodeBarang; F1 opens the same prompt as the button does.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False, _
                      New String() {"KODE"}, New Integer() {300, 100, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The columns come back as NAMA, PN, KLP, KODE, so one pick fills three fields: KLP at index
    ''' 2, KODE at index 3 and NAMA at index 0.
    ''' </summary>
    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 repeats the button's prompt; any change to the query or the column order must be
            ' made in both places.
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                          New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                          New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the PN column (index 0) is copied into txtPN_d.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from txtPN_d to txtPN_s, which is the next field in the entry chain.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"PN", "Kelompok", "Kode"}, False, _
                          New String() {"PN"}, New Integer() {200, 100, 120}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, _
                      New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leaves the PN fields and goes to txtGD_d.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"PN", "Kelompok", "Kode"}, False, _
                          New String() {"PN"}, New Integer() {200, 100, 120}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the list for the prompt in the shared sSQL and leaves out rows where TIPE is '1',
    ''' treating NULL as '0'. In single-branch mode it uses the same conditions as the check in
    ''' SimpleButton1_Click and limits the list to codes listed in MLOGIN_GD for this user, unless
    ''' the user has GD='SG'. In multi-branch mode, when bAdaToko is off, it limits the list to
    ''' CABANG = sToko.
    ''' </summary>
    Private Sub txtGD_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        BELREVEX.CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                        BELREVEX.CELLULAR.sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                BELREVEX.CELLULAR.sSQL &= "AND CABANG='" & SqlEscape(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", BELREVEX.CELLULAR.sSQL, "MGUDANG", _
                      New String() {"Nama", "Alamat", "Kode"}, True, _
                      New String() {"KODE"}, New Integer() {250, 230, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The columns are NAMA, AL1, KODE, so index 2 is the code that the access check in
            ' SimpleButton1_Click tests later.
            txtGD_d.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtGD_s; F1 builds the same limited query as the button handler does.
    ''' </summary>
    Private Sub txtGD_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            BELREVEX.CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                            BELREVEX.CELLULAR.sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    BELREVEX.CELLULAR.sSQL &= "AND CABANG='" & SqlEscape(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", BELREVEX.CELLULAR.sSQL, "MGUDANG", _
                          New String() {"Nama", "Alamat", "Kode"}, True, _
                          New String() {"KODE"}, New Integer() {250, 230, 100}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_d.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same query building as for txtGD_d, but the result goes into txtGD_s, the other end of the
    ''' range.
    ''' </summary>
    Private Sub txtGD_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        BELREVEX.CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                        BELREVEX.CELLULAR.sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                BELREVEX.CELLULAR.sSQL &= "AND CABANG='" & SqlEscape(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", BELREVEX.CELLULAR.sSQL, "MGUDANG", _
                      New String() {"Nama", "Alamat", "Kode"}, True, _
                      New String() {"KODE"}, New Integer() {250, 230, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_s.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to dtTgl, which is disabled on non-demo versions at load.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            BELREVEX.CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not BELREVEX.CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEscape(sUserName) & "'") Then
                            BELREVEX.CELLULAR.sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEscape(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    BELREVEX.CELLULAR.sSQL &= "AND CABANG='" & SqlEscape(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", BELREVEX.CELLULAR.sSQL, "MGUDANG", _
                          New String() {"Nama", "Alamat", "Kode"}, True, _
                          New String() {"KODE"}, New Integer() {250, 230, 100}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_s.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        End If
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTampilHarga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The last step of the Enter chain. With branches on, it moves to txtToko; otherwise Enter
    ''' runs the report through SimpleButton1.
    ''' </summary>
    Private Sub cboTampilHarga_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboTampilHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                Me.SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists MCABANG rows as NAMA, KODE, AL1 and copies the KODE (index 1) into txtToko.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
End Class
