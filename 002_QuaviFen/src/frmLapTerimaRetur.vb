' Builds and prints the received purchase-return report. The filter controls on the form are
' turned into one SQL WHERE clause, the matching rows of QRY_FTERIMADETIL are copied into the
' LPEMBELIAN table, and the LTerimaRetur.repx layout is then opened through ShowReportRibbon.
' SimpleButton1_Click does all of this in one pass, and its steps must stay in this order: the
' optional serial-number procedure calls, clearing LPEMBELIAN, the insert, and then the optional
' price blanking. The other handlers only help fill in the filters. They open lookup prompts on a
' button click or F1, refresh name labels from master tables on each edit, and move focus with
' Enter along a fixed chain that can end by running the report. User-typed values spliced into SQL
' by the click handler and the name lookups pass through SqlText first.
Imports BELREVEX

Public Class frmLapTerimaRetur
    ''' <summary>
    ''' Makes a text value fit to sit between single quotes in a MySQL literal. Nothing becomes an
    ''' empty string, and anything else goes through MySqlHelper.EscapeString, which
    ''' backslash-escapes quotes and backslashes. For example, O'Neil becomes O\'Neil, so the quote
    ''' cannot close the literal early.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Builds the filter in hWhere step by step and then fills LPEMBELIAN from it. Only the date
    ''' criterion starts with WHERE. Every later filter is appended as an AND clause with its own
    ''' leading space, so the clause order here is the order the text is built in.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim hWhere As String = ""

        If cboKriteria.SelectedIndex = 0 Then 'Tanggal
            ' Dates are written as yyyy/MM/dd literals, which MySQL reads as dates. DATE(TGL)
            ' drops the time part, so rows from any hour of the end date still fall inside
            ' BETWEEN.
            hWhere += "WHERE DATE(TGL) Between '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' "
        End If
        If cboKriteria.SelectedIndex = 1 Then 'Jatuh Tempo
            ' Index 1 filters on the due date JTGL instead of the transaction date, using the same
            ' two date pickers. The label text is switched to match in
            ' cboKriteria_SelectedIndexChanged.
            hWhere += "WHERE DATE(JTGL) Between '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' "
        End If
        ' Supplier filter has three cases. Only "from" filled gives an exact match, both empty
        ' adds nothing, and any other mix gives an inclusive range. With only "to" filled, the
        ' range becomes SUPP >= '' AND SUPP <= to, which covers every code up to "to".
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            hWhere += "AND SUPP = '" & SqlText(txtSupp_d.Text) & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then

        Else
            ' The range compares codes as strings, so a range of S01 to S10 includes S05 but also
            ' S1 and S0A if such codes exist.
            hWhere += "AND (SUPP >= '" & SqlText(txtSupp_d.Text) & "' AND SUPP <= '" & SqlText(txtSupp_s.Text) & "') "
        End If
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            ' Unlike the supplier filter, a lone "from" invoice number is not an exact match. It
            ' keeps every invoice whose number sorts at or after it.
            hWhere += " AND NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            hWhere += " AND (NO_FAKTUR >='" & SqlText(txtFaktur_d.Text) & "' AND NO_FAKTUR <='" & SqlText(txtFaktur_s.Text) & "') "
        End If
        ' A specific item code is matched together with its group (KLP), because the item prompt
        ' fills both boxes. If only the item code is typed, KLP is compared against whatever the
        ' group box holds.
        If txtKodeBarang.Text <> "" Then 'Per Barang
            hWhere += " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' "
        ElseIf txtKlpBarang.Text <> "" Then
            ' Get all code inisial from kelompok
            Dim vInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim DS As New DataSet
            DS = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(vInisial) & "%'")
            If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                ' If no group matches the prefix, no KLP condition is added at all, and the report
                ' is not limited by group.
                hWhere += " AND KLP IN ( "
                For a = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                    ' Each code is quoted, and a comma is written after every code except the
                    ' last. Two rows, K1 and K2, give KLP IN ( 'K1','K2').
                    hWhere = hWhere & "'" & SqlText(DS.Tables("MKLPBARANG").Rows(a)("KODE").ToString) & "'"
                    If Not a = DS.Tables("MKLPBARANG").Rows.Count - 1 Then hWhere += ","
                Next
                hWhere += ")"
            End If
        End If
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            ' A % in the "from" part number switches to LIKE, so P% matches every part number
            ' starting with P.
            If txtPN_d.Text.Contains("%") Then
                hWhere += " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                hWhere += " AND PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

        Else
            ' When "from" contains %, the LIKE pattern wins and the "to" value is ignored. Without
            ' %, the two values form an inclusive string range.
            If txtPN_d.Text.Contains("%") Then
                hWhere += " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                hWhere += " AND PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If
        If txtGD.Text <> "" Then
            hWhere += " AND GD = '" & SqlText(txtGD.Text) & "' "
        End If
        If bAdaToko = True And txtToko.Text <> "" Then
            ' The store filter does not test a column of the detail view. It keeps only invoice
            ' numbers whose header rows in TTERIMARETURA carry the chosen CABANG.
            hWhere += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TTERIMARETURA WHERE CABANG='" & SqlText(txtToko.Text) & "') "
        End If
        ' Index 1 of cboHargaNol limits the report to lines priced at zero, and any other index
        ' adds no price condition.
        If cboHargaNol.SelectedIndex = 1 Then
            hWhere += " AND HARGA = 0 "
        End If
        ' With an empty Ref this becomes LIKE '%%', which matches every non-null REF. In SQL, rows
        ' whose REF is NULL never match a LIKE or NOT LIKE, so they are left out whenever one is added.
        If chkKecuali.Checked = True Then
            If txtRef.Text <> "" Then hWhere += " AND REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' "
        Else
            hWhere += " AND REF LIKE '%" & SqlText(txtRef.Text) & "%' "
        End If

        ' SORT1 is an SQL expression selected into LPEMBELIAN as the grouping key for the report.
        ' SUPPLIER is kept when rgTotal's index is outside 0 to 6.
        Dim hSort1 As String = "SUPPLIER"
        Select Case rgTotal.SelectedIndex
            ' The constant 'TIDAK' gives every row the same SORT1 value, so all rows form a single
            ' group.
            Case 0 : hSort1 = "'TIDAK'"
            Case 1 : hSort1 = "SUPPLIER"
            ' A correlated subquery looks up the name in MKLPSUPPLIER whose KODE equals the row's
            ' SUPP. A row with no matching KODE gets a NULL SORT1.
            Case 2 : hSort1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=SUPP)"
            Case 3 : hSort1 = "NO_FAKTUR"
            Case 4 : hSort1 = "REF"
            ' Indexes 5 and 6 both group by TGL, so they produce the same SORT1 values.
            Case 5 : hSort1 = "TGL"
            Case 6 : hSort1 = "TGL"
        End Select

        frmProgress2.Show()
        ' When cboSN index 1 is chosen, the same filter is first run with GROUP BY NO_FAKTUR, so
        ' each invoice appears once even though the view holds one row per detail line.
        ' sp_createSNTERIMA is then called once for each of those invoices with 'N'. These calls
        ' come before the insert below, which reads the same view.
        If cboSN.SelectedIndex = 1 Then
            Dim DS As New DataSet
            DS = CELLULAR.GetDataSet("BELI", "SELECT NO_FAKTUR FROM QRY_FTERIMADETIL " & hWhere & " GROUP BY NO_FAKTUR")
            If DS.Tables("BELI").Rows.Count > 0 Then
                For a As Integer = 0 To DS.Tables("BELI").Rows.Count - 1
                    CELLULAR.ExecuteSQL("call sp_createSNTERIMA('" & SqlText(DS.Tables("BELI").Rows(a)("NO_FAKTUR").ToString) & "','N')")
                Next
            End If
        End If

        ' LPEMBELIAN is emptied before every run, so the report shows only rows from the current
        ' filter and never rows from an earlier run.
        CELLULAR.sSQL = "DELETE FROM LPEMBELIAN;" & vbCrLf
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)

        ' The INSERT column list and the SELECT list below are matched by position. A column added
        ' to one must be added to the other at the same place, or values land in the wrong
        ' columns.
        CELLULAR.sSQL = "INSERT INTO LPEMBELIAN(SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        CELLULAR.sSQL &= "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM)" & vbCrLf
        ' The SORT1 expression is placed into the SELECT as-is. hWhere is appended unchanged, so
        ' the insert uses exactly the filter that picked the invoices for the procedure calls
        ' above.
        CELLULAR.sSQL &= "SELECT " & hSort1 & " AS SORT1,NO_FAKTUR,TGL,REF,TGL2,TERM,JTGL,SUPP,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,SN,SUPPLIER,KONTAK,AL1,AL2,TELP,FAX,PN,BAYAR,LUNAS,RECNUM FROM QRY_FTERIMADETIL " & hWhere & vbCrLf
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        ' When bHideHPP is False, every discount, price, total and netto figure already copied
        ' into LPEMBELIAN is set to zero. The report then prints quantities and descriptions with
        ' zero amounts. This must run after the insert, because it changes the copied rows only.
        If bHideHPP = False Then
            CELLULAR.ExecuteSQL("UPDATE LPEMBELIAN SET DISC=0,NILAI_DISC=0,HARGA=0,TOTAL=0,NETTO=0")
        End If

        Dim prm() As String, nilai() As String
        ' prm(1) holds two parameter names and nilai(2) holds three values. Parameters are matched
        ' by index, so RangeTgl gets nilai(0) and NamaPerusahaan gets nilai(1).
        ReDim prm(1) : ReDim nilai(2)
        prm(0) = "RangeTgl" : prm(1) = "NamaPerusahaan"
        ' The printed range uses dd/MM/yyyy for display, unlike the yyyy/MM/dd literals used in
        ' the query.
        nilai(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        nilai(1) = CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The integer index is converted to its string form, so this holds "0" or "1" for the
        ' usual choices.
        nilai(2) = cboSN.SelectedIndex

        ' The layout file is loaded from a Report folder under the application's startup folder.
        ' The IIf gives True for any SN choice other than index 0, which matches the case where
        ' the serial-number procedure was run.
        ShowReportRibbon(Application.StartupPath + "\Report\LTerimaRetur.repx", _
                         "", prm, nilai, "Print Laporan Terima Retur Pembelian", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                         "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapTerimaRetur_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any control that lets the form's KeyDown handler fire.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapTerimaRetur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month through the current
        ' moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The store filter controls are hidden first and shown only when bAdaToko is True. Because
        ' of this, txtToko can only hold a value, and add its filter in the click handler, when
        ' stores are in use.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapTerimaRetur_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On a confirmed prompt, sValues holds the chosen row in the order of the prompt's SELECT
    ''' list. Index 1 is therefore KODE, and the name shown in the grid is not stored in the box.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter moves along the chain of supplier, invoice, criterion, dates, warehouse, SN
        ' choice, zero-price choice, and then store or run. The group, item and part-number boxes
        ' form a side chain that rejoins it at the warehouse box.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice prompt reads TTERIMARETURA headers joined to their supplier and lists the
        ' newest first. When stores are in use, it shows only invoices whose TOKO equals sToko.
        ' sValues(0) is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, bAdaToko, New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, bAdaToko, New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, bAdaToko, New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, bAdaToko, New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Only the label changes. The date pickers stay the same, and the click handler reads the
        ' criterion again to pick TGL or JTGL.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group prompt's first column is KODE, which is the value compared against KLP and
            ' used for the INISIAL lookup.
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                     New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                     New Integer() {230, 150, 100, 120}, _
                     New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Picking an item fills group, code and name at once. sValues(2) is KLP, sValues(3) is
            ' KODE and sValues(0) is NAMA, following the SELECT order NAMA,PN,KLP,KODE.
            txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                         New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                         New Integer() {230, 150, 100, 120}, _
                         New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' The part-number prompt fills only the box it was opened from. "From" and "to" use
        ' separate prompts, so the range bounds are chosen independently.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                    New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                    New Integer() {200, 100, 120}, _
                    New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                         New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                         New Integer() {200, 100, 120}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                    New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                    New Integer() {200, 100, 120}, _
                    New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                         New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                         New Integer() {200, 100, 120}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The warehouse prompt leaves out warehouses whose TIPE is '1'. A NULL TIPE is read as '0'
        ' by IFNULL, so those warehouses stay in the list.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                      New Integer() {100, 230}, _
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                      New Integer() {100, 230}, _
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtGD.EditValueChanged
        ' The name label is refreshed on every edit, so typing a code runs one lookup per
        ' keystroke. The label shows the result of the lookup for whatever text is in the box at
        ' that moment.
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" + SqlText(txtGD.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboHargaNol.Focus()
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        ' Without stores there is no store box to visit, so Enter here runs the report straight
        ' away.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {200, 100, 200}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the store prompt.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                         New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                         New Integer() {200, 100, 200}, _
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter on an empty store box opens the prompt instead of running the report. A filled
            ' box runs it through SimpleButton1.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                             New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                             New Integer() {200, 100, 200}, _
                             New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        ' Shows the name of the "to" supplier code currently typed in the box.
        txtNamaSupp_s.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" + SqlText(txtSupp_s.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" + SqlText(txtSupp_d.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the group name for the typed group code. The click handler separately looks up
        ' this group's INISIAL when no item code is given.
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" + SqlText(txtKlpBarang.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Keeps the store name beside the store code box up to date on every edit.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
