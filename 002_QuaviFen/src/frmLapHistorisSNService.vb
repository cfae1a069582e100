' Shows the service history of one serial number by copying the rows from GetQueryStatusService
' for txtSN into the HISTORISSN work table, then either binding that table to grdGrid or printing
' it with the LHistorisSN2 report. createTempTable is the shared step. RefreshGrid (Enter in
' txtSN) and the print button each call it first, so both read a freshly rebuilt table, and the
' module field sBarang is refreshed along the way. The lookup editors are chained together through
' prompts, Enter-key focus moves and EditValueChanged handlers that fill name fields from master
' tables.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner

Public Class frmLapHistorisSNService
    ''' <summary>
    ''' Item name for the SN last loaded by createTempTable. The print button reads it after that
    ''' call; the grid path does not read it.
    ''' </summary>
    Dim sBarang As String = ""
    ''' <summary>
    ''' These hold the objects from the latest RefreshGrid call, and each call replaces all three.
    ''' The command builder is bound to the adapter, so it can derive insert, update and delete
    ''' commands for the SELECT on HISTORISSN.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Rebuilds HISTORISSN from scratch: it deletes its rows, runs the status query for txtSN
    ''' ordered by INPOS, and inserts one row per result while stepping the progress form. Errors
    ''' close the progress form and show the message instead of propagating, so the callers go on to
    ''' read whatever the table holds.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' The delete runs before the query, so a failing query leaves the table empty rather
            ' than holding the previous SN's rows.
            CELLULAR.ExecuteSQL("DELETE FROM HISTORISSN")

            CELLULAR.sSQL = GetQueryStatusService(txtSN.Text, False, False)
            ' This is appended to the generated query text, so that query must end where an ORDER
            ' BY is allowed and must expose alias T1 with an INPOS column.
            CELLULAR.sSQL += "  ORDER BY T1.INPOS " & vbCrLf

            Dim ds As New DataSet
            ds = CELLULAR.GetDataSet("HISTORIS", CELLULAR.sSQL)
            ' Progress starts at 0 and moves one step per inserted row. Maximum is only set when
            ' rows exist, so with no rows the form opens and closes without moving.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            sBarang = ""
            If ds.Tables("HISTORIS").Rows.Count > 0 Then
                ' sBarang is named only when a row exists, and stays empty otherwise. The print button later
                ' passes it to the report, so this method has to run before the report parameters
                ' are built.
                sBarang = GetNamaBarangService(txtSN.Text)
                frmProgress.PB.Properties.Maximum = ds.Tables("HISTORIS").Rows.Count
                For r As Integer = 0 To ds.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Each row is a separate INSERT sent at once. If a later row fails, for
                    ' example when CDate meets a TGL that is not a date, the loop stops there and
                    ' the rows already written stay in HISTORISSN.
                    CELLULAR.sSQL = "INSERT INTO HISTORISSN(SN,TGL,NO_FAKTUR,PERINCIAN,REF,RELASI,GD,QTY,SATUAN,HARGA,DISC,NETTO,NFORM,INPOS) VALUES ("
                    CELLULAR.sSQL += "'" & MySqlHelper.EscapeString(ds.Tables("HISTORIS").Rows(r)("SN").ToString) & "'," '1
                    ' The date is written as a yyyy/MM/dd string with month and day padded to two
                    ' digits, independent of the machine's regional format.
                    CELLULAR.sSQL += "'" & CDate(ds.Tables("HISTORIS").Rows(r)("TGL")).ToString("yyyy/MM/dd") & "'," '2
                    CELLULAR.sSQL += "'" & MySqlHelper.EscapeString(ds.Tables("HISTORIS").Rows(r)("BUKTI").ToString) & "'," '3
                    ' PERINCIAN holds the description PerincianService builds from the row's
                    ' JFORM, BUKTI and SN. Concatenating "" turns a Nothing result into an empty
                    ' string before it is escaped.
                    CELLULAR.sSQL += "'" & MySqlHelper.EscapeString(PerincianService(ds.Tables("HISTORIS").Rows(r)("JFORM").ToString, ds.Tables("HISTORIS").Rows(r)("BUKTI").ToString, ds.Tables("HISTORIS").Rows(r)("SN").ToString) & "") & "'," & vbCrLf
                    ' REF, RELASI, GD and SATUAN get '', and QTY, HARGA, DISC and NETTO get '0'.
                    ' NFORM and INPOS are copied so the grid and report can sort by INPOS.
                    CELLULAR.sSQL += "'','','','0','','0','0','0','" & MySqlHelper.EscapeString(ds.Tables("HISTORIS").Rows(r)("NFORM").ToString) & "','" & MySqlHelper.EscapeString(ds.Tables("HISTORIS").Rows(r)("INPOS").ToString) & "')" & vbCrLf
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            ' Also closed on failure, so an exception does not leave the progress form open over
            ' this one.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Print button: requires an SN, builds the warehouse caption, rebuilds HISTORISSN and opens
    ''' the report with four named parameters.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim namaGD As String = ""
        Dim sKode As String = ""
        If txtSN.Text = "" Then
            MsgBox("Cari Serial Number dahulu..")
            txtSN.Focus()
        Else
            ' Both codes empty gives "Semua Gudang", and equal codes name one warehouse. Anything
            ' else, including only one code filled, gives a range: G01 and G03 give "Dari Gudang :
            ' G01 [name] s/d G03 [name]", while G01 with an empty end gives "... s/d  [...]" with
            ' a blank end code.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                namaGD = "Semua Gudang"
            ElseIf txtGD_d.Text = txtGD_s.Text Then
                namaGD = "Gudang " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'", "NAMA", "").ToString & "]"
            Else
                namaGD = "Dari Gudang : " & txtGD_d.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'", "NAMA", "").ToString & "] s/d " & _
                txtGD_s.Text & " [" & GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_s.Text) & "'", "NAMA", "").ToString & "]"
            End If
            createTempTable()
            ' Names and values pair up by index: NAMA takes the label filled by
            ' txtSN_EditValueChanged, sGD the caption above, RangeTgl the item name, and
            ' NamaPerusahaan the company name read from MSYSTEM.
            Dim sNameField() As String = {"NAMA", "sGD", "RangeTgl", "NamaPerusahaan"}
            ' txtSN is non-empty in this branch, so RangeTgl receives sBarang, which is empty when
            ' the status query returned no rows.
            Dim sValueField() As String = {lblNamaBarang.Text, namaGD, IIf(txtSN.Text = "", "Semua SN", sBarang), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
            ' The layout is loaded from the Report folder under the application's startup path, so
            ' the .repx file has to sit there.
            ShowReportRibbon(Application.StartupPath & "\Report\LHistorisSN2.repx", "", sNameField, sValueField, "Print Historis SN", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Grid path: the same SN check as printing, then it rebuilds HISTORISSN and reads it back
    ''' ordered by INPOS through connection CN. Errors here are shown as a message and leave the
    ''' grid's previous binding in place.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            If txtSN.Text = "" Then
                MsgBox("Cari Serial Number dahulu..")
                txtSN.Focus()
                Exit Sub
            End If
            createTempTable()
            CELLULAR.sSQL = "SELECT * FROM HISTORISSN ORDER BY INPOS"
            daRetail = New MySqlDataAdapter(CELLULAR.sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            ' The grid binds straight to the DataTable, so its columns are whatever HISTORISSN
            ' returns for SELECT *.
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form from any focused control that lets the key reach the form.
    ''' </summary>
    Private Sub frmLapHistorisSNService_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Toolbar images come from frmUtama's list (indices 5 and 7). The date range defaults to the
    ''' first day of the current month through now, and the toko controls are shown only when
    ''' bAdaToko is set.
    ''' </summary>
    Private Sub frmLapHistorisSNService_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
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
        txtSN.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt's first column is SN, so sValues(0) is the chosen serial. Assigning it raises
    ''' txtSN_EditValueChanged, which refreshes lblNamaBarang.
    ''' </summary>
    Private Sub txtSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A", "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, 0, _
                      New String() {"SN"}, _
                      New Integer() {200, 500}, _
                      New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSN.Text = sValues(0)

        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty SN opens the picker, and Enter on a filled SN loads the grid. F1 opens the
    ''' picker whatever the field holds.
    ''' </summary>
    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If txtSN.Text = "" Then
                If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A", "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, 0, _
                      New String() {"SN"}, _
                      New Integer() {200, 500}, _
                      New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSN.Text = sValues(0)

                End If
            Else
                RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT A.SN,A.NAMA FROM STATUS_SERVICE A", "STATUS_SERVICE", _
                      New String() {"Serial Number", "Nama"}, 0, _
                      New String() {"SN"}, _
                      New Integer() {200, 500}, _
                      New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSN.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues follows the SELECT order PN, KLP, KODE. Setting txtPN also fires
    ''' txtPN_EditValueChanged, which looks up KLP and KODE by PN again, and those assignments in
    ''' turn refresh txtNamaKel and txtNamaBarang.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        If ShowPrompt("Prompt Serial Number", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, 0, _
                      New String() {"PN"}, _
                      New Integer() {200, 100, 120}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN.Text = sValues(0)
            txtKlpBarang.Text = sValues(1)
            txtKodeBarang.Text = sValues(2)
        End If
    End Sub
    ''' <summary>
    ''' Enter only moves focus on and does not check that the PN exists.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Serial Number", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, 0, _
                      New String() {"PN"}, _
                      New Integer() {200, 100, 120}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN.Text = sValues(0)
                txtKlpBarang.Text = sValues(1)
                txtKodeBarang.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, 0, _
                      New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)

        End If
    End Sub

    ''' <summary>
    ''' Enter accepts the group only if its code exists in MKLPBARANG. An empty or unknown code
    ''' reopens the picker instead of moving focus.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, 0, _
                      New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)

                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, 0, _
                      New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The picker is narrowed to the current group when txtKlpBarang is filled. sValues follows
    ''' NAMA, PN, KLP, KODE. The group is set before the code so that the name lookup in
    ''' txtKodeBarang_EditValueChanged uses the new group, and the name is then written directly
    ''' last.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, _
                      New Boolean() {1, 1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' An item counts as valid only as a KLP and KODE pair, so a code that exists only
            ' under another group is rejected and the picker opens.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, _
                      New Boolean() {1, 1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else

                dtTgl_d.Focus()

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, _
                      New Boolean() {1, 1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter walks the fields in order: dtTgl_d, dtTgl_s, txtGD_d, txtGD_s.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD_d.Focus()
        End If
    End Sub
    Private Sub txtGD_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", _
                         New String() {"Kode", "Daftar Gudang"}, 0, _
                         New String() {"KODE"}, _
                         New Integer() {100, 230}, _
                         New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_d.Text = sValues(0)

        End If
    End Sub
    Private Sub txtGD_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", _
                            New String() {"Kode", "Daftar Gudang"}, 0, _
                            New String() {"KODE"}, _
                            New Integer() {100, 230}, _
                            New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_d.Text = sValues(0)

            End If
        End If
    End Sub
    Private Sub txtGD_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", _
                            New String() {"Kode", "Daftar Gudang"}, 0, _
                            New String() {"KODE"}, _
                            New Integer() {100, 230}, _
                            New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_s.Text = sValues(0)

        End If
    End Sub
    ''' <summary>
    ''' Enter on the last warehouse field moves on to txtToko when bAdaToko is set; otherwise it
    ''' starts printing directly through SimpleButton1.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG", "MGUDANG", _
                                        New String() {"Kode", "Daftar Gudang"}, 0, _
                                        New String() {"KODE"}, _
                                        New Integer() {100, 230}, _
                                        New Boolean() {1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_s.Text = sValues(0)

            End If
        End If
    End Sub


    ''' <summary>
    ''' The picker's key column is NAMA, but the code stores sValues(1), the KODE column. txtToko
    ''' therefore holds the code, and txtToko_EditValueChanged shows the name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick

        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)

        End If

    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter with a toko code filled starts printing; with the field empty it opens the
            ' picker instead.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, 0, _
                      New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, _
                      New Boolean() {1, 1, 1}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else

                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The name follows the group and code pair and is looked up again on every value change. An
    ''' unmatched pair gives whatever GetFieldValue returns for its last argument.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Keeps lblNamaBarang in step with txtSN, and the print button passes this label as the NAMA
    ''' parameter.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        lblNamaBarang.Text = GetNamaBarangService(txtSN.Text)
    End Sub
    ''' <summary>
    ''' Group and code are looked up by PN with two separate queries, and each assignment chains on
    ''' into the group-name and item-name handlers.
    ''' </summary>
    Private Sub txtPN_EditValueChanged(sender As Object, e As EventArgs) Handles txtPN.EditValueChanged
        txtKlpBarang.Text = GetFieldValue("MBARANG", "PN='" & MySqlHelper.EscapeString(txtPN.Text) & "'", "KLP", "").ToString
        txtKodeBarang.Text = GetFieldValue("MBARANG", "PN='" & MySqlHelper.EscapeString(txtPN.Text) & "'", "KODE", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' These labels follow their warehouse codes. The print caption queries MGUDANG again rather
    ''' than reading them.
    ''' </summary>
    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtGD_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' ROW_NO shows a 1-based running number ending in a period, so data row 0 shows "1.". A
    ''' negative ListSourceRowIndex belongs to no data row and shows the total RowCount instead, for
    ''' example "12." for twelve rows.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e
            Select Case .Column.Name
                Case "ROW_NO"
                    If .ListSourceRowIndex >= 0 Then
                        .DisplayText = (.ListSourceRowIndex + 1).ToString & "."
                    Else
                        .DisplayText = GridView6.RowCount.ToString & "."
                    End If
            End Select
        End With
    End Sub

End Class
