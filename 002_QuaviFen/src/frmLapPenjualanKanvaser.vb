' Builds a sales report over the detail rows of QRY_FJUALDETIL that have JFORM=2, filtered by what
' the user enters on this form. SimpleButton1 turns the filter boxes into one WHERE clause and
' empties LPENJUALAN. It then refills that table through INSERT…SELECT with a computed SORT1
' column and opens LPenjualan.repx through ShowReportRibbon. Each lookup box opens a ShowPrompt
' picklist on F1 or on its button and copies one column from sValues. The EditValueChanged
' handlers then resolve that code into a name in a companion box, and the customer and salesman
' filters read those name boxes rather than the codes. Enter moves focus along a fixed chain of
' fields that ends by running the report, and bAdaToko switches the branch (toko) controls and
' their filters on or off.
Imports BELREVEX.CELLULAR, DevExpress.XtraPrinting
Public Class frmLapPenjualanKanvaser

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal. Backslashes are doubled and
    ''' single quotes are doubled, so O'Neil\x becomes O''Neil\\x. Every user-typed value
    ''' concatenated into SQL on this form passes through here.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Assembles the filter in sSudah, picks the SORT1 expression, rebuilds LPENJUALAN and shows
    ''' the report. The steps run in this order because the INSERT needs both sSudah and sSortir,
    ''' and the report reads the table only after the INSERT has run.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sSudah As String = ""
        Dim sSortir As String
        Dim td(), tv() As String
        Dim sIsi As String
        Dim i As Integer
        sSudah = ""
        ' The clause always opens with the JFORM=2 condition, so every later condition can start
        ' with AND regardless of which filters are filled.
        sSudah += "WHERE JFORM=2 " & vbCrLf

        ' Kriteria index 0 filters on the transaction date TGL, and index 1 filters on the due
        ' date JTGL. Any other index adds no date condition at all, although the report header
        ' still prints the date range. Both bounds are inclusive because they go into BETWEEN.
        If cboKriteria.SelectedIndex = 0 Then
            sSudah += "AND DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sSudah += "AND DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        ' The condition tests the customer code boxes, but the SQL compares PELANGGAN with the
        ' resolved name boxes filled by the EditValueChanged handlers. A lower bound alone gives
        ' PELANGGAN >= name. Both boxes empty adds nothing.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSudah += "And PELANGGAN >= '" & EscapeSql(txtNamaPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            ' This branch is reached whenever the upper code box is filled, including when the
            ' lower box is empty. In that case the lower bound of the BETWEEN is the empty lower
            ' name box.
            sSudah += "And PELANGGAN Between '" & EscapeSql(txtNamaPelanggan_d.Text) & "' AND '" & EscapeSql(txtNamaPelanggan_s.Text) & "' " & vbCrLf
        End If
        ' The test is on the salesman code, but the match is an exact comparison against
        ' txtNamaSalesman, the name that txtSalesman_EditValueChanged looked up.
        If txtSalesman.Text <> "" Then
            sSudah += " And SALESMAN = '" & EscapeSql(txtNamaSalesman.Text) & "' " & vbCrLf
        End If
        ' Invoice numbers compare as strings. Lower only gives NO_FAKTUR >= lower, both filled
        ' gives an inclusive BETWEEN, and upper only falls into the BETWEEN with an empty lower
        ' bound.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSudah += " And NO_FAKTUR>='" & EscapeSql(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSudah += " And (NO_FAKTUR Between '" & EscapeSql(txtFaktur_d.Text) & "' AND '" & EscapeSql(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' An item code takes priority over a group alone. It pins both KLP and KODE, and KLP comes
        ' from txtKlpBarang, which the item prompt fills together with the code.
        If txtKodeBarang.Text <> "" Then
            sSudah += " AND KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            ' With only a group chosen, the filter widens to every group whose INISIAL starts with
            ' the chosen group's INISIAL. If the chosen group has INISIAL AB, groups with AB and
            ' ABC both match.
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim ds1 As DataSet = New DataSet
            ' The returned codes become an IN list. For group codes K1 and K2 this produces AND
            ' KLP IN ( 'K1','K2'). If no group matches, no KLP condition is added.
            ds1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sInisial) & "%'")
            If ds1.Tables("MKLPBARANG").Rows.Count > 0 Then
                sSudah = sSudah + " AND KLP IN ( "
                For i = 0 To ds1.Tables("MKLPBARANG").Rows.Count - 1
                    sSudah = sSudah + String.Concat("'", ds1.Tables("MKLPBARANG").Rows(i).Item("KODE"), "'")
                    ' A comma goes after every code except the last, so the list never ends in a
                    ' trailing comma.
                    If i <> ds1.Tables("MKLPBARANG").Rows.Count - 1 Then
                        sSudah += ","
                    End If
                Next
                sSudah += ")" & vbCrLf
            End If
        End If
        ' The PN range applies only when the lower box is filled. Lower only matches exactly, and
        ' both filled means an inclusive range.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            sSudah += " And PN = '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
        ElseIf txtPN_d.Text <> "" Then
            sSudah += " And PN Between '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(txtPN_s.Text) & "' " & vbCrLf
        End If
        ' The warehouse filter is an exact match on the code typed or picked in txtGD.
        If txtGD.Text <> "" Then
            sSudah += " And GD='" & EscapeSql(txtGD.Text) & "' " & vbCrLf
        End If
        ' Applies only when the branch feature is on and a branch is given. It keeps detail rows
        ' whose invoice appears in TJUALA under that CABANG.
        If bAdaToko And txtToko.Text <> "" Then sSudah += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TJUALA WHERE CABANG='" & EscapeSql(txtToko.Text) & "') " & vbCrLf
        ' cboHargaNol index 1 keeps only zero-price lines. Every other index adds no price
        ' condition.
        If cboHargaNol.SelectedIndex = 1 Then
            sSudah += " And HARGA = 0 " & vbCrLf
        End If

        ' The reference is a substring match. For text ABC the clause is REF LIKE '%ABC%', and it
        ' becomes NOT LIKE when chkKecuali is ticked.
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = True Then
                sSudah += " AND REF NOT LIKE '%" & EscapeSql(txtRef.Text) & "%' " & vbCrLf
            Else
                sSudah += " AND REF LIKE '%" & EscapeSql(txtRef.Text) & "%' " & vbCrLf
            End If
        End If

        ' SORT1 holds the value the report groups or sorts by, chosen through rgTotal. Any index
        ' outside 0 to 6 keeps PELANGGAN.
        sSortir = "PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0
                sSortir = "PELANGGAN"
            Case 1
                ' Index 1 sorts by the customer group name, looked up per row from MKLPPELANGGAN
                ' through the row's CUST code.
                sSortir = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=CUST)"
            Case 2
                sSortir = "SALESMAN"
            Case 3
                sSortir = "NO_FAKTUR"
            Case 4
                sSortir = "REF"
            Case 5
                sSortir = "DATE(TGL)"
            Case 6
                sSortir = "DATE(JTGL)"
        End Select


        ' The progress form is shown before the delete and insert so it stays visible during both
        ' statements.
        frmProgress2.Show()
        ' LPENJUALAN is emptied on every run, so the report only ever shows the rows from this
        ' run's filter.
        sSQL = "DELETE FROM LPENJUALAN" & vbCrLf
        ExecuteSQL(sSQL)
        ' The INSERT column list and the SELECT list below are matched by position. A column
        ' added, removed or reordered in one list must change in the other at the same place.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL += "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS)" & vbCrLf
        ' SORT1 is the only computed column. Every other column is copied by name from
        ' QRY_FJUALDETIL under the WHERE clause built above.
        sSQL += "SELECT " & sSortir & " AS SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS FROM QRY_FJUALDETIL " & sSudah & vbCrLf
        ExecuteSQL(sSQL)

        ' td holds report parameter names and tv holds their values, paired by index: a title, the
        ' date range as dd/MM/yyyy - dd/MM/yyyy, and the company name from MSYSTEM.
        td = {"label1", "RangeTgl", "NamaPerusahaan"}
        ' The company name falls back to an empty string when MSYSTEM returns no value.
        tv = {"LAPORAN PENJUALAN KANVASER", Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        sIsi = Application.StartupPath & "\Report\LPenjualan.repx"
        ' The report file is loaded from the Report folder under the application's startup path.
        ' cboSN index 0 passes False in this argument, and any other index passes True.
        ShowReportRibbon(sIsi, "", td, tv, "Print Laporan Penjualan Kanvaser", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPenjualanKanvaser_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form from any focused control that lets the key reach the form's
        ' KeyDown handler.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list and picks the defaults. The date range
    ''' defaults to the first of the current month through now.
    ''' </summary>
    Private Sub frmLapPenjualanKanvaser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls start hidden and are shown only when bAdaToko is True, which matches
        ' the branch filter in the report SQL applying only under the same flag.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPelanggan_d.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the group box 25 pixels smaller than the form in each direction as the form resizes.
    ''' </summary>
    Private Sub frmLapPenjualanKanvaser_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer prompt lists NAMA, KODE and AL1 in that order, so sValues(1) is the KODE.
    ''' Writing it to the box fires EditValueChanged, which fills in the name that the filter uses.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", _
                  "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                  "MPELANGGAN", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 230}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper customer box, and F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", _
                      "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", _
                  "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                  "MPELANGGAN", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 230}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", _
                      "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman prompt puts KODE second, so sValues(1) is the code, which
    ''' txtSalesman_EditValueChanged then resolves to a name.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", _
                  "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                  "MSALESMAN", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {250, 100, 230}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", _
                      "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                      "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice prompt joins TJUALA to MPELANGGAN to show the customer name. When bAdaToko
        ' is on, it is limited to invoices of the current sToko and passes True in the fifth
        ' argument.
        If ShowPrompt("Prompt Faktur", _
                  "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                  "TJUALA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                  IIf(bAdaToko = False, False, True), _
                  New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                  New Integer() {150, 100, 100, 200, 100}, _
                  New Boolean() {True, True, True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The invoice number is the first column of the prompt query, so it is read from
            ' sValues(0).
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                      IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", _
                  "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                  "TJUALA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                  IIf(bAdaToko = False, False, True), _
                  New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                  New Integer() {150, 100, 100, 200, 100}, _
                  New Boolean() {True, True, True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter from the upper invoice box goes to the date criterion combo, which leads on to the
        ' two date boxes.
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), _
                      "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                      IIf(bAdaToko = False, False, True), _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                      New Integer() {150, 100, 100, 200, 100}, _
                      New Boolean() {True, True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt lists KODE first, so sValues(0) is the group code. That code drives both
    ''' the exact KLP match and the INISIAL prefix expansion in the report filter.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", _
                  "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                  "MKLPBARANG", _
                  New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                  False, _
                  New String() {"KODE"}, _
                  New Integer() {100, 100, 300}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", _
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                      "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                      False, _
                      New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an item fills three boxes from the query's column order NAMA, PN, KLP, KODE. The
    ''' group is set as well so that the KLP and KODE pair in the filter matches the chosen item.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", _
                  "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                  "MBARANG", _
                  New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {230, 150, 100, 120}, _
                  New Boolean() {True, True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the lower PN box, and F1 opens the item picklist.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", _
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                      "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, _
                      New Boolean() {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The PN prompt reads PN from the first column. The lower and upper PN boxes use the same
    ''' query, and the report filter only applies when the lower box is filled.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", _
                  "SELECT PN,KLP,KODE FROM MBARANG", _
                  "MBARANG", _
                  New String() {"PN", "Kelompok", "Kode"}, _
                  False, _
                  New String() {"PN"}, _
                  New Integer() {200, 100, 120}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", _
                      "SELECT PN,KLP,KODE FROM MBARANG", _
                      "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, _
                      False, _
                      New String() {"PN"}, _
                      New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub


    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", _
                  "SELECT PN,KLP,KODE FROM MBARANG", _
                  "MBARANG", _
                  New String() {"PN", "Kelompok", "Kode"}, _
                  False, _
                  New String() {"PN"}, _
                  New Integer() {200, 100, 120}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", _
                      "SELECT PN,KLP,KODE FROM MBARANG", _
                      "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, _
                      False, _
                      New String() {"PN"}, _
                      New Integer() {200, 100, 120}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The warehouse list leaves out rows whose TIPE is '1', and a NULL TIPE counts as '0', so
        ' it stays in the list.
        If ShowPrompt("Prompt Gudang", _
                  "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                  "MGUDANG", _
                  New String() {"Kode", "Daftar Gudang"}, _
                  True, _
                  New String() {"KODE"}, _
                  New Integer() {100, 230}, _
                  New Boolean() {True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", _
                      "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                      "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, _
                      True, _
                      New String() {"KODE"}, _
                      New Integer() {100, 230}, _
                      New Boolean() {True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each change to the warehouse code looks up its name at once, and an unknown code shows an
    ''' empty name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the zero-price combo goes to the branch box when branches are on. Otherwise it runs
    ''' the report directly, because the branch box is hidden in that case.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", _
                  "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                  "MCABANG", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {200, 100, 200}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only while the box is empty and otherwise
    ''' runs the report, so Enter on a filled branch box ends the input chain.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", _
                  "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                  "MCABANG", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {200, 100, 200}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' An empty branch box on Enter opens the picker instead of running an unfiltered
            ' report. The code comes from the KODE column, sValues(1).
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", _
                  "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                  "MCABANG", _
                  New String() {"Nama", "Kode", "Alamat"}, _
                  False, _
                  New String() {"NAMA"}, _
                  New Integer() {200, 100, 200}, _
                  New Boolean() {True, True, True}, _
                  enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter from the criterion combo goes to the start date, continuing the chain that began at
    ''' the customer box.
    ''' </summary>
    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The date label follows the criterion. Index 0 reads as transaction date, and every other
    ''' index, including any with no SQL date filter, reads as due date.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If

    End Sub

    ''' <summary>
    ''' These name lookups feed the report directly, because the customer filter compares PELANGGAN
    ''' against txtNamaPelanggan_d and txtNamaPelanggan_s. A code not found in MPELANGGAN leaves an
    ''' empty name.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' txtNamaSalesman, filled here, is the value the report's SALESMAN condition compares against.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & EscapeSql(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the group name for display only. The report filter uses the group code itself.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed or picked code. The report's CABANG filter uses the code
    ''' in txtToko.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
