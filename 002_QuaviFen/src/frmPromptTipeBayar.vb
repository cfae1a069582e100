' Maintains the payment-type master table MTIPEBAYAR (KODE, NAMA, TIPE) through one form that
' switches between a browse state and an edit state. Tambah proposes the next numeric code for a
' new record, while cmdTabel loads an existing one through RefreshData, and the bEdit field
' decides whether SimpanData inserts or updates. Deleting is refused while any of four transaction
' tables still uses the code. Several handlers read cmdTambah.Enabled as the current mode: it is
' True only in browse state. Closing the form refreshes the grid on frmPrompt so that it shows the
' changes.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Public Class frmPromptTipeBayar

    ''' <summary>
    ''' True once RefreshData has loaded an existing record. It makes SimpanData issue an UPDATE and
    ''' makes DataIsValid skip the duplicate-code check. Tambah and a completed update reset it to
    ''' False.
    ''' </summary>
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Returns "" for Nothing and otherwise the value escaped by MySqlHelper.EscapeString. Every
    ''' value placed inside the single-quoted SQL literals in this form passes through here.
    ''' </summary>
    Private Function SqlText(sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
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
    ''' True gives the browse state: only Tambah is enabled and the fields are locked. False gives
    ''' the edit state with the other buttons enabled and the fields unlocked.
    ''' </summary>
    Private Sub setTombol(bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Despite the parameter name, passing True makes both text boxes editable and enables the
    ''' radio group, and False locks them.
    ''' </summary>
    Private Sub LockedControl(bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        RadioGroup1.Enabled = bLocked
    End Sub

    Private Sub RefreshData(sKey As String)
        Try
            sSQL = "SELECT * FROM MTIPEBAYAR WHERE KODE='" & SqlText(sKey) & "'"
            Dim MyData As New DataSet
            MyData = GetDataSet("MTIPEBAYAR", sSQL)
            If MyData.Tables("MTIPEBAYAR").Rows.Count > 0 Then
                txtKode.Text = MyData.Tables("MTIPEBAYAR").Rows(0).Item("KODE").ToString
                txtNama.Text = MyData.Tables("MTIPEBAYAR").Rows(0).Item("NAMA").ToString
                ' TIPE is stored one-based while SelectedIndex is zero-based, so TIPE 1 selects
                ' the first option. SimpanData adds the 1 back.
                RadioGroup1.SelectedIndex = CInt(MyData.Tables("MTIPEBAYAR").Rows(0).Item("TIPE")) - 1
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
                ' The key of a loaded record stays read-only, because the UPDATE in SimpanData
                ' finds the row by KODE.
                txtKode.Properties.ReadOnly = True
            Else
                ' If no row matches the key, the fields are emptied and bEdit keeps its previous
                ' value.
                ClearForm()
            End If
        Catch ex As Exception
            Call MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub SimpanData()
        Try
            ' A failed check returns before setTombol(True), so the form stays in edit state.
            ' cmdSimpan_Click relies on this.
            If Not DataIsValid() Then Exit Sub
            If Not bEdit Then
                sSQL = "INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES("
                sSQL = sSQL & "" & _
                       "'" & SqlText(txtKode.Text) & "'," & _
                       "'" & SqlText(txtNama.Text) & "'," & _
                       "" & RadioGroup1.SelectedIndex + 1 & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MTIPEBAYAR SET " & _
                "NAMA='" & SqlText(txtNama.Text) & "'," & _
                "TIPE=" & RadioGroup1.SelectedIndex + 1 & " " & _
                "WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If
            ' Returning to browse state here is what signals success to cmdSimpan_Click.
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            Call MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order: empty code, then duplicate code (new records only), then empty
    ''' name. The first failure shows a message, focuses the field at fault and returns False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                txtKode.Focus()
                Return False
            End If
            If Not bEdit Then
                ' bValidFieldValue is used as an existence test. True means a row with this KODE
                ' is already present.
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtKode.Text) & "'") = True Then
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
            Call MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function

    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            RadioGroup1.Focus()
        End If
    End Sub

    Private Sub RadioGroup1_KeyDown(sender As Object, e As KeyEventArgs) Handles RadioGroup1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the radio group calls SimpanData directly, so unlike the Save button it
            ' neither refreshes frmPrompt nor starts another new entry.
            SimpanData()
        End If
    End Sub

    Private Sub frmPromptTipeBayar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Re-runs the caller's grid with its current search text so that inserts, edits and
        ' deletes made here are visible there.
        frmPrompt.RefreshGrid(frmPrompt.txtCari.Text)
        frmPrompt.txtCari.Focus()
    End Sub

    Private Sub frmPromptTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' In browse state Escape closes the form. In edit state it discards the input and
            ' returns to browse state.
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            ' F4 and F12 go through PerformClick, so they follow the same permission and refresh
            ' path as the mouse.
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frmPromptTipeBayar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub frmPromptTipeBayar_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        Call Tambah()
    End Sub
    Public Sub Tambah()
        ' Each of Tambah, Ubah and Hapus checks the user's level for its own operation before
        ' changing any state.
        If Not cekPermission(iLevelUser, "M11", eTipeProses.TAMBAH, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        Dim MyData As New DataSet
        ' Only codes that are whole integers take part. With codes 01, 02 and A5, the regex keeps
        ' 01 and 02, the maximum is 2 and the result is 3. On an empty table IFNULL gives 0 + 1 =
        ' 1.
        MyData = GetDataSet("MTIPEBAYAR", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MTIPEBAYAR WHERE KODE REGEXP '^-?[0-9]+$'")
        ' The format "00" pads to at least two digits: 3 becomes "03" and 1 becomes "01", while
        ' 100 stays "100". The user may still overwrite the proposed code.
        txtKode.Text = CInt(MyData.Tables("MTIPEBAYAR").Rows(0).Item("KODE")).ToString("00")
        txtKode.Focus()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(sender As Object, e As EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M11", eTipeProses.EDIT, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        ' Editing keeps the loaded key fixed, so only NAMA and TIPE change in the UPDATE.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' After a successful save, the caller's grid is refreshed and a new entry starts straight
        ' away with the next code. A refused save keeps what was typed.
        SimpanData()
        ' cmdTambah.Enabled is True only when SimpanData reached setTombol(True).
        If Not cmdTambah.Enabled Then Exit Sub
        frmPrompt.RefreshGrid("")
        Tambah()
    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' KODE is the second column of the prompt's select list, so sValues(1) is passed as
            ' the key to load.
            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M11", eTipeProses.HAPUS, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = vbYes Then
            ' The same code is looked up as TIPE_BAYAR in four transaction tables in turn. The
            ' first match stops the delete with a message, and the form stays on the record.
            If bValidFieldValue("TPEMBAYARANB", "TIPE_BAYAR='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPENERIMAANB", "TIPE_BAYAR='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TNOTADEBETB", "TIPE_BAYAR='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TNOTAKREDITB", "TIPE_BAYAR='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MTIPEBAYAR WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub txtNama_EditValueChanged(sender As Object, e As EventArgs) Handles txtNama.EditValueChanged

    End Sub
End Class
