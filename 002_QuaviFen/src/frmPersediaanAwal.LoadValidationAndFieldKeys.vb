' Drives a data-entry form for an opening-stock document. Header fields come from
' TPERSEDIAANAWALA, detail rows from TPERSEDIAANAWALB (shown in grdGrid), and each detail row's
' serial lines from TPERSEDIAANAWALC (shown in GridControl1), matched on the detail RECNUM.
' LockedControl switches the form between viewing and editing, and ClearForm resets the header and
' reloads both grids. Pressing Enter moves focus from one header field to the next. At the last
' header field, DataIsValid must pass before SimpanData saves and the detail grid is reloaded.
' Cancelling (Batal) or closing the form first requires CekQtyNol to pass, and only then is the
' document lock released through UNLOCKED.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string before escaping. Every quoted value built into SQL in
    ''' this form goes through here.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Passing True opens the header fields and the grid for editing, and False makes them
    ''' read-only. txtFaktur and the two name fields stay read-only either way. txtToko is also
    ''' disabled when the flag is False, not just made read-only.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked

        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked

        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons.Item(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked

        ' Each grid column's AllowEdit follows the flag, so no cell can be edited while viewing.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        ' The new-item row appears at the bottom only in edit mode, so rows cannot be appended
        ' while a document is only being viewed.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom

        End If

        txtSearch.Properties.ReadOnly = Not bLocked

        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""

        ' Reloads the detail grid with an empty document key. Through RefreshGrid, this also
        ' reloads the serial grid.
        RefreshGrid("", "")
    End Sub

    ''' <summary>
    ''' Fills the header from the first matching row and then loads its detail rows. If no row
    ''' matches, the form is cleared, but the Ubah and Hapus buttons keep whatever state they had. A
    ''' null TGL makes CDate throw, and the Catch reports it.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TPERSEDIAANAWALA WHERE NO_FAKTUR='" + SqlEsc(sKey) + "'"
            Dim cnData As New DataSet
            cnData = GetDataSet("TPERSEDIAANAWALA", sSQL)
            If cnData.Tables("TPERSEDIAANAWALA").Rows.Count > 0 Then
                txtFaktur.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("REF").ToString
                txtToko.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("CABANG").ToString
                dtTgl.DateTime = CDate(cnData.Tables("TPERSEDIAANAWALA").Rows(0)("TGL"))
                txtSupp.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("SUPP").ToString
                txtKet.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("KET").ToString
                lblCetak.Text = cnData.Tables("TPERSEDIAANAWALA").Rows(0)("ICETAK").ToString
                ' txtFaktur has just been set from the row, so the grid is loaded with the stored
                ' document number.
                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                Call GetAttributToko(cnData.Tables("TPERSEDIAANAWALA").Rows(0)("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the warehouse lookup used in the grid. Warehouses with TIPE '1' are excluded, and a
    ''' null TIPE counts as '0', so those are kept. A user named ADMINISTRATOR (any case) sees every
    ''' warehouse. Example: user "kasir", single branch, MSYSTEM.MLOGIN_GD = "0", and no GD='SG' row
    ''' in MLOGIN_GD, so the list is cut to the warehouses listed for "kasir".
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlEsc(sUserName) & "'") Then 'admin outlet punya semua 
                                sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlEsc(sUserName) & "')"
                            End If
                        End If
                    End If
                Else
                    ' In multi-branch mode, the list is narrowed to warehouses of the current
                    ' branch sToko, but only when bAdaToko is False.
                    If Not bAdaToko Then
                        sSQL += "AND CABANG='" & SqlEsc(sToko) & "' "
                    End If
                End If
            End If
            Dim dtMaster As New DataSet
            Dim daMaster As New MySqlDataAdapter(sSQL, CN)
            daMaster.Fill(dtMaster, "GD")
            ' The lookup both stores and displays the warehouse code. Typing searches the first
            ' column, which is the code.
            Dim bsGD = New BindingSource(dtMaster, "GD")

            repLookGD.Columns.Clear()
            repLookGD.DataSource = bsGD
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450

            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With

            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoSearch
            repLookGD.AutoSearchColumnIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Grid 1"
    ''' <summary>
    ''' Each call builds a new adapter, command builder and table, so any unsaved edits in the
    ''' previous dtTrading are dropped. sSearch is appended as raw SQL after the key filter, so it
    ''' must be empty or start with a connector such as AND.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" + SqlEsc(sKey) + "' " + sSearch + " ORDER BY RECNUM", CN)

            ' The command builder lets daTrading generate its insert, update and delete commands
            ' from the SELECT * query.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            grdGrid.DataSource = dtTrading

            ' Restores focus to the row index kept in iLastRow, so the serial grid below follows
            ' the same row after a reload.
            GridView1.FocusedRowHandle = CInt(iLastRow)

            Try
                ' If no row is focused, or its RECNUM is null, ToString throws and the inner Catch
                ' loads the serial grid with an empty key instead.
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Grid 2"
    ''' <summary>
    ''' Works the same way as RefreshGrid, but for the serial lines of one detail row. The key is
    ''' that row's RECNUM, not the document number.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            da2Trading = New MySqlDataAdapter("SELECT * FROM TPERSEDIAANAWALC WHERE RECNUM_BARANG='" + SqlEsc(sRecnumBarang) + "' ORDER BY RECNUM", CN)

            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)

            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs the checks in order. The first failure shows a message, focuses the field at fault and
    ''' returns False. If an exception is raised, the message is shown and the function falls
    ''' through to its default result, False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Dim cnData As New DataSet
        Try
            'jika softlock TRIAL true, maka tidak bisa simpan transaksi lebih dari 1500
            If bTrial Then
                ' With 1500 documents already stored, the count is not above 1500, so one more
                ' save still passes.
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TPERSEDIAANAWALA"
                cnData = GetDataSet("TPERSEDIAANAWALA", sSQL)
                If CDbl(cnData.Tables("TPERSEDIAANAWALA").Rows(0)("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    Return False
                End If
            End If

            If txtSupp.Text = "" Then
                MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If
            ' Only checks that the supplier code exists. Unlike txtSupp_KeyDown, it does not
            ' require AKTIF=1.
            If Not bValidFieldValue("MSUPPLIER", "KODE='" + SqlEsc(txtSupp.Text) + "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Pesan")
                txtSupp.Focus()
                Return False
            End If

            If bAdaToko = True Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                ElseIf txtToko.Text <> sTokoPusat Then
                    If Not bValidFieldValue("MCABANG", "KODE='" + SqlEsc(txtToko.Text) + "'") Then
                        MsgBox("Salah pengisian di kolom toko.", MsgBoxStyle.Information, "Pesan")
                        txtToko.Focus()
                        Return False
                    End If
                End If
            End If


            ' Compares the full date and time with Now, so any later moment today also fails.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If


            ' MUNDUR_TGL sets how far back the date may go. A value that is not numeric makes CInt
            ' throw, which reaches the Catch and returns False. A value of 0 or below skips both
            ' date checks.
            Dim iDay As Integer
            iDay = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))

            ' A setting of 1 becomes 0, so any date before today (a day difference of 1 or more)
            ' is rejected. Because iDay is now 0, the next block is skipped.
            If iDay = 1 Then
                iDay -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iDay Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    ' When editing, the limit is counted back from the document's stored TGL_INPUT
                    ' rather than from today.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" + SqlEsc(txtFaktur.Text) + "'", "TGL_INPUT", ""))) > iDay Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            ' Example: a setting of 3 becomes 2. A date three days back gives a DateDiff of 3,
            ' which is above 2, so it is rejected, and the message reports H-2.
            If iDay > 1 Then
                iDay -= 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iDay Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iDay & "hari (H-" & iDay & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" + SqlEsc(txtFaktur.Text) + "'", "TGL_INPUT", ""))) > iDay Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iDay & "hari (H-" & iDay & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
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
    ''' When Simpan is enabled, the user must confirm before the document is unlocked and the form
    ''' cleared. Answering No keeps the edit but still runs the timer lines at the end. A failed
    ''' CekQtyNol exits before them, leaving the document locked and the form in edit mode.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled = True Then
            If MsgBox("Data belum tersimpan." + vbCrLf + "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

                'cek karena kalo batal,pengurangan saldo harus bawa jumlah awal
                If Not CekQtyNol() Then Exit Sub

                UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            ' If nothing is being edited, the lock is released and the form reset with no
            ' confirmation and no quantity check.
            UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub

    ''' <summary>
    ''' Enter moves through the header in order: txtFaktur, txtRef, dtTgl, then txtSupp. From
    ''' txtSupp it goes to txtToko when bAdaToko is set, otherwise it saves.
    ''' </summary>
    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtRef_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch picker. sValues(1) is KODE, the second column of the prompt
    ''' query. Enter on an empty field opens the picker; otherwise it validates, saves and moves to
    ''' the grid.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                If Not DataIsValid() Then Exit Sub

                ' SimpanData runs only after DataIsValid passes. The grid is then reloaded so it
                ' shows the saved document's rows.
                SimpanData()
                RefreshGrid(txtFaktur.Text)
                GridView1.RefreshData()

                grdGrid.Focus()
                ' Moves entry to the second visible column, which requires the grid to have at
                ' least two visible columns.
                GridView1.FocusedColumn = GridView1.VisibleColumns.Item(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.Down Then
            ' Up and Down are marked handled so the date editor does not act on them.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Or is not short-circuit, so bValidFieldValue runs even when the field is empty. An
            ' empty, unknown or inactive code opens the picker, which lists only active suppliers.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" + SqlEsc(txtSupp.Text) + "' AND AKTIF=1") Then

                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                ' With branches in use, the save is left to Enter in txtToko, so the branch is
                ' entered before validation.
                If bAdaToko = True Then
                    txtToko.Focus()
                Else
                    If Not DataIsValid() Then Exit Sub

                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()

                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns.Item(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER WHERE AKTIF=1", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 350}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        ' Ctrl key combinations are ignored. Enter does nothing here, and Escape cancels through
        ' Batal.
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub

    Private Sub frmPersediaanAwal_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the form always puts focus on the Tambah
        ' button.
        cmdTambah.Focus()
    End Sub

    Private Sub frmPersediaanAwal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' If a document is loaded, closing is cancelled when any of its stored rows has no
        ' quantity. Otherwise its lock is released. If the form holds no document number, nothing
        ' is unlocked.
        If txtFaktur.Text <> "" Then
            'cek karena kalo ditinggal,pengurangan saldo harus bawa jumlah awal
            If Not CekQtyNol() Then e.Cancel = True : Exit Sub
            UNLOCKED(eJTrans.PersediaanBarang, txtFaktur.Text)

        End If

    End Sub


    ''' <summary>
    ''' Checks the stored detail rows, not unsaved grid edits, for any QTY at or below zero. The
    ''' first such row is named through MBARANG, looked up by KLP and KODE. A database error also
    ''' returns False, so Batal and closing stay blocked until the query succeeds.
    ''' </summary>
    Private Function CekQtyNol() As Boolean
        Try
            Dim cnData As New DataSet
            sSQL = "SELECT * FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND QTY<=0"
            cnData = GetDataSet("TPERSEDIAANAWALB", sSQL)
            If cnData.Tables("TPERSEDIAANAWALB").Rows.Count > 0 Then
                MsgBox("Tidak bisa simpan, karena barang '" & GetFieldValue("MBARANG", "KLP='" & SqlEsc(cnData.Tables("TPERSEDIAANAWALB").Rows(0)("KLP").ToString) & "' AND KODE='" & SqlEsc(cnData.Tables("TPERSEDIAANAWALB").Rows(0)("KODE").ToString) & "'", "NAMA", "").ToString & "' tidak ada Qty.", MsgBoxStyle.Information, "Pesan")
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try


    End Function
End Class
