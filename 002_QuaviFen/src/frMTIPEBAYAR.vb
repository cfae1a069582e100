' Maintains the rows of table MTIPEBAYAR (KODE, NAMA and a numeric TIPE picked through
' RadioGroup1) with toolbar buttons and function keys for add, edit, delete, pick from a list and
' save. The form moves between an idle state and an editing state through setTombol, and the
' shared bEdit flag tells SimpanData and DataIsValid whether the current KODE is new (INSERT) or
' loaded (UPDATE). Records are loaded by RefreshData after a pick in cmdTabel_Click, and a delete
' goes ahead only when the code appears in none of four transaction tables.
Imports BELREVEX.CELLULAR
Public Class frMTIPEBAYAR
    ''' <summary>
    ''' True once RefreshData has loaded an existing row; cleared by cmdTambah_Click and by a
    ''' successful update.
    ''' </summary>
    Dim bEdit As Boolean = False
    Private Function EscapeSql(ByVal sValue As String) As String
        ' Nothing becomes an empty string, so callers can pass text box values without checks.
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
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
    ''' True gives the idle state: only Add is enabled and the fields are locked. False gives the
    ''' editing state: Add is disabled and the fields are unlocked.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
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
    ''' The argument means "editable": False makes both text boxes read-only and disables the radio
    ''' group.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        RadioGroup1.Enabled = bLocked
    End Sub

    ''' <summary>
    ''' Loads one row by KODE into the controls and enables Edit and Delete, but does not call
    ''' setTombol, so the fields stay read-only until Edit is pressed.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM MTIPEBAYAR WHERE KODE='" & EscapeSql(sKey) & "'"
            Dim ds As New DataSet
            ds = GetDataSet("MTIPEBAYAR", sSQL)
            If ds.Tables("MTIPEBAYAR").Rows.Count > 0 Then
                txtKode.Text = ds.Tables("MTIPEBAYAR").Rows(0)("KODE").ToString
                txtNama.Text = ds.Tables("MTIPEBAYAR").Rows(0)("NAMA").ToString
                ' TIPE is stored 1-based while SelectedIndex is 0-based, so TIPE 2 selects index
                ' 1; SimpanData adds the 1 back.
                RadioGroup1.SelectedIndex = CInt(ds.Tables("MTIPEBAYAR").Rows(0)("TIPE")) - 1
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
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then
                Exit Sub
            End If
            ' bEdit chooses the statement: a new code is inserted, a loaded code is updated in
            ' place by its KODE.
            If Not bEdit Then
                sSQL = "INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES("
                sSQL += "'" & EscapeSql(txtKode.Text) & "','" & EscapeSql(txtNama.Text.Replace("'", "`")) & "'," & CType(RadioGroup1.SelectedIndex + 1, String) & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MTIPEBAYAR SET NAMA='" & EscapeSql(txtNama.Text.Replace("'", "`")) & "',TIPE=" & CType(RadioGroup1.SelectedIndex + 1, String) & " WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' The insert path needs no reset because bEdit is already False there.
                bEdit = False
            End If
            ' Either way the form returns to idle and empty, ready for the next Add.
            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' If a query throws, the message is shown and the function ends without a Return, giving
    ''' False, so SimpanData stops.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If
            ' The duplicate check runs only for new records, because in edit mode the code already
            ' exists by definition.
            If Not bEdit Then
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtKode.Text) & "'") Then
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
    ''' <summary>
    ''' Enter moves through code, name and type, and on the type it saves.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub

    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            RadioGroup1.Focus()
        End If
    End Sub

    Private Sub RadioGroup1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RadioGroup1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmdSimpan.Enabled Then SimpanData()
        End If
    End Sub
    Private Sub frMTIPEBAYAR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Esc closes the form when it is idle (Add enabled) and otherwise cancels the edit. F4 to F7
    ''' and F12 press their buttons only when those buttons are enabled.
    ''' </summary>
    Private Sub frMTIPEBAYAR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled Then
                Me.Close()
            Else
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then
                cmdTambah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then
                cmdUbah.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then
                cmdHapus.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then
                cmdTabel.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMTIPEBAYAR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        SetIconToolbar()
        setTombol(True)
    End Sub

    Private Sub frMTIPEBAYAR_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' Each of Add, Edit and Delete first checks the user's level against permission "M11" for that
    ''' action.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "M11", eTipeProses.Tambah, "") Then Exit Sub
        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()
        bEdit = False
        Dim ds As New DataSet
        ' Proposes the next numeric code. Only KODE values that are all digits (optionally
        ' negative) are counted, and an empty table gives 0+1. With a largest code of 7 this gives
        ' 8, shown as "08"; 123 gives "124".
        ds = GetDataSet("MTIPEBAYAR", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MTIPEBAYAR WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CType(ds.Tables("MTIPEBAYAR").Rows(0)("KODE"), Integer).ToString("00")
        txtKode.Focus()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If Not cekPermission(iLevelUser, "M11", eTipeProses.Edit, "") Then Exit Sub
        ' setTombol(False) unlocks every field, so KODE is locked again right after, because the
        ' UPDATE finds the row by that code.
        setTombol(False)
        cmdUbah.Enabled = False
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' The list leaves out codes that MLOGIN_TIPEBAYAR links to the current user. Its columns
        ' are NAMA then KODE, so RefreshData is passed the second entry of sValues.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(1))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M11", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' The four checks run in order, and the first table that uses this code stops the
            ' delete. The row is removed only when none of them uses it.
            If bValidFieldValue("TPEMBAYARANB", "TIPE_BAYAR='" & EscapeSql(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TPENERIMAANB", "TIPE_BAYAR='" & EscapeSql(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TNOTADEBETB", "TIPE_BAYAR='" & EscapeSql(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            If bValidFieldValue("TNOTAKREDITB", "TIPE_BAYAR='" & EscapeSql(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If
            sSQL = "DELETE FROM MTIPEBAYAR WHERE KODE='" & EscapeSql(txtKode.Text) & "'"
            ExecuteSQL(sSQL)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

End Class
