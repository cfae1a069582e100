' Edits a voucher kept as one header row in TGANTIUANGA and detail rows in TGANTIUANGB, whose
' NILAI_RETUR total is written back to the header as NETTO. Enter moves the user through the
' header fields. The last field (the branch field when bAdaToko is set) runs DataIsValid, then
' SimpanData, then RefreshGrid, and then puts focus in the detail grid, so the header row exists
' before any detail is typed. RefreshData loads a stored voucher into the same controls. Batal and
' FormClosing call UNLOCKED to release the voucher number held under eJTrans.GantiUang.
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModulGlobal
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient

Partial Public Class frmGantiUangPelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Resets the header controls and empties the grid.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        rbTipe.SelectedIndex = 0
        dTBELI_d.Text = ""
        dTBELI_s.Text = ""
        txtNoPengajuan.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""

        ' txtFaktur is already empty here, so the NETTO update inside RefreshGrid targets voucher
        ' number '' rather than the voucher that was on screen.
        RefreshGrid("", "")
    End Sub
    ''' <summary>
    ''' Writes the header to TGANTIUANGA: the first save of a new voucher inserts it (print count 0
    ''' and the creating user), every later save updates it. NETTO is kept by RefreshGrid.
    ''' </summary>
    Private Sub SimpanData()
        ' One array serves both statements. The UPDATE binds @p0–@p5 and @p7, so @p5 becomes
        ' USER_EDIT there. The INSERT also binds @p6 (Now) as TGL_INPUT, and @p5 becomes
        ' USER_NAME. The branch is the typed one only when bAdaToko is set; otherwise it is the
        ' global sToko.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, txtPelanggan.Text, txtKet.Text, sUserName, Now, txtFaktur.Text}
        If ExecuteSQLParam("UPDATE TGANTIUANGA SET REF=@p0,CABANG=@p1,TGL=@p2,PELANGGAN=@p3,KET=@p4,USER_EDIT=@p5 WHERE NO_FAKTUR=@p7", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TGANTIUANGA(REF,CABANG,TGL,PELANGGAN,KET,USER_NAME,TGL_INPUT,NO_FAKTUR,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Loads one header by voucher number and fills the controls, the lock label, the detail grid
    ''' and the branch attributes. An unknown number clears the form instead.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Dim result As DataSet
        Try
            sSQL = "SELECT * FROM TGANTIUANGA WHERE NO_FAKTUR='" & EscapeSql(sKey) & "'"
            result = New DataSet
            result = GetDataSet("TGANTIUANGA", sSQL)
            If result.Tables("TGANTIUANGA").Rows.Count > 0 Then
                txtFaktur.Text = (result.Tables("TGANTIUANGA").Rows(0)("NO_FAKTUR").ToString)
                txtRef.Text = (result.Tables("TGANTIUANGA").Rows(0)("REF").ToString)
                txtToko.Text = (result.Tables("TGANTIUANGA").Rows(0)("CABANG").ToString)
                dtTgl.DateTime = (result.Tables("TGANTIUANGA").Rows(0)("TGL"))

                txtPelanggan.Text = (result.Tables("TGANTIUANGA").Rows(0)("PELANGGAN").ToString)
                txtKet.Text = (result.Tables("TGANTIUANGA").Rows(0)("KET").ToString)
                lblCetak.Text = (result.Tables("TGANTIUANGA").Rows(0)("ICETAK").ToString)

                ' When LockTransaksi returns True, the lblLocked label is shown for this voucher
                ' and date.
                If LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' Reloads the details and recomputes the stored NETTO for the loaded number,
                ' because txtFaktur has just been set to it.
                RefreshGrid(txtFaktur.Text, "")
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                ' Passes the stored branch code, not the on-screen text, to GetAttributToko.
                GetAttributToko(result.Tables("TGANTIUANGA").Rows(0)("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the warehouse lookup used by the grid. MGUDANG rows whose TIPE is '1' are excluded,
    ''' and a null TIPE counts as '0', so those rows stay.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            ' The trailing space lets each later fragment start directly with AND.
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' Without multi-branch, rows are filtered per user only when the MSYSTEM MLOGIN_GD
            ' setting is "0" and the user has no MLOGIN_GD row with GD='SG'. In that case only the
            ' warehouses listed for the user remain.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSql(sUserName) & "')"
                    End If
                End If
            Else
                ' With multi-branch, warehouses are limited to one branch: the typed branch when
                ' bAdaToko is set, else sToko.
                If bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & EscapeSql(txtToko.Text) & "' "
                Else
                    sSQL = sSQL & "AND CABANG='" & EscapeSql(sToko) & "' "
                End If
            End If
            Dim result As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)

            da.Fill(result, "GD")
            Dim src As New BindingSource(result, "GD")
            ' Clearing first keeps repeated calls from stacking duplicate GD/NAMA columns.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = src
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 100, "Gudang"))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            ' Typing autocompletes against column 0, the warehouse code.
            repLookGD.SearchMode = SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the detail rows into the shared daTrading/dtTrading pair and then refreshes the header
    ''' NETTO. sSearch is pasted raw into the WHERE clause, so it must be empty or start with a
    ''' space and AND.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Dim dblT As Double

        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TGANTIUANGB WHERE NO_FAKTUR='" & EscapeSql(sKey) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives INSERT, UPDATE and DELETE commands from this SELECT, so
            ' edits to dtTrading can later be written back through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Restores the focus to the row index kept in iLastRow after the reload.
            GridView1.FocusedRowHandle = iLastRow
            'hitung netto
            dblT = GetFieldValue("TGANTIUANGB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "IFNULL(SUM(NILAI_RETUR),0)", "")
            'DO UPDATE SQL
            ExecuteSQL("UPDATE TGANTIUANGA SET NETTO=" & dblT.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks every header rule in order and stops at the first failure, showing a message and
    ''' focusing the bad field. An exception shows its message and reaches End Function, which
    ''' returns the Boolean default False.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Dim iMundurTgl As Integer
        Const MAX_TRIAL As Double = 1500
        Try
            If bTrial Then
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TGANTIUANGA"
                Dim result As New DataSet
                result = GetDataSet("TGANTIUANGA", sSQL)
                ' The count covers all headers. At exactly 1500 the check still passes; from 1501
                ' on, every save is refused.
                If CDbl(result.Tables("TGANTIUANGA").Rows(0)("JUMLAH")) > MAX_TRIAL Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai " & MAX_TRIAL & " transaksi saja.")
                    Return False
                End If
            End If

            ' The sales reference is optional, but any value given must exist in TJUALA.
            If txtNoPengajuan.Text = "" Then
                'berarti pesanan masuk. ga perlu diisi no faktur
            Else
                If bValidFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(txtNoPengajuan.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom Dari Penjualan.", MsgBoxStyle.Information, "Pesan")
                    txtNoPengajuan.Focus()
                    Return False
                End If
            End If
            If txtPelanggan.Text = "" Then
                MsgBox("Pelanggan tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            Else
                ' This check only needs the code to exist in MPELANGGAN. The Enter handler on this
                ' field also requires AKTIF=1.
                If bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom Pelanggan.", MsgBoxStyle.Information, "Pesan")
                    txtPelanggan.Focus()
                    Return False
                End If
            End If

            'CABANG
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus()
                    Return False
                Else
                    ' The head-office code sTokoPusat is accepted without looking it up in
                    ' MCABANG.
                    If txtToko.Text <> sTokoPusat Then
                        If bValidFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' The comparison includes the time of day, so only a moment after the current time is
            ' rejected.
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                Return False
            End If

            ' MUNDUR_TGL sets how far back the date may go. A value of 0 or below skips both
            ' blocks, so there is no limit. A new voucher is measured from today, and an edited
            ' one from its stored TGL_INPUT.
            iMundurTgl = GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", "")
            If iMundurTgl = 1 Then
                ' A setting of 1 becomes 0, so only the same calendar day passes. This also drops
                ' the value below 2, which keeps the next block from running.
                iMundurTgl = iMundurTgl - 1
                If bEdit = False Then 'jika bukan mode edit
                    ' DateDiff by day counts calendar-date changes, so any time yesterday gives 1,
                    ' which is above 0 and is rejected.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            If iMundurTgl > 1 Then
                ' The setting N allows N-1 days. For example, 3 gives 2: a date two days back
                ' passes, and a date three days back is rejected.
                iMundurTgl = iMundurTgl - 1
                If bEdit = False Then 'jika bukan mode edit
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'", "TGL_INPUT", "")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > iMundurTgl Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & iMundurTgl & "hari (H-" & iMundurTgl & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Abandons the current entry: it releases the voucher lock, resets the controls and buttons,
    ''' clears the form and re-enables record browsing.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            ' The confirmation is asked only while saving is still possible. Choosing No keeps the
            ' entry, but the timer below is reset either way.
            If MsgBox("Data belum tersimpan." & vbCrLf & "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.GantiUang, txtFaktur.Text)
                LockedControl(False)
                setTombol(True)
                ClearForm()
                cmdTambah.Focus()
                cmdPrev.Enabled = True
                cmdNext.Enabled = True
            End If
        Else
            UNLOCKED(eJTrans.GantiUang, txtFaktur.Text)
            LockedControl(False)
            setTombol(True)
            ClearForm()
            cmdTambah.Focus()
            cmdPrev.Enabled = True
            cmdNext.Enabled = True
        End If

        ' Runs on every path, including when the user answers No, so auto refresh is always
        ' switched off.
        Timer1.Enabled = False
        AutoRefresh.Visible = False
    End Sub
    ''' <summary>
    ''' Enter moves through the header: voucher number, reference, date, customer. Escape cancels,
    ''' from the reference field onward.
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
    ''' F1, or Enter on an empty field, opens the branch picker. sValues(1) is KODE because the
    ''' query selects NAMA, KODE, AL1 in that order.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = ModulGlobal.sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = ModulGlobal.sValues(1)
                End If
            Else
                ' A filled branch is the last header field, so Enter here validates, saves the
                ' header, reloads the details and moves into the grid.
                If DataIsValid() = True Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    ' Focus goes to the grid's second visible column, index 1.
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1) 'fokus di kolom qty
                Else
                    Exit Sub
                End If
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Up and Down are marked as handled, so the date editor does not act on them.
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
    ''' <summary>
    ''' The type selector skips straight to the customer field.
    ''' </summary>
    Private Sub rbTipe_KeyDown(sender As Object, e As KeyEventArgs) Handles rbTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Both the button and F1 open the same sales-invoice picker. sValues(0) is the BUKTI column,
    ''' which is the TJUALA voucher number. The fifth argument evaluates to bAdaToko.
    ''' </summary>
    Private Sub txtNoPengajuan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNoPengajuan.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ModulGlobal.ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtNoPengajuan.Text = ModulGlobal.sValues(0)
        End If
    End Sub
    Private Sub txtNoPengajuan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoPengajuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
            If ModulGlobal.ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak"}, IIf(bAdaToko = False, False, True), New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtNoPengajuan.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the picker whenever the code is empty or is not an active customer. The picker
    ''' lists only AKTIF=1 rows, and sValues(1) is KODE.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or bValidFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "' AND AKTIF=1") = False Then
                If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = ModulGlobal.sValues(1)
                End If
            Else
                ' A valid customer ends the header when there is no branch field. With a branch
                ' field, saving is left to the branch's Enter handler.
                If bAdaToko Then
                    txtToko.Focus()
                Else
                    If DataIsValid() = True Then
                        SimpanData()
                        RefreshGrid(txtFaktur.Text)
                        GridView1.RefreshData()
                        grdGrid.Focus()
                        GridView1.FocusedColumn = GridView1.VisibleColumns(1) 'fokus di kolom qty
                    Else
                        Exit Sub
                    End If
                End If
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = ModulGlobal.sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Same Enter rule as a valid customer: go to the branch field, or validate and save when there
    ''' is none.
    ''' </summary>
    Private Sub dTBELI_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dTBELI_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                If DataIsValid() = True Then
                    SimpanData()
                    RefreshGrid(txtFaktur.Text)
                    GridView1.RefreshData()
                    grdGrid.Focus()
                    GridView1.FocusedColumn = GridView1.VisibleColumns(1) 'fokus di kolom qty
                Else
                    Exit Sub
                End If
            End If

        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    ''' <summary>
    ''' Keys pressed with Ctrl held are ignored. Enter does nothing so the field can hold line
    ''' breaks, and Escape cancels.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.Control = False Then
            If e.KeyCode = Keys.Enter Then
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every time the form is activated, focus returns to the add button.
    ''' </summary>
    Private Sub frmGantiUangPelanggan_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    ''' <summary>
    ''' Releases the lock on the shown voucher when the form closes. An empty voucher number is
    ''' skipped.
    ''' </summary>
    Private Sub frmGantiUangPelanggan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If txtFaktur.Text <> "" Then
            UNLOCKED(eJTrans.GantiUang, txtFaktur.Text)
        End If
    End Sub
End Class
