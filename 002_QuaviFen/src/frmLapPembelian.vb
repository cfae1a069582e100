' Collects filter choices on a form, turns them into one SQL WHERE clause, and uses it to refill
' the LPEMBELIAN table from QRY_FBELIDETIL before opening the LPembelian.repx report. The lookup
' fields for supplier, NO_FAKTUR, barang group, barang, PN, GD and toko each open a ShowPrompt
' list on F1 or on their button, then copy a picked column from sValues. Their EditValueChanged
' handlers show the matching name. Enter moves focus along a fixed chain of fields and finally
' runs the report button. GD choices are limited through MLOGIN_GD by the same rule in the prompt,
' the access check and the report filter.
Imports DevExpress.XtraEditors
Imports BELREVEX

Public Class frmLapPembelian
    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal. Each backslash and each single
    ''' quote is doubled, and Nothing becomes an empty string. Example: A'B\C becomes A''B\\C, which
    ''' the database reads back as the original text.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the report in four steps. It checks GD access, then builds sKriteria from the filters
    ''' and optionally calls sp_createSNBELI per matching NO_FAKTUR. Next it replaces the contents
    ''' of LPEMBELIAN with the matching rows, and finally it opens the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' The access check runs only under four conditions: a GD code is typed, single-branch mode
        ' is on, MSYSTEM.MLOGIN_GD is "0", and the user is not ADMINISTRATOR (compared in upper
        ' case). The user passes with a MLOGIN_GD row for that exact GD or with a row whose GD is
        ' 'SG'. Otherwise the message appears and nothing is queried or printed.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlStr(sUserName) & "' AND GD='" & SqlStr(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' sKriteria accumulates the whole WHERE clause as text. It is used both for the NO_FAKTUR
        ' list in the SN step and for the INSERT ... SELECT, so both steps see the same rows.
        Dim sKriteria As String = ""
        'if Kriteria = = 1 > filter by tanggal transaksi
        If cboKriteria.SelectedIndex = 0 Then
            ' Only index 0 (TGL) and index 1 (JTGL) open the clause with WHERE; every later filter
            ' starts with AND and depends on this. DATE() drops the time part, so an end date of
            ' today includes rows stamped later the same day.
            sKriteria = sKriteria & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        End If

        'if Kriteria = = 2 > filter by tanggal jatuh tempo
        If cboKriteria.SelectedIndex = 1 Then
            sKriteria = sKriteria & "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        End If

        ' A start supplier code alone gives an exact match, and two empty fields add nothing. Any
        ' other combination gives an inclusive string range. Example: an empty start and an end of
        ' 'S010' give SUPP >= '' AND SUPP <= 'S010', which is every code sorting up to S010. The
        ' GoTo only skips the Else branch.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sKriteria = sKriteria & "AND SUPP = '" & SqlStr(txtSupp_d.Text) & "' "
            GoTo LOMP 'langsung kluar....looping cek yang lain tidak perlu

        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            GoTo LOMP 'langsung kluar....looping cek yang lain tidak perlu

        Else
            sKriteria = sKriteria & "AND (SUPP >= '" & SqlStr(txtSupp_d.Text) & "' AND SUPP <= '" & SqlStr(txtSupp_s.Text) & "') "
        End If
LOMP:
        ' Unlike the supplier filter, a start NO_FAKTUR alone is open-ended and keeps every later
        ' number in string order. Example: a start of 'B100' keeps 'B100', 'B2' and 'C001',
        ' because 'B2' sorts after 'B100'.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sKriteria = sKriteria & " AND NO_FAKTUR >='" & SqlStr(txtFaktur_d.Text) & "' "
            GoTo LOMP2 'langsung kluar....looping cek yang lain tidak perlu

        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            GoTo LOMP2 'langsung kluar....looping cek yang lain tidak perlu

        Else
            sKriteria = sKriteria & " AND (NO_FAKTUR >='" & SqlStr(txtFaktur_d.Text) & "' AND NO_FAKTUR <='" & SqlStr(txtFaktur_s.Text) & "') "
        End If
LOMP2:
        'Filter Barang
        If txtKodeBarang.Text <> "" Then
            sKriteria = sKriteria & " AND KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND KODE = '" & SqlStr(txtKodeBarang.Text) & "' "
        Else
            If txtNamaBarang.Text <> "" Then
                ' The fragment may match anywhere in NAMA; the trailing vbCrLf is only whitespace
                ' in the SQL.
                sKriteria = sKriteria & "AND NAMA LIKE '%" & SqlStr(txtNamaBarang.Text) & "%' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then

                ' A group widens to every group whose INISIAL starts with the chosen group's
                ' INISIAL. Example: the chosen group has INISIAL 'AB', and groups with INISIAL
                ' 'AB' and 'ABX' have KODE '01' and '07', giving KLP IN ('01','07'). If no group
                ' matches, no barang filter is added at all.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsBrg_list As New DataSet
                dsBrg_list = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & sInisial & "%'")
                If dsBrg_list.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sKriteria &= " AND KLP IN ( "
                    ' Each KODE is quoted, and a comma follows every entry except the last, so the
                    ' list closes cleanly at the ")" below.
                    For X As Integer = 0 To dsBrg_list.Tables("MKLPBARANG").Rows.Count - 1
                        sKriteria = sKriteria & "'" & dsBrg_list.Tables("MKLPBARANG").Rows(X)!KODE & "'"

                        If Not X = dsBrg_list.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sKriteria &= ","
                        End If
                    Next
                    sKriteria &= ")"
                End If
            End If
        End If

        ' A start PN containing % is used as a LIKE pattern; otherwise a start alone is an exact
        ' match. With an end value the filter becomes BETWEEN start AND end. A % in the start
        ' still switches to LIKE, and the end is then ignored. An end alone gives BETWEEN '' AND
        ' end.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") = True Then
                sKriteria = sKriteria & " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sKriteria = sKriteria & " AND PN='" & SqlStr(txtPN_d.Text) & "' "
            End If
            GoTo LOMP3 'langsung kluar....looping cek yang lain tidak perlu

        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            GoTo LOMP3 'langsung kluar....looping cek yang lain tidak perlu

        Else
            If txtPN_d.Text.Contains("%") = True Then
                sKriteria = sKriteria & " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sKriteria = sKriteria & " AND PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' "
            End If
        End If
LOMP3:

        ' A typed GD limits the rows to that code, which was already checked at the top. With no
        ' GD, a user meeting the same four conditions and lacking an 'SG' row sees only the GD
        ' codes listed for them in MLOGIN_GD.
        If txtGD.Text <> ("") Then
            sKriteria = sKriteria & " AND GD = '" & SqlStr(txtGD.Text) & "' "
        Else
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sKriteria = sKriteria & "AND GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If

        ' With toko in use, a code here keeps only NO_FAKTUR values whose TBELIA header has that
        ' CABANG. The match is by NO_FAKTUR, so every detail line of such a faktur stays.
        If bAdaToko And txtToko.Text <> "" Then sKriteria = sKriteria & " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TBELIA WHERE CABANG='" & SqlStr(txtToko.Text) & "') "
        ' Index 1 keeps only lines whose HARGA is zero; other indexes add nothing.
        If cboHargaNol.SelectedIndex = 1 Then
            sKriteria = sKriteria & " AND HARGA = 0 "
        End If

        ' Example: start 'R1' and end 'R5' keep REF values from R1 to R5 in string order, which
        ' also takes in 'R10'.
        If txtRef.Text <> ("") Then
            ' A start ref alone gives an exact match.
            sKriteria = sKriteria & " AND REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
        End If

        ' stOrder is an SQL expression written into the SORT1 column of each copied row. Index 0
        ' stores the constant 'TIDAK', so every row gets the same SORT1, and index 2 looks up NAMA
        ' in MKLPSUPPLIER for the row's SUPP. Indexes 5 and 6 both use TGL. An index outside 0–6
        ' keeps the SUPPLIER default.
        Dim stOrder As String = "SUPPLIER"
        Select Case rgTotal.SelectedIndex
            Case 0
                stOrder = "'TIDAK'"
            Case 1
                stOrder = "SUPPLIER"
            Case 2
                stOrder = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=SUPP)"
            Case 3
                stOrder = "NO_FAKTUR"
            Case 4
                stOrder = "REF"
            Case 5
                stOrder = "TGL"
            Case 6
                stOrder = "TGL"
        End Select
        frmProgress2.Show()

        'update SN
        If cboSN.SelectedIndex = 1 Then
            ' GROUP BY reduces the detail rows to one call per distinct NO_FAKTUR. The calls run
            ' before LPEMBELIAN is filled, so whatever the procedure writes is in place when
            ' QRY_FBELIDETIL is read below.
            Dim dsSN As New DataSet
            dsSN = GetDataSet("BELI", "SELECT NO_FAKTUR FROM QRY_FBELIDETIL " & sKriteria & " GROUP BY NO_FAKTUR")
            If dsSN.Tables("BELI").Rows.Count > 0 Then
                For X As Integer = 0 To dsSN.Tables("BELI").Rows.Count - 1
                    ExecuteSQL("call sp_createSNBELI('" & dsSN.Tables("BELI").Rows(X)!NO_FAKTUR.ToString & "','N')")
                Next
            End If
        End If

        ' LPEMBELIAN is emptied on every run and then refilled, so it only ever holds the rows of
        ' the latest run.
        sSQL = "DELETE FROM LPEMBELIAN;" & vbCrLf
        ExecuteSQL(sSQL)
        ' INSERT ... SELECT pairs columns by position, so this column list and the SELECT list
        ' must stay in the same order. SORT1 is the only computed column.
        sSQL = "INSERT INTO LPEMBELIAN(SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL &= "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM)" & vbCrLf
        sSQL = sSQL & "SELECT " & stOrder & " AS SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM FROM QRY_FBELIDETIL " & sKriteria & vbCrLf
        ExecuteSQL(sSQL)
        ' When bHideHPP is False, the disc, price, total and netto figures in the copied rows are
        ' set to 0 before the report opens. Quantities and the other columns are unchanged.
        If bHideHPP = False Then
            ExecuteSQL("UPDATE LPEMBELIAN SET DISC=0,NILAI_DISC=0,HARGA=0,TOTAL=0,NETTO=0")
        End If

        ' The date range is formatted dd/MM/yyyy and paired by position with RangeTgl, and the
        ' MSYSTEM name is paired with NamaPerusahaan. The range text is the same whether the
        ' filter used TGL or JTGL.
        Dim daField() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim daValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), _
                                   GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, _
                                   cboSN.SelectedIndex _
                                   }
        ' The layout is loaded from Report\LPembelian.repx under the application folder. The
        ' seventh argument is True only when SN index 1 was chosen.
        ShowReportRibbon(Application.StartupPath & "\Report\LPembelian.repx", "",
                        daField, daValue, "Print Laporan Pembelian", False, IIf(cboSN.SelectedIndex = 1, True, False),
                        "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPembelian_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the form defaults. Both buttons take images from frmUtama's shared list, and the toko
    ''' controls appear only when bAdaToko is True.
    ''' </summary>
    Private Sub frmLapPembelian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' DateSerial(year, month, 1) gives midnight on the first of the month. Combined with
        ' DATE() in the filter, the default range covers the current month so far.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPembelian_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' sValues(1) is the second column of the prompt's SELECT, KODE, so the field stores the code
    ''' rather than the name. The supplier list is identical in all four supplier handlers.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the end supplier field; F1 opens the same list as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                 New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the end supplier continues the chain to the first NO_FAKTUR field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list joins TBELIA with MSUPPLIER. With toko in use, it shows only rows of the current
    ''' sToko and passes True as the fifth argument. Rows are sorted by TGL and then NO_FAKTUR, both
    ''' descending. sValues(0) is NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                  IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                  New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                          IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                          New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                        New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                        IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                        New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter hands on to the date-mode box, which then leads to the two dates.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " &
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                            New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                            IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                            New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The label follows the date mode, so the user sees whether the range applies to TGL or JTGL.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is the group KODE. The report uses it either with a barang KODE or as the source
    ''' of the INISIAL widening.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                   New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                       New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking a barang fills three fields: KLP from column 2, KODE from column 3 and NAMA from
    ''' column 0. The report matches group and KODE together, and this prompt takes both from one
    ''' row.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                       New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                       New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is PN. A value typed by hand may contain % to turn the report filter into a LIKE
    ''' pattern.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                   New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the end PN jumps to the GD field.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rows with TIPE '1' are left out of the GD list, with NULL counted as '0'. In single-branch
    ''' mode, a restricted user sees only GD codes from their MLOGIN_GD rows unless they hold 'SG'.
    ''' In multi-branch mode without bAdaToko, the list is limited to CABANG = sToko. sSQL is shared
    ''' with the report routine, which overwrites it. sValues(2) is KODE.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL &= "AND CABANG='" & sToko & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                      New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' F1 rebuilds the same restricted list as the button handler.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL &= "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                          New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name box follows the code on every change, including changes made by the prompt.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter ends the chain here unless toko is in use, in which case focus moves to the toko field
    ''' first. PerformClick runs the same handler as clicking the report button.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE from MCABANG, the second column of the SELECT.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the list. Enter on an empty field opens the list instead of running the
    ''' report; with a code present, Enter runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                              New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name labels for supplier, group and toko follow their code fields the same way the GD
    ''' name does.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
