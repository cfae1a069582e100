' Header-and-detail screen state for a collector billing form: header fields live in editors and
' are read from and written to TTAGIHANA, while detail rows come from TTAGIHANB into a bound grid.
' RefreshData loads one header by its number and then calls RefreshGrid for the matching rows;
' ClearForm blanks the editors and rebinds the grid with an empty key. LockedControl and setTombol
' switch between browsing and editing, and Batal returns to browsing after releasing the
' transaction lock. DataIsValid is the gate before SimpanData writes the header, and several
' form-level variables (sSQL, daTrading, dtTrading, bAdaToko, sToko, bEdit) are shared with the
' rest of the class.
Imports DevExpress.XtraEditors

Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR

Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmTagihanCollector
    Inherits DevExpress.XtraEditors.XtraForm

#Region "LAYAR"

    'Create Layar Input ----------------------------------
    Private Sub SetIconToolbar()
        ' Every toolbar button takes its picture from the one image list on frmUtama, with indices
        ' 1 to 7 following button order.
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
    ''' True is browsing mode (add and table on, edit, delete and save off); False flips both
    ''' groups. Print and exit buttons are not touched here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True opens the header editors and every grid column for editing and adds a new-item row at
    ''' the bottom; False makes them read-only and removes that row. Voucher number and shop name
    ''' stay read-only in both modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtVoucher.Properties.ReadOnly = True

        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = Not bLocked
        txtUser.Properties.ReadOnly = Not bLocked
        txtCollector.Properties.ReadOnly = Not bLocked
        txtWilayah.Properties.ReadOnly = Not bLocked
        txtKet.Properties.ReadOnly = Not bLocked

        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' Always hidden here; RefreshData shows it again when a loaded record turns out to be
        ' locked.
        lblLocked.Visible = False
    End Sub

    Private Sub ClearForm()
        txtVoucher.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtJTGL.Text = ""
        txtUser.Text = ""
        txtCollector.Text = ""
        txtWilayah.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        ' Rebuilds the grid's adapter and table, so the grid no longer shows the previous
        ' voucher's rows.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Fills the editors from the first TTAGIHANA row whose NO_FAKTUR equals sKey, or clears the
    ''' form when none matches. TGL and JTGL pass through CDate, so a value it cannot convert raises
    ''' an exception that the Catch shows as a message, leaving the fields filled so far.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim rsTemp As DataSet
        Dim sTgl As DateTime

        Try
            sSQL = "SELECT * FROM TTAGIHANA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'"
            rsTemp = New DataSet
            rsTemp = GetDataSet("TTAGIHANA", sSQL)
            If rsTemp.Tables("TTAGIHANA").Rows.Count > 0 Then
                txtVoucher.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("REF").ToString
                txtToko.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("CABANG").ToString
                sTgl = CDate(rsTemp.Tables("TTAGIHANA").Rows(0).Item("TGL"))
                dtTgl.DateTime = sTgl
                sTgl = CDate(rsTemp.Tables("TTAGIHANA").Rows(0).Item("JTGL"))
                dtJTGL.DateTime = sTgl
                txtUser.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("FINANCE").ToString
                txtCollector.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("COLLECTOR").ToString
                txtWilayah.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("WILAYAH").ToString
                txtKet.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("KET").ToString
                lblCetak.Text = rsTemp.Tables("TTAGIHANA").Rows(0).Item("ICETAK").ToString

                ' A True result only shows the lock label; it does not disable anything, as the
                ' edit buttons are enabled just below either way.
                If LockTransaksi(8, txtVoucher.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' Runs after txtVoucher is set so the detail rows match the header just loaded.
                RefreshGrid(txtVoucher.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Each call replaces daTrading, its command builder and dtTrading, so the builder-generated
    ''' insert, update and delete commands always belong to the latest load. If Fill fails, only a
    ''' message is shown and the grid keeps its earlier DataSource.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TTAGIHANB WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(sKey) & "'", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the header to TTAGIHANA: the first save of a new collection list inserts it (print
    ''' count 0, the session shop and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' One array serves both statements by position: @p0–@p10 for the UPDATE, plus @p11
        ' (session shop sToko as TOKO) for the INSERT. Slots @p8 and @p9 become USER_EDIT/TGL_EDIT
        ' on update but USER_NAME/TGL_INPUT on insert. CABANG is the typed branch only when
        ' bAdaToko is set, otherwise sToko.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtJTGL.DateTime, txtUser.Text, txtCollector.Text,
                                  txtWilayah.Text, txtKet.Text, sUserName, Now, txtVoucher.Text, sToko}
        ' The INSERT runs only when ExecuteSQLParam returns 0 for the UPDATE.
        If ExecuteSQLParam("UPDATE TTAGIHANA SET REF=@p0,CABANG=@p1,TGL=@p2,JTGL=@p3,FINANCE=@p4,COLLECTOR=@p5,WILAYAH=@p6,KET=@p7,USER_EDIT=@p8,TGL_EDIT=@p9 " &
                           "WHERE NO_FAKTUR=@p10", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TTAGIHANA(REF,CABANG,TGL,JTGL,FINANCE,COLLECTOR,WILAYAH,KET,USER_NAME,TGL_INPUT,NO_FAKTUR,TOKO,ICETAK) " &
                            "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order; the first failure shows a message, focuses the offending editor
    ''' and returns False. An exception is shown as a message and Exit Function returns the default
    ''' False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If

                ' The head-office code sTokoPusat is accepted without a lookup in MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If

            If txtUser.Text = "" Then
                MsgBox("Finance tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            End If

            ' Finance and collector codes are both checked against MSALESMAN.
            If bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtUser.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom finance.", MsgBoxStyle.Information, "Pesan")
                txtUser.Focus()
                Return False
            End If

            If txtCollector.Text = "" Then
                MsgBox("Collector tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtCollector.Focus()
                Return False
            End If

            If bValidFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtCollector.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Collector.", MsgBoxStyle.Information, "Pesan")
                txtCollector.Focus()
                Return False
            End If

            If txtWilayah.Text = "" Then
                MsgBox("Wilayah tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtWilayah.Focus()
                Return False
            End If

            ' Wilayah codes are checked against MKLPPELANGGAN.
            If bValidFieldValue("MKLPPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtWilayah.Text) & "'") = False Then
                MsgBox("Salah pengisian di kolom Wilayah.", MsgBoxStyle.Information, "Pesan")
                txtWilayah.Focus()
                Return False
            End If

            ' Compared with Now including the time of day, so any later moment is rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            Dim iJumlahHari As Integer
            ' MUNDUR_TGL sets how far back the date may go, after subtracting 1. Example:
            ' MUNDUR_TGL = 3 gives a limit of 2, so a new entry dated 3 days ago (DateDiff 3 > 2)
            ' fails and one 2 days ago passes. A value of 0 or less skips both blocks, leaving no
            ' limit.
            iJumlahHari = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")

            ' For a setting of 1 the limit becomes 0, so only today is allowed; dropping to 0 also
            ' keeps the next If from running.
            If iJumlahHari = 1 Then
                iJumlahHari = iJumlahHari - 1
                ' New entries count back from today; edits count back from the saved TGL_INPUT of
                ' this voucher, so re-saving later does not tighten the limit.
                If Not bEdit Then
                    ' DateDiff by day counts calendar-day boundaries, ignoring the time part of
                    ' both dates.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iJumlahHari Then
                        MsgBox("Invalid Periode." & vbCrLf _
                               & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTAGIHANA", "NO_FAKTUR='" + MySqlHelper.EscapeString(txtVoucher.Text) + "'", "TGL_INPUT", ""))) > iJumlahHari Then
                        MsgBox("Invalid Periode." & vbCrLf _
                               & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' Same rule for settings above 1, with the limit shown to the user as H-n.
            If iJumlahHari > 1 Then
                iJumlahHari = iJumlahHari - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iJumlahHari Then
                        MsgBox("Invalid Periode." & vbCrLf _
                               & "Tanggal hanya bisa mundur " & CStr(iJumlahHari) & "hari (H-" & CStr(iJumlahHari) & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TTAGIHANA", "NO_FAKTUR='" + MySqlHelper.EscapeString(txtVoucher.Text) + "'", "TGL_INPUT", ""))) > iJumlahHari Then
                        MsgBox("Invalid Periode." & vbCrLf _
                               & "Tanggal hanya bisa mundur " & CStr(iJumlahHari) & "hari (H-" & CStr(iJumlahHari) & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' When save is enabled, unsaved edits are assumed and the user must confirm; answering No
    ''' leaves everything as it is. Otherwise the reset runs without asking.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                   "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

                ' Unlocking must come before ClearForm, which blanks txtVoucher and would lose the
                ' voucher number the lock is keyed on.
                UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.Pembayaran, txtVoucher.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

    End Sub
#End Region


#Region "KontrolKeyEnter"
    ''' <summary>
    ''' Enter moves from the voucher number to the reference field.
    ''' </summary>
    Private Sub txtVoucher_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter skips the branch field when bAdaToko is off, the same case in which DataIsValid does
    ''' not check the branch; Escape cancels through Batal.
    ''' </summary>
    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

#End Region

End Class
