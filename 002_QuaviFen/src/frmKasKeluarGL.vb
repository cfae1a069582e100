' Maintains cash-out vouchers: a header row in TKASA and detail rows in TKASB, which GridView1
' shows through the shared adapter and table fields. cmdTambah_Click numbers a new voucher and
' opens the inputs. DataIsValid checks the header and SimpanData writes it, either from an
' explicit save or lazily through CekHeader and GridView1_ValidateRow the first time the grid is
' used. Detail rows come from the frmKasInput dialog or from direct grid edits, which SaveGridData
' pushes back through daTrading. Changing or deleting first passes a period check and a
' per-voucher lock, and save, cancel and close release that lock with UNLOCKED. Printing feeds
' FPembayaran.repx the company name and the spelled-out detail total.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSplashScreen
Public Class frmKasKeluarGL
    ''' <summary>
    ''' Set to True only while cmdNext_Click or cmdPrev_Click runs RefreshData for the navigated
    ''' voucher.
    ''' </summary>
    Dim bDariNavigasi As Boolean = False
    ''' <summary>
    ''' False for a voucher started by cmdTambah_Click and True after cmdUbah_Click; DataIsValid
    ''' uses it to choose whether back-dating is measured from today or from the stored TGL_INPUT.
    ''' </summary>
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' dtTrading, daTrading and cbTrading are all replaced by each RefreshGrid call, and
    ''' SaveGridData writes dtTrading back through daTrading, so the table and adapter must come
    ''' from the same RefreshGrid call.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' When True, the next GridView1_ValidateRow rejects the row once and resets the flag to False.
    ''' </summary>
    Private bPromptGrid As Boolean = False

    ''' <summary>
    ''' Reset to False at the end of each print run in SimpleButton1_Click and SimpleButton2_Click.
    ''' </summary>
    Private bPrint As Boolean = False


    ''' <summary>
    ''' Takes every toolbar image from the main form's shared ImageList; the indexes 1 to 7 follow
    ''' the button order Tambah, Ubah, Hapus, Tabel, Cetak, Simpan, Keluar.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1

        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2

        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3

        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4

        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5

        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6

        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives the browse state (Tambah and Tabel on; Ubah, Hapus and Simpan off) and False
    ''' gives the reverse; callers often switch single buttons again afterwards, as cmdTambah_Click
    ''' does with Ubah and Hapus.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck

        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck

        cmdSimpan.Enabled = Not bCheck

    End Sub

    ''' <summary>
    ''' True opens the header inputs and every grid column for editing and shows the lookup buttons;
    ''' False makes them read-only. txtFaktur and txtNamaToko stay read-only in both states.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtRef.Properties.ReadOnly = Not bLocked
        Me.txtToko.Properties.ReadOnly = Not bLocked
        Me.txtToko.Properties.Buttons(0).Visible = bLocked
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.dtTgl.Properties.ReadOnly = Not bLocked

        Me.txtTipeBayar.Properties.ReadOnly = Not bLocked
        Me.txtTipeBayar.Properties.Buttons(0).Visible = bLocked

        Me.txtKaryawan.Properties.ReadOnly = Not bLocked
        Me.txtKaryawan.Properties.Buttons(0).Visible = bLocked

        For i As Integer = 0 To (GridView1.Columns.Count - 1)
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        ' The new-item row exists only in the editable state, so no detail row can be added while
        ' browsing.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Always hidden here; RefreshData shows it again when LockTransaksi reports the voucher's
        ' period as locked.
        Me.lblLocked.Visible = False
    End Sub

    ''' <summary>
    ''' Empties the header and rebinds the grid to the TKASB rows whose NO_FAKTUR is an empty
    ''' string, which also gives a fresh bound table for the next entry.
    ''' </summary>
    Private Sub ClearForm()
        Me.txtFaktur.Text = ""
        Me.txtRef.Text = ""
        Me.txtNamaToko.Text = ""
        Me.txtToko.Text = ""
        Me.dtTgl.Text = ""

        Me.lblCetak.Text = ""
        Me.txtTipeBayar.Text = ""
        Me.txtKaryawan.Text = ""

        RefreshGrid("")

    End Sub
    ''' <summary>
    ''' Loads one TKASA header by voucher number into the inputs, then reloads its details and
    ''' enables Ubah and Hapus; an unknown number clears the form instead. Any error is shown in a
    ''' message box, and the fields filled before it keep their values.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)

        Try
            sSQL = "SELECT * FROM TKASA WHERE NO_FAKTUR='" & sKey & "'"
            Dim DS As New DataSet
            DS = GetDataSet("TKASA", sSQL)
            If DS.Tables("TKASA").Rows.Count > 0 Then

                Me.txtFaktur.Text = DS.Tables("TKASA").Rows(0)("NO_FAKTUR").ToString
                Me.txtRef.Text = DS.Tables("TKASA").Rows(0)("REF").ToString
                Me.txtToko.Text = DS.Tables("TKASA").Rows(0)("CABANG").ToString

                ' CDate on a NULL TGL throws, which ends the load in the Catch block with the
                ' later fields left unfilled.
                dtTgl.DateTime = CDate(DS.Tables("TKASA").Rows(0)("TGL"))

                Me.lblCetak.Text = DS.Tables("TKASA").Rows(0)("ICETAK").ToString

                Me.txtTipeBayar.Text = DS.Tables("TKASA").Rows(0)("TIPE_BAYAR").ToString
                Me.txtKaryawan.Text = DS.Tables("TKASA").Rows(0)("USER_TERIMA").ToString
                ' This call passes False, True and only drives the label; cmdUbah_Click and
                ' cmdHapus_Click pass True, False and abort when it returns True.
                If LockTransaksi(8, Me.txtFaktur.Text, Me.dtTgl.DateTime, False, True) Then
                    Me.lblLocked.Visible = True
                Else
                    Me.lblLocked.Visible = False
                End If
                Call RefreshGrid(txtFaktur.Text)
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
    ''' Builds a new adapter with a parameterised select for one voucher's details and attaches a
    ''' MySqlCommandBuilder, so the adapter can derive the insert, update and delete commands
    ''' SaveGridData needs. Every call fills a new DataTable and rebinds the grid, so grid edits not
    ''' yet saved are dropped.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String)

        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TKASB WHERE NO_FAKTUR=@NO_FAKTUR", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Checks run in this order: date present, payment type present, payment type found in
    ''' MTIPEBAYAR, date not in the future, then the back-dating limit. The first failure shows a
    ''' message, focuses its control and returns False. After an exception the function falls
    ''' through to the default Boolean value, False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try


            If Me.dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", vbInformation, "Pesan")
                Me.dtTgl.Focus()
                Return False
            End If

            If Me.txtTipeBayar.Text = "" Then
                MsgBox("Tipe bayar tidak boleh kosong.", vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If


            If Not bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(Me.txtTipeBayar.Text) & "'") Then
                MsgBox("Salah pengisian di kolom tipe bayar.", vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Return False
            End If

            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", vbInformation, "Pesan")
                Me.dtTgl.Focus()
                Return False
            End If
            ' MSYSTEM.MUNDUR_TGL sets the allowed back-dating. 1 becomes 0 days, and N greater
            ' than 1 becomes N-1 days. Zero or a negative value skips both checks. The first block
            ' leaves iMundur at 0, so at most one of the two blocks runs.
            Dim iMundur As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If iMundur = 1 Then
                iMundur -= 1

                ' A new voucher is measured against today; an edited one is measured against the
                ' TGL_INPUT that SimpanData stamped when the row was first inserted.
                If (bEdit = False) Then
                    ' DateDiff by Day counts calendar-day boundaries, so with iMundur 0 a voucher
                    ' dated yesterday gives 1 > 0 and is rejected, while one dated today gives 0
                    ' and passes.
                    If (DateDiff(DateInterval.Day, dtTgl.DateTime, Now)) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", vbInformation, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                Else
                    If (DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKASA", "NO_FAKTUR='" & Me.txtFaktur.Text & "'", "TGL_INPUT", "")))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", vbInformation, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' Worked example: MUNDUR_TGL = 3 gives iMundur = 2, so a new voucher dated three days
            ' ago (DateDiff 3 > 2) is rejected and one dated two days ago passes; the message then
            ' reads H-2.
            If iMundur > 1 Then
                iMundur -= 1
                If (bEdit = False) Then
                    If (DateDiff(DateInterval.Day, dtTgl.DateTime, Now)) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari " & "(H-" & iMundur & "), dari tanggal hari ini.", vbInformation, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                Else
                    If (DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TKASA", "NO_FAKTUR='" & Me.txtFaktur.Text & "'", "TGL_INPUT", "")))) > iMundur Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundur & "hari " & "(H-" & iMundur & "), dari tanggal input faktur.", vbInformation, "Pesan")
                        Me.dtTgl.Focus()
                        Return False
                    End If
                End If
            End If


            Return True

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Writes the voucher header to TKASA as a cash payment (JKAS 'K'): the first save adds the row
    ''' with the input date, the user and a print count of 0; later saves rewrite the header fields.
    ''' </summary>
    Private Sub SimpanData()
        ' OpenConnection returns text of the form code;message. A first field of "0" or "1" shows
        ' the second field and saves nothing; any other code continues with CN open.
        Dim ResultStr() As String = OpenConnection().Split(";"c)
        Select Case ResultStr(0)
            Case "0", "1"
                MsgBox(ResultStr(1))
                Return
        End Select
        Try
            ' Every parameter is added to the COUNT command up front so the same command object
            ' can be reused once CommandText is swapped to INSERT or UPDATE; the COUNT query
            ' ignores the extra parameters.
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT COUNT(*) FROM TKASA WHERE NO_FAKTUR=@NO_FAKTUR", CN)
                cmd.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
                cmd.Parameters.AddWithValue("@CABANG", txtToko.Text)
                cmd.Parameters.AddWithValue("@NCABANG", txtNamaToko.Text)
                cmd.Parameters.AddWithValue("@REF", txtRef.Text)
                cmd.Parameters.AddWithValue("@TGL", dtTgl.DateTime.Date)
                cmd.Parameters.AddWithValue("@TIPE_BAYAR", txtTipeBayar.Text)
                ' PERKIRAAN comes from txtPerkiraan, which txtTipeBayar_EditValueChanged fills
                ' from MTIPEBAYAR.AC_KAS, so the stored account always follows the chosen payment
                ' type.
                cmd.Parameters.AddWithValue("@PERKIRAAN", txtPerkiraan.Text)
                cmd.Parameters.AddWithValue("@USER_TERIMA", txtKaryawan.Text)
                cmd.Parameters.AddWithValue("@USER_NAME", sUserName)
                If CInt(cmd.ExecuteScalar()) = 0 Then
                    cmd.CommandText = "INSERT INTO TKASA(CABANG,NCABANG,JKAS,NO_FAKTUR,REF,TGL,TIPE_BAYAR,PERKIRAAN,USER_TERIMA,TGL_INPUT,USER_NAME,ICETAK) " &
                                      "VALUES (@CABANG,@NCABANG,'K',@NO_FAKTUR,@REF,@TGL,@TIPE_BAYAR,@PERKIRAAN,@USER_TERIMA,NOW(),@USER_NAME,0)"
                Else
                    ' The update leaves JKAS, TGL_INPUT, USER_NAME and ICETAK as stored and stamps
                    ' LOE with the server time.
                    cmd.CommandText = "UPDATE TKASA SET CABANG=@CABANG,NCABANG=@NCABANG,REF=@REF,TGL=@TGL,TIPE_BAYAR=@TIPE_BAYAR,PERKIRAAN=@PERKIRAAN,USER_TERIMA=@USER_TERIMA,LOE=NOW() WHERE NO_FAKTUR=@NO_FAKTUR"
                End If
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' A failed save is only shown here; callers get no return value and carry on as if the
            ' header had been written.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Runs after success and after failure, so CN is closed when SimpanData returns;
            ' MySqlDataAdapter.Fill in RefreshGrid opens a closed connection by itself.
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the current entry. The confirmation appears only while Simpan is enabled, that is,
    ''' while there are unsaved changes. Both branches then release the voucher lock, return to the
    ''' read-only browse state, clear the form and re-enable navigation.
    ''' </summary>
    Private Sub Batal()

        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah perubahan data ingin dibatalkan?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                UNLOCKED(eJTrans.KasKeluar, Me.txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True

            End If
        Else
            UNLOCKED(eJTrans.KasKeluar, Me.txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

    End Sub


    Private Sub txtNO_FAKTUR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    ''' <summary>
    ''' bAdaToko decides whether Enter stops at the store field or skips straight to the date.
    ''' </summary>
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                Me.txtToko.Focus()
            Else
                dtTgl.Focus()
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()

        End If
    End Sub


    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTipeBayar.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are swallowed so the arrow keys cannot change the date while moving
            ' through the header.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' On Enter, an empty or unknown code opens the lookup. A valid code validates and saves the
    ''' header, then moves focus into the grid so detail entry can start. F1 always opens the
    ''' lookup.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(Me.txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                Call RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                ' Index 1 is the second visible column, so the grid must show at least two columns
                ' for this to work.
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                Me.txtTipeBayar.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
            Me.txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Fills the payment type's name on every change. When the name is found it also pulls the cash
    ''' account (AC_KAS) and that account's description from MPERKIRAAN; an unknown code clears
    ''' both.
    ''' </summary>
    Private Sub txtTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = (GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(Me.txtTipeBayar.Text) & "'", "NAMA", "")).ToString

        If txtNamaTipeBayar.Text <> "" Then
            txtPerkiraan.Text = (GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(Me.txtTipeBayar.Text) & "'", "AC_KAS", "")).ToString
            txtNamaPerkiraan.Text = (GetFieldValue("MPERKIRAAN", "KODE='" & MySqlHelper.EscapeString(txtPerkiraan.Text) & "'", "KET", "")).ToString

        Else
            txtPerkiraan.Text = "" : txtNamaPerkiraan.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Same Enter, F1 and Escape pattern as txtTipeBayar_KeyDown, but the lookup and the existence
    ''' check use MKARYAWAN.
    ''' </summary>
    Private Sub txtKaryawan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKaryawan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.txtKaryawan.Text = "" Or Not bValidFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(Me.txtKaryawan.Text) & "'") Then
                If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                    txtKaryawan.Text = sValues(1)
                End If
            Else
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                Call RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()
                grdGrid.Focus()
                GridView1.FocusedColumn = GridView1.VisibleColumns(1)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
                Me.txtKaryawan.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKaryawan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKaryawan.ButtonClick
        If ShowPrompt("Prompt Karyawan", "SELECT NAMA,KODE FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, eJTrans.Master, "", "") Then
            Me.txtKaryawan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKaryawan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKaryawan.EditValueChanged

    End Sub

    Private Sub frmKasKeluarGL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the lock for whatever number is in txtFaktur, whether or not this form took it.
        UNLOCKED(eJTrans.KasKeluar, Me.txtFaktur.Text)

    End Sub


    ''' <summary>
    ''' Escape first hides the print panel. Otherwise it closes the form when Tambah is enabled
    ''' (browse state) and cancels the entry when only Cetak is enabled. The function keys press a
    ''' toolbar button only when that button is enabled.
    ''' </summary>
    Private Sub frmKasKeluarGL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            If PanelCetak.Visible Then
                PanelCetak.Visible = False
            Else
                If cmdTambah.Enabled Then
                    Me.Close()
                Else
                    If cmdCetak.Enabled Then
                        Batal()
                        cmdCetak.Enabled = False
                    End If
                End If
            End If
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled = True Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled = True Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled = True Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled = True Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled = True Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled = True Then cmdSimpan.PerformClick()
        ElseIf e.Control And e.KeyCode = Keys.Right Then
            If cmdNext.Enabled Then
                cmdNext.PerformClick()
            End If
        ElseIf e.Control And e.KeyCode = Keys.Left Then
            If cmdPrev.Enabled Then
                cmdPrev.PerformClick()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Starts read-only in the browse state; Cetak stays off until a voucher is saved or picked
    ''' from the list.
    ''' </summary>
    Private Sub frmKasKeluarGL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LockedControl(False)

        cmdTambah.Focus()

        SetIconToolbar()
        setTombol(True)

        cmdCetak.Enabled = False

    End Sub


    ''' <summary>
    ''' Needs the BARU permission on GL-T6. It then enters the edit state with navigation off, sets
    ''' the date to now and a print count of 0, and proposes the next voucher number.
    ''' </summary>
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        If Not cekPermission(iLevelUser, "GL-T6", eTipeProses.BARU, "") Then Return

        setTombol(False)
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)
        ClearForm()

        bEdit = False
        Dim DS As New DataSet
        dtTgl.DateTime = Now
        Me.lblCetak.Text = "0"
        ' Takes the highest numeric six-digit suffix among cash-out vouchers whose characters 4 to
        ' 7 hold the year and characters 9 to 10 the month, and adds 1; IFNULL makes the first
        ' voucher of a month 1. For example, KC-yyyy/MM-000041 yields 42.
        DS = GetDataSet("TKASA", "SELECT IFNULL(MAX(RIGHT(NO_FAKTUR,6)),0)+1 AS KODE FROM TKASA WHERE RIGHT(NO_FAKTUR,6) REGEXP '^-?[0-9]+$' AND SUBSTRING(NO_FAKTUR,4,4)='" & Year(dtTgl.DateTime) & "' AND SUBSTRING(NO_FAKTUR,9,2)='" & dtTgl.DateTime.Month.ToString("00") & "' AND JKAS='K'")

        If DS.Tables("TKASA").Rows.Count > 0 Then
            ' Builds KC-year/MM-suffix with a zero-padded month and a six-digit suffix, so 42
            ' becomes KC-yyyy/MM-000042.
            txtFaktur.Text = "KC-" + Year(dtTgl.DateTime).ToString + "/" + dtTgl.DateTime.Month.ToString("00") + "-" & CInt(DS.Tables("TKASA").Rows(0)("KODE")).ToString("000000")
        End If

        txtRef.Focus()

    End Sub

    ''' <summary>
    ''' Returns to the browse state without asking for confirmation and without releasing a lock,
    ''' unlike Batal.
    ''' </summary>
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setTombol(True)
        ClearForm()
        cmdTambah.Focus()

    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah anda tetap ingin menutup form ini?", vbQuestion + vbYesNo, "Perhatian") = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the period check, then the UBAH permission, then the per-voucher lock, which
    ''' stops silently when the voucher is already locked and otherwise takes the lock.
    ''' </summary>
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        If LockTransaksi(8, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(iLevelUser, "GL-T6", eTipeProses.UBAH, "") Then Return

        If bFakturLocked(eJTrans.KasKeluar, txtFaktur.Text) Then
            'sudah terlock, tidak bisa dibuka dr user lainnya
            Exit Sub
        Else
            LOCKED(eJTrans.KasKeluar, txtFaktur.Text)
        End If

        setTombol(False)
        bEdit = True
        cmdCetak.Enabled = False
        cmdUbah.Enabled = False
        cmdHapus.Enabled = False
        cmdTabel.Enabled = False
        cmdPrev.Enabled = False
        cmdNext.Enabled = False
        LockedControl(True)

        ' Store and payment type stay read-only while editing, so only the reference, date,
        ' employee and details can change.
        Me.txtToko.Properties.ReadOnly = True
        Me.txtToko.Properties.Buttons(0).Visible = False
        Me.txtTipeBayar.Properties.ReadOnly = True
        Me.txtTipeBayar.Properties.Buttons(0).Visible = False

        dtTgl.Focus()
    End Sub
    ''' <summary>
    ''' Releases the lock taken in cmdUbah_Click after saving and leaves Cetak and Hapus available
    ''' for the saved voucher.
    ''' </summary>
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        SimpanData()
        UNLOCKED(eJTrans.KasKeluar, Me.txtFaktur.Text)


        cmdSimpan.Enabled = False
        cmdCetak.Enabled = True
        cmdTambah.Enabled = True
        cmdTabel.Enabled = True
        cmdHapus.Enabled = True
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        LockedControl(False)

        cmdCetak.Focus()
    End Sub

    ''' <summary>
    ''' Lists cash-out vouchers with their detail totals, using a LEFT JOIN so vouchers without
    ''' details show 0. When bAdaToko is set, the list is limited to the current store sToko. The
    ''' chosen row's first value, BUKTI, is loaded with RefreshData.
    ''' </summary>
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
        sSQL += "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE JKAS='K' "
        sSQL += IIf(bAdaToko = False, "", "AND CABANG='" & sToko & "' ")
        sSQL += "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "

        If ShowPrompt("Prompt Kas Masuk", sSQL, "TKASA", New String() {"NO_FAKTUR", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True
            cmdTambah.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Deletion needs the period check, the HAPUS permission, no lock held elsewhere and two
    ''' confirmations. The header is deleted only when no TKASB detail rows remain, so details must
    ''' be removed in the grid first.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(8, Me.txtFaktur.Text, Me.dtTgl.DateTime, True, False) Then
            Exit Sub
        End If
        If Not cekPermission(iLevelUser, "GL-T6", eTipeProses.HAPUS, "") Then Return
        If bFakturLocked(eJTrans.KasKeluar, txtFaktur.Text) Then Exit Sub

        If MsgBox("NO_FAKTUR '" & Me.txtFaktur.Text & "' akan di hapus?", vbYesNo + vbQuestion, "Perhatian") = vbYes Then
            If MsgBox("Anda yakin ingin menghapus data di atas?", vbYesNo + vbQuestion, "Perhatian") = vbYes Then
                Dim NoBuk As String = Me.txtFaktur.Text
                If bValidFieldValue("TKASB", "NO_FAKTUR='" & NoBuk & "'") Then
                    MsgBox("Hapus Detil Kas Keluar dahulu.", vbInformation, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM TKASA WHERE NO_FAKTUR='" & Me.txtFaktur.Text & "'"
                ExecuteSQL(sSQL)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "GL-T6", eTipeProses.CETAK, "") Then Return
        ' Printing needs at least one detail row in the grid.
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", vbInformation, "Message")
            Exit Sub
        End If
        panelMedia.Visible = True
        ' Centres the panel on the form; for example, an 800-pixel form and a 300-pixel panel put
        ' the panel's left edge at 250.
        PanelCetak.Location = New Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
        SimpleButton2.Focus()
    End Sub

    ''' <summary>
    ''' Removes the focused detail row: first its TSUBPERKIRAAN rows matched by voucher, account and
    ''' BAGIAN, then the TKASB row by RECNUM, then it reloads the grid. It does nothing when the
    ''' view has one row or fewer or when the new-item row is focused.
    ''' </summary>
    Private Sub DeleteGrid()

        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus perkiraan ini?", vbQuestion + vbYesNo, "Message") = vbYes Then
            sSQL = "DELETE FROM TSUBPERKIRAAN WHERE NOBUK='" & txtFaktur.Text & "' AND PERKIRAAN='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString & "' AND SUB_PERKIRAAN=@p0"
            ExecuteSQLParam(sSQL, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "BAGIAN").ToString)

            sSQL = "DELETE FROM TKASB WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & ""
            ExecuteSQL(sSQL)

            Call RefreshGrid(txtFaktur.Text)
        End If
    End Sub

    ''' <summary>
    ''' Sets TOTAL to HARGA times QTY on the focused row; for example, 2500 and 4 give 10000. A
    ''' missing column or a value that cannot be converted is shown as a message.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dblTotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dblTotal)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the NAMA column with an empty NAMA makes sure the header exists, then opens
    ''' frmKasInput as a cash-out dialog. sRecordNumber is empty for a new row and holds RECNUM for
    ''' an existing one. On Error Resume Next skips any failing statement.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    If Not CekHeader() Then Exit Sub

                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                        sRecordNumber = ""
                    ElseIf GridView1.FocusedRowHandle < 0 Then
                        sRecordNumber = ""
                    Else
                        sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    End If
                    frmKasInput.JenisKas = frmKasInput.eKas.KasKeluar
                    frmKasInput.ShowDialog()
                    grdGrid.Focus()
                End If

        End Select

    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction stops the grid's own error dialog when GridView1_ValidateRow rejects a row, so
        ' only this form's messages appear.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount <= 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            DeleteGrid()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape undoes the pending edits on the current row.
            GridView1.CancelUpdateCurrentRow()
        End If
    End Sub


    ''' <summary>
    ''' Before the row checks, the header is saved when no TKASA row exists yet, and an invalid
    ''' header rejects the row. A rejection from bPromptGrid is consumed once. NAMA must not be null
    ''' or empty, and TOTAL is recalculated last.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If Not bValidFieldValue("TKASA", "NO_FAKTUR='" & Me.txtFaktur.Text & "'") Then
            If Not DataIsValid() Then
                e.Valid = False
                Exit Sub
            End If
            SimpanData()
        End If

        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        For Each Column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If Column.FieldName = "NAMA" Then
                ' IsDBNull catches database nulls; the ToString test catches empty text. Or
                ' evaluates both sides.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", vbInformation, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If
        Next


        HitTotalGrid()
    End Sub

    ''' <summary>
    ''' Fires after the grid commits an edited row to dtTrading, at which point SaveGridData sends
    ''' it to the database.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Closes the active editor and commits the row. It then builds a fresh command builder for
    ''' daTrading, whose Update sends the inserted, changed and deleted rows of dtTrading. Finally
    ''' it reloads the grid so the rows show as stored.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView
            view = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()

            If view.UpdateCurrentRow() Then
                Dim cbTrading As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cbTrading.GetUpdateCommand()
                daTrading.Update(dtTrading)
            End If

            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog launch as in GridView1_FocusedColumnChanged, but started from the lookup button
    ''' of the account cell.
    ''' </summary>
    Private Sub reLookPerkiraan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookPerkiraan.ButtonClick
        If Not CekHeader() Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            sRecordNumber = ""
        ElseIf GridView1.FocusedRowHandle < 0 Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If

        frmKasInput.JenisKas = frmKasInput.eKas.KasKeluar
        frmKasInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub reLookPerkiraan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookPerkiraan.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Not CekHeader() Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                sRecordNumber = ""
            ElseIf GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            frmKasInput.JenisKas = frmKasInput.eKas.KasKeluar
            frmKasInput.ShowDialog()
        ElseIf e.KeyCode = Keys.Return Then
            If Not CekHeader() Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                sRecordNumber = ""
            ElseIf GridView1.FocusedRowHandle < 0 Then
                sRecordNumber = ""
            Else
                sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            End If

            frmKasInput.JenisKas = frmKasInput.eKas.KasKeluar
            frmKasInput.ShowDialog()
        End If
        ' Runs for every key that reaches the editor, not only F1 and Enter.
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Prints the voucher. The only difference from SimpleButton2_Click is the sixth
    ''' ShowReportRibbon argument, False here and True there.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim strFilter As String
        Dim strCaption() As String = {"NamaPerusahaan", "Terbilang"}
        Dim strvalue() As String

        strFilter = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' Lets the panel changes repaint before the database and report work starts.
        Application.DoEvents()
        Dim dblTotal As Double = 0
        Dim DS As New DataSet
        ' IFNULL makes a voucher without details total 0, so CDbl never receives a NULL.
        DS = GetDataSet("TKASB", "SELECT IFNULL(SUM(JUMLAH),0) AS SALDO FROM TKASB WHERE NO_FAKTUR='" & txtFaktur.Text & "'")
        dblTotal = CDbl(DS.Tables("TKASB").Rows(0)("SALDO"))

        ' Two slots, indexes 0 and 1, paired by position with the parameter names in strCaption.
        ReDim strvalue(1)
        strvalue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        strvalue(1) = TERBILANG(dblTotal)

        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[NO_FAKTUR] = '" & strFilter & "'", strCaption, strvalue, "Print Bukti Pengeluaran", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

        bPrint = False
        ' Reloading the header refreshes lblCetak with the ICETAK value stored after printing.
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim strFilter As String

        Dim strCaption() As String = {"NamaPerusahaan", "Terbilang"}
        Dim strvalue() As String

        strFilter = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Application.DoEvents()
        Dim dblTotal As Double = 0
        Dim DS As New DataSet
        DS = GetDataSet("TKASB", "SELECT IFNULL(SUM(JUMLAH),0) AS SALDO FROM TKASB WHERE NO_FAKTUR='" & txtFaktur.Text & "'")
        dblTotal = CDbl(DS.Tables("TKASB").Rows(0)("SALDO"))

        ReDim strvalue(1)
        strvalue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        strvalue(1) = TERBILANG(dblTotal)

        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[NO_FAKTUR] = '" & strFilter & "'", strCaption, strvalue, "Print Bukti Pengeluaran", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' An empty result means there is no neighbouring voucher in that direction and nothing
        ' changes; cmdNext passes True and cmdPrev passes False.
        Dim nofaktur As String = GetFakturFromNavigation(Trans.TKASMASUK, Me.txtFaktur.Text, True)

        If nofaktur <> "" Then
            bDariNavigasi = True

            RefreshData(nofaktur)

            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        Dim nofaktur As String = GetFakturFromNavigation(Trans.TKASMASUK, Me.txtFaktur.Text, False)

        If nofaktur <> "" Then
            bDariNavigasi = True

            RefreshData(nofaktur)

            bDariNavigasi = False
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Shows a 1-based row number with a dot, so the third source row reads "3."; rows without
        ' a source index show the current row count.
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString() + "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the MPERKIRAAN description for the focused row's account; the new-item row or any
    ''' error leaves the label blank.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        Try
            If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                lblNamaPerkiraan.Text = (GetFieldValue("MPERKIRAAN", "KODE='" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString & "'", "KET", "")).ToString

            Else
                lblNamaPerkiraan.Text = ""
            End If

        Catch ex As Exception
            lblNamaPerkiraan.Text = ""
        End Try
    End Sub

    Private Sub txtRef_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRef.EditValueChanged

    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub frmKasKeluarGL_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Every activation of the form moves focus back to the Tambah button.
        Me.cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Saves the header lazily when TKASA has no row for the current number yet, then reloads the
    ''' grid. It returns False only when DataIsValid rejects the header, and callers then skip
    ''' opening the detail dialog.
    ''' </summary>
    Private Function CekHeader() As Boolean
        If Not bValidFieldValue("TKASA", "NO_FAKTUR='" & Me.txtFaktur.Text & "'") Then
            If Not DataIsValid() Then Return False
            SimpanData()
            Call RefreshGrid(txtFaktur.Text)
            GridView1.RefreshData()
        End If
        Return True
    End Function

End Class
