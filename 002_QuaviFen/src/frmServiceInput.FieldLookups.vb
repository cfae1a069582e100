' Fills a service entry from a serial number and keeps the lookup fields in step with each other.
' When the serial changes, it reads the item group and code from STATUS_SN and the item name from
' MBARANG. It then pulls the newest purchase and sale invoice through GetLastFakturBeli and
' GetLastFakturJual and locks or unlocks the item and customer fields. Supplier and customer
' fields resolve names and open pickers through ShowPrompt, which returns the picked row in the
' shared sValues array. Date fields show elapsed years, months and days up to frmService.dtTgl.
' Values put into SQL text pass through EscapeSqlValue, and the shared sSQL field is reused for
' query text and message text.
Imports System.Math
Imports BELREVEX

Partial Public Class frmServiceInput
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Pemrograman disini"

    ''' <summary>
    ''' Makes a value safe to embed inside single quotes in SQL text by doubling backslashes and
    ''' then single quotes. For example, O'Ne\x becomes O''Ne\\x. Nothing returns an empty string,
    ''' so a missing serial compares as SN=''.
    ''' </summary>
    Private Function EscapeSqlValue(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' In edit mode the button only closes the form, and SimpanData is not called from here.
        If bEdit = True Then Me.Close() : Exit Sub
        ' When saving fails the entered values stay on the form so the user can correct them.
        If SimpanData() = False Then Exit Sub
        ' After a successful save the form is emptied and focus goes back to the serial, ready for
        ' the next unit.
        ClearForm()
        txtSN.Focus()
    End Sub

    Private Sub txtSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        ' ShowPrompt returns True only when a row is picked. The picked row's values come back in
        ' sValues, where index 0 is the SN column of this query. The CASE turns MK='M' into the
        ' label MILIK SENDIRI and any other MK value into TERJUAL.
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA,A.NRELASI,CASE WHEN A.MK='M' THEN 'MILIK SENDIRI' ELSE 'TERJUAL' END AS STATUS_IMEI FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", _
                      New String() {"Serial Number", "Nama", "Pelanggan/Supplier", "Status Imei"}, _
                      False, _
                      New String() {"SN"}, _
                      New Integer() {200, 230, 200, 120}, _
                      New Boolean() {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSN.Text = sValues(0)
            ' Group and code are read by two separate lookups on the same serial row of STATUS_SN.
            txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(sValues(0)) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(sValues(0)) & "'", "KODE", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' Finds the newest purchase-side record for a serial across opening stock, purchases and
    ''' serial exchanges. It returns "RELASI;NO_FAKTUR;TGL" and gives an empty string when nothing
    ''' matches or the query throws.
    ''' </summary>
    Private Function GetLastFakturBeli(ByVal SN As String) As String
        Try
            Dim sResult As String
            Dim DS1 As New DataSet
            sResult = ""
            sSQL = "SELECT * FROM(" & vbCrLf
            ' Opening-stock and purchase lines are matched to their serial rows through NO_FAKTUR
            ' plus RECNUM = RECNUM_BARANG, so each serial is tied to its own item line.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPERSEDIAANAWALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlValue(SN) & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlValue(SN) & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' In exchange records the serial being looked up is the old one (SN_LAMA), so the
            ' exchange invoice counts as where that serial came from.
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.SUPP AS RELASI,A.TGL FROM TTUKARSNBELI A WHERE A.SN_LAMA='" & EscapeSqlValue(SN) & "'" & vbCrLf
            ' UNION ALL keeps all sources, and sorting the combined rows by TGL descending with
            ' LIMIT 1 leaves only the latest one.
            sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
            ' "TBELIC" is just the name given to the result table in the DataSet, and the same
            ' name is used to read it back.
            DS1 = GetDataSet("TBELIC", sSQL)
            If DS1.Tables("TBELIC").Rows.Count > 0 Then
                sResult = DS1.Tables("TBELIC").Rows(0).Item("RELASI").ToString & ";" & DS1.Tables("TBELIC").Rows(0).Item("NO_FAKTUR").ToString & ";" & DS1.Tables("TBELIC").Rows(0).Item("TGL").ToString
            End If
            Return sResult
        Catch ex As Exception
            ' Errors are swallowed and give the same empty result as "not found", so callers
            ' cannot tell the two apart.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetLastFakturBeli for the sale side. It combines sales with sale-side
    ''' exchanges, where the serial is matched on SN2 and the party is PELANGGAN2, and returns
    ''' "RELASI;NO_FAKTUR;TGL" or an empty string.
    ''' </summary>
    Private Function GetLastFakturJual(ByVal SN As String) As String
        Try
            Dim sResult As String
            Dim DS1 As New DataSet
            sResult = ""
            sSQL = "SELECT * FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.PELANGGAN AS RELASI,A.TGL FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & EscapeSqlValue(SN) & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.PELANGGAN2 AS RELASI,A.TGL FROM TTUKARSNJUAL A WHERE A.SN2='" & EscapeSqlValue(SN) & "'" & vbCrLf
            sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
            DS1 = GetDataSet("TJUALC", sSQL)
            If DS1.Tables("TJUALC").Rows.Count > 0 Then
                sResult = DS1.Tables("TJUALC").Rows(0).Item("RELASI").ToString & ";" & DS1.Tables("TJUALC").Rows(0).Item("NO_FAKTUR").ToString & ";" & DS1.Tables("TJUALC").Rows(0).Item("TGL").ToString
            End If
            Return sResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs on every change of the serial, so each keystroke repeats the database lookups below.
    ''' Any exception is caught and ignored, which leaves the fields as far as they had been filled.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSN.EditValueChanged
        Dim sTemp As String
        Try
            If txtSN.Text <> "" Then
                ' A serial not found in STATUS_SN lets the user type or pick the item type by
                ' hand. A known serial takes its type from the database, so the field is locked
                ' and its button hidden.
                If bValidFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(txtSN.Text) & "'") = False Then
                    txtTipeBarang.Properties.ReadOnly = False
                    txtTipeBarang.Properties.Buttons(0).Visible = True
                    txtTipeBarang.TabStop = True
                Else
                    txtTipeBarang.Properties.ReadOnly = True
                    txtTipeBarang.Properties.Buttons(0).Visible = False
                    txtTipeBarang.TabStop = False
                End If
            Else
                ' An empty serial also locks the item type field.
                txtTipeBarang.Properties.ReadOnly = True
                txtTipeBarang.Properties.Buttons(0).Visible = False
                txtTipeBarang.TabStop = False
            End If

            txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(txtSN.Text) & "'", "KLP", "").ToString
            txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(txtSN.Text) & "'", "KODE", "").ToString

            ' The item name comes from MBARANG by the group and code just read. For a serial not
            ' found in STATUS_SN both are blank, so this lookup filters on KLP='' AND KODE=''.
            txtTipeBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSqlValue(txtKLP.Text) & "' AND KODE='" & EscapeSqlValue(txtKODE.Text) & "'", "NAMA", "").ToString

            ' Invoice details are fetched only when the matching invoice field is still empty, so
            ' a value already on the form is not overwritten.
            If txtTipeBarang.Text <> "" Then
                If txtFakturBeli.Text = "" Then
                    sTemp = GetLastFakturBeli(txtSN.Text)
                    If sTemp <> "" Then
                        Dim arr() As String
                        ' The split yields [party, invoice, date]. CDate parses the date text, and
                        ' a parse failure lands in the silent Catch.
                        arr = sTemp.Split(";"c)
                        txtSupp.Text = arr(0)
                        txtFakturBeli.Text = arr(1)
                        dtTglBeli.DateTime = CDate(arr(2))
                    End If
                End If
                If txtFakturJual.Text = "" Then
                    sTemp = GetLastFakturJual(txtSN.Text)
                    If sTemp <> "" Then
                        Dim arr() As String
                        arr = sTemp.Split(";"c)
                        txtPelanggan.Text = arr(0)
                        ' The customer phone is read from the customer master with the code found
                        ' on the sale.
                        txtTelp.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlValue(txtPelanggan.Text) & "'", "TELP", "").ToString
                        txtFakturJual.Text = arr(1)
                        dtTglJual.DateTime = CDate(arr(2))
                    End If
                End If
            Else
                ' Without an item type, every purchase and sale detail is cleared so no data from
                ' an earlier serial is left behind.
                txtSupp.Text = ""
                txtFakturBeli.Text = ""
                dtTglBeli.Text = ""
                txtPelanggan.Text = ""
                txtTelp.Text = ""
                txtFakturJual.Text = ""
                dtTglJual.Text = ""
            End If

            ' MK 'M' is the status the picker labels MILIK SENDIRI. For it the customer is fixed
            ' to MSYSTEM.PELANGGAN_SENDIRI and the sale fields are emptied. Any other status, or
            ' an unknown serial, unlocks the customer fields.
            If bValidFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(txtSN.Text) & "'") = True Then
                If GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(txtSN.Text) & "'", "MK", "").ToString = "M" Then
                    txtPelanggan.Properties.ReadOnly = True
                    txtPelanggan.Properties.Buttons(0).Visible = False
                    txtPelanggan.TabStop = False

                    txtNamaPelanggan.Properties.ReadOnly = True
                    txtNamaPelanggan.TabStop = False

                    ' The empty filter reads PELANGGAN_SENDIRI from MSYSTEM without a condition.
                    txtPelanggan.Text = GetFieldValue("MSYSTEM", "", "PELANGGAN_SENDIRI", "").ToString
                    txtFakturJual.Text = ""
                    dtTglJual.Text = ""
                    txtTelp.Text = ""
                Else
                    txtPelanggan.Properties.ReadOnly = False
                    txtPelanggan.Properties.Buttons(0).Visible = True
                    txtPelanggan.TabStop = True

                    txtNamaPelanggan.Properties.ReadOnly = False
                    txtNamaPelanggan.TabStop = True
                End If
            Else
                txtPelanggan.Properties.ReadOnly = False
                txtPelanggan.Properties.Buttons(0).Visible = True
                txtPelanggan.TabStop = True

                txtNamaPelanggan.Properties.ReadOnly = False
                txtNamaPelanggan.TabStop = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' F1 opens the same serial picker as the button. Return warns when the serial already has a
    ''' service record.
    ''' </summary>
    Private Sub txtSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,B.NAMA,A.NRELASI,CASE WHEN A.MK='M' THEN 'MILIK SENDIRI' ELSE 'TERJUAL' END AS STATUS_IMEI FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE", "STATUS_SN", _
                      New String() {"Serial Number", "Nama", "Pelanggan/Supplier", "Status Imei"}, _
                      False, _
                      New String() {"SN"}, _
                      New Integer() {200, 230, 200, 120}, _
                      New Boolean() {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSN.Text = sValues(0)
                txtKLP.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(sValues(0)) & "'", "KLP", "").ToString
                txtKODE.Text = GetFieldValue("STATUS_SN", "SN='" & EscapeSqlValue(sValues(0)) & "'", "KODE", "").ToString
            End If
        ElseIf e.KeyCode = Keys.Return Then
            ' The warning appears only for new entries, not in edit mode.
            If bValidFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlValue(txtSN.Text) & "'") = True Then
                If bEdit = False Then
                    ' sSQL is reused here to hold the message text, not a query.
                    sSQL = "IMEI : " & txtSN.Text & vbCrLf
                    sSQL = sSQL & "IMEI ini sudah pernah di service sebelumnya" & vbCrLf
                    sSQL = sSQL & GetFieldValue("STATUS_SERVICE", "SN='" & EscapeSqlValue(txtSN.Text) & "'", "BUKTI", "").ToString & vbCrLf
                    ' The visit number is the count of TSERVICEB rows with this serial plus one.
                    ' For example, 2 earlier rows give "ke 3".
                    sSQL = sSQL & "Ini merupakan service yang ke " & (CStr(GetFieldCount("TSERVICEB", "SN='" & EscapeSqlValue(txtSN.Text) & "'", "SN") + 1)) & " kalinya."
                    MsgBox(sSQL, MsgBoxStyle.Information)
                    ' After the warning, focus moves straight to the customer field.
                    txtPelanggan.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub SNLostFocus()

    End Sub

    ''' <summary>
    ''' Splits the days from the purchase date to the service date into years, months and days,
    ''' using 365.25 days a year and 30.4375 days a month. For 800 days, 800/365.25 = 2.19 gives 2
    ''' years. The remainder 800 - 730.5 = 69.5, divided by 30.4375 = 2.28, gives 2 months. The days
    ''' are 800 - 790.875 = 8.625, which becomes 9 when stored in a Long. A purchase date after the
    ''' service date gives negative values, because Int rounds down.
    ''' </summary>
    Private Sub dtTglBeli_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTglBeli.EditValueChanged
        If dtTglBeli.Text <> "" Then
            Dim lTotalDays As Long = DateDiff(DateInterval.Day, Me.dtTglBeli.DateTime, frmService.dtTgl.DateTime)
            Dim lTahun As Long = Int(lTotalDays / 365.25)
            Dim lBulan As Long = Int((lTotalDays - Int(lTotalDays / 365.25) * 365.25) / 30.4375)
            Dim lHari As Long = lTotalDays - (lTahun * 365.25 + lBulan * 30.4375)
            lblTahunBeli.Text = lTahun
            lblBulanBeli.Text = lBulan
            lblHariBeli.Text = lHari
        Else
            ' A cleared date shows zero for all three parts.
            lblTahunBeli.Text = 0
            lblBulanBeli.Text = 0
            lblHariBeli.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Same years, months and days split as for the purchase date, measured from the sale date to
    ''' the service date.
    ''' </summary>
    Private Sub dtTglJual_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTglJual.EditValueChanged
        If dtTglJual.Text <> "" Then
            Dim lTotalDays As Long = DateDiff(DateInterval.Day, Me.dtTglJual.DateTime, frmService.dtTgl.DateTime)
            Dim lTahun As Long = Int(lTotalDays / 365.25)
            Dim lBulan As Long = Int((lTotalDays - Int(lTotalDays / 365.25) * 365.25) / 30.4375)
            Dim lHari As Long = lTotalDays - (lTahun * 365.25 + lBulan * 30.4375)
            lblTahunJual.Text = lTahun
            lblBulanJual.Text = lBulan
            lblHariJual.Text = lHari
        Else
            lblTahunJual.Text = 0
            lblBulanJual.Text = 0
            lblHariJual.Text = 0
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' The supplier name is re-read from MSUPPLIER on every change of the code.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscapeSqlValue(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' The picker's columns are NAMA, KODE and AL1, so sValues(1) is the supplier code.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the picker only when the code is empty or not in MSUPPLIER. A valid code
            ' is accepted as it stands. Or evaluates both sides, so the lookup also runs on an
            ' empty code.
            If txtSupp.Text = "" Or bValidFieldValue("MSUPPLIER", "KODE='" & EscapeSqlValue(txtSupp.Text) & "'") = False Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the supplier picker.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTerm_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTerm.EditValueChanged
        ' The due date is the service date plus the term in days.
        dtJTGL.DateTime = frmService.dtTgl.DateTime.AddDays(CDbl(txtTerm.Value))
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' sValues(1) is the customer code from the NAMA, KODE, AL1 columns.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        If bEdit = True Then
            ' In edit mode the name is reloaded only when the code differs from the one stored on
            ' this order's TSERVICEB row (NO_ORDER plus sRecnum). An unchanged code keeps the name
            ' already on the form.
            If txtPelanggan.Text <> GetFieldValue("TSERVICEB", "NO_ORDER='" & EscapeSqlValue(frmService.txtNoOrder.Text) & "' AND RECNUM='" & EscapeSqlValue(sRecnum) & "'", "PELANGGAN", "").ToString Then
                txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlValue(txtPelanggan.Text) & "'", "NAMA", "").ToString
            End If
        Else
            txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSqlValue(txtPelanggan.Text) & "'", "NAMA", "").ToString
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the customer picker only for an empty code or one not found in
            ' MPELANGGAN.
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSqlValue(txtPelanggan.Text) & "'") = False Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 does nothing while the customer field is locked for owned stock.
            If txtPelanggan.Properties.ReadOnly = True Then Exit Sub
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBarang_KeyDown(sender As Object, e As KeyEventArgs)
        ' Enter moves on to the supplier field.
        If e.KeyCode = Keys.Enter Then txtSupp.Focus()
    End Sub

    Private Sub txtTipeBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBarang.ButtonClick
        ' TRACKING='1' limits the picker to serial-tracked items. The LEFT JOIN with IFNULL makes
        ' items without a warehouse row show a stock of 0. Outside the central store, a CABANG
        ' column is added and only that branch's stock is joined.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(sToko = sTokoPusat, "", ",'" & EscapeSqlValue(sToko) & "' AS CABANG") & " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE" & IIf(sToko = sTokoPusat, "", " AND B.CABANG='" & EscapeSqlValue(sToko) & "'") & " WHERE A.TRACKING='1'" & _
        " GROUP BY A.NAMA,A.PN,A.TRACKING,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" & IIf(sToko = sTokoPusat, "", ",B.CABANG") & ") TBA "
        ' Widths of 0 and False flags hide P/N, the internal key columns and, at the central
        ' store, the Toko column. The header list carries ten entries to cover the optional CABANG
        ' column. sValues(0) is the item name, which is what the type field shows.
        If ShowPrompt("Prompt Barang", sSQL, "MBARANG", _
                      New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
                      New Boolean() {True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then txtTipeBarang.Text = sValues(0)
    End Sub

#End Region

End Class
