' Drives the screen for moving stock between two warehouses: it switches the toolbar and editors
' between browsing and editing, loads one transfer header by its note number together with its
' detail lines, checks the header before saving, and cancels an edit. RefreshData fills the header
' fields and then calls RefreshGrid. RefreshGrid rebuilds the form-level adapter, command builder
' and table (daTrading, cbTrading, dtTrading) that the grid is bound to, and ClearForm reaches the
' same path with an empty key. LockedControl and setTombol are called with opposite flags.
' DataIsValid runs its checks in a fixed order and stops at the first failure, focusing the
' offending control.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Button images are chosen by position in frmUtama's image lists, so reordering
    ''' ToolbarImageList2 or ImageEditForm changes which icon each button shows.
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

        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2
    End Sub

    ''' <summary>
    ''' True gives the browse state: Tambah and Tabel are on, while Ubah, Hapus and Simpan are off.
    ''' False inverts all five buttons. Batal reads cmdSimpan.Enabled to decide whether unsaved
    ''' changes exist, so setTombol(False) is what marks the form as editing.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True makes the header editors and grid writable and False makes them read-only. txtNota,
    ''' txtNamaToko, txtNamaDrGD and txtNamaKeGD stay read-only whichever flag is passed.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNota.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtDrGD.Enabled = bLocked
        txtKeGD.Enabled = bLocked
        txtNamaDrGD.Properties.ReadOnly = True
        txtNamaKeGD.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtUserTuju.Enabled = bLocked
        ' Every grid column's AllowEdit follows the flag, and the blank new-item row appears at
        ' the bottom only while editing.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Each call hides lblLocked. RefreshData sets this label after loading, so calling
        ' LockedControl after RefreshData would hide the lock indicator again.
        lblLocked.Visible = False

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

    ''' <summary>
    ''' The grid is not emptied directly: RefreshGrid is rerun with an empty note number and empty
    ''' search text, rebinding the grid to the detail rows that match that key.
    ''' </summary>
    Private Sub ClearForm()
        txtNota.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtDrGD.Text = ""
        txtNamaDrGD.Text = ""
        txtKeGD.Text = ""
        txtNamaKeGD.Text = ""
        txtUserBuat.Text = ""
        txtUserTuju.Text = ""
        txtUserTerima.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        RefreshGrid("", "")
    End Sub

    ''' <summary>
    ''' Loads the header row whose NO_NOTA equals sKey, escaping the key into the SQL text. If no
    ''' row matches, the whole form is cleared. Any exception is shown in a message box, and fields
    ''' already assigned before the failure keep their new values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TTRANSFERGUDANGA WHERE NO_NOTA='" & MySqlHelper.EscapeString(sKey) & "'"
            Dim dsView As New DataSet
            dsView = GetDataSet("TTRANSFERGUDANGA", sSQL)
            If dsView.Tables("TTRANSFERGUDANGA").Rows.Count > 0 Then
                txtNota.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("NO_NOTA").ToString
                txtRef.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("REF").ToString
                txtToko.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("CABANG").ToString
                ' The TGL value is assigned without conversion, so a value that cannot become a
                ' DateTime throws here and goes to the Catch after the earlier text fields were
                ' already filled.
                dtTgl.DateTime = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("TGL")
                txtDrGD.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("DR_GD").ToString
                txtKeGD.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("KE_GD").ToString
                txtUserBuat.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("USER_BUAT").ToString
                txtUserTuju.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("USER_TUJU").ToString
                txtUserTerima.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("USER_TERIMA").ToString
                txtKet.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("KET").ToString
                lblCetak.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("ICETAK").ToString

                txtNota.Text = dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("NO_NOTA").ToString
                ' The result of LockTransaksi for this note and date only decides whether
                ' lblLocked is shown.
                If LockTransaksi(5, txtNota.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' Detail lines are loaded after txtNota is set, so the grid always matches the
                ' header on screen.
                RefreshGrid(txtNota.Text, "")
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                ' The branch code from the loaded header is passed to GetAttributToko.
                GetAttributToko(dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("CABANG").ToString)
                ' After a record is loaded, the source and destination warehouse fields are
                ' disabled. They become editable again only through LockedControl(True).
                txtDrGD.Enabled = False
                txtKeGD.Enabled = False
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' NO_NOTA is bound as a parameter, but sSearch is inserted verbatim between the WHERE clause
    ''' and ORDER BY, so callers must pass a fragment that continues the condition, such as one
    ''' starting with AND, or an empty string. Rows come back ordered by RECNUM.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TTRANSFERGUDANGB WHERE NO_NOTA=@NO_NOTA " & sSearch & " ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_NOTA", sKey)
            ' The command builder derives insert, update and delete commands from this select,
            ' which lets the same adapter write grid edits back to the table.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Focus returns to iLastRow before the serial-number grid is refreshed for that row's
            ' RECNUM. When no valid row is focused, for example on an empty grid, GetRowCellValue
            ' returns Nothing and ToString throws; the inner Catch then refreshes the
            ' serial-number grid with an empty key.
            GridView1.FocusedRowHandle = iLastRow
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. After an exception the message is shown and the
    ''' function ends without a Return, so it yields False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode the count covers all transfer headers. With 1500 existing rows the
            ' count is not above 1500, so one more save is allowed, and saving is refused once
            ' 1501 rows exist.
            If bTrial Then
                sSQL = "SELECT COUNT(NO_NOTA) AS JUMLAH FROM TTRANSFERGUDANGA"
                Dim dsView As New DataSet
                dsView = GetDataSet("TTRANSFERGUDANGA", sSQL)
                If CDbl(dsView.Tables("TTRANSFERGUDANGA").Rows(0).Item("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            If txtDrGD.Text = "" Then
                MsgBox("Dari Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtDrGD.Focus()
                Return False
            Else
                ' In a single-branch setup with MLOGIN_GD set to "0", the user must be mapped to
                ' this warehouse in MLOGIN_GD, or be named ADMINISTRATOR (compared in upper case),
                ' or be mapped to the 'SG' entry. With any other setting, the warehouse only has
                ' to exist in MGUDANG.
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='" & MySqlHelper.EscapeString(txtDrGD.Text) & "' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                                    MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                    txtDrGD.Focus()
                                    Return False
                                End If
                            End If
                        End If
                    Else
                        If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtDrGD.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                            txtDrGD.Focus()
                            Return False
                        End If
                    End If
                Else
                    ' In multi-branch mode the source warehouse must belong to a branch: the typed
                    ' txtToko when bAdaToko is set, otherwise sToko.
                    If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtDrGD.Text) & "' AND CABANG='" & IIf(bAdaToko = True, MySqlHelper.EscapeString(txtToko.Text), sToko) & "'") Then
                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                        txtDrGD.Focus()
                        Return False
                    End If
                End If
            End If

            If txtKeGD.Text = "" Then
                MsgBox("Ke Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtKeGD.Focus()
                Return False
            Else
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        ' The user-to-warehouse check for the destination applies only when
                        ' TAMPIL_KE_GD is "1". Otherwise any destination is accepted in this
                        ' branch of the logic.
                        If GetFieldValue("MSYSTEM", "", "TAMPIL_KE_GD", "").ToString = "1" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='" & MySqlHelper.EscapeString(txtKeGD.Text) & "' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                                        MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                        txtKeGD.Focus()
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtKeGD.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                            txtKeGD.Focus()
                            Return False
                        End If
                    End If
                Else
                    ' In multi-branch mode the destination has no branch filter when bAdaToko is
                    ' set. Otherwise it is restricted to sToko.
                    If Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtKeGD.Text) & "' " & IIf(bAdaToko = True, "", "AND CABANG='" & sToko & "'") & "") Then
                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                        txtKeGD.Focus()
                        Return False
                    End If
                End If
            End If

            If txtDrGD.Text = txtKeGD.Text Then
                MsgBox("Dari dan Ke Gudang tidak boleh sama.", MsgBoxStyle.Information, "Pesan")
                txtKeGD.Focus()
                Return False
            End If

            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    ' The head-office branch code sTokoPusat skips the MCABANG lookup.
                    If txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' The comparison uses the full DateTime, including the time of day, against Now.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets the backdating limit N. When N is 1 it drops to 0, and the first
            ' block allows only a zero-day difference. When N is above 1, the second block allows
            ' N-1 days; for example, N=3 permits up to 2 days back and the message shows 2. The
            ' blocks never both run, because the first leaves the value at 0. A setting of 0 or
            ' less skips both checks.
            Dim iSelisihHari As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iSelisihHari = 1 Then
                iSelisihHari = iSelisihHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iSelisihHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the reference date is the note's stored TGL_INPUT, not today,
                    ' so reopening an old transfer is measured from the day it was entered.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'", "TGL_INPUT", ""))) > iSelisihHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            If iSelisihHari > 1 Then
                iSelisihHari = iSelisihHari - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iSelisihHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iSelisihHari & "hari (H-" & iSelisihHari & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & MySqlHelper.EscapeString(txtNota.Text) & "'", "TGL_INPUT", ""))) > iSelisihHari Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iSelisihHari & "hari (H-" & iSelisihHari & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' When Simpan is enabled an edit is pending, so the user must confirm before anything is
    ''' discarded; answering No keeps the edit. UNLOCKED runs before ClearForm because ClearForm
    ''' empties txtNota, and the note number is needed to release the lock.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.TransferGudang, txtNota.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.TransferGudang, txtNota.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' These lines run whatever the answer was, so the auto refresh stops even when the edit
        ' continues.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    Private Sub txtNota_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNota.KeyDown
        ' Enter moves focus through the header fields in entry order.
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape in the reference field cancels the current entry through the same path as the
            ' cancel logic above.
            Batal()
        End If
    End Sub
End Class
