' Runs a stock count by barcode for one warehouse, with a header row in TSTOCKOPNAMEA and count
' lines in TSTOCKOPNAMEB2 joined by the faktur number. Adding a record assigns a number and opens
' the header fields. The first save, from the toolbar or from Enter in the warehouse or branch
' box, inserts the header and copies the warehouse's positive stock into lines whose physical
' count is zero. Each scanned barcode then raises the count of its line, or adds a line with zero
' system stock, and grid edits are written back at once through the shared adapter. A faktur
' opened for change is locked, and it is unlocked on a later save, on cancel or when the form
' closes, while setTombol switches the toolbar between browsing and editing.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmStockOpname2
    Private bDariForm As Boolean = False
    Private bDariFormKey As Boolean = False
    Private bDariNavigasi As Boolean = False
    Private bTAB(1) As Boolean
    ''' <summary>
    ''' True while the shown faktur already exists in TSTOCKOPNAMEA. DataIsValid uses it to choose
    ''' the date the back-dating limit counts from, and the date box uses it to decide whether Enter
    ''' moves on to the warehouse.
    ''' </summary>
    Private bEdit As Boolean = False
    ''' <summary>
    ''' The grid's data source. RefreshGrid replaces it, along with daTrading and cbTrading, on
    ''' every reload, and SaveGridData writes it back through daTrading, so both must come from the
    ''' same RefreshGrid call.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    Private dtTrading2 As DataTable
    Private daTrading2 As MySqlDataAdapter
    Private cbTrading2 As MySqlCommandBuilder
    Private bPromptGrid As Boolean = False
    Private bPrint As Boolean = False
    Dim iLastRow As Long = 0

    ''' <summary>
    ''' Takes the toolbar icons from the main form's shared image list by fixed index.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7
    End Sub
    ''' <summary>
    ''' True gives browse mode, where only adding and listing are allowed; False gives edit mode,
    ''' with change, delete and save enabled and adding and listing disabled.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck : cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck : cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' Despite its name, passing True makes the header fields and every grid column editable and
    ''' shows the warehouse lookup button; passing False makes them read-only. The faktur box is
    ''' read-only in both cases.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked : dtTgl.Properties.ReadOnly = Not bLocked
        txtGD.Properties.ReadOnly = Not bLocked : txtGD.Properties.Buttons(0).Visible = bLocked
        txtScanBarcode.Properties.ReadOnly = Not bLocked
        For I As Integer = 0 To GridView2.Columns.Count - 1
            GridView2.Columns.Item(I).OptionsColumn.AllowEdit = bLocked
        Next
        ' The new-item row stays hidden, so lines appear only through GetDataT2 and scanning,
        ' never by typing a new grid row.
        GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
    End Sub
    ''' <summary>
    ''' Loading lines for an empty faktur number leaves the grid with no rows while keeping its
    ''' columns. The branch box is not cleared here.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        dtTgl.Text = ""
        lblCetak.Text = ""
        txtGD.Text = ""
        txtScanBarcode.Text = ""
        RefreshGrid("")
    End Sub
    ''' <summary>
    ''' Loads one header by faktur number into the fields, then its lines and branch attributes. If
    ''' no header matches, the form is cleared but bEdit keeps its previous value.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TSTOCKOPNAMEA WHERE NO_FAKTUR='" & sKey & "'"
            Dim Tbl As DataSet = New DataSet
            Tbl = GetDataSet("TSTOCKOPNAMEA", sSQL)
            If Tbl.Tables("TSTOCKOPNAMEA").Rows.Count > 0 Then
                bEdit = True
                txtFaktur.Text = Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("REF").ToString
                dtTgl.DateTime = CDate(Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("TGL"))
                lblCetak.Text = Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("ICETAK").ToString
                txtGD.Text = Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("GD").ToString
                txtToko.Text = Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("CABANG").ToString
                RefreshGrid(txtFaktur.Text)
                ' Change and delete become available, but the buttons' mode otherwise stays as
                ' setTombol last set it.
                cmdUbah.Enabled = True : cmdHapus.Enabled = True
                GetAttributToko(Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' sSearch is appended directly after the faktur condition, so a caller must pass it starting
    ''' with " AND ...".
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            ' Scanned lines get a rising URUT, so the most recently scanned line sorts first.
            ' Lines not yet scanned keep URUT 0 and follow, sorted by name.
            daTrading = New MySqlDataAdapter("SELECT * FROM TSTOCKOPNAMEB2 WHERE NO_FAKTUR='" & sKey & "' " & sSearch & " ORDER BY URUT DESC,NAMA", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl1.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the count lines for a new header from the warehouse's stock. Each item with TRACKING
    ''' '2' and stock above zero becomes one line keyed by its barcode, with the system quantity set
    ''' to that stock and a physical count of 0. Errors are swallowed, so a failed copy leaves the
    ''' header without lines.
    ''' </summary>
    Private Sub GetDataT2()
        Try
            sSQL = "INSERT INTO TSTOCKOPNAMEB2 (NO_FAKTUR,SN,KLP,KODE,NAMA,GD,TRACKING,QTY_SYSTEM,STN,QTY_FISIK,SELISIH,URUT) " & vbCrLf
            ' SELISIH starts equal to the stock because nothing is counted yet. For example, stock
            ' 12 gives QTY_SYSTEM 12, QTY_FISIK 0 and SELISIH 12.
            sSQL = sSQL & "SELECT '" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AS NO_FAKTUR,B.BARCODE AS SN,A.KLP,A.KODE,B.NAMA,A.GD,'2' AS TRACKING,A.STOCK AS QTY,B.SATUAN AS STN,0 AS QTY_FISIK,A.STOCK AS SELISIH,0 AS URUT FROM MGUDANGDETIL A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                    "WHERE B.TRACKING='2' AND A.GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' AND A.STOCK>0 " & vbCrLf
            ExecuteSQL(sSQL)
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows a message, focuses the
    ''' offending box and returns False, and an exception also yields False after its message.
    ''' </summary>
    Private Function DataIsValid() As Boolean
        Try
            ' In trial mode the check counts every header in the table, not only stock counts of
            ' this type.
            If bTrial Then
                Dim Tbl As DataSet = New DataSet
                sSQL = "SELECT COUNT(NO_FAKTUR) AS JUMLAH FROM TSTOCKOPNAMEA"
                Tbl = GetDataSet("TSTOCKOPNAMEA", sSQL)
                If CDbl(Tbl.Tables("TSTOCKOPNAMEA").Rows(0)("JUMLAH")) > 1500 Then
                    MsgBox("Ini adalah program trial. Semua transaksi hanya dibatasi sampai 1500 transaksi saja.")
                    DataIsValid = False : Exit Function
                End If
            End If
            If dtTgl.Text = "" Then
                MsgBox("Tanggal tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus()
                DataIsValid = False : Exit Function
            End If
            If txtGD.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                DataIsValid = False : Exit Function
            ElseIf Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                txtGD.Focus()
                DataIsValid = False : Exit Function
            End If
            ' The branch is checked only when branches are enabled, and the head-office code is
            ' accepted without looking it up in MCABANG.
            If bAdaToko Then
                If txtToko.Text = "" Then
                    MsgBox("Cabang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                    txtToko.Focus() : DataIsValid = False : Exit Function
                Else
                    If txtToko.Text <> sTokoPusat Then
                        If Not bValidFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'") Then
                            MsgBox("Salah pengisian di kolom cabang.", MsgBoxStyle.Information, "Pesan")
                            txtToko.Focus() : DataIsValid = False : Exit Function
                        End If
                    End If
                End If
            End If
            If dtTgl.DateTime > Now Then
                MsgBox("Invalid Periode. Tanggal tidak bisa lebih besar dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                dtTgl.Focus() : DataIsValid = False : Exit Function
            End If
            ' MUNDUR_TGL sets how far back the date may go. Values 0 or below add no limit, 1
            ' allows only the reference day, and n above 1 allows n-1 days back.
            Dim Periode As Integer = CInt(GetFieldValue("MSYSTEM", "", "MUNDUR_TGL", ""))
            If Periode = 1 Then
                ' With MUNDUR_TGL 1, Periode becomes 0, so any date a day or more before the
                ' reference date is refused. The next block is then skipped because Periode is no
                ' longer above 1.
                Periode = Periode - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > Periode Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False : Exit Function
                    End If
                Else
                    ' When the record is being changed, the reference is the faktur's original
                    ' input time rather than today, so re-saving an old faktur is not blocked
                    ' merely by age.
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & txtFaktur.Text & "'", "TGL_INPUT", ""))) > Periode Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal tidak bisa mundur dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False : Exit Function
                    End If
                End If
            End If
            If Periode > 1 Then
                ' For example, MUNDUR_TGL 3 gives Periode 2, so a date two days back is accepted
                ' and three days back is refused.
                Periode = Periode - 1
                If Not bEdit Then
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, Now) > Periode Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & Periode & "hari (H-" & Periode & "), dari tanggal hari ini.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False : Exit Function
                    End If
                Else
                    If DateDiff(DateInterval.Day, dtTgl.DateTime, CDate(GetFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & txtFaktur.Text & "'", "TGL_INPUT", ""))) > Periode Then
                        MsgBox("Invalid Periode." & vbCrLf & "Tanggal hanya bisa mundur " & Periode & "hari (H-" & Periode & "), dari tanggal input faktur.", MsgBoxStyle.Information, "Pesan")
                        dtTgl.Focus()
                        DataIsValid = False : Exit Function
                    End If
                End If
            End If
            DataIsValid = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Abandons the current add or change, asking first only while Save is enabled. It releases the
    ''' faktur lock and returns to browse mode, and header and lines written by an earlier save stay
    ''' in the database.
    ''' </summary>
    Private Sub Batal()
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                    "Apakah perubahan data ingin dibatalkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
                LockedControl(False) : setTombol(True) : ClearForm() : cmdTambah.Focus()
            End If
        Else
            UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
            LockedControl(False) : setTombol(True) : ClearForm() : cmdTambah.Focus()
        End If
    End Sub
    Private Sub txtRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRef.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' In change mode the warehouse is read-only, so Enter stays on the date.
            If Not bEdit Then txtGD.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The prompt's second column is KODE, so sValues(1) holds the branch code.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' An empty branch opens the lookup instead of saving; a filled one is validated and
            ' saved, which inserts the header and its lines the first time.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
                Exit Sub
            End If
            If Not DataIsValid() Then Exit Sub
            SimpanData() : RefreshGrid(txtFaktur.Text)
        ElseIf e.KeyCode = Keys.Escape Then
            Batal()
        End If
    End Sub
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are left out of the lookup. The third column is KODE, hence
        ' sValues(2).
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' An empty or unknown code opens the lookup and stops, so a second Enter is needed to
            ' save with the chosen warehouse.
            If txtGD.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(2)
                End If
                Exit Sub
            End If
            If Not DataIsValid() Then Exit Sub
            SimpanData() : RefreshGrid(txtFaktur.Text)
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Gudang", "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtGD.Text = sValues(2)
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                Batal()
            End If
        End If
    End Sub
    Private Sub frmStockOpname2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmdTambah.Focus()
    End Sub
    Private Sub frmStockOpname2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the lock for whatever faktur is shown, including one that was only viewed.
        If txtFaktur.Text <> "" Then UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
    End Sub
    Private Sub frmStockOpname2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only in browse mode. In edit mode it cancels only when Print
            ' is enabled.
            If cmdTambah.Enabled = True Then
                Me.Close()
            Else
                If cmdCetak.Enabled Then
                    Batal()
                    cmdCetak.Enabled = False
                End If
            End If
        ElseIf e.KeyCode = Keys.F3 Then
            txtScanBarcode.Focus()
        ElseIf e.KeyCode = Keys.F4 Then
            If cmdTambah.Enabled Then cmdTambah.PerformClick()
        ElseIf e.KeyCode = Keys.F5 Then
            If cmdUbah.Enabled Then cmdUbah.PerformClick()
        ElseIf e.KeyCode = Keys.F6 Then
            If cmdHapus.Enabled Then cmdHapus.PerformClick()
        ElseIf e.KeyCode = Keys.F7 Then
            If cmdTabel.Enabled Then cmdTabel.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            If cmdCetak.Enabled Then cmdCetak.PerformClick()
        ElseIf e.KeyCode = Keys.F12 Then
            If cmdSimpan.Enabled Then cmdSimpan.PerformClick()
        ElseIf e.Shift And e.KeyCode = Keys.F1 Then
            If Not bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & txtFaktur.Text & "'") Then Exit Sub
            ShowInfoUserEdit(eJTrans.StockOpname, txtFaktur.Text)
        End If
    End Sub
    Private Sub frmStockOpname2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts read-only in browse mode. Print stays off until a record is loaded or saved.
        LockedControl(False) : cmdTambah.Focus() : SetIconToolbar() : setTombol(True)
        cmdCetak.Enabled = False : lblCetak.Text = ""
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        ' The branch controls are shown only when branches are enabled.
        If bAdaToko Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
    End Sub
    Private Sub cmdTambah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTambah.Click
        ' "T2" is the permission key checked for this form in every toolbar action.
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Tambah, "") Then Exit Sub
        setTombol(False) : cmdUbah.Enabled = False : cmdHapus.Enabled = False
        cmdCetak.Enabled = False
        LockedControl(True) : ClearForm() : bEdit = False
        dtTgl.DateTime = Now : lblCetak.Text = "0"
        ' The number is generated from today's date, set on the line above, so that line must run
        ' first.
        txtFaktur.Text = GetAutoNumber(eJTrans.StockOpname, dtTgl.DateTime, "").ToString
        txtRef.Focus()
    End Sub
    Private Sub cmdBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setTombol(True) : ClearForm() : cmdTambah.Focus()
    End Sub
    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        If cmdSimpan.Enabled Then
            If MsgBox("Data belum tersimpan." & vbCrLf & _
                        "Apakah anda tetap ingin menutup form ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub cmdUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUbah.Click
        ' A True result from LockTransaksi means the faktur may no longer be changed or deleted.
        If LockTransaksi(5, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Ubah, "") Then Exit Sub
        ' Stops if another session holds the faktur; otherwise takes the lock, which Batal, a
        ' later save and FormClosing release.
        If bFakturLocked(eJTrans.StockOpname, txtFaktur.Text) Then Exit Sub Else LOCKED(eJTrans.StockOpname, txtFaktur.Text)
        setTombol(False) : bEdit = True
        cmdCetak.Enabled = False : cmdUbah.Enabled = False : cmdHapus.Enabled = False : cmdTabel.Enabled = False
        ' Warehouse and branch are frozen while changing, because the lines were copied from that
        ' warehouse's stock when the header was first saved.
        LockedControl(True) : txtToko.Enabled = False : txtGD.Properties.ReadOnly = True : txtGD.Properties.Buttons(0).Visible = False
        dtTgl.Focus()
        ' Marks the faktur with the current user and time as soon as change mode starts, before
        ' anything is saved.
        ExecuteSQL("UPDATE TSTOCKOPNAMEA SET LAST_USER_PRINT='" & sUserName & "',LOE='" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "' WHERE NO_FAKTUR='" & txtFaktur.Text & "'")
    End Sub
    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        If Not DataIsValid() Then Exit Sub
        ' For a new header, the save inserts it and its lines but stays in edit mode so scanning
        ' can begin. For an existing one, it updates the header, releases the lock and returns to
        ' browse mode with Print enabled.
        If Not bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & txtFaktur.Text & "'") Then
            SimpanData() : RefreshGrid(txtFaktur.Text)
        Else
            SimpanData()
            UNLOCKED(eJTrans.StockOpname, txtFaktur.Text)
            cmdSimpan.Enabled = False : cmdCetak.Enabled = True : cmdTambah.Enabled = True : cmdTabel.Enabled = True
            cmdHapus.Enabled = True : cmdUbah.Enabled = True : LockedControl(False) : cmdCetak.Focus()
        End If
    End Sub
    Private Sub cmdTabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabel.Click
        ' In multi-branch mode with branches enabled, every header is listed without a type or
        ' branch filter. Without branches, only type '2' for the current branch is listed.
        If bMultiCabang Then
            sSQL = "SELECT NO_FAKTUR AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,CASE WHEN TIPE_GD='0' THEN '1. Semua Gudang' ELSE '2. Per Gudang' END AS TIPE_GD,GD,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT FROM TSTOCKOPNAMEA " & IIf(bAdaToko, "", "WHERE TIPE='2' AND CABANG='" & sToko & "' ")
        Else
            sSQL = "SELECT NO_FAKTUR AS BUKTI,REF,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,CASE WHEN TIPE_GD='0' THEN '1. Semua Gudang' ELSE '2. Per Gudang' END AS TIPE_GD,GD,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT FROM TSTOCKOPNAMEA WHERE TIPE='2' "
            ' In online mode the single-branch list is limited to the current month and year.
            If bONLINE Then sSQL = sSQL & "AND MONTH(TGL)='" & Now.Month & "' AND YEAR(TGL)='" & Now.Year & "' "
        End If

        ' sValues(0) is the BUKTI column, which holds the faktur number passed to RefreshData.
        If ShowPrompt("Prompt Stock Opname", sSQL, "TSTOCKOPNAMEA", _
                                    New String() {"No. Faktur", "Ref", "Tanggal", "Tipe Gudang", "GD", "Cetak", "User", "User Edit"}, CBool(IIf(Not bAdaToko, False, True)), _
                                    New String() {"BUKTI DESC"}, _
                                    New Integer() {150, 100, 100, 120, 80, 60, 150, 150}, _
                                    New Boolean() {True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            RefreshData(sValues(0))
            cmdCetak.Enabled = True : cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHapus.Click
        If LockTransaksi(5, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Hapus, "") Then Exit Sub
        If MsgBox("No Faktur '" & txtFaktur.Text & "' akan di hapus?" & vbCrLf & _
                    "Berikut semua IMEI yang sudah di proses akan ikut terhapus." & vbCrLf & _
                    "Lanjut hapus no faktur ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
            ' Rows in TSTOCKOPNAMEC and the count lines go before the header, so no detail row is
            ' left pointing to a missing header.
            sSQL = "DELETE FROM TSTOCKOPNAMEC WHERE NO_FAKTUR='" & txtFaktur.Text & "'"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM TSTOCKOPNAMEB2 WHERE NO_FAKTUR='" & txtFaktur.Text & "'"
            ExecuteSQL(sSQL)
            sSQL = "DELETE FROM TSTOCKOPNAMEA WHERE NO_FAKTUR='" & txtFaktur.Text & "'"
            ExecuteSQL(sSQL)
            LockedControl(False) : setTombol(True) : ClearForm() : cmdTambah.Focus()
        End If
    End Sub
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        If Not cekPermission(iLevelUser, "T2", eTipeProses.Cetak, "") Then Exit Sub
        ' Only the user named ADMINISTRATOR may print a faktur that LockTransaksi would block.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If LockTransaksi(5, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView2.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message") : Exit Sub
        End If
        If bAdaToko Then
            GetAttributToko(txtToko.Text)
        Else
            GetAttributToko(sToko)
        End If
        ' Centres the print panel on the form. For example, a 1000-pixel-wide form and a 400-pixel
        ' panel give X = 500 - 200 = 300.
        PanelCetak.Location = New Point(CInt((Me.Width / 2) - (PanelCetak.Width / 2)), CInt((Me.Height / 2) - (PanelCetak.Height / 2)))
        PanelCetak.Visible = True
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim sCaption As String = e.Column.Name
        ' ROW_NO2 shows a 1-based position in the data source, so data row 0 reads "1.". A
        ' negative index, used for rows outside the data source, shows the row count instead.
        If sCaption = "ROW_NO2" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                e.DisplayText = GridView2.RowCount.ToString + "."
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Looks up the warehouse name on every change of the code, including each typed character.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub dtTgl_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged

    End Sub
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim NPerusahaan() As String = New String() {"NamaPerusahaan"}
        ' The company name from MSYSTEM reaches the report as the parameter NamaPerusahaan, and
        ' the filter limits the report to the shown faktur.
        Dim VPerusahaan() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        'CETAK LANGSUNG
        ShowReportRibbon(Application.StartupPath & "\Report\FStockOpname2.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", NPerusahaan, VPerusahaan, "Print Stock Opname", True, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim NPerusahaan() As String = New String() {"NamaPerusahaan"}
        Dim VPerusahaan() As String = New String() {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' Same report, filter and paper as the direct-print button, but with the sixth argument
        ' False instead of True.
        ShowReportRibbon(Application.StartupPath & "\Report\FStockOpname2.repx", "[NO_FAKTUR] = '" & txtFaktur.Text & "'", NPerusahaan, VPerusahaan, "Print Stock Opname", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        PanelCetak.Visible = False
    End Sub

    Private Sub GridView2_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView2.ValidateRow
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' Recomputes the difference before the row is committed. For example, system 10 and
        ' counted 8 give SELISIH 2, and counted 12 gives -2.
        Dim value As Double = CDbl(GridView2.GetRowCellValue(e.RowHandle, "QTY_SYSTEM").ToString)
        Dim value2 As Double = CDbl(GridView2.GetRowCellValue(e.RowHandle, "QTY_FISIK").ToString)
        Dim Selisih As Double = value - value2
        GridView2.SetRowCellValue(e.RowHandle, GridView2.Columns("SELISIH"), Selisih)
    End Sub

    Private Sub GridView2_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView2.RowUpdated
        ' Fires once per committed row edit, so each edit reaches the database immediately.
        SaveGridData()
    End Sub
    ''' <summary>
    ''' Posts the open editor and current row, writes dtTrading through the adapter of the last
    ''' RefreshGrid with a freshly built update command, then reloads so sorting by URUT reflects
    ''' the database.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow Then
                Dim cb As MySqlCommandBuilder = New MySqlCommandBuilder(daTrading)
                daTrading.UpdateCommand = cb.GetUpdateCommand
                daTrading.Update(dtTrading)
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtScanBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtScanBarcode.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ScanBarcode(txtScanBarcode.Text)
            txtScanBarcode.Text = ""
            GridControl1.Focus()
            ' After a scan the focus goes to the grid's seventh visible column, so reordering or
            ' hiding columns changes where it lands.
            GridView2.FocusedColumn = GridView2.VisibleColumns(6)
        End If
    End Sub

    ''' <summary>
    ''' Adds one counted unit for a barcode within the current faktur. An existing line is
    ''' incremented; an unknown barcode gets a new line whose item data comes from MBARANG by
    ''' barcode.
    ''' </summary>
    Private Sub ScanBarcode(BARCODE As String)
        If BARCODE = "" Then Exit Sub
        BARCODE = MySqlHelper.EscapeString(BARCODE)
        Try
            ' Each scan takes the highest URUT of the faktur plus one, so it sorts to the top. For
            ' example, lines with URUT 0, 0 and 3 give 4 to the next scan.
            Dim iUrut As Double = CDbl(GetFieldValue("TSTOCKOPNAMEB2", "NO_FAKTUR='" & txtFaktur.Text & "'", "MAX(URUT)", "")) + 1
            If bValidFieldValue("TSTOCKOPNAMEB2", "NO_FAKTUR='" & txtFaktur.Text & "' AND SN='" & BARCODE & "'") Then
                ' MySQL applies single-table UPDATE assignments left to right, so SELISIH uses the
                ' count already raised. For example, system 5 and counted 2 become counted 3 with
                ' SELISIH 2.
                sSQL = "UPDATE TSTOCKOPNAMEB2 SET QTY_FISIK=QTY_FISIK+1,URUT='" & iUrut & "',SELISIH=QTY_SYSTEM-QTY_FISIK WHERE NO_FAKTUR='" & txtFaktur.Text & "' AND SN='" & BARCODE & "'"
                ExecuteSQL(sSQL)
            Else
                ' A barcode not copied from stock starts at system 0 and counted 1, so its SELISIH
                ' is -1, and it is booked to the form's warehouse.
                sSQL = "INSERT INTO TSTOCKOPNAMEB2 (NO_FAKTUR,SN,KLP,KODE,NAMA,GD,TRACKING,QTY_SYSTEM,STN,QTY_FISIK,SELISIH,URUT) VALUES (" & vbCrLf
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(txtFaktur.Text) & "','" & BARCODE & "','" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "BARCODE='" & BARCODE & "'", "KLP", "").ToString) & "','" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "BARCODE='" & BARCODE & "'", "KODE", "").ToString) & "',"
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "BARCODE='" & BARCODE & "'", "NAMA", "").ToString) & "','" & MySqlHelper.EscapeString(txtGD.Text) & "','2',0,'" & MySqlHelper.EscapeString(GetFieldValue("MBARANG", "BARCODE='" & BARCODE & "'", "SATUAN", "").ToString) & "',1,-1,'" & iUrut & "')"
                ExecuteSQL(sSQL)
            End If
            RefreshGrid(txtFaktur.Text)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Error")
        End Try


    End Sub

    ''' <summary>
    ''' Saves the header as a count by barcode (TIPE '2'): the first save inserts it with the
    ''' creating user and time and lists the warehouse's stock of items tracked by quantity
    ''' (GetDataT2), which scanning then counts; a later save updates it with the editing user and
    ''' time.
    ''' </summary>
    Private Sub SimpanData()
        ' Parameters bind in order from @p0: faktur, ref, date, branch, warehouse, user and now.
        ' The branch is the typed one when branches are enabled, otherwise the session's sToko.
        If bValidFieldValue("TSTOCKOPNAMEA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            ExecuteSQLParam("UPDATE TSTOCKOPNAMEA SET REF=@p1,TGL=@p2,CABANG=@p3,GD=@p4,USER_EDIT=@p5,TGL_EDIT=@p6 WHERE NO_FAKTUR=@p0",
                            txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtGD.Text, sUserName, Now)
        Else
            ' TIPE_GD '1' marks the count as per warehouse, and ICETAK starts at 0. GetDataT2 runs
            ' only on this insert, so re-saving never copies the stock again.
            ExecuteSQLParam("INSERT INTO TSTOCKOPNAMEA(NO_FAKTUR,REF,TGL,CABANG,TIPE_GD,GD,TIPE,ICETAK,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,'1',@p4,'2',0,@p5,@p6)",
                            txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtGD.Text, sUserName, Now)
            GetDataT2()
        End If
    End Sub

End Class
