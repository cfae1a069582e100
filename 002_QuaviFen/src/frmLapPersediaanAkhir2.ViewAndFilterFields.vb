' Builds a stock-on-hand report for the current user and the lookup fields that choose its
' filters. Prompt and F1 handlers put codes into the text boxes, and EditValueChanged handlers
' then fetch the matching names. Enter moves focus along a fixed chain that ends by running
' SimpleButton1. SimpleButton1 checks warehouse access and clears and rebuilds this user's
' LPersediaanAkhir rows. It then derives supplier names and dates, and opens
' LPersediaanAkhir2.repx with a filter on those rows. Rows are scoped by UID in the deletes, the
' updates and the report filter, so one user's run leaves other users' rows alone.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPersediaanAkhir2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil\x becomes O''Neil\\x; Nothing becomes an empty string. The backslash
    ''' doubling matches databases that treat backslash as an escape inside literals, as MySQL does
    ''' by default, and the queries here use MySQL functions such as IFNULL and DATEDIFF(NOW(),...).
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Generates the report in a fixed order: confirm a back-dated run, check access to both
    ''' warehouse ends, clear this user's rows, rebuild them, build the header captions and filter,
    ''' post-process the rows, then show the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Index 1 of cboTgl is the back-dated mode; it also makes dtTgl the cut-off date for the
        ' rebuild and for the printed header.
        If cboTgl.SelectedIndex = 1 Then
            If MsgBox("Mundur Tanggal akan membutuhkan waktu proses perhitungan lebih lama dibandingkan Tanggal hari ini." & vbCrLf _
                      & "Apakah proses akan tetap dilanjutkan???", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian!!!") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The access check applies only when the system is single-branch, MSYSTEM.MLOGIN_GD is "0"
        ' and the user is not ADMINISTRATOR (compared case-insensitively). The user passes with a
        ' MLOGIN_GD row for this warehouse or a row with GD='SG'. For example, a user whose only
        ' row is G01 who types G02 is stopped here, and focus returns to the field.
        If txtGD_d.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "' AND GD='" & SqlStr(txtGD_d.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_d.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The same check for the upper end of the range; only the two typed codes are checked, not
        ' the warehouses that fall between them.
        If txtGD_s.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "' AND GD='" & SqlStr(txtGD_s.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_s.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim sGD_d As String = ""
        Dim sSupp As String = ""

        ' The progress form is shown before the slow delete and rebuild steps that follow.
        frmProgress2.Show()
        '------------- Hapus Isi LPersediaanAkhir
        ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & SqlStr(sUserName) & "'")
        ' Both report tables are emptied for this UID before rebuilding, so rows from this user's
        ' previous run cannot mix into the new one.
        ExecuteSQL("DELETE FROM LPersediaanAkhirTemp WHERE UID='" & SqlStr(sUserName) & "'")
        Dim dTgl As DateTime = Now

        ' Today's stock on the Trading version, and any back-dated run, goes through
        ' CreateTempTable; today's stock on other versions goes through TglHariIni.
        ' CreateTempTable2 runs afterwards in every case.
        If cboTgl.SelectedIndex = 0 Then
            If sVersi = eVersi.Trading Then
                CreateTempTable()
            Else
                TglHariIni()
            End If
        Else
            CreateTempTable()
            dTgl = dtTgl.DateTime
        End If
        CreateTempTable2()

        ' Header text for the warehouse range. Both empty gives "Semua Gudang"; G01 to G01 gives
        ' "Gudang G01 [name]"; G01 to G05 gives "Dari Gudang : G01 [name] s/d G05 [name]". Only
        ' one end filled falls into the last form, with an empty code on the other end.
        If txtGD_d.Text = "" And txtGD_s.Text = "" Then
            sGD_d = "Semua Gudang"
        ElseIf txtGD_d.Text = txtGD_s.Text Then
            sGD_d = "Gudang " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_d.Text) & "'", "NAMA", "").ToString & "]"
        Else
            sGD_d = "Dari Gudang : " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_d.Text) & "'", "NAMA", "").ToString & "]" & _
                " s/d " & txtGD_s.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_s.Text) & "'", "NAMA", "").ToString & "]"
        End If

        ' Only the lower supplier code decides the caption, and the caption shows the name box
        ' rather than the code.
        If txtSupp_d.Text <> "" Then
            sSupp = "Supplier : " & txtNamaSupp_d.Text
        Else
            sSupp = "Semua Supplier"
        End If

        ' sWhere is passed as the report's filter, with bracketed column names. It keeps rows of
        ' this user whose QTY is not zero.
        Dim sWhere As String = "[QTY]<>0 "
        sWhere = sWhere & "AND [UID]='" & Replace(sUserName, "'", "''") & "' "

        ' For the same restricted users as the access check, the filter is narrowed to the
        ' warehouses listed for them in MLOGIN_GD. With no listed rows, no warehouse condition is
        ' added.
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    Dim ds As DataSet = GetDataSet("GD", "SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "'")
                    If ds.Tables("GD").Rows.Count > 0 Then
                        sWhere = sWhere & "AND ("
                        ' For rows G01 and G02 this appends "AND ([GD]='G01' OR [GD]='G02') "; the
                        ' OR goes only between items, never after the last one.
                        For ln = 0 To ds.Tables("GD").Rows.Count - 1
                            sWhere = sWhere & "[GD]='" & ds.Tables("GD").Rows(ln)("GD").ToString & "'"
                            If ln <> ds.Tables("GD").Rows.Count - 1 Then
                                sWhere = sWhere & " OR "
                            End If
                        Next
                        sWhere = sWhere & ") "
                    End If
                End If
            End If
        End If

        ' Flags rows whose TGL is more than 60 days before now. This must run before the next
        ' statement blanks TGL, or no row would keep a date to compare.
        sSQL = "UPDATE LPERSEDIAANAKHIR SET MERAH='Y' WHERE DATEDIFF(NOW(),TGL)>60 AND UID='" & SqlStr(sUserName) & "'"
        ExecuteSQL(sSQL)

        ' Blanks BUKTI, RELASI and TGL on all of this user's rows, so the following SELECT on
        ' RELASI='' returns every row.
        sSQL = "UPDATE LPERSEDIAANAKHIR SET BUKTI='',RELASI='',TGL='' WHERE UID='" & SqlStr(sUserName) & "'"
        ExecuteSQL(sSQL)

        sSQL = "SELECT SN,INPOS FROM LPERSEDIAANAKHIR WHERE RELASI='' AND UID='" & SqlStr(sUserName) & "'"
        ' Each row's supplier name comes from GetNamaSupplier_SN using its SN and INPOS, one
        ' lookup and one UPDATE per row, so the time grows with the row count. The UPDATE matches
        ' on SN and UID, so rows sharing an SN are all set again on each of their iterations.
        Dim dsSN As DataSet = GetDataSet("RELASI", sSQL)
        If dsSN.Tables("RELASI").Rows.Count > 0 Then
            Dim sRelasi As String = ""
            For ln = 0 To dsSN.Tables("RELASI").Rows.Count - 1
                sRelasi = GetNamaSupplier_SN(dsSN.Tables("RELASI").Rows(ln)("SN").ToString, _
                                             dsSN.Tables("RELASI").Rows(ln)("INPOS").ToString)
                ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET RELASI='" & SqlStr(sRelasi) & "' WHERE SN='" & SqlStr(dsSN.Tables("RELASI").Rows(ln)("SN").ToString) & "' AND UID='" & SqlStr(sUserName) & "'")
            Next
        End If

        ' The header date is today unless the back-dated mode is chosen, in which case it is the
        ' picked date, printed as dd/MM/yyyy.
        Dim dTglReport As DateTime = Now
        If cboTgl.SelectedIndex = 1 Then dTglReport = dtTgl.DateTime


        ' The three parameter names pair by position with the three values: warehouse and supplier
        ' caption, company name from MSYSTEM, and the "Sampai Tanggal" line. Index 0 of cboSN
        ' passes False for the serial-number flag and any other index passes True.
        ShowReportRibbon(Application.StartupPath & "\Report\LPersediaanAkhir2.repx", sWhere, _
                         New String() {"GD", "NamaPerusahaan", "sTGL"}, _
                         New String() {sGD_d & ", " & sSupp, _
                                       GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                       "Sampai Tanggal : " & dTglReport.ToString("dd/MM/yyyy")}, _
                         "Print Persediaan Barang Tanpa Harga", False, _
                         IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, _
                         eJTrans.Master, "", False, 1, _
                         eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form. A form-level KeyDown sees keys pressed inside child controls only
    ''' when the form's KeyPreview is on.
    ''' </summary>
    Private Sub frmLapPersediaanAkhir2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The Toko fields stay hidden unless bAdaToko is set. On the Trading version the date mode box
    ''' is hidden, and dtTgl moves up into its place, enabled and set to now. Otherwise dtTgl stays
    ''' lower, disabled and blank beside the mode box.
    ''' </summary>
    Private Sub frmLapPersediaanAkhir2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False


        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        If sVersi = eVersi.Trading Then
            cboTgl.Visible = False
            dtTgl.Location = New Point(114, 104)
            dtTgl.Enabled = True
            dtTgl.Text = Now
        Else
            cboTgl.Visible = True
            dtTgl.Location = New Point(114, 135)
            dtTgl.Enabled = False
            dtTgl.Text = ""
        End If

        txtKlpBarang.Focus()
    End Sub

    Private Sub frmLapPersediaanAkhir2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Closes the form without generating anything.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The code is read from sValues by the column's position in the prompt query; KODE is the
    ''' second column of NAMA,KODE,INISIAL, hence index 1.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the item code; F1 opens the same group prompt as the button.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills group (KLP, index 2), code (KODE, index 3) and name (NAMA, index 0) from the chosen
    ''' row. The group is set before the code because the code's EditValueChanged looks up the name
    ''' by group and code together.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps straight to the lower warehouse, skipping the PN range; F1 repeats the item
    ''' prompt.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Return Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lower bound of the part-number range; PN is the first prompt column, index 0.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper PN; F1 opens the same PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper bound of the part-number range, filled the same way as the lower one.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the lower warehouse; F1 repeats the PN prompt.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists warehouses whose TIPE is not '1', with a null TIPE counted as '0'. Single-branch
    ''' restricted users without an 'SG' row see only their MLOGIN_GD warehouses. In multi-branch
    ''' mode without bAdaToko, the list is limited to the current branch sToko. KODE is the third
    ''' column, index 2.
    ''' </summary>
    Private Sub txtGD_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_d.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper warehouse. F1 builds the same query as the button, and that query
    ''' appears in all four warehouse lookup handlers, so an access rule change has to be repeated
    ''' in each.
    ''' </summary>
    Private Sub txtGD_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_d.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper warehouse lookup, with the same list rules as the lower one.
    ''' </summary>
    Private Sub txtGD_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_s.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the date field; F1 repeats the upper warehouse prompt.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_s.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the focus chain to the serial-number option.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Return Then

            cboSN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter continues to the price option.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Return Then
            cboTampilHarga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter ends the chain: it goes to the Toko field when that field is shown, otherwise it runs
    ''' the report through SimpleButton1.
    ''' </summary>
    Private Sub cboTampilHarga_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTampilHarga.KeyDown
        If e.KeyCode = Keys.Return Then

            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Branch lookup; KODE is the second column of NAMA,KODE,AL1, index 1.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only while the field is empty; with a code
    ''' present, Enter runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Return Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on every edit of the code. The name is looked up by the current group and code, and an
    ''' empty default is used when no item matches.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Shows the group name for the typed code, or an empty default when the code is unknown.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the lower warehouse name, with an empty default when no warehouse has that code.
    ''' </summary>
    Private Sub txtGD_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the upper warehouse name, with an empty default when no warehouse has that code.
    ''' </summary>
    Private Sub txtGD_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed code from MCABANG, with an empty default when no branch
    ''' matches.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub


End Class
