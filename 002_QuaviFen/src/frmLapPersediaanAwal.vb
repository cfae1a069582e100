' Builds and prints an opening-stock report. The form gathers filter values (period, supplier and
' invoice ranges, item group or item, warehouse, reference, zero-price choice) through lookup
' prompts and Enter-key navigation between fields. The print button turns them into one WHERE
' clause over QRY_FBARANGAWAL. It can run a serial-number procedure for each matching invoice,
' then replaces the contents of LPEMBELIAN with the matching rows and opens the LPersediaanAwal
' report. Code boxes refresh their name labels from master tables as their text changes, and
' SqlText escapes typed values before they are placed inside quoted SQL literals.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Public Class frmLapPersediaanAwal

    ''' <summary>
    ''' Prepares a value for use between single quotes in SQL text. Each backslash is doubled and
    ''' each quote is doubled, so O'Neil becomes O''Neil. A Nothing input becomes an empty string,
    ''' so callers can pass control text without a null check.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the filter string piece by piece, fills LPEMBELIAN from it and shows the report.
    ''' Every clause after the first begins with AND, so the date clause must stay first and must
    ''' keep its WHERE. The same sKondisi is used by both the serial-number query and the INSERT, so
    ''' they select the same rows.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sKondisi As String = ""
        ' DATE(TGL) drops the time of day before the comparison. Because of that, a row stamped
        ' late on the end day still falls inside the range. Dates are written as yyyy/MM/dd,
        ' whatever the display format of the pickers.
        sKondisi = sKondisi & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        ' There are three cases. With only the lower code filled, the filter is an exact match.
        ' With both boxes empty, no supplier filter is added. Any other combination becomes a
        ' range. For example, from empty to S05 gives SUPP >= '' AND SUPP <= 'S05'.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sKondisi = sKondisi & "AND SUPP = '" & SqlText(txtSupp_d.Text) & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then

        Else
            sKondisi = sKondisi & "AND (SUPP >= '" & SqlText(txtSupp_d.Text) & "' AND SUPP <= '" & SqlText(txtSupp_s.Text) & "') "
        End If
        ' With only the lower invoice number filled, the filter keeps that number and every number
        ' that sorts after it, because it uses >= and has no upper bound. With both filled, the
        ' filter is an inclusive range compared as text.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sKondisi = sKondisi & " AND NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            sKondisi = sKondisi & " AND (NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' AND NO_FAKTUR <='" & SqlText(txtFaktur_s.Text) & "') "
        End If
        ' An item code takes precedence over a group. In that case KLP and KODE are matched
        ' together, which is why the item prompt fills the group box along with the code.
        If txtKodeBarang.Text <> "" Then
            sKondisi = sKondisi & " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            ' With only a group chosen, its INISIAL is looked up. The filter then takes every
            ' group whose INISIAL starts with that prefix. For example, if the chosen group has
            ' inisial A and others have AB and AC, all three group codes go into the IN list.
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim ds As New DataSet
            ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
            ' If no group matches the prefix, no KLP clause is added at all, so the report is not
            ' limited by group.
            If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                sKondisi = sKondisi & " AND KLP IN ( "
                ' Puts a comma after each code except the last. Three rows therefore give
                ' 'k1','k2','k3' inside the parentheses.
                For i = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                    sKondisi = sKondisi & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                    If i = ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                    Else
                        sKondisi = sKondisi & ","
                    End If
                Next
                sKondisi = sKondisi & ")"
            End If
        End If
        If txtGD.Text <> "" Then
            sKondisi = sKondisi & " AND GD = '" & SqlText(txtGD.Text) & "' "
        End If
        ' Index 1 of cboHargaNol keeps only rows priced at zero. Any other index adds no price
        ' filter.
        If cboHargaNol.SelectedIndex = 1 Then
            sKondisi = sKondisi & " AND HARGA = 0 "
        End If
        ' When the upper reference box is empty, the lower value is used for both ends. BETWEEN
        ' 'R1' AND 'R1' then acts as an exact match.
        If txtRef.Text <> "" Then
            sKondisi = sKondisi & " AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
        End If

        ' sTotal is placed in the SELECT as the SORT1 column, so it sets the value that each row
        ' is grouped or sorted by in the table. Index 0 gives every row the same constant, index 2
        ' gives the supplier's group name through a subquery on MKLPSUPPLIER, and both 5 and 6 use
        ' TGL. An index outside 0 to 6 keeps the SUPPLIER default.
        Dim sTotal As String = "SUPPLIER"
        Select Case rgTotal.SelectedIndex
            Case 0
                sTotal = "'TIDAK'"
            Case 1
                sTotal = "SUPPLIER"
            Case 2
                sTotal = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=SUPP)"
            Case 3
                sTotal = "NO_FAKTUR"
            Case 4
                sTotal = "REF"
            Case 5
                sTotal = "TGL"
            Case 6
                sTotal = "TGL"
        End Select

        frmProgress2.Show()
        ' When cboSN is at index 1, sp_createSNAWAL is called once for each distinct matching
        ' invoice, with 'N' as its second argument. The GROUP BY keeps the procedure from running
        ' twice for an invoice that has several lines. These calls finish before LPEMBELIAN is
        ' cleared and refilled.
        If cboSN.SelectedIndex = 1 Then
            Dim ds As New DataSet
            ds = GetDataSet("AWAL", "SELECT NO_FAKTUR FROM QRY_FBARANGAWAL " & sKondisi & " GROUP BY NO_FAKTUR")
            If ds.Tables("AWAL").Rows.Count > 0 Then
                For i = 0 To ds.Tables("AWAL").Rows.Count - 1
                    ExecuteSQL("call sp_createSNAWAL('" & ds.Tables("AWAL").Rows(i).Item("NO_FAKTUR").ToString & "','N')")
                Next
            End If
        End If

        ' LPEMBELIAN is emptied completely before each run, so its rows always belong to the
        ' latest filter only.
        sSQL = "DELETE FROM LPEMBELIAN;" & vbCrLf
        ExecuteSQL(sSQL)
        ' The column list and the SELECT list pair up by position, so a column added to one list
        ' must go in the same place in the other. Fields that only purchases have are filled with
        ' constants: zero amounts and term, an empty PN, LUNAS 'Y', and TGL repeated as TGL2 and
        ' JTGL.
        sSQL = "INSERT INTO LPEMBELIAN(SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL = sSQL & "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM)" & vbCrLf
        sSQL = sSQL & "SELECT " & sTotal & " AS SORT1,NO_FAKTUR,TGL,REF,TGL AS TGL2,0 AS TERM,TGL AS JTGL,SUPP,KET,0 AS DISC_BAPAK,0 AS ONGKOS,0 AS PPN,0 AS NILAI_PPN,0 AS LAIN2,0 AS NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,'' AS PN,0 AS BAYAR,'Y' AS LUNAS,RECNUM FROM QRY_FBARANGAWAL " & sKondisi & vbCrLf
        ExecuteSQL(sSQL)
        ' When bHideHPP is False, DISC, NILAI_DISC, HARGA, TOTAL and NETTO are set to zero for
        ' every row in the table. This happens after the INSERT, so it covers all the rows just
        ' written.
        If bHideHPP = False Then
            ExecuteSQL("UPDATE LPEMBELIAN SET DISC=0,NILAI_DISC=0,HARGA=0,TOTAL=0,NETTO=0")
        End If

        Dim aField As String() = {"RangeTgl", "NamaPerusahaan"}
        ' The period is shown as dd/MM/yyyy, which differs from the yyyy/MM/dd used in the query.
        ' The company name comes from MSYSTEM with no filter. The SN choice index is passed as
        ' text in the third value.
        Dim aValue As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, CStr(cboSN.SelectedIndex)}
        ' The SN choice is also sent as a Boolean argument: True only when cboSN is at index 1.
        ShowReportRibbon(Application.StartupPath & "\Report\LPersediaanAwal.repx", "", aField, aValue, "Print Laporan Persediaan Awal", False, IIf(cboSN.SelectedIndex = 1, True, False), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPersediaanAwal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the default period from the first day of the current month to now. The branch fields
    ''' are shown only when bAdaToko is True, so they start hidden and are revealed only in that
    ''' case.
    ''' </summary>
    Private Sub frmLapPersediaanAwal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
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

    Private Sub frmLapPersediaanAwal_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' ShowPrompt returns True when a row is picked, and sValues then holds its columns. Index 1
    ''' lines up with KODE, the second column of this query, so the box receives the supplier code
    ''' and not the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, _
                     New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next field in a fixed order: supplier from, supplier to, invoice
    ''' from, invoice to, criterion, dates, warehouse, SN, zero price, then branch or print. F1
    ''' opens the same prompt as the box's button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                         New String() {"Nama", "Kode", "Alamat"}, False, _
                         New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, _
                     New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                         New String() {"Nama", "Kode", "Alamat"}, False, _
                         New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is True, the invoice list is limited to rows whose TOKO equals the current
        ' sToko. Otherwise every purchase invoice joined to its supplier is listed. NO_FAKTUR is
        ' the first column, hence sValues(0).
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                     New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), _
                     New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                     New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                         New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), _
                         New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                         New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                            New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), _
                            New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                            New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                         New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), _
                         New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                         New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the label text changes here, switching between date and due-date wording. The filter
    ''' built by the print button uses TGL in both cases.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                     New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                     New String() {"KODE"}, New Integer() {100, 100, 300}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                         New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                         New String() {"KODE"}, New Integer() {100, 100, 300}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an item fills the group, the code and the name together. This keeps the KLP and KODE
    ''' pair in the print filter consistent. The indexes follow the query's column order NAMA, PN,
    ''' KLP, KODE.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                        New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                        New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                        New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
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
    ''' Fills the lower PN box from MBARANG, with PN as the first column. The upper PN box has a
    ''' matching pair of handlers below.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                        New String() {"PN", "Kelompok", "Kode"}, False, _
                        New String() {"PN"}, New Integer() {200, 100, 120}, _
                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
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

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                        New String() {"PN", "Kelompok", "Kode"}, False, _
                        New String() {"PN"}, New Integer() {200, 100, 120}, _
                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                         New String() {"PN", "Kelompok", "Kode"}, False, _
                         New String() {"PN"}, New Integer() {200, 100, 120}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists only warehouses whose TIPE is not '1'. IFNULL treats a missing TIPE as '0', so
        ' warehouses without a type are still listed.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                     New String() {"Kode", "Daftar Gudang"}, True, _
                     New String() {"KODE"}, New Integer() {100, 230}, _
                     New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                         New String() {"Kode", "Daftar Gudang"}, True, _
                         New String() {"KODE"}, New Integer() {100, 230}, _
                         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the warehouse name again every time the code changes, whether it was typed or set
    ''' by the prompt. This means one query per keystroke.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is the end of the Enter chain. When branches are in use, focus moves to the branch box.
    ''' Otherwise Enter runs the report directly through the print button.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, _
                     New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter in an empty branch box opens the branch prompt instead of printing. Once a branch code
    ''' is present, Enter runs the report. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                         New String() {"Nama", "Kode", "Alamat"}, False, _
                         New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, _
                     New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the supplier name labels from MSUPPLIER whenever either supplier code changes. The
    ''' code is passed through SqlText because it is placed inside the quoted condition.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Keeps the group name label in step with the group code. This also happens when the item
    ''' prompt sets the group code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged

    End Sub
End Class
