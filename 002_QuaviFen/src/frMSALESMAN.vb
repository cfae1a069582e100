' Maintains the MSALESMAN salesman table through one form that switches between a browse mode and
' an editing mode. setTombol sets the mode: in browse mode only Tambah is enabled and the fields
' are read-only, while Tambah or Ubah switch to editing and SimpanData saves and returns to browse
' mode. The form-level bEdit flag links these steps: RefreshData sets it after loading a record so
' that SimpanData issues an UPDATE, and Tambah clears it so that SimpanData issues an INSERT. When
' bAdaToko is set, the branch fields are shown and the branch comes from txtToko; otherwise it
' comes from sToko.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frMSALESMAN
    ''' <summary>
    ''' True once a stored record has been loaded. It selects UPDATE over INSERT in SimpanData and
    ''' turns off the duplicate-code check in DataIsValid.
    ''' </summary>
    Dim bEdit As Boolean = False

#Region "Prosedur - Prosedur"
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
    ''' True gives browse mode: only Tambah is enabled and LockedControl(False) makes every field
    ''' read-only. False gives editing mode, with Ubah, Hapus and Simpan enabled and the fields
    ''' editable. Callers that need Ubah or Hapus off in editing mode disable them afterwards.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        Call LockedControl(Not bCheck)
    End Sub
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtGD.Text = ""
        txtToko.Text = ""
        txtMarkLR.Value = 0
        chkAktif.Checked = False
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Passing True makes the fields editable and shows the lookup buttons on txtGD and txtToko.
    ''' Passing False makes them read-only and hides the buttons, so no lookup can change a value in
    ''' browse mode.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtGD.Properties.ReadOnly = Not bLocked
        txtGD.Properties.Buttons(0).Visible = bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Properties.Buttons(0).Visible = bLocked
        txtMarkLR.Properties.ReadOnly = Not bLocked
        chkAktif.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' Fills the form from the row whose KODE equals sKey. It only enables Ubah and Hapus and sets
    ''' bEdit, and Simpan stays off until Ubah switches to editing mode. If no row matches, the
    ''' fields are cleared.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            Dim adaDs1 As New DataSet

            ' Appending an empty string turns a Nothing key into an empty string before it is
            ' escaped.
            sSQL = "SELECT * FROM MSALESMAN " & _
                   "WHERE KODE='" & MySqlHelper.EscapeString(sKey & "") & "'"
            adaDs1 = GetDataSet("MSALESMAN", sSQL)
            If adaDs1.Tables("MSALESMAN").Rows.Count > 0 Then
                With adaDs1.Tables("MSALESMAN").Rows(0)
                    txtKode.Text = .Item("KODE").ToString
                    txtNama.Text = .Item("NAMA").ToString
                    txtAL1.Text = .Item("AL1").ToString
                    txtAL2.Text = .Item("AL2").ToString
                    txtTelp.Text = .Item("TELP").ToString
                    txtGD.Text = .Item("GD").ToString
                    txtToko.Text = .Item("CABANG").ToString
                    txtMarkLR.Value = CType(.Item("MARK_LR"), Double)
                    If CType(.Item("AKTIF"), Boolean) = True Then
                        chkAktif.Checked = True
                    Else
                        chkAktif.Checked = False
                    End If

                    cmdUbah.Enabled = True
                    cmdHapus.Enabled = True
                    bEdit = True
                End With
            Else
                Call ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Validates, then writes with INSERT or UPDATE depending on bEdit. After a successful write it
    ''' returns to browse mode and clears the form, so the saved record is not left on screen.
    ''' </summary>
    Private Sub SimpanData()
        Try
            If Not DataIsValid() Then Exit Sub

            If bEdit = False Then
                sSQL = "INSERT INTO MSALESMAN(CABANG,KODE,NAMA,AL1,AL2,TELP,GD,AKTIF,MARK_LR) VALUES("
                ' Apostrophes in the name and address fields are turned into backticks before
                ' escaping, while code, phone and warehouse are only escaped. MARK_LR is written
                ' with the invariant culture so the decimal separator is always a dot, for example
                ' 2.5 becomes "2.5" and never "2,5" under a comma locale.
                sSQL = sSQL & "'" & IIf(bAdaToko, MySqlHelper.EscapeString(txtToko.Text), sToko) & "','" & MySqlHelper.EscapeString(txtKode.Text) & "','" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "','" & MySqlHelper.EscapeString(txtAL1.Text.Replace("'", "`")) & "','" & MySqlHelper.EscapeString(txtAL2.Text.Replace("'", "`")) & "','" & MySqlHelper.EscapeString(txtTelp.Text) & "','" & MySqlHelper.EscapeString(txtGD.Text) & "'," & IIf(chkAktif.Checked, 1, 0) & ",'" & Convert.ToString(txtMarkLR.Value, System.Globalization.CultureInfo.InvariantCulture) & "')"
                ExecuteSQL(sSQL)
            Else
                ' KODE appears only in the WHERE clause, so an update never changes the key. Ubah
                ' makes txtKode read-only for this reason.
                sSQL = "UPDATE MSALESMAN SET " & _
                       "CABANG='" & IIf(bAdaToko, MySqlHelper.EscapeString(txtToko.Text), sToko) & "'," & _
                       "NAMA='" & MySqlHelper.EscapeString(txtNama.Text.Replace("'", "`")) & "'," & _
                       "AL1='" & MySqlHelper.EscapeString(txtAL1.Text.Replace("'", "`")) & "'," & _
                       "AL2='" & MySqlHelper.EscapeString(txtAL2.Text.Replace("'", "`")) & "'," & _
                       "TELP='" & MySqlHelper.EscapeString(txtTelp.Text) & "'," & _
                       "GD='" & MySqlHelper.EscapeString(txtGD.Text) & "'," & _
                       "AKTIF=" & IIf(chkAktif.Checked, 1, 0) & "," & _
                       "MARK_LR='" & Convert.ToString(txtMarkLR.Value, System.Globalization.CultureInfo.InvariantCulture) & "' " & _
                       "WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
                ExecuteSQL(sSQL)
                ' Cleared so that the next save after a new Tambah is treated as an insert.
                bEdit = False
            End If

            setTombol(True)
            Call ClearForm()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Checks fields in order and stops at the first failure, moving focus to the offending field.
    ''' A True result from bValidFieldValue is treated as the value already existing in the table.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtKode.Text = "" Then
                MsgBox("Kode tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                txtKode.Focus()
                Return False
            Else
                ' The duplicate check runs only for new records, since an update keeps the
                ' existing KODE.
                If Not bEdit Then
                    If bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'") Then
                        MsgBox("Kode sudah ada.", vbInformation + vbOKOnly, "Pesan")
                        txtKode.Focus()
                        Return False
                    End If
                End If
            End If

            If txtNama.Text = "" Then
                MsgBox("Nama tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                txtNama.Focus()
                Return False
            End If

            ' The branch is required, and must exist in MCABANG, only when branch selection is
            ' enabled. Otherwise SimpanData uses sToko.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom toko.", vbInformation + vbOKOnly, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
#End Region

#Region "Procedure Untuk Enter"
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        ' Enter moves through the fields in order Kode, Nama, AL1, AL2, Telp, MarkLR.
        If e.KeyCode = Keys.Enter Then txtNama.Focus()
    End Sub
    Private Sub txtNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNama.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL1.Focus()
    End Sub
    Private Sub txtAL1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL1.KeyDown
        If e.KeyCode = Keys.Enter Then txtAL2.Focus()
    End Sub
    Private Sub txtAL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAL2.KeyDown
        If e.KeyCode = Keys.Enter Then txtTelp.Focus()
    End Sub
    Private Sub txtTelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelp.KeyDown
        If e.KeyCode = Keys.Enter Then txtMarkLR.Focus()
    End Sub
    Private Sub txtMarkLR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMarkLR.KeyDown
        ' Enter saves only in editing mode, because Simpan is enabled only there.
        If e.KeyCode = Keys.Enter AndAlso cmdSimpan.Enabled Then SimpanData()
    End Sub
#End Region

    Private Sub frMSALESMAN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Whether Tambah is enabled tells the modes apart. In browse mode Esc closes the form, and in
    ''' editing mode it discards the input and returns to browse mode. F4, F5, F6, F7 and F12 press
    ''' the matching button only when it is enabled, so the shortcuts follow the same mode rules as
    ''' the mouse.
    ''' </summary>
    Private Sub frMSALESMAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                Call setTombol(True)
                Call ClearForm()
                Me.cmdTambah.Focus()
            End If
        ElseIf e.KeyCode = Keys.F4 Then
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
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then
                cmdSimpan.PerformClick()
            End If
        End If
    End Sub
    Private Sub frMSALESMAN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdTambah.Focus()
        Call SetIconToolbar()
        Call setTombol(True)
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' Branch controls start hidden and are shown only when bAdaToko is set.
        LabelControl8.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
            LabelControl8.Visible = True
        End If
    End Sub
    Private Sub frMSALESMAN_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' Stops without changing modes when the user level lacks append permission.
        If cekPermission(iLevelUser, "M8", eTipeProses.Append, "") = False Then Exit Sub

        Call setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False

        Call ClearForm()
        bEdit = False
        chkAktif.Checked = True

        Dim adaDs1 As New DataSet

        ' Suggests the next code from the numeric-only codes. For example, with "001", "007" and
        ' "A12", the regex drops "A12", the maximum is 7 and the result is 8. With no numeric
        ' codes, IFNULL gives 0 and the result is 1.
        adaDs1 = GetDataSet("MSALESMAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSALESMAN WHERE KODE REGEXP '^-?[0-9]+$'")

        ' Pads to at least three digits, so 8 becomes "008" and 1 becomes "001", while 1235 stays
        ' "1235". The user may still overwrite the suggestion.
        txtKode.Text = CType(adaDs1.Tables("MSALESMAN").Rows(0).Item("KODE"), Integer).ToString("000")

        txtKode.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call setTombol(True)
        Call ClearForm()
        cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If cekPermission(iLevelUser, "M8", eTipeProses.Edit, "") = False Then Exit Sub

        Call setTombol(False)
        cmdUbah.Enabled = False
        ' The key is locked during an edit because the UPDATE finds the row by KODE.
        txtKode.Properties.ReadOnly = True
        txtNama.Focus()
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' Without bAdaToko the list is limited to the sToko branch and the Cabang column is
        ' hidden. sValues(5) is the sixth selected column, KODE, which is used to reload the
        ' chosen record.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,AL1,AL2,TELP,MARK_LR,KODE,CABANG FROM MSALESMAN " & IIf(bAdaToko, "", "WHERE CABANG='" & sToko & "'"), "MSALESMAN", New String() {"Nama", "Alamat", "Alamat2", "Telpon", "Mark Up L/R", "Kode", "Cabang"}, IIf(bAdaToko, True, False), New String() {}, New Integer() {300, 200, 200, 75, 80, 60, 60}, New Boolean() {True, True, True, True, True, True, IIf(bAdaToko, True, False)}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            Call RefreshData(sValues(5))
            cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If cekPermission(iLevelUser, "M8", eTipeProses.Delete, "") = False Then Exit Sub

        Dim iJawab As Integer = MsgBox("Anda yakin ingin menghapus data di atas?", vbQuestion + vbYesNo, "Perhatian")
        If iJawab = vbYes Then
            ' Deletion is refused if the code is still referenced by customers, sales or sales
            ' returns. These checks run in that order, and the first match stops the delete.
            If bValidFieldValue("MPELANGGAN", "SALESMAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di master pelanggan.", vbOKOnly + vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TJUALA", "SALESMAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di transaksi.", vbOKOnly + vbInformation, "Pesan")
                Exit Sub
            End If

            If bValidFieldValue("TRETURJUALA", "SALESMAN='" & MySqlHelper.EscapeString(txtKode.Text) & "'") = True Then
                MsgBox("Tidak bisa hapus karena salesman sudah digunakan di transaksi.", vbOKOnly + vbInformation, "Pesan")
                Exit Sub
            End If

            sSQL = "DELETE FROM MSALESMAN WHERE KODE='" & MySqlHelper.EscapeString(txtKode.Text) & "'"
            ExecuteSQL(sSQL)

            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
        End If
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' sValues(1) is the second selected column, the warehouse KODE, which is written into
        ' txtGD.
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG", New String() {"Daftar Gudang", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(1)
        End If
    End Sub
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the warehouse field saves in editing mode, and F1 opens the same warehouse
            ' lookup as the button.
            If cmdSimpan.Enabled Then SimpanData()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG", "MGUDANG", New String() {"Daftar Gudang", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Looks up the warehouse name on every change to the code, whether typed or picked, so
        ' txtNamaGD follows txtGD.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
