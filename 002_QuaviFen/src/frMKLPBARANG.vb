' Maintains the MKLPBARANG item-group master records through a single-record form over MySQL. The
' form opens in browse mode. Add, Edit, or picking a group from the table prompt fills the fields,
' and Save then writes an INSERT or an UPDATE depending on bEdit, and afterwards copies the
' group's discount settings onto the MBARANG rows that belong to it. setTombol and LockedControl
' switch the toolbar buttons and the fields' read-only state between browse and edit modes.
' ClearForm resets the fields after a save, a delete or a cancel. SQL is built by string
' concatenation, and text values pass through SqlText before being embedded.
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX.CELLULAR
Imports ModuleProject.eJTrans
Imports ModulGlobal
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports System.Globalization

Public Class frMKLPBARANG
#Region "Deklarasi Data Source"
    ''' <summary>
    ''' Holds the unit list loaded by SetSatuan for LookUpEdit1; in this form the adapter is only
    ''' used to Fill the table.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder
#End Region
    ''' <summary>
    ''' True once RefreshData has loaded an existing record. It makes SimpanData issue an UPDATE
    ''' instead of an INSERT and makes DataIsValid skip the duplicate code and initial checks.
    ''' cmdTambah_Click and a successful update reset it to False.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal by doubling backslashes and
    ''' single quotes, so O'Ne\x becomes O''Ne\\x; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Fills LookUpEdit1 with all MSATUAN rows. It shows NAMA and keeps KODE as the value, with
    ''' auto-filter searching while typing. Any exception is swallowed, so a failed query just
    ''' leaves the lookup empty.
    ''' </summary>
    Private Sub SetSatuan()
        Try
            Dim sSQL As String = "SELECT NAMA,KODE FROM MSATUAN"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            LookUpEdit1.Properties.DataSource = dtRetail
            LookUpEdit1.Properties.DisplayMember = "NAMA"
            LookUpEdit1.Properties.ValueMember = "KODE"
            LookUpEdit1.Properties.HeaderClickMode = DevExpress.XtraEditors.Controls.HeaderClickMode.AutoSearch
            LookUpEdit1.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
            LookUpEdit1.Properties.ImmediatePopup = True
            LookUpEdit1.Properties.ShowFooter = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Takes every toolbar button image from the main form's shared ToolbarImageList2, with indices
    ''' 1 to 7 in button order.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1

        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2

        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3

        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4

        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5

        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' True means browse mode: only Add is enabled, Edit, Delete and Save are disabled, and all
    ''' fields are read-only. False means edit mode, which reverses these states.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' LockedControl takes the inverse of bCheck, so edit mode (False) makes the fields
        ' editable.
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' Resets every entry field; SelectedIndex -1 leaves the tracking combo and discount radio
    ''' group with nothing selected. It does not change bEdit or the buttons, so callers handle
    ''' those themselves.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtInisial.Text = ""
        txtNama.Text = ""
        txtStn.Text = ""
        txtNamaStn.Text = ""
        txtStdBeli.Value = 0
        txtStdJual.Value = 0
        txtMinJual.Value = 0
        txtTracking.SelectedIndex = -1
        rbDisc.SelectedIndex = -1
        txtDisc.Value = 0


        cmdTambah.Focus()


    End Sub
    ''' <summary>
    ''' A True argument makes the fields editable and shows the unit picker button; False makes them
    ''' read-only and hides it.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtInisial.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtStn.Properties.ReadOnly = Not bLocked
        txtStn.Properties.Buttons.Item(0).Visible = bLocked
        txtStdBeli.Properties.ReadOnly = Not bLocked
        txtStdJual.Properties.ReadOnly = Not bLocked
        txtMinJual.Properties.ReadOnly = Not bLocked
        txtTracking.Properties.ReadOnly = Not bLocked
        rbDisc.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' Loads the group whose KODE equals sKey into the form, or clears the form when no row
    ''' matches. The fields stay read-only, and bEdit is set so that a later Save updates this row.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' IFNULL turns a missing tracking value into 0, so the index calculation below yields
            ' -1 (no selection) instead of failing on DBNull.
            sSQL = "SELECT KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,IFNULL(TRACKING,0) AS TRACKING,JDISC,DISC FROM MKLPBARANG" & _
                   " WHERE KODE='" & SqlText(sKey) & "'"
            Dim MyDS As New DataSet
            MyDS = GetDataSet("MKLPBARANG", sSQL)

            If MyDS.Tables("MKLPBARANG").Rows.Count > 0 Then
                txtKode.Text = MyDS.Tables("MKLPBARANG").Rows(0).Item("KODE").ToString
                txtInisial.Text = MyDS.Tables("MKLPBARANG").Rows(0).Item("INISIAL").ToString
                txtNama.Text = MyDS.Tables("MKLPBARANG").Rows(0).Item("NAMA").ToString
                txtStn.Text = MyDS.Tables("MKLPBARANG").Rows(0).Item("SATUAN").ToString
                txtStdBeli.Value = CDbl(MyDS.Tables("MKLPBARANG").Rows(0).Item("BELI"))
                txtStdJual.Value = CDbl(MyDS.Tables("MKLPBARANG").Rows(0).Item("JUAL"))
                txtMinJual.Value = CDbl(MyDS.Tables("MKLPBARANG").Rows(0).Item("MIN_JUAL"))
                ' Tracking is stored one higher than the combo index: a stored 2 selects item 1,
                ' and a stored 0 selects nothing.
                txtTracking.SelectedIndex = CInt(MyDS.Tables("MKLPBARANG").Rows(0).Item("TRACKING")) - 1
                rbDisc.SelectedIndex = MyDS.Tables("MKLPBARANG").Rows(0).Item("JDISC")
                txtDisc.Value = CDbl(MyDS.Tables("MKLPBARANG").Rows(0).Item("DISC"))
                ' Putting the unit code into TextEdit1 fires its change handler, which shows the
                ' matching unit name in LookUpEdit1.
                TextEdit1.Text = MyDS.Tables("MKLPBARANG").Rows(0).Item("SATUAN").ToString

                ' Edit and Delete become available for the loaded record, while setTombol keeps
                ' the fields locked until Edit is pressed.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                bEdit = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Validates the form, then inserts or updates the group, copies its discount to the member
    ''' items, and returns to browse mode with a cleared form. Errors are shown in a message box and
    ''' leave the form as it was.
    ''' </summary>
    Private Sub SimpanData()
        Try
            'Validasi data
            If Not DataIsValid() Then Exit Sub
            ' DataIsValid guarantees that the initial ends with a dot, so splitting gives one
            ' trailing empty piece. For example, A. gives 2 pieces and A.B. gives 3, and the count
            ' is stored as SUB_INDEX, the nesting level.
            Dim sGrid() As String = txtInisial.Text.Split("."c)
            Dim nSubIndex As Integer = sGrid.Length
            If Not bEdit Then
                sSQL = "INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,SUB_INDEX,TRACKING,JDISC,DISC) VALUES("
                ' Apostrophes in the name are turned into backticks before escaping. Numbers use
                ' the invariant culture so the decimal separator is always a dot, for example
                ' 1500.5 and not 1500,5.
                sSQL &= "'" & SqlText(Me.txtKode.Text) & "','" & SqlText(Me.txtInisial.Text) & "','" & SqlText(Me.txtNama.Text.Replace("'", "`")) & "','" & SqlText(Me.txtStn.Text) & "'," &
                Me.txtStdBeli.Value.ToString(CultureInfo.InvariantCulture) & "," & Me.txtStdJual.Value.ToString(CultureInfo.InvariantCulture) & "," & Me.txtMinJual.Value.ToString(CultureInfo.InvariantCulture) & "," & nSubIndex & "," & (txtTracking.SelectedIndex + 1) & ",'" & rbDisc.SelectedIndex & "','" & Me.txtDisc.Value.ToString(CultureInfo.InvariantCulture) & "')"
                ExecuteSQL(sSQL)
            Else
                ' The UPDATE is keyed on KODE, which cmdUbah_Click makes read-only, so it still
                ' targets the row that RefreshData loaded.
                sSQL = "UPDATE MKLPBARANG SET INISIAL='" & SqlText(Me.txtInisial.Text) & "',NAMA='" & SqlText(Me.txtNama.Text.Replace("'", "`")) & "',SATUAN='" & SqlText(Me.txtStn.Text) & "',BELI=" &
                Me.txtStdBeli.Value.ToString(CultureInfo.InvariantCulture) & ",JUAL=" & Me.txtStdJual.Value.ToString(CultureInfo.InvariantCulture) & ",MIN_JUAL=" & Me.txtMinJual.Value.ToString(CultureInfo.InvariantCulture) & ",SUB_INDEX=" & nSubIndex & ",TRACKING=" & (txtTracking.SelectedIndex + 1) & ",JDISC='" & rbDisc.SelectedIndex & "',DISC='" & Me.txtDisc.Value.ToString(CultureInfo.InvariantCulture) & "'" &
                " WHERE KODE='" & SqlText(Me.txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If

            ' Runs after both insert and update, so every MBARANG item whose KLP is this group
            ' takes the group's discount type and value.
            sSQL = "UPDATE MBARANG SET JDISC='" & rbDisc.SelectedIndex & "',DISC='" & Me.txtDisc.Value.ToString(CultureInfo.InvariantCulture) & "'" &
                " WHERE KLP='" & SqlText(Me.txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks the fields in this order: code empty, code duplicate, initial empty, initial
    ''' duplicate, name empty. It stops at the first failure, focusing that field. The duplicate
    ''' checks run only for new records.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtInisial.Text <> "" AndAlso Not txtInisial.Text.EndsWith(".") Then
                ' Appends the trailing dot to the text box itself, so the saved initial and the
                ' SUB_INDEX count in SimpanData both see the dotted form.
                txtInisial.Text &= "."
            End If
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            If Not bEdit Then
                ' A True result from bValidFieldValue is treated as a matching row already
                ' existing.
                If bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If
            If txtInisial.Text = "" Then
                MsgBox("Inisial tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtInisial.Focus()
                Return False
            End If
            If Not bEdit Then
                If bValidFieldValue("MKLPBARANG", "INISIAL='" & SqlText(txtInisial.Text) & "'") Then
                    MsgBox("Inisial sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtInisial.Focus()
                    Return False
                End If
            End If
            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtNama.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' After an exception the function reaches its end without a Return, so it yields the
            ' Boolean default False and the save is cancelled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Enter moves through the fields in order: code, initial, name, tracking, unit, discount type,
    ''' then discount.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = 13 Then
            txtInisial.Focus()
        End If
    End Sub

    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = 13 Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = 13 Then
            txtTracking.Focus()
        End If
    End Sub

    Private Sub txtStn_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtStn.ButtonClick
        ' ShowPrompt fills sValues in the column order of the query, so index 0 is KODE and index
        ' 1 is NAMA.
        If ShowPrompt("Prompt Satuan", "SELECT KODE,NAMA FROM MSATUAN", "MSATUAN", New String() {"Kode", "Nama"}, False, {}, {75, 150}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtStn.Text = sValues(0)
            txtNamaStn.Text = sValues(1)
        End If
    End Sub

    Private Sub txtStn_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStn.KeyDown
        If e.KeyCode = 13 Then
            rbDisc.Focus()
        ElseIf e.KeyCode = 112 Then
            If ShowPrompt("Prompt Satuan", "SELECT KODE,NAMA FROM MSATUAN", "MSATUAN", New String() {"Kode", "Nama"}, False, {}, {75, 150}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtStn.Text = sValues(0)
                txtNamaStn.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtStdBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStdBeli.KeyDown
        If e.KeyCode = 13 Then
            txtStdJual.Focus()
        End If
    End Sub

    Private Sub txtStdJual_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStdJual.KeyDown
        If e.KeyCode = 13 Then
            txtMinJual.Focus()
        End If
    End Sub

    Private Sub txtMinJual_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMinJual.KeyDown
        ' Enter in the minimum-price field saves, but only in edit mode, where Save is enabled.
        If e.KeyCode = 13 AndAlso cmdSimpan.Enabled Then
            SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to the unit lookup every time the form is activated, not only on first load.
    ''' </summary>
    Private Sub frMKLPBARANG_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        LookUpEdit1.Focus()
    End Sub

    Private Sub frMKLPBARANG_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' In browse mode ESC closes the form. In edit mode it discards the changes and returns to
        ' browse mode.
        If e.KeyCode = 27 Then ' ESC
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = 115 Then 'F4
            If cmdTambah.Enabled Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = 116 Then 'F5
            If cmdUbah.Enabled Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = 117 Then 'F6
            If cmdHapus.Enabled Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = 118 Then 'F7
            If cmdTabel.Enabled Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = 119 Then 'F8
            If cmdCetak.Enabled Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = 123 Then 'F12
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads units, assigns the toolbar icons, and starts in browse mode.
    ''' </summary>
    Private Sub frMKLPBARANG_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetSatuan()
        Me.cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
    End Sub
    Private Sub frMKLPBARANG_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
    ''' <summary>
    ''' Starts a new record after the INSERT permission check. It clears the form, selects discount
    ''' option 1 and proposes the next numeric code.
    ''' </summary>
    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "M3", eTipeProses.INSERT_, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        rbDisc.SelectedIndex = 1
        Dim MyDs As New DataSet
        ' Only purely numeric codes count: with 007 as the highest, this returns 8; with no
        ' numeric codes, it returns 1.
        MyDs = GetDataSet("MKLPBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPBARANG WHERE KODE REGEXP '^-?[0-9]+$'")
        ' Pads to three digits, so 8 becomes 008; 1235 stays 1235 because the format does not
        ' truncate.
        txtKode.Text = CInt(MyDs.Tables("MKLPBARANG").Rows(0).Item("KODE")).ToString("000")
        txtKode.Focus()
    End Sub

    Private Sub cmdBatal_Click(sender As Object, e As EventArgs)
        setTombol(True)
        ClearForm()
        cmdTambah.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Switches the loaded record into editing after the UPDATE permission check.
    ''' </summary>
    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M3", eTipeProses.UPDATE_, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        ' The code stays read-only because SimpanData uses it as the WHERE key of the UPDATE.
        txtKode.Properties.ReadOnly = True
        txtInisial.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' Lists groups indented by level: SUB_INDEX 2 has no indent and each further level adds
        ' three spaces, up to 7. Levels outside 2 to 7 get a NULL name from the CASE. The
        ' SUB_INDEX column has width 0, which keeps it out of view.
        If ShowPrompt("Prompt Group Barang", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPBARANG", "MKLPBARANG", New String() {"Kel. Barang", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 100, 60, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(2) is the third query column, KODE2, which is the group's code.
            RefreshData(sValues(2))
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the displayed group after the DELETE permission check and a Yes confirmation. It
    ''' refuses if any TBELIB or TPERSEDIAANAWALB row refers to it through KLP.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M3", eTipeProses.DELETE_, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If bValidFieldValue("TBELIB", "KLP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPERSEDIAANAWALB", "KLP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena barang sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MKLPBARANG WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)


            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the MKelompokBarang report from the Report folder under the startup path, with no
    ''' parameters.
    ''' </summary>
    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M3", (eTipeProses.REPORTING), "") Then Exit Sub
        Dim arrParamName() As String = {}, arrParamValue() As String = {}
        ShowReportRibbon(Application.StartupPath & "\Report\MKelompokBarang.repx", "", arrParamName, arrParamValue, "Print Kelompok Barang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Shows the unit name for the code typed or picked in txtStn.
    ''' </summary>
    Private Sub txtStn_EditValueChanged(sender As Object, e As EventArgs) Handles txtStn.EditValueChanged
        txtNamaStn.Text = GetFieldValue("MSATUAN", "KODE='" & SqlText(txtStn.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTracking_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTracking.KeyDown
        If e.KeyCode = 13 Then
            txtStn.Focus()
        End If
    End Sub

    Private Sub rbDisc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rbDisc.SelectedIndexChanged
    End Sub

    Private Sub rbDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles rbDisc.KeyDown
        If e.KeyCode = 13 Then
            txtDisc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen unit's KODE into TextEdit1, whose own handler then sets the lookup's
    ''' displayed name.
    ''' </summary>
    Private Sub LookUpEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles LookUpEdit1.EditValueChanged
        Dim oKode As Object = LookUpEdit1.GetColumnValue("KODE")
        If oKode IsNot Nothing Then TextEdit1.Text = oKode.ToString
    End Sub

    Private Sub LookUpEdit1_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles LookUpEdit1.ButtonClick
        If e.Button.Index = 1 Then

        End If
    End Sub

    ''' <summary>
    ''' Looks up the name for the code in TextEdit1 and shows it in LookUpEdit1, which keeps the two
    ''' controls showing the same unit.
    ''' </summary>
    Private Sub TextEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles TextEdit1.EditValueChanged
        LookUpEdit1.Text = GetFieldValue("MSATUAN", "KODE='" & SqlText(TextEdit1.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
