' Handles the item master form's keyboard flow, lookups and toolbar. Enter keys move focus through
' the entry fields in a fixed order. Group and unit codes are filled from ShowPrompt lookups
' against MKLPBARANG and MSATUAN, and the chosen row is read back through the shared sValues
' array. The toolbar buttons and their function keys switch between browse and edit mode through
' setTombol, and the Escape key cancels an edit. The LEVEL_HARGA_JUAL value from MSYSTEM is read
' again on each use, both to lay out the price fields and to choose where Enter goes after the
' purchase price. The form relies on shared state from the rest of the class and module, including
' CN, sSQL, sValues, bAdaPoin, sLastKLP and sLastKode.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports MySql.Data.MySqlClient
Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the MPECAHAN rows for the group and code currently in txtKlp and txtKode into
    ''' GridControl1. Both values are upper-cased before binding. On any error a message box is
    ''' shown and the grid keeps its previous data source.
    ''' </summary>
    Public Sub RefreshGridPecahan()
        Try
            sSQL = "SELECT * FROM MPECAHAN WHERE KLP=@KLP AND KODE=@KODE "

            ' Upper-casing the SQL text leaves the @KLP and @KODE parameter names unchanged,
            ' because they are already upper case.
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL.ToUpper(), CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@KLP", txtKlp.Text.ToUpper())
            rsCMD.Parameters.AddWithValue("@KODE", txtKode.Text.ToUpper())
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)

            Dim xSet As New DataSet()
            rsDA.Fill(xSet)

            ' Fill was given no table name, so the result is the first and only table in the set.
            GridControl1.DataSource = xSet.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtKlp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the group prompt when the field is empty or holds a code not found in
            ' MKLPBARANG, and otherwise moves on to the name. VB's Or evaluates both sides, so the
            ' lookup query also runs when the text is empty.
            If txtKlp.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" + MySqlHelper.EscapeString(txtKlp.Text) + "'") = False Then
                ' The prompt query indents NAMA by three spaces for each SUB_INDEX level above 2,
                ' so level 4 gets six spaces and the list shows the hierarchy. A SUB_INDEX outside
                ' 2–7 yields a NULL name. The Index column has width 0 and is hidden.
                If ShowPrompt("Prompt Group Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " +
             "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " +
             "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG",
             "MKLPBARANG", New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {300, 150, 100, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, _
              eJTrans.Master, "", "") Then

                    ' The third selected column, KODE2, holds the group code, and index 2 of
                    ' sValues is copied into the field.
                    txtKlp.Text = sValues(2)
                End If
            Else
                txtNama.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt whatever the field currently holds.
            If ShowPrompt("Prompt Group Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) " +
                "WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " +
                "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG",
                "MKLPBARANG", New String() {"Kelompok Barang", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {300, 150, 100, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, _
                 eJTrans.Master, "", "") Then

                txtKlp.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enter chain runs Kode → Nama → PN → Tracking → Stn. The unit field passes to Barcode
    ''' only when its code is valid, and Barcode then goes to Ket.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN.Focus()
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTracking.Focus()
        End If
    End Sub

    Private Sub txtTracking_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTracking.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtStn.Focus()
        End If
    End Sub

    Private Sub txtStn_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStn.EditValueChanged
        ' Runs on every change, including when the prompt sets txtStn, so the unit name follows
        ' the code as it is typed. An unknown code is given the "" argument passed to
        ' GetFieldValue.
        txtNamaStn.Text = GetFieldValue("MSATUAN", "KODE='" + MySqlHelper.EscapeString(txtStn.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtStn_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtStn.ButtonClick
        If ShowPrompt("Prompt Satuan", "SELECT NAMA,KODE FROM MSATUAN", "MSATUAN", New String() {"Nama", "Kode"}, False, {}, {150, 75}, {True, True}, enumMaster.BUKAN_MASTER, _
          eJTrans.Master, "", "") Then
            ' The prompt query selects NAMA then KODE, so index 1 is the unit code and index 0 is
            ' its name.
            txtStn.Text = sValues(1)
            txtNamaStn.Text = sValues(0)
        End If
    End Sub

    Private Sub txtStn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStn.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Same rule as the group field: an empty or unknown unit code reopens the prompt
            ' instead of moving on.
            If txtStn.Text = "" Or bValidFieldValue("MSATUAN", "KODE='" + MySqlHelper.EscapeString(txtStn.Text) + "'") = False Then
                If ShowPrompt("Prompt Satuan", "SELECT NAMA,KODE FROM MSATUAN", "MSATUAN", New String() {"Nama", "Kode"}, False, {}, {150, 75}, {True, True}, enumMaster.BUKAN_MASTER, _
                     eJTrans.Master, "", "") Then
                    txtStn.Text = sValues(1)
                    txtNamaStn.Text = sValues(0)
                End If
            Else
                txtBarcode.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Satuan", "SELECT NAMA,KODE FROM MSATUAN", "MSATUAN", New String() {"Nama", "Kode"}, False, {}, {150, 75}, {True, True}, enumMaster.BUKAN_MASTER, _
                     eJTrans.Master, "", "") Then
                txtStn.Text = sValues(1)
                txtNamaStn.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtHBeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHBeli.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Level "2" uses the grosir/ecer price panel that Activated shows for any level other
            ' than 0 or 1, so Enter jumps to txtHGrosir. Every other level goes to txtHJual.
            If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "2" Then
                txtHGrosir.Focus()
            Else
                txtHJual.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            ' Up and Down are marked handled in this field and in the numeric fields below, so the
            ' editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHJual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHJual.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' At level "1" only one selling price is visible, so Enter skips txtHJual2–4 and goes
            ' to the minimum sale. At level "0" Enter goes on to the second price.
            If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1" Then
                txtMinJual.Focus()
            Else
                txtHJual2.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHJual2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHJual2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHJual3.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtHJual3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHJual3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHJual4.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHJual4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHJual4.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtMinJual.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMinJual_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMinJual.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtMinStock.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMinStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMinStock.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtMaxStock.Focus()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMaxStock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaxStock.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Matches the visibility set in Load: the points field is visited only when bAdaPoin
            ' is set, and otherwise focus goes to the markup choice.
            If bAdaPoin Then
                txtPoin.Focus()
            Else
                rbMarkUp.Focus()
            End If
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKet.Focus()
        End If
    End Sub

    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Plain Enter moves on to the purchase price. With Ctrl held down, Enter leaves the focus
        ' in the description field.
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
                txtHBeli.Focus()
            End If
        Else
            If e.Control = True And e.KeyCode = Keys.Enter Then

            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs every time the form is activated, so a change to LEVEL_HARGA_JUAL shows up without
    ''' reopening the form. Level "1" shows one wide selling price (199 px). Level "0" shows four
    ''' narrow prices (90 px each) labelled from "1.". Any other value shows the grosir/ecer panel
    ''' and relabels the purchase field. The second condition runs its own query.
    ''' </summary>
    Private Sub frMBARANG_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1" Then
            panelHargaJual.Visible = True
            panelHGrosirEcer.Visible = False

            LabelControl37.Text = ":"
            txtHJual.Size = New Size(199, 20)
            txtHJual2.Visible = False
            txtHJual3.Visible = False
            txtHJual4.Visible = False
            LabelControl40.Visible = False
            LabelControl41.Visible = False
            LabelControl42.Visible = False

            LabelControl6.Text = "Std. Beli"
        ElseIf GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "0" Then
            panelHargaJual.Visible = True
            panelHGrosirEcer.Visible = False

            LabelControl37.Text = "1."
            txtHJual.Size = New Size(90, 20)
            txtHJual2.Visible = True
            txtHJual3.Visible = True
            txtHJual4.Visible = True
            LabelControl40.Visible = True
            LabelControl41.Visible = True
            LabelControl42.Visible = True

            LabelControl6.Text = "Std. Beli"
        Else
            panelHargaJual.Visible = False
            panelHGrosirEcer.Visible = True

            LabelControl6.Text = "Harga Modal"
        End If
        ' Focus returns to the Add button on every activation.
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Escape first closes whichever overlay panel is open, checking PanelRefreshStock before
    ''' PanelCetak. In browse mode (Add enabled) it closes the form. In edit mode it cancels:
    ''' buttons are reset, the form is cleared and the last shown record (sLastKLP/sLastKode) is
    ''' reloaded.
    ''' </summary>
    Private Sub frMBARANG_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If PanelRefreshStock.Visible = True Then
                PanelRefreshStock.Visible = False
            ElseIf PanelCetak.Visible = True Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled = True Then
                    Me.Close()
                    Exit Sub
                End If
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                RefreshData(sLastKLP, sLastKode)
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' Each shortcut clicks its button only when that button is enabled, so keys follow the
            ' same mode and state as the toolbar: F4 add, F5 edit, F6 delete, F7 table, F8 print,
            ' F12 save, Ctrl+Right/Left next/previous.
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled = True Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control = True And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled = True Then
                cmdPrev.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMBARANG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
        ' The points label and field are shown only when bAdaPoin is set; the Enter chain in
        ' txtMaxStock depends on this.
        If bAdaPoin Then
            LabelControl48.Visible = True
            LabelControl47.Visible = True
            txtPoin.Visible = True
        Else
            LabelControl48.Visible = False
            LabelControl47.Visible = False
            txtPoin.Visible = False
        End If

        ' Fills LookUpEdit1 with every group. Columns are cleared before being added, so running
        ' this again does not duplicate them.
        sSQL = "SELECT NAMA,INISIAL,KODE FROM MKLPBARANG"

        Dim xSet As New DataSet
        Dim xAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
        xAdapter.Fill(xSet, "LookUp")
        Dim xBindSource As New BindingSource(xSet, "LookUp")

        'LOOK UP EDIT KELOMPOK KE NAMA
        LookUpEdit1.Properties.Columns.Clear()
        LookUpEdit1.Properties.DataSource = xBindSource
        LookUpEdit1.Properties.DisplayMember = "NAMA"
        ' Both DisplayMember and ValueMember are NAMA, so the editor's value is the group name,
        ' not its code.
        LookUpEdit1.Properties.ValueMember = "NAMA"
        LookUpEdit1.Properties.PopupWidth = 400

        With LookUpEdit1.Properties.Columns
            .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("INISIAL", 52, "Inisial"))
            .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 52, "Kode"))
        End With

        LookUpEdit1.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        ' Autocomplete searches column 0, the group name.
        LookUpEdit1.Properties.AutoSearchColumnIndex = 0
    End Sub

    Private Sub frMBARANG_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Requires the add right on "M4". Without it the form stays unchanged in browse mode.
        If Not cekPermission(iLevelUser, "M4", eTipeProses.Tambah, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ' Clearing the code matters for AutoKode: with txtKode empty, its existence check normally
        ' finds no row, so the next code is taken as MAX+1.
        txtKode.Text = ""
        txtStdBeli.Value = 0
        txtStdJual.Value = 0
        bEdit = False
        ' PictureEdit2's image serves as the default picture for a new item.
        PictureEdit1.Image = PictureEdit2.Image
        LabelControl5.Visible = True
        txtStdBeli.Visible = True
        chkAktif.Checked = True
        rbMarkUp.SelectedIndex = 0
        rbDisc.SelectedIndex = 0

        ' With no group chosen, the first MKLPBARANG code is used and padded to three digits, e.g.
        ' 7 → "007". Focus then goes to the group field so the user can confirm it. No code is
        ' generated yet.
        If txtKlp.Text = "" Then
            Dim xSet As New DataSet
            xSet = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG LIMIT 1")
            If xSet.Tables("MKLPBARANG").Rows.Count > 0 Then
                txtKlp.Text = CInt(xSet.Tables("MKLPBARANG").Rows(0).Item("KODE")).ToString("000")
            End If
            txtKlp.Focus()
        Else
            ' With a group present, a code is generated at once. Any failure in AutoKode is shown
            ' here as a message box.
            Try
                AutoKode()
                txtNama.Focus()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Finds the next free five-digit item code within the group in txtKlp. Only all-digit codes
    ''' count toward the maximum. An empty group gives IFNULL(0)+1 = 1, which becomes "00001". If
    ''' the highest code is 00041, the result is 00042. Any exception is passed on to the caller,
    ''' and txtKode and txtBarcode keep their previous values.
    ''' </summary>
    Private Sub AutoKode()

        Try
            Dim sKode As String = ""
            Dim xSet As New DataSet
            ' CAST(KODE AS SIGNED) compares codes as numbers, so "00041" counts as 41 and the
            ' query returns 42.
            xSet = GetDataSet("MBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MBARANG WHERE KLP='" + MySqlHelper.EscapeString(txtKlp.Text) + "' AND KODE REGEXP '^-?[0-9]+$'")
            ' Once MAX+1 passes five digits (highest 99999 → 100000), the codes are scanned upward
            ' from 00001 and the first one not used in the group is taken.
            If CInt(xSet.Tables("MBARANG").Rows(0).Item("KODE")) > 99999 Then
                For i As Integer = 1 To 99999
                    sKode = i.ToString("00000")
                    If bValidFieldValue("MBARANG", "KLP='" + MySqlHelper.EscapeString(txtKlp.Text) + "' AND KODE='" + sKode + "'") = False Then
                        Exit For
                    End If
                Next
            Else
                ' If the code already in txtKode exists in the group, the same lowest-free scan is
                ' used instead of MAX+1.
                If bValidFieldValue("MBARANG", "KLP='" + MySqlHelper.EscapeString(txtKlp.Text) + "' AND KODE='" + MySqlHelper.EscapeString(txtKode.Text) + "'") Then
                    For i As Integer = 1 To 99999
                        sKode = i.ToString("00000")
                        If bValidFieldValue("MBARANG", "KLP='" + MySqlHelper.EscapeString(txtKlp.Text) + "' AND KODE='" + sKode + "'") = False Then
                            Exit For
                        End If
                    Next
                Else
                    ' Normal case: MAX+1 padded to five digits, e.g. 42 → "00042".
                    sKode = CInt(xSet.Tables("MBARANG").Rows(0).Item("KODE")).ToString("00000")
                End If
            End If

            txtKode.Text = sKode
            ' The barcode is the group code followed by the item code, e.g. "007" + "00042" =
            ' "00700042".
            txtBarcode.Text = txtKlp.Text + txtKode.Text
        Catch ex As Exception
            ' Rethrowing keeps the original stack trace, and cmdTambah_Click shows the message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns to browse mode and clears the form, like Escape in edit mode, but without reloading
    ''' the last record.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' Requires the edit right on "M4". In edit mode the group, code and tracking fields are
        ' locked and the group button is hidden, so the key of the record being changed cannot be
        ' altered.
        If Not cekPermission(iLevelUser, "M4", eTipeProses.Ubah, "") Then Exit Sub

        setTombol(False)
        cmdUbah.Enabled = False
        txtKlp.Properties.ReadOnly = True
        txtKlp.Properties.Buttons.Item(0).Visible = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
        txtTracking.Properties.ReadOnly = True
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' Nothing is saved and the form stays in edit mode unless DataIsValid passes. After
        ' saving, the form returns to browse mode and the P/N field is emptied.
        If Not DataIsValid() Then Exit Sub

        SimpanData()
        setTombol(True)
        cmdTambah.Focus()
        txtPN.Text = ""
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' When sToko equals sTokoPusat, stock is summed over every MGUDANGDETIL row for the item
        ' and there is no branch column. Otherwise the join is limited to rows for sToko, and a
        ' CABANG column holding sToko is added and grouped on. The outer SELECT wraps the query as
        ' TBA.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.BARCODE,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
            IIf(sToko = sTokoPusat, "", ",'" + MySqlHelper.EscapeString(sToko) + "' AS CABANG") & " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
            IIf(sToko = sTokoPusat, "", "AND '" + MySqlHelper.EscapeString(sToko) + "'=B.CABANG") & " GROUP BY A.NAMA,A.PN,A.TRACKING,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
             IIf(sToko = sTokoPusat, "", ",B.CABANG") & ") TBA "

        ' The 11 headers line up with the selected columns NAMA, BARCODE, PN, TRACKING,
        ' PERSEDIAAN, HJUAL, MIN_JUAL, KODE, KLP, SATUAN and CABANG. KODE, KLP and SATUAN have
        ' width 0 and stay hidden. The Toko column is visible only for a branch store.
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "Barcode", "P/N",
                                        " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, _
                                        {"NAMA"}, {380, 110, 100, 20, 70, 90, 90, 0, 0, 0, 60},
                                        {True, True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, _
                                        False) Then

            ' By the column order above, index 8 is KLP and index 7 is KODE. The chosen item is
            ' reloaded by group and code.
            RefreshData(sValues(8), sValues(7))
            cmdTambah.Focus()
        End If
    End Sub


End Class
