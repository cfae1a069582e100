' Maintains price groups in the MKLPHARGA table, where each group code (KODE_HARGA) owns one row
' per product copied from MBARANG, with a selling price STD_JUAL derived from the product's HJUAL.
' The toolbar moves the form between a browse state and an edit state through setTombol, and
' SimpanData either inserts a whole group or renames an existing one. RefreshGrid loads the
' group's rows into an editable grid through a MySqlDataAdapter, and SaveGridData writes each
' edited row back when the grid raises RowUpdated. Two extra buttons rebuild the group from
' MBARANG or add only the products it lacks, optionally shifting prices by a percent or fixed
' amount chosen in cboTipe, cboBerdasarkan and txtNilai.
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports BELREVEX

Public Class frMKLPHARGA
    ''' <summary>
    ''' dtRetail and daRetail are the grid's table and the adapter that filled it; SaveGridData
    ''' writes through both, so they must come from the latest RefreshGrid call.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' False means the next save inserts a new group; True means the code already exists, so a save
    ''' renames it and DataIsValid skips the duplicate-code check.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Reloads the group in txtKode, optionally filtered by txtCari against NAMA when
    ''' ImageComboBoxEdit1 is at index 1 and against BARCODE at any other index.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            If txtCari.Text = "" Then
                sSQL = "SELECT * FROM MKLPHARGA WHERE KODE_HARGA=@KODE_HARGA"
            Else
                ' Text containing % is used as the user's own LIKE pattern; otherwise it is
                ' wrapped in % on both sides, so "ABC" matches "xxABCyy".
                If txtCari.Text.Contains("%") Then
                    sSQL = "SELECT * FROM MKLPHARGA WHERE KODE_HARGA=@KODE_HARGA AND " & IIf(ImageComboBoxEdit1.SelectedIndex = 1, "NAMA", "BARCODE") & " LIKE @CARI"
                Else
                    sSQL = "SELECT * FROM MKLPHARGA WHERE KODE_HARGA=@KODE_HARGA AND " & IIf(ImageComboBoxEdit1.SelectedIndex = 1, "NAMA", "BARCODE") & " LIKE CONCAT('%',@CARI,'%')"
                End If
            End If
            ' A new adapter is built on each refresh, and the command builder on the next lines
            ' attaches to it so an UPDATE can be derived from this SELECT. ADO.NET can only derive
            ' that UPDATE when the result carries a primary or unique key.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@KODE_HARGA", txtKode.Text)
            daRetail.SelectCommand.Parameters.AddWithValue("@CARI", txtCari.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable

            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the active cell editor and commits the focused row into dtRetail, then pushes changes
    ''' through daRetail. Update sends every modified row in dtRetail, not only the focused one.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim CV As ColumnView = grdGrid.FocusedView
            CV.CloseEditor()
            ' When the grid rejects the row (UpdateCurrentRow returns False), nothing is sent to
            ' the database.
            If CV.UpdateCurrentRow() = True Then
                Dim custCB As MySqlCommandBuilder = New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = custCB.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each toolbar button takes its icon by index from the image list shared on frmUtama.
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
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' True is the browse state: add enabled, edit, delete and save disabled, and the editors
    ''' disabled. False is the reverse. cmdTabel and cmdKeluar are left as they are.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' LockedControl's parameter is written straight into Enabled, so passing Not bCheck
        ' enables the editors only in the edit state.
        LockedControl(Not bCheck)
    End Sub
    ''' <summary>
    ''' The grid is reloaded after the code is blanked, so it shows rows for the empty code. Any
    ''' search text in txtCari stays in effect.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        RefreshGrid()
        cmdTambah.Focus()
    End Sub
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Enabled = bLocked
        txtNama.Enabled = bLocked
        grdGrid.Enabled = bLocked
        txtCari.Enabled = bLocked
        ImageComboBoxEdit1.Enabled = bLocked
        CheckEdit1.Enabled = bLocked
        SimpleButton1.Enabled = bLocked
        SimpleButton2.Enabled = bLocked
    End Sub
    ''' <summary>
    ''' Loads the group header from the first matching row, since every product row of a group
    ''' carries the same KODE_HARGA and NAMA_HARGA. Sets bEdit so a later save renames rather than
    ''' inserts. A code with no rows clears the form.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MKLPHARGA WHERE KODE_HARGA='" & MySqlHelper.EscapeString(sKey) & "'"
            Dim rsLoad As DataSet = New DataSet
            rsLoad = CELLULAR.GetDataSet("MKLPHARGA", sSQL)
            If rsLoad.Tables("MKLPHARGA").Rows.Count > 0 Then
                txtKode.Text = rsLoad.Tables("MKLPHARGA").Rows(0).Item("KODE_HARGA").ToString
                txtNama.Text = rsLoad.Tables("MKLPHARGA").Rows(0).Item("NAMA_HARGA").ToString
                RefreshGrid()
                ' setTombol is not called here, so editor state is unchanged. Enabling cmdUbah and
                ' cmdHapus lets the user edit or delete the loaded group.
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
    ''' sNilai is an SQL expression over MBARANG.HJUAL placed in the INSERT…SELECT. With cboTipe 0,
    ''' cboBerdasarkan 0 and txtNilai 10 it becomes HJUAL+(HJUAL*0.1), so 20000 gives 22000. With
    ''' cboTipe 1, cboBerdasarkan 1 and txtNilai 500 it becomes HJUAL-500, giving 19500.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub
            Dim sNilai As String = "HJUAL"
            If CheckEdit1.Checked Then
                If txtNilai.Value <= 0 Then
                    MsgBox("Nilai tidak boleh kosong", MsgBoxStyle.Information)
                    txtNilai.Focus()
                    Exit Sub
                Else
                    If cboTipe.SelectedIndex = 0 Then
                        If cboBerdasarkan.SelectedIndex = 0 Then
                            ' InvariantCulture keeps a dot as the decimal separator, so a
                            ' comma-decimal culture cannot produce text such as HJUAL*0,1 inside
                            ' the SQL.
                            sNilai = "HJUAL+(HJUAL*" & (txtNilai.Value / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        Else
                            sNilai = "HJUAL+" & txtNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        End If
                    Else
                        If cboBerdasarkan.SelectedIndex = 0 Then
                            sNilai = "HJUAL-(HJUAL*" & (txtNilai.Value / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        Else
                            sNilai = "HJUAL-" & txtNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        End If
                    End If
                End If
            End If
            ' One INSERT…SELECT copies a row for each MBARANG product with FAKTOR 0 and the
            ' computed price as STD_JUAL. Single quotes in the name become backticks before
            ' escaping.
            If bEdit = False Then
                sSQL = "INSERT INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE,NAMA,MIN_JUAL,FAKTOR,STD_JUAL,BARCODE) " & _
                       "SELECT '" & MySqlHelper.EscapeString(txtKode.Text) & "','" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "',KLP,KODE,NAMA,MIN_JUAL,0," & sNilai & " AS HJUAL,BARCODE FROM MBARANG"
                ExecuteSQL(sSQL)
                RefreshGrid()
                ' After inserting, bEdit turns True, so saving again renames the group instead of
                ' inserting its products a second time.
                bEdit = True
            Else
                ' Renames every row of the group. Prices are not touched in this branch.
                sSQL = "UPDATE MKLPHARGA SET NAMA_HARGA='" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "' WHERE KODE_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            grdGrid.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks in order that the code is filled, that it is unused when adding, and that the name is
    ''' filled. The first failure shows a message and focuses that field. A True result from
    ''' bValidFieldValue is treated as the code already being in use.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            If Not bEdit Then
                If bValidFieldValue("MKLPHARGA", "KODE_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information, "Pesan")
                    txtKode.Focus()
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then txtNama.Focus()
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then CheckEdit1.Focus()
    End Sub
    ''' <summary>
    ''' Enter walks txtKode, txtNama, CheckEdit1. When the adjustment is off, Enter saves
    ''' immediately; otherwise it continues through cboTipe, cboBerdasarkan and txtNilai, where
    ''' Enter saves.
    ''' </summary>
    Private Sub CheckEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CheckEdit1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not CheckEdit1.Checked Then
                ' Saving by Enter calls only SimpanData, not the setTombol and ClearForm that
                ' cmdSimpan adds, so the form stays in the edit state with bEdit flipped.
                If cmdSimpan.Enabled Then SimpanData()
            Else
                cboTipe.Focus()
            End If
        End If
    End Sub
    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then cboBerdasarkan.Focus()
    End Sub
    Private Sub cboBerdasarkan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBerdasarkan.KeyDown
        If e.KeyCode = Keys.Enter Then txtNilai.Focus()
    End Sub
    Private Sub txtNilai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNilai.KeyDown
        If e.KeyCode = Keys.Enter AndAlso cmdSimpan.Enabled Then SimpanData()
    End Sub
    Private Sub frMKLPHARGA_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Escape closes the form in the browse state; otherwise it cancels back to browse and clears.
    ''' F4–F7 and F12 press toolbar buttons only when they are enabled, so shortcuts follow the same
    ''' state as the buttons.
    ''' </summary>
    Private Sub frMKLPHARGA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim CtrlDown As Boolean = e.Control
        Dim KeyCode As Keys = e.KeyCode
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf CtrlDown And KeyCode = Keys.F Then
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' The form opens in the browse state.
    ''' </summary>
    Private Sub frMKLPHARGA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub frMKLPHARGA_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Requires insert permission under "M5", then switches to the edit state with an empty form
    ''' and bEdit False, so the save inserts.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "M5", eTipeProses.PROS_INSERT, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        txtKode.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Requires edit permission. The code box is disabled so the rename targets the loaded group,
    ''' and bEdit stays True from RefreshData.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M5", eTipeProses.PROS_EDIT, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Enabled = False
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        ' A new group (bEdit False after cmdTambah) is inserted; a loaded or just-inserted group
        ' goes down the UPDATE branch, which changes only NAMA_HARGA.
        SimpanData()
        ' The form returns to browse and clears whether or not the save went through, because
        ' SimpanData handles its own validation failures and errors.
        setTombol(True)
        ClearForm()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Lists the distinct code and name pairs. On a pick, the value read from sValues(0) is
        ' loaded as a group code.
        If ShowPrompt("Prompt Kelompok Harga", "SELECT DISTINCT KODE_HARGA,NAMA_HARGA FROM MKLPHARGA", "MKLPHARGA", _
                      New String() {"Kode", "Nama"}, False, New String() {"KODE_HARGA"}, New Integer() {50, 400}, _
                      New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M5", eTipeProses.PROS_DELETE, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Deletion is refused while any MPELANGGAN row refers to this group through KLP_HARGA.
            If bValidFieldValue("MPELANGGAN", "KLP_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena kelompok harga sudah digunakan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            ' Removes every product row of the group at once.
            sSQL = "DELETE FROM MKLPHARGA WHERE KODE_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub txtNama_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNama.EditValueChanged

    End Sub

    
    Private Sub grdGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.Click
       
    End Sub
    Private Sub grdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdGrid.KeyDown
       
    End Sub


    ''' <summary>
    ''' RowUpdated fires after the grid commits an edited row, so each row edit reaches the database
    ''' immediately.
    ''' </summary>
    Private Sub GridView6_RowUpdated(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub


    ''' <summary>
    ''' Every change to the search text queries the database again and rebuilds the adapter and
    ''' table.
    ''' </summary>
    Private Sub txtCari_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCari.EditValueChanged
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' The three adjustment editors are read-only unless CheckEdit1 is checked. SimpanData and both
    ''' rebuild buttons also ignore them when it is unchecked.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        cboTipe.Properties.ReadOnly = Not CheckEdit1.Checked
        cboBerdasarkan.Properties.ReadOnly = Not CheckEdit1.Checked
        txtNilai.Properties.ReadOnly = Not CheckEdit1.Checked
    End Sub
    
    ''' <summary>
    ''' Rebuilds the group from the current MBARANG, pricing with the same sNilai rules as
    ''' SimpanData.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If MsgBox("Apakah kel. Harga ini akan di reset???", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            Dim sNilai As String = "HJUAL"
            If CheckEdit1.Checked Then
                If txtNilai.Value <= 0 Then
                    MsgBox("Nilai tidak boleh kosong", MsgBoxStyle.Information)
                    txtNilai.Focus()
                    Exit Sub
                Else
                    If cboTipe.SelectedIndex = 0 Then
                        If cboBerdasarkan.SelectedIndex = 0 Then
                            sNilai = "HJUAL+(HJUAL*" & (txtNilai.Value / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        Else
                            sNilai = "HJUAL+" & txtNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        End If
                    Else
                        If cboBerdasarkan.SelectedIndex = 0 Then
                            sNilai = "HJUAL-(HJUAL*" & (txtNilai.Value / 100).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        Else
                            sNilai = "HJUAL-" & txtNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
                        End If
                    End If
                End If
            End If
            ' The INSERT has no column list, so it relies on MKLPHARGA having exactly these nine
            ' columns in this order.
            sSQL = "INSERT INTO MKLPHARGA " & _
                        "SELECT '" & MySqlHelper.EscapeString(txtKode.Text) & "','" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "',KLP,KODE,NAMA,MIN_JUAL,0," & sNilai & " AS JUAL,BARCODE FROM MBARANG"
            ' The delete and insert are separate ExecuteSQL calls. If the insert fails after the
            ' delete, the group has no rows until it is rebuilt.
            ExecuteSQL("DELETE FROM MKLPHARGA WHERE KODE_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "'")
            ExecuteSQL(sSQL)
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Adds only products this group lacks, with one INSERT per product. The price is computed in
    ''' .NET instead of SQL: HJUAL 15000 with cboTipe 1, cboBerdasarkan 0 and txtNilai 10 gives
    ''' 15000 - 1500 = 13500.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If MsgBox("Proses ini hanya menambahkan barang yang belum ada dari master barang." & vbCrLf & _
                  "Apakah proses akan dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            If CheckEdit1.Checked Then
                If txtNilai.Value <= 0 Then
                    MsgBox("Nilai tidak boleh kosong", MsgBoxStyle.Information)
                    txtNilai.Focus()
                    Exit Sub
                End If
            End If
            ' A product counts as present when an MKLPHARGA row of this KODE_HARGA has its KLP
            ' and KODE. Only products with no such row are returned.
            sSQL = "SELECT A.KLP,A.KODE,A.NAMA,A.MIN_JUAL,A.HJUAL,A.BARCODE FROM MBARANG A LEFT JOIN MKLPHARGA B " & _
                   "ON A.KLP=B.KLP AND A.KODE=B.KODE AND B.KODE_HARGA='" & MySqlHelper.EscapeString(txtKode.Text) & "' WHERE IFNULL(B.KLP,'')=''"
            Dim DS As DataSet = New DataSet
            DS = CELLULAR.GetDataSet("BARANG", sSQL)
            ' The progress bar runs from 0 to the number of missing products, stepping once per
            ' insert.
            If DS.Tables("BARANG").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("BARANG").Rows.Count
                frmProgress.PB.Properties.Step = 1
                For i = 0 To DS.Tables("BARANG").Rows.Count - 1
                    ' With CheckEdit1 unchecked, dHJual keeps the product's HJUAL unchanged.
                    Dim dHJual As Double = CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL"))
                    If CheckEdit1.Checked Then
                        If cboTipe.SelectedIndex = 0 Then
                            If cboBerdasarkan.SelectedIndex = 0 Then
                                dHJual = CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) + CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) * CDbl(txtNilai.Value / 100)
                            Else
                                dHJual = CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) + CDbl(txtNilai.Value)
                            End If
                        Else
                            If cboBerdasarkan.SelectedIndex = 0 Then
                                dHJual = CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) - CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) * CDbl(txtNilai.Value / 100)
                            Else
                                dHJual = CDbl(DS.Tables("BARANG").Rows(i).Item("HJUAL")) - CDbl(txtNilai.Value)
                            End If
                        End If
                    End If
                    sSQL = "INSERT INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE,NAMA,MIN_JUAL,FAKTOR,STD_JUAL,BARCODE) VALUES (" & vbCrLf
                    sSQL += "'" & MySqlHelper.EscapeString(txtKode.Text) & "','" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "'," & vbCrLf
                    sSQL += "'" & MySqlHelper.EscapeString(DS.Tables("BARANG").Rows(i).Item("KLP").ToString) & "','" & MySqlHelper.EscapeString(DS.Tables("BARANG").Rows(i).Item("KODE").ToString) & "'," & vbCrLf
                    sSQL += "'" & MySqlHelper.EscapeString(DS.Tables("BARANG").Rows(i).Item("NAMA").ToString) & "','" & CDbl(DS.Tables("BARANG").Rows(i).Item("MIN_JUAL")) & "',0," & vbCrLf
                    ' The price is formatted with InvariantCulture so the decimal separator is a
                    ' dot in the SQL text.
                    sSQL += "'" & dHJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & MySqlHelper.EscapeString(DS.Tables("BARANG").Rows(i).Item("BARCODE").ToString) & "')" & vbCrLf
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
            ' The grid is refreshed even when nothing was missing.
            RefreshGrid()
        End If
    End Sub
End Class
