' Maintains supplier-group records in table MKLPSUPPLIER through a form that switches between a
' browse state and an edit state. setTombol moves the buttons and text fields between those two
' states. bEdit decides whether SimpanData writes an INSERT or an UPDATE: RefreshData sets it when
' a record is loaded, and Tambah and a finished update clear it. A record chosen in the table
' prompt is loaded through RefreshData, Ubah then unlocks every field except the code, and Simpan
' validates through DataIsValid before writing. Function keys and Enter mirror the toolbar buttons
' and the field order.
Imports BELREVEX.CELLULAR

Public Class frMKLPSUPPLIER
    ''' <summary>
    ''' True once RefreshData has loaded a record; it makes SimpanData update instead of insert and
    ''' makes DataIsValid skip its duplicate checks.
    ''' </summary>
    Dim bEdit As Boolean = False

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
    ''' True gives the browse state, with Tambah enabled, Ubah, Hapus and Simpan disabled and the
    ''' fields read-only. False gives the reverse with editable fields, and callers disable Ubah or
    ''' Hapus again afterwards where needed.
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
        txtInisial.Text = ""
        txtNama.Text = ""

        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' The argument means editable: True clears ReadOnly and False sets it, which is why setTombol
    ''' passes Not bCheck.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtInisial.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and single quotes,
    ''' so O'Neil\ becomes O''Neil\\. Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub RefreshData(ByVal sKey As String)
        Try

            sSQL = "SELECT * FROM MKLPSUPPLIER WHERE KODE='" & SqlText(sKey) & "'"
            Dim myDataset As DataSet = New DataSet
            myDataset = GetDataSet("MKLPSUPPLIER", sSQL)

            ' On a hit, fills the fields and enables Ubah and Hapus while the fields stay
            ' read-only. When no row matches, clears the form and leaves bEdit unchanged.
            If myDataset.Tables("MKLPSUPPLIER").Rows.Count > 0 Then
                txtKode.Text = myDataset.Tables("MKLPSUPPLIER").Rows(0).Item("KODE").ToString
                txtInisial.Text = myDataset.Tables("MKLPSUPPLIER").Rows(0).Item("INISIAL").ToString
                txtNama.Text = myDataset.Tables("MKLPSUPPLIER").Rows(0).Item("NAMA").ToString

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
        Dim sValues() As String
        Dim iIndex As Integer

        Try
            ' DataIsValid also appends a trailing dot to INISIAL, so it must run before the split
            ' below.
            If Not DataIsValid() Then Exit Sub

            ' SUB_INDEX is the number of pieces after splitting on dots, and the trailing dot adds
            ' an empty last piece. So A. gives 2 and A.B. gives 3, and the table prompt indents
            ' names by this depth.
            sValues = txtInisial.Text.Split(New Char() {"."c})
            iIndex = sValues.Length

            If Not bEdit Then
                sSQL = "INSERT INTO MKLPSUPPLIER(KODE,INISIAL,NAMA,SUB_INDEX) VALUES("
                ' Apostrophes in NAMA are stored as backticks, and SqlText then escapes the
                ' remaining characters.
                sSQL = sSQL + "'" & SqlText(txtKode.Text) & "','" & SqlText(txtInisial.Text) & "','" & SqlText(txtNama.Text.Replace("'", "`")) & "'," & iIndex & ")"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE MKLPSUPPLIER SET INISIAL='" & SqlText(txtInisial.Text) & "',NAMA='" & SqlText(txtNama.Text.Replace("'", "`")) & "',SUB_INDEX=" & iIndex & " WHERE KODE='" & SqlText(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                bEdit = False
            End If

            setTombol(True)
            ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            ' INISIAL is given a trailing dot before any check, so the duplicate lookup compares
            ' the form that gets stored. An empty value stays empty and is rejected below.
            If txtInisial.Text <> "" AndAlso Not txtInisial.Text.EndsWith(".") Then
                txtInisial.Text = txtInisial.Text & "."
            End If
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKode.Focus()
                Return False
            End If

            ' Uniqueness of KODE and INISIAL is checked only when a new record is being added.
            If Not bEdit Then
                If bValidFieldValue("MKLPSUPPLIER", "KODE='" & SqlText(txtKode.Text) & "'") Then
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
                If bValidFieldValue("MKLPSUPPLIER", "INISIAL='" & SqlText(txtInisial.Text) & "'") Then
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    Private Sub txtKode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtInisial.Focus()
        End If
    End Sub

    Private Sub txtInisial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInisial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNama.Focus()
        End If
    End Sub


    Private Sub txtNama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the last field saves only in the edit state, when Simpan is enabled.
            If cmdSimpan.Enabled Then SimpanData()
        End If
    End Sub


    Private Sub frMKLPSUPPLIER_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub

    Private Sub frMKLPSUPPLIER_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from the browse state; otherwise it cancels the current entry and
        ' returns to browse.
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
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then
                cmdCetak.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub

    Private Sub frMKLPSUPPLIER_Load(sender As Object, e As EventArgs) Handles Me.Load
        cmdTambah.Focus()
        SetIconToolbar()
        ' The form starts in the browse state with read-only fields.
        setTombol(True)
    End Sub

    Private Sub frMKLPSUPPLIER_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub cmdTambah_Click(sender As Object, e As EventArgs) Handles cmdTambah.Click
        ' Each action checks permission for M6 with its own process type and returns silently when
        ' refused.
        If Not cekPermission(iLevelUser, "M6", eTipeProses.Tambah, "") Then Return

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        ClearForm()

        bEdit = False

        Dim myDataset As DataSet = New DataSet
        ' The next code is one above the largest all-digit KODE, because the REGEXP filter leaves
        ' out non-numeric codes. With codes 007, 012 and AB this gives 13, shown as 013, and an
        ' empty table gives 001. Values above 999 keep all their digits.
        myDataset = GetDataSet("MKLPSUPPLIER", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPSUPPLIER WHERE KODE REGEXP '^-?[0-9]+$'")
        txtKode.Text = CInt(myDataset.Tables("MKLPSUPPLIER").Rows(0).Item("KODE")).ToString("000")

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
        If Not cekPermission(iLevelUser, "M6", eTipeProses.Edit, "") Then Return

        setTombol(False)
        cmdUbah.Enabled = False

        ' KODE stays read-only while editing because the UPDATE finds the row by it.
        txtKode.Properties.ReadOnly = True

        txtInisial.Focus()

    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()

    End Sub

    Private Sub cmdTabel_Click(sender As Object, e As EventArgs) Handles cmdTabel.Click
        ' The CASE indents NAMA by three spaces for each level above SUB_INDEX 2, up to 7, and any
        ' other SUB_INDEX yields a null name. The Index column is given width 0.
        If ShowPrompt("Prompt Kelompok Supplier", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ', NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ', NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ', NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ', NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ', NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPSUPPLIER",
           "MKLPSUPPLIER", New String() {"Kel. Supplier", "Inisial", "Kode", "Index"}, False, New String() {"INISIAL", "SUB_INDEX"}, New Integer() {200, 100, 60, 0}, New Boolean() {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            RefreshData(sValues(2))
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If Not cekPermission(iLevelUser, "M6", eTipeProses.Hapus, "") Then Return

        If MsgBox("Anda yakin ingin menghapus data di atas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' Deletion is refused while bValidFieldValue finds an MSUPPLIER row whose KLP holds
            ' this code.
            If bValidFieldValue("MSUPPLIER", "KLP='" & SqlText(txtKode.Text) & "'") Then
                MsgBox("Tidak bisa hapus karena sudah digunakan.", MsgBoxStyle.Information, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MKLPSUPPLIER WHERE KODE='" & SqlText(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub

    Private Sub cmdCetak_Click(sender As Object, e As EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "M6", eTipeProses.Cetak, "") Then Return
        Dim sParam() As String = New String() {}
        Dim sValue() As String = New String() {}

        ' Prints the report file from the Report folder under the application's startup path,
        ' passing empty parameter arrays.
        ShowReportRibbon(Application.StartupPath & "\Report\MKelompokSupplier.repx", "", sParam, sValue, "Print Kelompok Supplier", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub
End Class
