' Builds a purchase profit-and-loss report by serial number. For every serial bought in the chosen
' date range, it pairs the purchase with the first later sale of the same serial, works out cost
' and profit, and writes one row into LLABARUGIBELI before opening the LLabaRugiPembelian.repx
' preview. CreateTempTable does the fill and SimpleButton1_Click calls it before ShowReportRibbon,
' so the table must be filled before the preview runs. The remaining handlers fill and validate
' the filter boxes through ShowPrompt, which returns True when a row is picked; the handlers then
' read the chosen row from the shared sValues array. Enter moves focus from txtFaktur_d to
' txtFaktur_s, txtGD, txtKlpBarang and txtKodeBarang, and Enter on a valid item code runs the
' report.
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports System.Data.Odbc
Imports System.Math
Imports DevExpress.XtraEditors
''' <summary>
''' Form holding the filters (date range, invoice range, warehouse, item group and item code) that
''' CreateTempTable reads when it builds its queries.
''' </summary>
Public Class frmLapLabaRugiPembelian

    ''' <summary>
    ''' Every value from a text box or a result row passes through here before it is placed inside a
    ''' single-quoted SQL literal. If() turns Nothing into an empty string first, and
    ''' MySqlHelper.EscapeString escapes quotes and backslashes so the literal stays closed.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Fills LLABARUGIBELI with one row per purchased serial that matches the filters. It runs one
    ''' purchase query, then for each row one sale lookup, two MBARANG lookups and one INSERT.
    ''' </summary>
    Private Sub CreateTempTable()
        ' Any exception ends the fill, closes the progress window and shows the error. The preview
        ' still runs over whatever rows were written up to that point.
        Try
            ' Clears the report table first so the preview shows only the rows from this run.
            Call ExecuteSQL("DELETE FROM LLABARUGIBELI")

            ' The inner joins return one row per serial (TBELIC) of each purchase line (TBELIB) of
            ' each invoice (TBELIA). A purchase whose supplier code has no MSUPPLIER row is left
            ' out.
            sSQL = "SELECT B.NAMA,B.KLP,B.KODE,C.SN,A.NO_FAKTUR,A.TGL,B.HARGA,A.SUPP,MSUPPLIER.NAMA AS NSUPPLIER,C.INPOS FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            ' DATE() drops the time part of TGL, so every purchase on the end date is included
            ' even when dtTgl_s carries a time of day.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' Invoice filter: only "from" filled gives NO_FAKTUR >= from; both empty adds nothing;
            ' any other case uses a closed range. With only "to" filled, e.g. "to"=B0010, the
            ' range becomes >= '' AND <= 'B0010', so every invoice up to B0010 matches.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & " AND A.NO_FAKTUR >='" & EscapeSql(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sSQL = sSQL & " AND (A.NO_FAKTUR >='" & EscapeSql(txtFaktur_d.Text) & "' AND A.NO_FAKTUR <='" & EscapeSql(txtFaktur_s.Text) & "') "
            End If

            ' The warehouse filter applies to the purchase line (B.GD), not to the invoice header.
            If txtGD.Text <> "" Then
                sSQL = sSQL & "AND B.GD='" & EscapeSql(txtGD.Text) & "' " & vbCrLf
            End If

            ' An item code takes precedence over the group. The code is matched together with the
            ' group box, so both must agree with the line item.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND B.KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' Looks up the group's INISIAL only when a group is entered without an item code.
                Dim sInisialKlp As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                ' If the group code is not found in MKLPBARANG, the code filters on that exact
                ' KLP. If it is found, every group whose INISIAL starts with this group's INISIAL
                ' is included. For example, INISIAL "HP" also picks up groups with INISIAL "HP1"
                ' or "HPX".
                If Not bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'") Then
                    sSQL = sSQL & "AND B.KLP='" & EscapeSql(txtKlpBarang.Text) & "'" & vbCrLf
                Else
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sInisialKlp) & "%')" & vbCrLf
                End If
            End If

            Dim DS As New DataSet
            DS = GetDataSet("TBELI", sSQL)
            ' When no purchases match, the table stays empty and no progress window is shown, so
            ' the preview opens with no rows.
            If DS.Tables("TBELI").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Check Imei Pembelian :"
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Properties.Minimum = 0
                ' Maximum equals the row count and Step is 1, so the last PerformStep brings the
                ' bar to 100 percent.
                frmProgress.PB.Properties.Maximum = DS.Tables("TBELI").Rows.Count
                frmProgress.PB.Properties.PercentView = True

                For i = 0 To DS.Tables("TBELI").Rows.Count - 1
                    Dim sNama As String = DS.Tables("TBELI").Rows(i).Item("NAMA").ToString
                    Dim sKlp As String = DS.Tables("TBELI").Rows(i).Item("KLP").ToString
                    Dim sKode As String = DS.Tables("TBELI").Rows(i).Item("KODE").ToString
                    Dim sSN As String = DS.Tables("TBELI").Rows(i).Item("SN").ToString
                    Dim sFakturBeli As String = DS.Tables("TBELI").Rows(i).Item("NO_FAKTUR").ToString
                    ' Both purchase and sale dates are stored in the report table as dd/MM/yyyy
                    ' text.
                    Dim dTglBeli As String = CType(DS.Tables("TBELI").Rows(i).Item("TGL"), Date).ToString("dd/MM/yyyy")
                    Dim dHBeli As Double = CType(DS.Tables("TBELI").Rows(i).Item("HARGA"), Double)
                    Dim sSupplier As String = DS.Tables("TBELI").Rows(i).Item("SUPP").ToString
                    Dim sNamaSupplier As String = DS.Tables("TBELI").Rows(i).Item("NSUPPLIER").ToString
                    Dim sInPOS As String = DS.Tables("TBELI").Rows(i).Item("INPOS").ToString

                    ' These defaults stay in place when no later sale is found, so an unsold
                    ' serial is written with empty sale fields and a sale price of 0.
                    Dim sFakturJual As String = ""
                    Dim sTglJual As String = ""
                    Dim dHJual As Double = 0
                    Dim sPelanggan As String = ""
                    Dim sNamaPelanggan As String = ""

                    ' KG and KOTAK are read from the item master for this row's group and code.
                    ' Both are subtracted from the purchase price below.
                    Dim kg As Double = GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKlp) & "' AND KODE='" & EscapeSql(sKode) & "'", "KG", "")
                    Dim kotak As Double = GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKlp) & "' AND KODE='" & EscapeSql(sKode) & "'", "KOTAK", "")

                    ' Looks for a sale of the same serial whose C.INPOS is greater than this
                    ' purchase's INPOS. Ordering by INPOS with LIMIT 1 picks the earliest such
                    ' sale, so a serial bought and sold more than once is matched to the sale that
                    ' follows this purchase.
                    sSQL = "SELECT A.NO_FAKTUR,A.TGL,B.HARGA,A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
                    sSQL = sSQL & "WHERE C.SN='" & EscapeSql(sSN) & "' AND C.INPOS>'" & EscapeSql(sInPOS) & "' ORDER BY C.INPOS LIMIT 1"
                    Dim DSJual As New DataSet
                    DSJual = GetDataSet("TJUAL", sSQL)
                    If DSJual.Tables("TJUAL").Rows.Count > 0 Then
                        sFakturJual = DSJual.Tables("TJUAL").Rows(0).Item("NO_FAKTUR").ToString
                        sTglJual = CType(DSJual.Tables("TJUAL").Rows(0).Item("TGL"), Date).ToString("dd/MM/yyyy")
                        dHJual = CType(DSJual.Tables("TJUAL").Rows(0).Item("HARGA"), Double)
                        sPelanggan = DSJual.Tables("TJUAL").Rows(0).Item("PELANGGAN").ToString
                        sNamaPelanggan = DSJual.Tables("TJUAL").Rows(0).Item("NPELANGGAN").ToString
                    End If
                    ' Cost is the purchase price less KG and KOTAK, and profit is the sale price
                    ' less that cost. Example: bought at 1,000,000 with KG 20,000 and KOTAK 5,000
                    ' gives a cost of 975,000. Sold at 1,100,000, the profit is 125,000. If
                    ' unsold, dHJual is 0 and the profit is -975,000.
                    Dim TotalPokok As Double = dHBeli - kg - kotak
                    Dim Laba As Double = dHJual - TotalPokok

                    ' The column order here must match the value order that follows; every value,
                    ' numbers included, is written as a quoted literal.
                    sSQL = "INSERT INTO LLABARUGIBELI(NAMA,KLP,KODE,SN,FBELI,TGL_BELI,HBELI,SUPPLIER,NSUPPLIER,FJUAL,TGL_JUAL,HJUAL,PELANGGAN,NPELANGGAN,KG,KOTAK,TOTAL_POKOK,LABA) VALUES (" & vbCrLf
                    sSQL = sSQL & "'" & EscapeSql(sNama) & "','" & EscapeSql(sKlp) & "','" & EscapeSql(sKode) & "','" & EscapeSql(sSN) & "','" & EscapeSql(sFakturBeli) & "','" & EscapeSql(dTglBeli) & "','" & dHBeli & "','" & EscapeSql(sSupplier) & "','" & _
                    EscapeSql(sNamaSupplier) & "','" & _
                    EscapeSql(sFakturJual) & "','" & _
                    EscapeSql(sTglJual) & "','" & _
                    dHJual & "','" & _
                    EscapeSql(sPelanggan) & "','" & _
                    EscapeSql(sNamaPelanggan) & "','" & _
                    kg & "','" & _
                    kotak & "','" & _
                    TotalPokok & "','" & _
                    Laba & "')"
                    Call ExecuteSQL(sSQL)

                    ' The label counts down. With 50 rows, the first row shows "50. <SN>" and the
                    ' last shows "1. <SN>". Calling Update() repaints the controls inside this
                    ' loop, which runs on the UI thread.
                    frmProgress.lblInfo.Text = (DS.Tables("TBELI").Rows.Count - i) & ". " & sSN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                ' Only reached when the loop finishes. On an exception the Catch block closes the
                ' window instead.
                frmProgress.Close()
            End If

        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Laba/Rugi Pembelian")
        End Try
    End Sub
    ''' <summary>
    ''' Escape anywhere on the form closes it, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapLabaRugiPembelian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapLabaRugiPembelian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button icons come from frmUtama's image list by index, so that form's list must hold
        ' images at indexes 5 and 7.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' Default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFormula As String = ""
        ' frmProgress2 is shown before the fill starts, and CreateTempTable must finish before
        ' ShowReportRibbon so the preview sees the new rows.
        frmProgress2.Show()
        CreateTempTable()

        ' The report gets two parameters: RangeTgl, the date range as "dd/MM/yyyy - dd/MM/yyyy",
        ' and NamaPerusahaan, the company name from MSYSTEM. The filter formula is empty.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LLabaRugiPembelian.repx", _
                         sFormula, New String() {"RangeTgl", "NamaPerusahaan"}, _
                         New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, _
                         "Print Laba/Rugi Pembelian", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Lists warehouses whose TIPE is not '1'; a NULL TIPE counts as '0' and is listed.
        ' sValues(0) is the first column of the chosen row, the warehouse KODE.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                                        New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                                        New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter only moves focus and does not validate the code. F1 opens the same prompt as the edit
    ''' button.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                                          New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                                          New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name on every edit; an unknown code gives an empty name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & EscapeSql(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Shows the group name on every edit; an unknown code gives an empty name.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The group prompt shows KODE, INISIAL and NAMA. sValues(0) is the chosen KODE.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                                        New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                                        New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown group opens the prompt instead of moving on. Focus
            ' moves to the item code only when the group exists in MKLPBARANG.
            If (txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'")) Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                                            New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                                            New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                                       New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                                       New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' When a group is entered, the item list is limited to that group. Columns come back in
        ' the order NAMA, PN, KLP, KODE, so sValues(2) is the group and sValues(3) is the code.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                      IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                                 New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                                 New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

            ' The group is set before the code because txtKodeBarang_EditValueChanged looks up the
            ' name by group and code together. The name is then overwritten with the prompt's own
            ' NAMA.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An item counts as valid only if MBARANG has a row with both the entered group and
            ' the entered code. A valid item on Enter runs the report directly.
            If (txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'")) Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                              IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                                         New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                                         New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' PerformClick goes through SimpleButton1_Click, so the table fill and preview run
                ' exactly as with a mouse click.
                SimpleButton1.PerformClick()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                  IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                             New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                             New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name depends on both boxes, so it is empty until the group and code match an MBARANG
        ' row.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice prompt lists purchases in the current date range, newest first by TGL and
        ' then NO_FAKTUR. When bAdaToko is set, it is limited to invoices of store sToko. Picking
        ' here does not change the date filter, so an invoice outside the range cannot be chosen.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "), "TBELIA", _
                                            New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                                            New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the "from" invoice moves on to the "to" invoice without a lookup.
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "), "TBELIA", _
                                           New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                                           New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Uses the same prompt as the "from" invoice box, so both ends of the range are picked
        ' from the same date-limited list.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "), "TBELIA", _
                                           New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                                           New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the "to" invoice moves focus to the warehouse box, the next filter in the
            ' chain.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "), "TBELIA", _
                                         New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                                         New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFaktur_d.EditValueChanged
    End Sub
End Class
