' Builds a detailed purchase report from a set of filter fields on one form. The SimpleButton1
' click handler checks the user's warehouse access and assembles a SQL filter string from the
' range fields. It then empties and refills the LPEMBELIAN table from QRY_FBELIDETIL using that
' filter and a chosen sort key, trims or blanks rows according to the options, and opens
' LPembelianDetil.repx. The other handlers support data entry: F1 or an edit button opens a
' ShowPrompt lookup whose chosen row lands in the shared sValues array, Enter moves focus along a
' fixed chain that ends at the report button, and EditValueChanged handlers fill name labels from
' the typed code. The global sSQL, sUserName, bMultiCabang, bAdaToko and sToko are read, and sSQL
' is overwritten, here as well as outside this class.
Imports BELREVEX.CELLULAR

Public Class frmLapPembelianDetil
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a single-quoted SQL literal,
    ''' for example O'Neil\A becomes O''Neil\\A. Nothing becomes an empty string, so callers can
    ''' pass unset text without a check.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the whole report: access check, filter build, optional serial-number step, table
    ''' refill, post-filters, then report display. Any early Exit Sub happens before LPEMBELIAN is
    ''' touched, so a rejected run leaves the previous table contents in place.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Dim sSort1 As String
        Dim sCriteria2 As String = ""

        ' The warehouse check applies only when a warehouse is typed, the system is single-branch,
        ' MSYSTEM.MLOGIN_GD is "0", and the user is not ADMINISTRATOR. Such a user passes if
        ' MLOGIN_GD has a row pairing them with this warehouse or with GD='SG'; otherwise a
        ' message is shown and the run stops.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        '========= CRITERIA TANGGAL
        If cboKriteria.SelectedIndex = 0 Then
            ' Both dates are formatted yyyy/MM/dd and compared against DATE(TGL), which drops the
            ' time part. A range of 1 to 15 therefore still includes a row stamped on the 15th at
            ' 23:00. Index 1 applies the same range to JTGL instead.
            sCriteria2 &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sCriteria2 &= "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        End If
        ' Supplier rule: only the start field filled gives an exact SUPP match, and both empty
        ' adds nothing. Any other combination gives an inclusive range. If only the end field is
        ' filled, the lower bound is '', so every code up to the end value is taken.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sCriteria2 &= "AND SUPP = '" & SqlText(txtSupp_d.Text) & "' "
        Else
            If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sCriteria2 &= "AND (SUPP >= '" & SqlText(txtSupp_d.Text) & "' AND SUPP <= '" & SqlText(txtSupp_s.Text) & "') "
            End If
        End If
        ' Unlike the supplier field, a lone start invoice number is open-ended. Entering 0005
        ' alone keeps every NO_FAKTUR sorting at or after 0005 as text, not just that invoice.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sCriteria2 &= " AND NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' "
        Else
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sCriteria2 &= " AND (NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' AND NO_FAKTUR <='" & SqlText(txtFaktur_s.Text) & "') "
            End If
        End If
        ' A chosen item code filters on both KLP and KODE. The group text is used exactly as it
        ' stands, so it must match the group of that item, which the item prompt fills in together
        ' with the code.
        If txtKodeBarang.Text <> "" Then
            sCriteria2 &= " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' "
        Else
            If txtKlpBarang.Text <> "" Then
                ' With only a group given, its INISIAL is looked up. Every group whose INISIAL
                ' starts with that text is then collected into KLP IN (...). For example, INISIAL
                ' AB matches groups with AB and ABC, giving KLP IN ('G1','G2'). If no group
                ' matches, no KLP filter is added at all.
                Dim sTmp As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsBarang As New DataSet
                dsBarang = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sTmp) & "%'")
                If dsBarang.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sCriteria2 &= " AND KLP IN ( "
                    For i As Integer = 0 To dsBarang.Tables("MKLPBARANG").Rows.Count - 1
                        sCriteria2 &= "'" & dsBarang.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        ' A comma separates the codes but does not follow the last one, so the
                        ' list closes cleanly at the following ")".
                        If Not i = dsBarang.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sCriteria2 &= ","
                        End If
                    Next
                    sCriteria2 &= ")"
                End If
            End If
        End If
        ' PN rule: a % in the start field switches to a LIKE pattern and the end field is then
        ' ignored. Otherwise a lone start value is an exact match, and any other filled pair
        ' becomes BETWEEN. A lone end value gives BETWEEN '' AND end.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sCriteria2 &= " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sCriteria2 &= " AND PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        Else
            If txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sCriteria2 &= " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                Else
                    sCriteria2 &= " AND PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
                End If
            End If
        End If
        ' With no warehouse chosen, a restricted user (same conditions as the check above, without
        ' an SG row) is limited to the warehouses listed for them in MLOGIN_GD, through a
        ' subquery.
        If txtGD.Text <> "" Then
            sCriteria2 &= " AND GD = '" & SqlText(txtGD.Text) & "' "
        Else
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sCriteria2 &= "AND GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If
        ' The store filter applies only in store mode. It keeps invoices whose header row in
        ' TBELIA carries the chosen CABANG code.
        If bAdaToko And txtToko.Text <> "" Then sCriteria2 &= " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TBELIA WHERE CABANG='" & SqlText(txtToko.Text) & "') "
        ' Index 1 keeps only lines whose HARGA is exactly zero, and any other index adds no price
        ' filter.
        If cboHargaNol.SelectedIndex = 1 Then
            sCriteria2 &= " AND HARGA = 0 "
        End If
        sSort1 = "SUPPLIER"

        ' The chosen expression is copied into the SORT1 column of every row. Case 1 uses a
        ' correlated subquery that resolves each row's SUPP code to the NAMA in MKLPSUPPLIER.
        ' Cases 4 and 5 both sort on TGL.
        Select Case rgTotal.SelectedIndex
            Case 0
                sSort1 = "SUPPLIER"
            Case 1
                sSort1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=SUPP)"
            Case 2
                sSort1 = "NO_FAKTUR"
            Case 3
                sSort1 = "REF"
            Case 4
                sSort1 = "TGL"
            Case 5
                sSort1 = "TGL"
        End Select

        ' The progress form is shown here and is not closed anywhere in this handler.
        frmProgress2.Show()
        ' When index 1 is chosen, sp_createSNBELI is called with 'N' once per distinct NO_FAKTUR
        ' matching the same filter. This happens before LPEMBELIAN is filled, so the insert that
        ' follows reads whatever the procedure produced.
        If cboSN.SelectedIndex = 1 Then
            Dim dsQry As New DataSet
            dsQry = GetDataSet("BELI", "SELECT NO_FAKTUR FROM QRY_FBELIDETIL " & sCriteria2 & " GROUP BY NO_FAKTUR")
            If dsQry.Tables("BELI").Rows.Count > 0 Then
                For i As Integer = 0 To dsQry.Tables("BELI").Rows.Count - 1
                    ExecuteSQL("call sp_createSNBELI('" & dsQry.Tables("BELI").Rows(i)("NO_FAKTUR").ToString & "','N')")
                Next
            End If
        End If

        ' LPEMBELIAN is cleared on every run, so the report shows only the rows of the current
        ' filter.
        sSQL = "DELETE FROM LPEMBELIAN" & vbCrLf

        ExecuteSQL(sSQL)

        ' The INSERT column list and the SELECT list below must stay in the same order, one for
        ' one. Adding a column means changing both, as well as LPEMBELIAN and the view.
        sSQL = "INSERT INTO LPEMBELIAN(SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL &= "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM)" & vbCrLf
        sSQL &= "SELECT " & sSort1 & " AS SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM FROM QRY_FBELIDETIL " & sCriteria2 & vbCrLf
        ExecuteSQL(sSQL)

        ' When bHideHPP is False, the discount, price, total and net columns are zeroed after the
        ' insert, so the report prints zeros for them.
        If bHideHPP = False Then
            ExecuteSQL("UPDATE LPEMBELIAN SET DISC=0,NILAI_DISC=0,HARGA=0,TOTAL=0,NETTO=0")
        End If
        ' Index 1 removes every row not marked LUNAS, and index 2 removes the LUNAS rows. Rows
        ' whose LUNAS is NULL match neither SQL comparison, so they survive both choices.
        If Me.cboStatusFaktur.SelectedIndex = 1 Then
            ExecuteSQL("DELETE FROM LPEMBELIAN WHERE LUNAS<>'LUNAS'")
        ElseIf Me.cboStatusFaktur.SelectedIndex = 2 Then
            ExecuteSQL("DELETE FROM LPEMBELIAN WHERE LUNAS='LUNAS'")
        End If

        ' The parameters are matched to the report by position: RangeTgl receives the dd/MM/yyyy -
        ' dd/MM/yyyy date text and NamaPerusahaan receives the company name from MSYSTEM.
        Dim parameterNames As String() = New String() {"RangeTgl", "NamaPerusahaan"}

        Dim parameterValues As String() = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, Me.cboSN.SelectedIndex}
        ' The report file is resolved under the Report folder beside the executable. The seventh
        ' argument is True whenever the SN combo is not at index 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LPembelianDetil.repx", "", parameterNames, parameterValues, "Print Laporan Pembelian", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapPembelianDetil_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list, defaults the dates and shows the
    ''' store fields only when store mode is on.
    ''' </summary>
    Private Sub frmLapPembelianDetil_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5

        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7
        ' The range defaults to the first of the current month through now. For example, on the
        ' 17th of a month it runs from the 1st of that month to the 17th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPembelianDetil_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' ShowPrompt fills the shared sValues array in the column order of its SELECT. Index 1
        ' here is therefore KODE, not the displayed NAMA.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: supplier, invoice, criteria, dates, warehouse, SN,
    ''' zero price, then store or the report button. F1 opens the same lookup as the edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice lookup joins each TBELIA header to its supplier name and lists the newest
        ' first (TGL DESC, then NO_FAKTUR DESC). In store mode, it shows only headers whose TOKO
        ' equals sToko. Index 0 is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the criteria combo moves to the start date; the date fields then lead on to the
    ''' warehouse.
    ''' </summary>
    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Relabels the date fields to match the column the click handler filters on: index 0 is TGL,
    ''' and any other index shows the label used for JTGL.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Index 0 is the group KODE, which txtKlpBarang_EditValueChanged then resolves to a name.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One chosen item row fills three fields at once: group from index 2, code from index 3
        ' and name from index 0. This keeps KLP and KODE consistent for the combined filter in the
        ' click handler.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The PN lookup writes index 0, the PN itself. The end field uses the same query.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Builds the warehouse lookup into the shared sSQL, leaving out warehouses with TIPE '1'
        ' (a NULL TIPE counts as '0'). Restricted single-branch users see only their MLOGIN_GD
        ' warehouses unless they have an SG row. In multi-branch mode without store mode, the list
        ' is limited to CABANG = sToko.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If
        ' Index 2 is KODE, the third column of the lookup query.
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same query construction as the edit-button handler, so changes to the warehouse
            ' rules must be made in both places.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs a lookup on every edit. A partial or unknown code yields an empty name rather than
        ' an error.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without store mode, Enter here is the end of the chain and runs the report directly.
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The UNION ALL adds the company row from MSystem to the branch list, so the head company
        ' can be picked like any branch. Index 1 is the code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty store field opens the lookup instead of running. Once a code is
            ' filled, Enter runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The name is looked up only in MCABANG, so a code picked from the MSystem row leaves the
        ' name label empty.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
