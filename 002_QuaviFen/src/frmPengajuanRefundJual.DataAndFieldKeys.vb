' Loads, validates and saves the header of a sales refund request in TPENGAJUANREFUNDJUALA, and
' shows its detail lines from TPENGAJUANREFUNDJUALB in a grid. RefreshData fills the header
' controls for one NO_NOTA and then calls RefreshGrid. The Enter-key handlers move focus from
' field to field. At the last header field they run DataIsValid, SimpanData and RefreshGrid in
' that order, then put the cursor in the grid. The record's lock is checked through LockTransaksi
' and released through UNLOCKED by Batal and FormClosing. Queries are built as strings with each
' value passed through SqlEsc, except SimpanData, which uses parameters.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts

Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value so it can sit inside a single-quoted SQL literal in the concatenated queries
    ''' below.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        ' Nothing becomes an empty string, so callers can pass unset text without a null check.
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    ''' <summary>
    ''' Looks up the header by NO_NOTA. If a row is found, every header control is filled from it.
    ''' If none is found, the form is cleared.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' CEK APAKAH DATA SUDAH ADA ?
            '----------------------------
            CELLULAR.sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALA " & _
                                "WHERE NO_NOTA='" & SqlEsc(sKey) & "'"
            Dim dsData As New DataSet
            ' The dataset table is named after the source table, and the lines below index it by
            ' that same name.
            dsData = CELLULAR.GetDataSet("TPENGAJUANREFUNDJUALA", CELLULAR.sSQL)
            ' Only the first row is read, since NO_NOTA is used here as the single key of a
            ' header.
            If dsData.Tables("TPENGAJUANREFUNDJUALA").Rows.Count > 0 Then
                '------------------------------
                ' DATA SUDAH ADA,TAMPILKAN !!!
                '------------------------------
                txtNota.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("NO_NOTA").ToString
                txtRef.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("REF").ToString
                txtToko.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("TGL")
                dTBELI_d.DateTime = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("TGL_JUAL_D")
                ' TIPE holds the radio-group index, which is the value SimpanData writes back.
                rbTipe.SelectedIndex = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("TIPE")
                dTBELI_s.DateTime = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("TGL_JUAL_S")
                txtPelanggan.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("PELANGGAN").ToString
                txtKet.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("KET").ToString
                lblCetak.Text = dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("ICETAK").ToString
                ' CEK APAKAH DATA SEDANG DIEDIT DITEMPAT LAIN ?
                '-----------------------------------------------
                If LockTransaksi(ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text, dtTgl.DateTime, False, True) Then
                    ' The result of LockTransaksi only decides whether lblLocked is shown. The
                    ' loaded data is still displayed either way.
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' REFRESH GRID DETAILNYA
                RefreshGrid(txtNota.Text, "")
                ' Edit and delete become available only once an existing header has been loaded.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                ' Applies the branch's attributes using the CABANG column of the loaded row rather
                ' than the text box.
                GetAttributToko(dsData.Tables("TPENGAJUANREFUNDJUALA").Rows(0).Item("CABANG").ToString)
            Else
                '-------------------------------------------
                ' DATA TIDAK ADA,RESET SEMUA KOMPONENT FORM
                '-------------------------------------------
                ClearForm()
            End If
        Catch ex As Exception
            ' Any failure while loading, such as a column value that cannot be converted for a
            ' date editor, is reported in a message box and leaves the form partly filled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the warehouse list for the repLookGD grid editor. Rows with TIPE '1' are always
    ''' excluded, and a NULL TIPE is treated as '0' so those rows stay in the list.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            '-----------------------
            ' Set Lookup Pelanggan
            '-----------------------
            Dim bsGD As BindingSource
            Dim daGD As MySqlDataAdapter
            Dim dsGD As DataSet
            Dim zColls As DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection

            ' Users whose level matches MSYSTEM.LVL get a pattern search. All other users get
            ' either their own warehouse or every warehouse.
            If iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "LVL", "").ToString.ToUpper Then
                ' The default pattern comes from MSYSTEM.GD8. A non-empty GD on the user's MLOGIN
                ' row replaces it.
                Dim sPil As String = GetFieldValue("MSYSTEM", "", "GD8", "").ToString
                If GetFieldValue("MLOGIN", "UID='" & SqlEsc(sUserName) & "'", "GD", "").ToString <> "" Then
                    sPil = GetFieldValue("MLOGIN", "UID='" & SqlEsc(sUserName) & "'", "GD", "").ToString
                End If
                ' A pattern that already contains % is used as given. Otherwise it is wrapped as
                ' %value%, so a pattern "A" becomes LIKE '%A%' and matches any code containing A.
                If sPil.Contains("%") Then
                    ' The branch filter is added only in multi-branch mode and when txtToko is not
                    ' "00". The branch value is txtToko when bAdaToko is set, otherwise sToko.
                    CELLULAR.sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG " & _
                           "WHERE KODE LIKE '" & SqlEsc(sPil) & "' " & _
                           "AND IFNULL(TIPE,'0')<>'1' " & _
                           IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & IIf(bAdaToko, SqlEsc(txtToko.Text), SqlEsc(sToko)) & "' "))
                Else
                    CELLULAR.sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG " & _
                           "WHERE KODE LIKE '%" & SqlEsc(sPil) & "%' " & _
                           "AND IFNULL(TIPE,'0')<>'1' " & _
                           IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & IIf(bAdaToko, SqlEsc(txtToko.Text), SqlEsc(sToko)) & "' "))
                End If
            Else
                ' A user with a GD of their own sees exactly that one warehouse code.
                If GetFieldValue("MLOGIN", "UID='" & SqlEsc(sUserName) & "'", "GD", "").ToString <> "" Then
                    CELLULAR.sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG " & _
                           "WHERE KODE='" & SqlEsc(GetFieldValue("MLOGIN", "UID='" & SqlEsc(sUserName) & "'", "GD", "").ToString) & "' " & _
                           "AND IFNULL(TIPE,'0')<>'1' " & _
                           IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & IIf(bAdaToko, SqlEsc(txtToko.Text), SqlEsc(sToko)) & "' "))
                Else
                    ' A user with no GD sees every warehouse that passes the TIPE and branch
                    ' filters.
                    CELLULAR.sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG " & _
                           "WHERE IFNULL(TIPE,'0')<>'1' " & _
                           IIf(bMultiToko = False, "", IIf(txtToko.Text = "00", "", "AND CABANG='" & IIf(bAdaToko, SqlEsc(txtToko.Text), SqlEsc(sToko)) & "' "))
                End If
            End If

            ' The adapter is filled from the shared connection CELLULAR.CN.
            dsGD = New DataSet
            daGD = New MySqlDataAdapter(CELLULAR.sSQL, CELLULAR.CN)
            daGD.Fill(dsGD, "GD")
            bsGD = New BindingSource(dsGD, "GD") 'Sumber database untuk lookup

            ' Old columns are cleared first, so calling this again does not duplicate the popup
            ' columns.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsGD
            repLookGD.DisplayMember = "GD" 'Yang tampak di user
            ' The same GD code is both shown to the user and stored in the grid cell.
            repLookGD.ValueMember = "GD" 'Yang diisikan ke tabel
            ' The popup width of 450 equals the two column widths, 100 plus 350.
            repLookGD.PopupWidth = 450
            zColls = repLookGD.Columns
            zColls.Add(New LookUpColumnInfo("GD", 100, "Gudang"))
            zColls.Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            repLookGD.SearchMode = SearchMode.AutoComplete
            ' Typing searches column 0, the GD code.
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail lines of one NO_NOTA in RECNUM order. sSearch is appended as raw SQL
    ''' after the NO_NOTA condition, so a non-empty value must start with a connector such as AND.
    ''' Every caller here passes "".
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TPENGAJUANREFUNDJUALB " & _
                                    "WHERE NO_NOTA='" & SqlEsc(sKey) & "' " & sSearch & " " & _
                                    "ORDER BY RECNUM", CELLULAR.CN)
            ' The command builder derives insert, update and delete commands from the SELECT, so
            ' edits made to dtTrading can be written back through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            ' A new DataTable is created on each call, so the grid is bound to fresh data instead
            ' of receiving appended rows.
            dtTrading = New System.Data.DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Restores focus to the row index kept in iLastRow, so the cursor stays near where the
            ' user was after a reload.
            GridView1.FocusedRowHandle() = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the header to TPENGAJUANREFUNDJUALA: the first save of a new request inserts it
    ''' (print count 0 and the creating user), every later save updates it. TIPE is the index of
    ''' rbTipe, as RefreshData reads it back.
    ''' </summary>
    Private Sub SimpanData()
        ' Array positions map to @p0 through @p10. The UPDATE uses p0 to p7 and p10 only, so
        ' USER_NAME and TGL_INPUT keep the values written by the first INSERT.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dTBELI_d.DateTime, dTBELI_s.DateTime, rbTipe.SelectedIndex.ToString,
                                  txtPelanggan.Text, txtKet.Text, sUserName, Now, txtNota.Text}
        ' The UPDATE runs first. Only when it reports zero affected rows is the header inserted.
        If ExecuteSQLParam("UPDATE TPENGAJUANREFUNDJUALA SET REF=@p0,CABANG=@p1,TGL=@p2,TGL_JUAL_D=@p3,TGL_JUAL_S=@p4,TIPE=@p5,PELANGGAN=@p6,KET=@p7 " &
                           "WHERE NO_NOTA=@p10", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TPENGAJUANREFUNDJUALA(REF,CABANG,TGL,TGL_JUAL_D,TGL_JUAL_S,TIPE,PELANGGAN,KET,USER_NAME,TGL_INPUT,NO_NOTA,ICETAK) " &
                            "VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order. The first failure shows a message, moves focus to the offending
    ''' control and returns False. If an exception occurs, it is reported and the function ends
    ''' without a Return, which yields the Boolean default of False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If
            ' The customer must exist as a KODE in MPELANGGAN, not just be non-empty.
            If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEsc(txtPelanggan.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                End If
                ' The head-office code sTokoPusat is accepted without checking MCABANG.
                If txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" & SqlEsc(txtToko.Text) & "'") Then
                        MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If
            ' Future dates are always rejected, whatever the back-dating setting is.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If
            'JIKA AKTIFKAN TANGGAL MUNDUR DI SYSTEM
            Dim iMundur As Integer = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundur = 1 Then
                ' A setting of 1 becomes 0 days allowed, so only today passes. Because iMundur is
                ' now 0, the block below (iMundur > 1) is skipped.
                iMundur = iMundur - 1
                If bEdit = False Then
                    ' A new record is measured from today. Example: TGL yesterday gives DateDiff
                    ' 1, which is greater than 0, so it is rejected.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbNewLine & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' An edited record is measured from its stored TGL_INPUT rather than from
                    ' today, so reopening an old request later does not make its date invalid.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlEsc(txtNota.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbNewLine & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If
            ' Example: a setting of 3 becomes 2. A new record dated two days ago gives DateDiff 2,
            ' which is not greater than 2, so it passes. Three days ago gives 3 and is rejected.
            If iMundur > 1 Then
                iMundur = iMundur - 1
                If bEdit = False Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Date.Now) > iMundur Then
                        MsgBox("Invalid Periode." & vbNewLine & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, GetFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlEsc(txtNota.Text) & "'", "TGL_INPUT", "")) > iMundur Then
                        MsgBox("Invalid Periode." & vbNewLine & "Tanggal hanya bisa mundur " & iMundur & "hari (H-" & iMundur & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' Ends the current entry. If cmdSimpan is enabled, the user is asked first. In both paths the
    ''' lock on txtNota is released before ClearForm empties it, then the controls are unlocked, the
    ''' buttons restored and the navigation buttons re-enabled.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." & vbNewLine & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' UNLOCKED must run before ClearForm, because it needs the NO_NOTA still in
                ' txtNota.
                UNLOCKED(ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If
        ' The timer and the AutoRefresh indicator are turned off even when the user answers No to
        ' the prompt.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
#Region "TEXTBOX"
    ''' <summary>
    ''' Enter moves focus through the header in this order: nota, ref, date, customer, and then
    ''' either branch or save.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNota.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only when the field is empty. Otherwise
    ''' Enter validates, saves and moves into the grid.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the branch KODE.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                              New Boolean() {True, True, True}, _
                              enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                ' Saving happens only after DataIsValid passes. The grid is then reloaded so it
                ' shows lines for the saved NO_NOTA.
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                ' AGAR CURSOR LANGSUNG KE GD
                '----------------------------
                GridView1.FocusedColumn = GridView1.VisibleColumns(2)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
#End Region
#Region "DATE"
    ''' <summary>
    ''' Up and Down are marked handled, so the arrow keys are not passed on to the date editor.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region "RADIO BUTTON"
    ''' <summary>
    ''' Enter from the type selector goes to the customer field, the same target as Enter from
    ''' dtTgl.
    ''' </summary>
    Private Sub rbTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
#End Region
#Region "LOOK UP EDIT"
    ''' <summary>
    ''' Enter with an empty or unknown customer code opens the customer prompt instead of moving on.
    ''' Enter with a valid code goes to the branch field when bAdaToko is set, or saves straight
    ''' away otherwise.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEsc(txtPelanggan.Text) & "'") Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                              New String() {"Nama", "Kode", "Alamat"}, False, _
                              New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                              New Boolean() {True, True, True}, _
                              enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    ' The prompt query selects NAMA, KODE, AL1, so sValues(1) is the customer
                    ' KODE.
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If Not DataIsValid() Then Exit Sub
                    SimpanData()
                    RefreshGrid(txtNota.Text, "")
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    ' AGAR CURSOR LANGSUNG KE GD
                    '----------------------------
                    GridView1.FocusedColumn = GridView1.VisibleColumns(2)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same customer prompt no matter what the field holds.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, _
                          New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Enter here follows the same rule as the customer field: go to the branch field when bAdaToko
    ''' is set, otherwise validate, save and enter the grid.
    ''' </summary>
    Private Sub dTBELI_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dTBELI_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                If Not DataIsValid() Then Exit Sub
                SimpanData()
                RefreshGrid(txtNota.Text, "")
                GridView1.RefreshData()
                grdGrid.Focus()
                ' AGAR CURSOR LANGSUNG KE GD
                '----------------------------
                GridView1.FocusedColumn = GridView1.VisibleColumns(2)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Key combinations with Ctrl are ignored here, and Enter has no action in this field. Only
        ' Escape is acted on.
        If e.Control = True Then Exit Sub
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Focus returns to the add button each time the form is activated.
    ''' </summary>
    Private Sub frmPengajuanRefundJual_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' A form with no NO_NOTA closes freely. Otherwise any detail line with QTY of zero or less
    ''' blocks closing. When no such line exists, closing goes ahead and the record's lock is
    ''' released.
    ''' </summary>
    Private Sub frmPengajuanRefundJual_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If txtNota.Text = "" Then Exit Sub
        'CEK APAKAH ADA QTY=0
        CELLULAR.sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALB " & _
               "WHERE NO_NOTA='" & SqlEsc(txtNota.Text) & "' AND QTY<=0"
        Dim dsCek As New DataSet
        dsCek = CELLULAR.GetDataSet("TPENGAJUANREFUNDJUALB", CELLULAR.sSQL)
        If dsCek.Tables("TPENGAJUANREFUNDJUALB").Rows.Count > 0 Then
            ' The message names only the first offending line, found in MBARANG by its KLP and
            ' KODE.
            MsgBox("Tidak bisa simpan, karena barang '" & CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlEsc(dsCek.Tables("TPENGAJUANREFUNDJUALB").Rows(0).Item("KLP").ToString) & "' AND KODE='" & SqlEsc(dsCek.Tables("TPENGAJUANREFUNDJUALB").Rows(0).Item("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
            bFormValid = True
            ' Cancelling the close keeps the form open and the lock held, so the user can correct
            ' the quantity.
            e.Cancel = True
        Else
            ' bFormValid is False on a normal close and True when closing was blocked.
            bFormValid = False
            UNLOCKED(ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text)
        End If
    End Sub
End Class
