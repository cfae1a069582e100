' Maintains salesman master records in MSALESMAN. The form proposes the next numeric code, lets
' the user fill in the name, two address lines, phone and warehouse, and then inserts or updates
' the row. It can delete a row when no customer, sale or sales return refers to it. bEdit decides
' between INSERT and UPDATE: it is set when a record is loaded through the lookup grid, and
' cleared by Tambah and after an update. setTombol and LockedControl switch between browse mode
' (only Add enabled, fields read-only) and entry mode. Typed values reach SQL only through
' SqlText, and closing the form refreshes the prompt grid and the customer form's salesman list.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Public Class frmPromptSalesman
    ''' <summary>
    ''' False makes the next save insert a row. True makes it update the row whose KODE is in
    ''' txtKode. Only RefreshData sets it to True, and only when it finds a row.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value stays inside one quoted literal, e.g.
    ''' O'Neil\ becomes O''Neil\\. Doubling the backslash stops a trailing backslash from escaping
    ''' the closing quote on servers that treat backslash as an escape character.
    ''' </summary>
    Private Function SqlText(sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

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
    ''' True gives browse mode: Add is enabled, Edit/Delete/Save are disabled and the fields are
    ''' read-only. False gives the reverse. Several callers then adjust cmdUbah and cmdHapus
    ''' themselves.
    ''' </summary>
    Private Sub setTombol(bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        ' The argument is inverted because LockedControl treats True as "editable".
        Call LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtGD.Text = ""
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Despite its name, True makes every field editable and shows the warehouse lookup button,
    ''' while False locks them and hides the button.
    ''' </summary>
    Private Sub LockedControl(bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtGD.Properties.ReadOnly = Not bLocked

        txtGD.Properties.Buttons.Item(0).Visible = bLocked
    End Sub

    ''' <summary>
    ''' Looks up one row by code. On a hit it fills the fields and arms Edit and Delete with bEdit
    ''' True, but it leaves the read-only state unchanged, so in browse mode the user must still
    ''' press Edit. When no row matches, the form is simply cleared.
    ''' </summary>
    Private Sub RefreshData(sKey As String)
        Try
            sSQL = "SELECT * FROM MSALESMAN WHERE KODE='" & SqlText(sKey) & "'"
            Dim rs As New DataSet
            rs = GetDataSet("MSALESMAN", sSQL)
            If rs.Tables("MSALESMAN").Rows.Count > 0 Then
                txtKode.Text = rs.Tables("MSALESMAN").Rows(0).Item("KODE").ToString
                txtNama.Text = rs.Tables("MSALESMAN").Rows(0).Item("NAMA").ToString
                txtAL1.Text = rs.Tables("MSALESMAN").Rows(0).Item("AL1").ToString
                txtAL2.Text = rs.Tables("MSALESMAN").Rows(0).Item("AL2").ToString
                txtTelp.Text = rs.Tables("MSALESMAN").Rows(0).Item("TELP").ToString
                txtGD.Text = rs.Tables("MSALESMAN").Rows(0).Item("GD").ToString

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
                ' The code is the UPDATE key, so it stays locked for a loaded record.
                txtKode.Properties.ReadOnly = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' On success it ends in browse mode with a cleared form. When validation refuses the data or
    ''' the SQL throws, the form stays in entry mode with its input intact. cmdSimpan_Click tells
    ''' the two outcomes apart through cmdTambah.Enabled.
    ''' </summary>
    Private Sub SimpanData()
        Try

            If DataIsValid() = False Then
                Exit Sub
            End If

            If bEdit = False Then
                sSQL = "INSERT INTO MSALESMAN(KODE,NAMA,AL1,AL2,TELP,GD) VALUES("
                sSQL = sSQL & "'" & SqlText(txtKode.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtNama.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtAL1.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtAL2.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtTelp.Text) & "',"
                sSQL = sSQL & "'" & SqlText(txtGD.Text) & "')"

                Call ExecuteSQL(sSQL)
            Else
                ' KODE is never changed here. The WHERE clause uses the code shown, which stays
                ' read-only while editing.
                sSQL = "UPDATE MSALESMAN SET NAMA='" & SqlText(txtNama.Text) & "',AL1='" & SqlText(txtAL1.Text) & "',AL2='" & SqlText(txtAL2.Text) &
                       "',TELP='" & SqlText(txtTelp.Text) & "',GD='" & SqlText(txtGD.Text) & "' WHERE KODE='" & SqlText(txtKode.Text) & "'"
                Call ExecuteSQL(sSQL)
                ' Only the update branch needs this reset, because the insert branch already runs
                ' with bEdit False.
                bEdit = False
            End If


            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Checks, in this order: the code is not empty, a new code is not already in MSALESMAN, and
    ''' the name is not empty. The first failure shows a message and focuses the offending field.
    ''' When an exception occurs, the message is shown and the function returns False, the Boolean
    ''' default.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKode.Focus()
                Return False
            End If
            If bEdit = False Then
                ' Skipped when editing, because the code then belongs to the row being updated and
                ' would always count as existing.
                If bValidFieldValue("MSALESMAN", "KODE='" & SqlText(txtKode.Text) & "'") = True Then
                    MsgBox("Kode sudah ada.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                    txtKode.Focus()
                    Return False
                End If
            End If

            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtNama.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Enter moves focus Kode → Nama → AL1 → AL2 → Telp, while Enter in Telp saves without visiting
    ''' the warehouse field.
    ''' </summary>
    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL1.Focus()
        End If
    End Sub

    Private Sub txtAL1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAL2.Focus()
        End If
    End Sub

    Private Sub txtAL2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTelp.Focus()
        End If
    End Sub

    Private Sub txtTelp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Calling SimpanData directly skips the grid refresh and new-code step that the Save
            ' button performs, so the form ends in browse mode.
            SimpanData()
        End If
    End Sub

    Private Sub frmPromptSalesman_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Reloads the prompt grid with its current search text and refreshes the customer form's
        ' salesman list, so those screens show changes made here.
        frmPrompt.RefreshGrid(frmPrompt.txtCari.Text)
        frmPrompt.txtCari.Focus()

        frmPromptPelanggan.RefreshSalesman()
    End Sub

    ''' <summary>
    ''' Escape closes the form in browse mode and cancels the entry otherwise. F4 and F12 press Add
    ''' and Save only while that button is enabled.
    ''' </summary>
    Private Sub frmPromptSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmPromptSalesman_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Tambah()
    End Sub

    Private Sub frmPromptSalesman_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        Call Tambah()
    End Sub

    ''' <summary>
    ''' Requires the "M8" add permission, and on refusal it leaves the buttons untouched. Otherwise
    ''' it switches to entry mode with a cleared form and bEdit False, then proposes a code.
    ''' </summary>
    Public Sub Tambah()
        If cekPermission(iLevelUser, "M8", eTipeProses.TAMBAH, "") = False Then
            Exit Sub
        End If

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False

        Dim rs As New DataSet
        ' Takes the numeric MAX(KODE) over codes made only of digits (an optional leading minus is allowed)
        ' and adds one. IFNULL turns an empty result into 0, so the first code is 1 and shows as
        ' "001"; a result of 42 shows as "042".
        rs = GetDataSet("MSALESMAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSALESMAN WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The "000" format pads only up to three digits, so 1000 shows as "1000".
        txtKode.Text = CInt(rs.Tables("MSALESMAN").Rows(0).Item("KODE")).ToString("000")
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

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        ' A loaded record already has bEdit True from RefreshData, so the later save becomes an
        ' UPDATE.
        If cekPermission(iLevelUser, "M8", eTipeProses.UBAH, "") = False Then
            Exit Sub
        End If

        setTombol(False)
        ' setTombol(False) enables Edit again, so it is turned back off here, while Delete stays
        ' available.
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    ''' <summary>
    ''' After a successful save, the lookup grid reloads unfiltered and the form moves straight on
    ''' to a fresh code. A refused save keeps what was typed.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
        ' cmdTambah is enabled only if SimpanData reached setTombol(True), so a refused or failed
        ' save stops here.
        If Not cmdTambah.Enabled Then Exit Sub
        frmPrompt.RefreshGrid("")
        Tambah()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' ShowPrompt returns the chosen row in sValues in the query's column order, so index 4 is
        ' KODE, the last selected column.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,AL1,AL2,TELP,KODE FROM MSALESMAN",
                      "MSALESMAN", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Kode"}, False, New String() {},
                      New Integer() {300, 200, 200, 75, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Call RefreshData(sValues(4))
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Requires the "M8" delete permission and a Yes answer. Deletion is then refused while the
    ''' code is referenced by a customer, a sale or a sales return.
    ''' </summary>
    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M8", eTipeProses.HAPUS, "") = False Then
            Exit Sub
        End If

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") =
            MsgBoxResult.Yes Then

            ' The checks run in the order customer master, sales, sales returns, and the first
            ' match stops the delete with its own message.
            If bValidFieldValue("MPELANGGAN", "SALESMAN='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di master pelanggan.",
                       MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TJUALA", "SALESMAN='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di transaksi.",
                       MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TRETURJUALA", "SALESMAN='" & SqlText(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di transaksi.",
                       MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MSALESMAN WHERE KODE='" & SqlText(txtKode.Text) & "'"
            Call ExecuteSQL(sSQL)

            ' After deleting, the form returns to browse mode with cleared fields.
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the warehouse picker and takes sValues(1), the KODE column, which then triggers the
    ''' name lookup in txtGD_EditValueChanged.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG", New String() {"Daftar Gudang", "Kode"}, False, New String() {"KODE"},
                      New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter saves directly, like Enter in Telp, and F1 opens the same warehouse picker as the
    ''' button.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG", New String() {"Daftar Gudang", "Kode"}, False, New String() {"KODE"},
                         New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every change, including each keystroke and ClearForm's reset, and queries
        ' MGUDANG each time for the name matching the current text.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTelp_EditValueChanged(sender As Object, e As EventArgs) Handles txtTelp.EditValueChanged

    End Sub
End Class
