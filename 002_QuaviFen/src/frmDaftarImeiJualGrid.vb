' Lists invoice lines that have serial-number rows, with invoice number, date, item name, price,
' serial number, customer and salesman, in a grid that can be exported to an .xls file. Each
' filter pair ending in _d and _s is read as an exact match when only the first box is filled and
' as a BETWEEN range otherwise. Lookup prompts fill the code boxes, and the EditValueChanged
' handlers then show the matching name beside each code. RefreshGrid checks the warehouse, builds
' one query in the shared sSQL, fills a new DataTable and binds it to grdGrid. The prompt handlers
' also overwrite sSQL, so every builder starts with a fresh assignment and no query text is
' carried between calls.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports ModulGlobal
Imports QuaviFen.ModuleProject

Public Class frmDaftarImeiJualGrid

    ''' <summary>
    ''' Holds the rows shown in grdGrid; a new table replaces it on every successful refresh.
    ''' </summary>
    Dim dtRetail As DataTable
    ''' <summary>
    ''' Adapter and command builder are recreated with each query in RefreshGrid, so they always
    ''' match the SQL that filled dtRetail.
    ''' </summary>
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Returns "" for Nothing, otherwise the value escaped by MySqlHelper.EscapeString so it can
    ''' sit inside a single-quoted SQL literal; the filters and lookups below wrap user and session
    ''' text in it.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Reads every filter box, validates the warehouse, then appends one AND clause per filled
    ''' filter to a fixed join and WHERE on the date range, binding the result to grdGrid. Called by
    ''' the refresh button, by Enter in txtCari and, through the button, by Enter in txtGD.
    ''' </summary>
    Private Sub RefreshGrid()

        ' The warehouse check runs only when a warehouse is typed, the program is not
        ' multi-branch, the MSYSTEM setting MLOGIN_GD is "0" and the user is not ADMINISTRATOR;
        ' then the user must have a MLOGIN_GD row for that code. On failure the method exits
        ' before querying, so the grid keeps its previous rows.
        If txtGD.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & EscapeSql(sUserName) & "' AND GD='" & EscapeSql(txtGD.Text) & "'") Then
                            MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Perhatian")
                            txtGD.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        Try

            ' All joins are INNER, so a line appears only when it has a TJUALC row, a matching
            ' MBARANG item, and a known customer and salesman; IFNULL only turns a null SN into an
            ' empty string. One row is produced per TJUALC row.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,B.NAMA,B.HARGA,IFNULL(C.SN,'') AS SN,D.NAMA AS PELANGGAN,E.NAMA AS SALESMAN FROM TJUALA A " &
                   "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " &
                   "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE " &
                   "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " &
                   "INNER JOIN MPELANGGAN D ON A.PELANGGAN=D.KODE " &
                   "INNER JOIN MSALESMAN E ON A.SALESMAN=E.KODE " & vbCrLf
            ' DATE() drops the time part, so both ends are whole days and inclusive: with the load
            ' defaults, the range runs from the 1st of the month through today.
            sSQL = sSQL & "WHERE (DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') " & vbCrLf
            ' Three cases: only the first box gives an exact match, both empty adds nothing, and
            ' any other mix gives BETWEEN. With only the second box filled, say "C100", the clause
            ' becomes BETWEEN '' AND 'C100', i.e. every code up to C100.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN = '" & EscapeSql(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND (A.PELANGGAN BETWEEN '" & EscapeSql(txtPelanggan_d.Text) & "' AND '" & EscapeSql(txtPelanggan_s.Text) & "') " & vbCrLf
            End If
            ' With AD13 "1", the MLOGIN_CUST restriction holds whatever customers are typed.
            ' ADMINISTRATOR always sees every customer.
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "AND A.PELANGGAN IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "') " & vbCrLf
                End If
            End If

            ' Same three cases as the customer filter; the GoTo in the empty case just skips to
            ' the item filter and adds no clause.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & " AND A.NO_FAKTUR='" & EscapeSql(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                GoTo lanjut
            Else
                sSQL = sSQL & " AND (A.NO_FAKTUR BETWEEN '" & EscapeSql(txtFaktur_d.Text) & "' AND '" & EscapeSql(txtFaktur_s.Text) & "') " & vbCrLf
            End If
lanjut:
            ' An item code takes priority and matches group and code together; the group box is
            ' used on its own only when no item code is entered.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND B.KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' Group filter by prefix: the INISIAL of the typed group is read, and every group
                ' whose INISIAL starts with it is included. For example, if the typed group has
                ' INISIAL "HP", groups with INISIAL "HP" or "HPX" both match, giving B.KLP IN
                ' ('g1','g2').
                Dim ds As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dt As New DataSet
                dt = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(ds) & "%'")
                ' An empty INISIAL is excluded here because LIKE '%' would match every group; in
                ' that case, or when no group matches, the filter falls back to the typed group
                ' code alone.
                If ds <> "" AndAlso dt.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND B.KLP IN ( "
                    ' Builds a comma-separated list of quoted codes; the comma is skipped after
                    ' the last one so the IN list stays valid.
                    For i As Integer = 0 To dt.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & EscapeSql(dt.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                        If Not i = dt.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                Else
                    ' This placeholder is filled by the @klp parameter added after the adapter is
                    ' created, bound to txtKlpBarang.Text; when this branch isn't taken the
                    ' parameter is still added but the SQL never refers to it.
                    sSQL = sSQL & " AND B.KLP = @klp " & vbCrLf
                End If
            End If


            ' A "%" in the first PN box switches to LIKE, so "ABC%" matches every PN starting with
            ' ABC.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN='" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                End If

            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
                GoTo lanjut2
            Else
                ' In range mode a "%" in the first box still wins: only that LIKE pattern is
                ' applied and the second PN box is not used.
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND (MBARANG.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(txtPN_s.Text) & "') " & vbCrLf
                End If
            End If
lanjut2:
            ' The warehouse filter is applied to the invoice line's GD, after the permission check
            ' at the top has passed.
            If txtGD.Text <> "" Then
                sSQL = sSQL & " AND B.GD = '" & EscapeSql(txtGD.Text) & "' " & vbCrLf
            End If

            ' Free-text search matches anywhere in the serial number or the item name; it is
            ' cleared by the refresh button, so it only takes effect when Enter is pressed in
            ' txtCari.
            If txtCari.Text <> "" Then
                sSQL = sSQL & "AND (C.SN LIKE '%" & EscapeSql(txtCari.Text) & "%' OR B.NAMA LIKE '%" & EscapeSql(txtCari.Text) & "%')" & vbCrLf
            End If
            If txtSalesman.Text <> "" Then
                sSQL = sSQL & " AND A.SALESMAN = '" & EscapeSql(txtSalesman.Text) & "' " & vbCrLf
            End If
            ' Rows are sorted by item name only, so lines for one item from different invoices
            ' appear together.
            sSQL = sSQL & "ORDER BY B.NAMA "

            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' Added on every run so the @klp placeholder from the group fallback has a value.
            daRetail.SelectCommand.Parameters.AddWithValue("@klp", txtKlpBarang.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            ' Binding replaces the grid's source; the row-number column below is computed from
            ' this source's row indexes.
            grdGrid.DataSource = dtRetail

        Catch ex As Exception
            ' Any failure while building, filling or binding is shown as a message and the grid
            ' keeps its previous source.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmDaftarImeiJualGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Default period runs from the first day of the current month to the current date and
        ' time.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' Customer lookup; when the MSYSTEM setting AD13 is "1" and the user is not ADMINISTRATOR,
        ' the list is limited to the customers assigned to the user in MLOGIN_CUST, matching the
        ' restriction RefreshGrid applies.
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "')"
            End If
        End If

        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is taken here, the KODE position in this SELECT's NAMA,KODE,AL1 order;
            ' setting the text triggers the name lookup below.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves through the filters in this order: customer from, customer to, invoice
            ' from, invoice to, date from, date to, warehouse; Enter in the warehouse box runs the
            ' refresh.
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "')"
                End If
            End If

            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "')"
            End If
        End If

        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & EscapeSql(sUserName) & "')"
                End If
            End If

            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Invoice lookup sorted newest first by date, then invoice number; when bAdaToko is set,
        ' only invoices of the current store sToko are listed and True is passed as the fifth
        ' ShowPrompt argument instead of False.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                                           IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                                   New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(0) is NO_FAKTUR, the first column of this SELECT.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                                               IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                                       New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                                           IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                                   New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                                               IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100},
                                       New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Group lookup; sValues(0) is the group KODE, whose name is then shown by
            ' txtKlpBarang_EditValueChanged.
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                        False, New String() {"KODE"}, New Integer() {100, 100, 300},
                        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                  False, New String() {"KODE"}, New Integer() {100, 100, 300},
                  New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' Item lookup fills group, code and name together from the NAMA,PN,KLP,KODE columns.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                  False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120},
                   New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group is set before the code because txtKodeBarang_EditValueChanged looks up the
            ' name by both; the reverse order would search with the old group. The name is then
            ' set directly from the prompt as well.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                      False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120},
                      New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' PN lookup copies only the PN itself; the group and code columns are shown for reference.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                  False, New String() {"PN"}, New Integer() {200, 100, 120},
                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                      False, New String() {"PN"}, New Integer() {200, 100, 120},
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                  False, New String() {"PN"}, New Integer() {200, 100, 120},
                   New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                      False, New String() {"PN"}, New Integer() {200, 100, 120},
                       New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are left out; a null TIPE counts as '0' and is listed.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        ' Outside multi-branch mode the list follows the same MLOGIN_GD rule as the check in
        ' RefreshGrid; in multi-branch mode, when bAdaToko is not set, it is limited to warehouses
        ' whose CABANG equals sToko.
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                End If
            End If
        Else
            If Not bAdaToko Then
                sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                  True, New String() {"KODE"}, New Integer() {100, 230},
                   New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(2) is KODE, the third column of this SELECT, even though the prompt's
            ' headers list Kode first.
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here runs the same refresh as the button, which also clears the search text.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                End If
            End If


            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"},
                      True, New String() {"KODE"}, New Integer() {100, 230},
                       New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Each code box shows its name through a single-field lookup on every edit; an unknown or
        ' partly typed code leaves the name box empty.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Clearing the search box first means the refresh shows all rows for the other filters;
        ' the focus then moves to the search box for narrowing with Enter.
        txtCari.Text = ""
        RefreshGrid()
        txtCari.Focus()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Exports what GridView6 currently shows, in the .xls format, to the chosen file;
        ' cancelling the dialog does nothing.
        SaveFileDialog1.Filter = "Files.xls (*.xls)|*.xls"
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            GridView6.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("Berhasil Export ke Excel...", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Export")
        End If
    End Sub

    ''' <summary>
    ''' Fills the unbound ROW_NO column with 1-based numbers from the data-source row index, so row
    ''' 0 shows "1.".
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim nomerBaris = e.ListSourceRowIndex
        With GridView6
            Select Case e.Column.Name
                Case "ROW_NO"
                    ' Rows without a data-source index (negative) show the view's total row count
                    ' instead.
                    If Not nomerBaris < 0 Then
                        e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                    Else
                        e.DisplayText = GridView6.RowCount.ToString & "."
                    End If
            End Select
        End With
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name needs both group and code, so it is looked up again whenever the code
        ' changes.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid()
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & EscapeSql(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Salesman lookup; sValues(1) is KODE in the NAMA,KODE,AL1 order, and the name is shown by
        ' txtSalesman_EditValueChanged.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                               New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        ' Enter in the salesman box does nothing; only F1 opens the lookup.
        If e.KeyCode = Keys.Enter Then

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                               New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If


        End If
    End Sub
End Class
