' Runs a point-of-sale screen where a sale header in TPOS2A carries lines in TPOS2B. Tambah
' inserts the header, RefreshData shows it and picks the grid for its type, and lines are typed as
' a barcode or IMEI into the grid's new-item row. That row passes through FocusedColumnChanged,
' ValidateRow and RowUpdated, which saves it and settles its cost, serial status and stock.
' DeleteBarang and cmdHapus_Click reverse those same effects. lblInvoice, lblStatus and lblTipe
' act as the shared state every query and check reads, so RefreshGrid needs lblInvoice set before
' it runs. setTombol and LockedControl decide which commands and edits are open.
Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Partial Public Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Joins barcode goods that have stock in the POS warehouse with serials still in stock, adds
    ''' the brand name from MKLPBARANG, and fills table "SN" of a local DataSet; a failure is shown
    ''' in a message box.
    ''' </summary>
    Private Sub aSetLookUpBarang()
        Try
            sSQL = "SELECT TBA.NAMA,MKLPBARANG.NAMA AS MERK,TBA.SN,TBA.TIPE,TBA.HARGA,TBA.BUKTI,TBA.KLP,TBA.KODE,TBA.STOCK FROM (" & vbCrLf
            ' Barcode branch: only goods with a non-empty barcode and TRACKING '2', with STOCK
            ' read from MGUDANGDETIL for the warehouse code stored in MSYSTEM.GD9.
            sSQL = sSQL & "SELECT A.BARCODE AS SN,A.NAMA,'Barcode' AS TIPE,A.HJUAL AS HARGA,'-' AS BUKTI,A.KLP,A.KODE,B.STOCK AS STOCK FROM MBARANG A INNER JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE B.GD='" & MySqlHelper.EscapeString(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "' AND A.BARCODE<>'' AND A.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' IMEI branch: each serial with MK 'M' counts as one unit and brings its own HARGA and
            ' BUKTI.
            sSQL = sSQL & "SELECT A.SN AS SN,B.NAMA,'Imei' AS TIPE,A.HARGA,A.BUKTI,A.KLP,A.KODE,1 AS STOCK FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.MK='M') TBA " & vbCrLf
            ' An inner join, so goods whose KLP has no row in MKLPBARANG drop out of the list.
            sSQL = sSQL & "INNER JOIN MKLPBARANG ON TBA.KLP=MKLPBARANG.KODE " & vbCrLf
            Dim dsLookUp As New DataSet
            Dim adapter As MySqlDataAdapter
            Dim bSource As BindingSource
            adapter = New MySqlDataAdapter(sSQL, CN)
            adapter.Fill(dsLookUp, "SN")
            bSource = New BindingSource(dsLookUp, "SN")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SetIconToolbar()

    End Sub
   
    ''' <summary>
    ''' True is the idle state, where only Tambah is open; False is a sale on screen, where Ubah,
    ''' Hapus, Print and Bayar open and Tambah closes.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)        
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdPrint.Enabled = Not bCheck
        cmdBayar.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' True opens both grids for entry, adds the bottom new-item row where barcodes are typed, and
    ''' enables the line buttons; False makes every column read-only and removes that row.
    ''' </summary>
    Public Sub LockedControl(ByVal bLocked As Boolean)
        Dim iNo As Integer
        ' One index taken from GridView1's column count also addresses GridView2, so GridView2
        ' must have at least as many columns.
        For iNo = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iNo).OptionsColumn.AllowEdit = bLocked
            GridView2.Columns(iNo).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            cmdDeleteBarang.Enabled = False
            cmdEditBarang.Enabled = False
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            cmdDeleteBarang.Enabled = True
            cmdEditBarang.Enabled = True
        End If

    End Sub
    Private Sub LockedHeader(ByVal bLocked As Boolean)
       
    End Sub
    ''' <summary>
    ''' lblInvoice is blanked before RefreshGrid runs, so the grids reload for an empty invoice
    ''' number and lblTotal is recomputed from what they hold.
    ''' </summary>
    Public Sub ClearForm()
        lblInvoice.Text = ""
        lblTgl.Text = ""
        lblStatus.Text = ""
        lblCetak.Text = ""
        lblTotal.Text = "0.00"
        lblPelanggan.Text = ""
        lblTipe.Text = ""
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' Shows the header whose INV equals sKey, or clears the form when none matches; a null sKey is
    ''' searched as an empty string.
    ''' </summary>
    Public Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TPOS2A WHERE INV='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"

            Dim dsData As New DataSet
            dsData = GetDataSet("TPOS2A", sSQL)

            If dsData.Tables("TPOS2A").Rows.Count > 0 Then
                lblInvoice.Text = dsData.Tables("TPOS2A").Rows(0).Item("INV").ToString
                ' TGL must hold a date, because CDate on DBNull throws and the handler below
                ' reports it.
                lblTgl.Text = CDate(dsData.Tables("TPOS2A").Rows(0).Item("TGL")).ToString("dd/MM/yyyy HH:mm")

                lblStatus.Text = dsData.Tables("TPOS2A").Rows(0).Item("STATUS").ToString
                ' Shows the print count as, for example, "2x".
                lblCetak.Text = dsData.Tables("TPOS2A").Rows(0).Item("ICETAK").ToString & "x"
                lblPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(dsData.Tables("TPOS2A").Rows(0).Item("PELANGGAN").ToString) & "'", "NAMA", "").ToString
                ' The type code picks the visible grid: 1 and 3 use grdGrid, 2 uses grdGrid2.
                ' ViewAktif and the price choice in ValidateRow both follow from this. Any other
                ' code leaves the label and grid visibility as they were.
                Select Case dsData.Tables("TPOS2A").Rows(0).Item("TIPE").ToString
                    Case "1"
                        lblTipe.Text = "1.RETAIL"
                        grdGrid.Visible = True
                        grdGrid2.Visible = False
                    Case "2"
                        lblTipe.Text = "2.GROSIR"
                        grdGrid.Visible = False
                        grdGrid2.Visible = True
                    Case "3"
                        lblTipe.Text = "3.MEMBER"
                        grdGrid.Visible = True
                        grdGrid2.Visible = False
                End Select
                ' Runs after lblInvoice is set, because RefreshGrid selects lines by that label.
                RefreshGrid()
                ' A loaded sale always starts read-only; Tambah and cmdUbah_Click open it for
                ' entry afterwards.
                LockedControl(False)
                GetAttributToko("00")
            Else
                ' An unknown invoice number empties the screen instead of leaving the previous
                ' sale shown.
                ClearForm()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of the invoice in lblInvoice into both grids (grdGrid for retail and member,
    ''' grdGrid2 for wholesale) and shows their summed TOTAL in lblTotal.
    ''' </summary>
    Public Sub RefreshGrid()
        Try
            ' The lines are ordered by RECNUM so they appear in entry order, which the ROW_NO
            ' column then numbers.
            daRetail = New MySqlDataAdapter("SELECT * FROM TPOS2B WHERE INV=@INV ORDER BY RECNUM", CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@INV", lblInvoice.Text)
            ' The command builder derives the INSERT, UPDATE and DELETE commands from this SELECT;
            ' RowUpdated later saves through them with daRetail.Update.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail

            ' The second adapter runs a clone of the same select with the same @INV value, so both
            ' tables hold the same lines and each grid saves through its own adapter.
            daRetail2 = New MySqlDataAdapter(daRetail.SelectCommand.Clone())
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            grdGrid2.DataSource = dtRetail2

            ' The total comes from dtRetail alone, since both tables hold the same rows. Compute
            ' returns DBNull when there are no lines, which shows as "0.00"; lines of 15000 and
            ' 2500 show "17,500.00".
            Dim oTotal As Object = dtRetail.Compute("SUM(TOTAL)", "")
            lblTotal.Text = CDbl(If(IsDBNull(oTotal), 0, oTotal)).ToString("#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a sale from frmPOS2Tambah: a new invoice of type iTipe (1 retail, 2 wholesale,
    ''' 3 member) for the customer and salesman given is stored with status INPUT, shown, and
    ''' opened for its lines.
    ''' </summary>
    Public Sub Tambah(ByVal sPelanggan As String, ByVal sSalesman As String, ByVal iTipe As Integer)
        ' The number comes from the POS2 auto-numbering at the current time. The header is stored
        ' with STATUS 'INPUT', which cmdTambah_Click checks once the dialog closes.
        Dim sInv As String = GetAutoNumber(eJTrans.POS2, Now, "").ToString
        ExecuteSQLParam("INSERT INTO TPOS2A(INV,TGL,PELANGGAN,SALESMAN,TIPE,STATUS,USER_NAME) VALUES(@p0,@p1,@p2,@p3,@p4,'INPUT',@p5)",
                        sInv, Now, sPelanggan, sSalesman, iTipe.ToString, sUserName)
        ' RefreshData leaves the lines locked, so unlocking must follow it and not come before.
        RefreshData(sInv)
        setTombol(False)
        LockedControl(True)
    End Sub

    ''' <summary>
    ''' Removes the focused line of the grid shown from the sale being entered, after a
    ''' confirmation, and recounts that item's stock; goods without serials get their cost
    ''' consumption reversed as frmPOS does, and a serial its last status.
    ''' </summary>
    Private Sub DeleteBarang()
        ' Lines can be removed only while a sale is open for entry; a sale opened from the table
        ' keeps Tambah enabled, so Ubah must come first.
        If cmdTambah.Enabled Then Exit Sub
        Dim view As GridView = If(grdGrid2.Visible, GridView2, GridView1)
        ' The new-item row holds no stored line, so there is nothing to delete.
        If view.RowCount < 1 OrElse view.IsNewItemRow(view.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang " & view.GetRowCellValue(view.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        Dim sKLP As String = view.GetRowCellValue(view.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = view.GetRowCellValue(view.FocusedRowHandle, "KODE").ToString
        ' The grid is not reloaded until RefreshGrid at the end, so the focused row's cells can
        ' still be read after this DELETE.
        ExecuteSQLParam("DELETE FROM TPOS2B WHERE RECNUM=@p0", view.GetRowCellValue(view.FocusedRowHandle, "RECNUM"))
        ' TRACKING '2' gives back the cost taken for QTY units; TRACKING '1' rebuilds the serial's
        ' last status now that this line is gone.
        If view.GetRowCellValue(view.FocusedRowHandle, "TRACKING").ToString = "2" Then ProsesHPP_T2Edit(CDbl(view.GetRowCellValue(view.FocusedRowHandle, "QTY")), sKLP, sKode)
        If view.GetRowCellValue(view.FocusedRowHandle, "TRACKING").ToString = "1" Then UpdateStatusAkhirSN(view.GetRowCellValue(view.FocusedRowHandle, "SN").ToString)
        ' The stock is recounted for shop sToko after the line is gone, so the removed quantity is
        ' no longer counted.
        ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, sKLP, sKode)
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' The till opens idle: no sale, the lines locked, the shop's name from MSYSTEM and the user
    ''' in the status bar. Timer1 keeps the clock.
    ''' </summary>
    Private Sub frmPOS2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ClearForm()
        setTombol(True)
        ' cmdTable is outside setTombol, so it stays open even while the till is idle.
        cmdTable.Enabled = True
        LockedControl(False)
        lblPerusahaan.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        lblAlamat.Text = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN", "").ToString
        lblAlamat2.Text = GetFieldValue("MSYSTEM", "", "ALAMAT_PERUSAHAAN2", "").ToString
        lblUser.Text = sUserName
        ' The server name comes from the saved application settings under section "Database", key
        ' "Server".
        lblServer.Text = GetSetting(sID & CL, "Database", "Server", "")
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The first line is a 12-hour clock with AM/PM; the second is day, abbreviated month and
        ' year.
        lblTglJam.Text = Now.ToString("hh:mm tt") & vbCrLf & Now.ToString("dd MMM yyyy")
    End Sub

    Private Sub frmPOS2_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' When idle, focus goes to Tambah; otherwise it goes to the grid of the sale's type, so
        ' scanned codes go straight into the new-item row.
        If cmdTambah.Enabled Then cmdTambah.Focus() Else ViewAktif.GridControl.Focus()
    End Sub

    ''' <summary>The function keys of the buttons' captions (F4 Tambah ... F10 Bayar); Escape leaves.</summary>
    Private Sub frmPOS2_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Dim cmd As DevExpress.XtraEditors.SimpleButton = Nothing
        Select Case e.KeyCode
            Case Keys.F4 : cmd = cmdTambah
            Case Keys.F5 : cmd = cmdUbah
            Case Keys.F6 : cmd = cmdHapus
            Case Keys.F7 : cmd = cmdTable
            Case Keys.F8 : cmd = cmdPrint
            Case Keys.F9 : cmd = cmdBatal
            Case Keys.F10 : cmd = cmdBayar
            Case Keys.Escape : cmd = cmdExit
        End Select
        ' A disabled button ignores its key, and the key is marked handled only when a click is
        ' performed.
        If cmd IsNot Nothing AndAlso cmd.Enabled Then
            e.Handled = True
            cmd.PerformClick()
        End If
    End Sub

    ''' <summary>The grid of the sale's type: grdGrid2 for wholesale, grdGrid for retail and member.</summary>
    Private ReadOnly Property ViewAktif As GridView
        Get
            Return If(grdGrid2.Visible, GridView2, GridView1)
        End Get
    End Property

    Private Sub cmdTambah_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTambah.Click
        ' The dialog is prepared with 1 and shown modally; the sale itself is created when the
        ' dialog calls Tambah.
        frmPOS2Tambah.PilihTipePelanggan(1)
        frmPOS2Tambah.ShowDialog(Me)
        ' lblStatus reads INPUT after the dialog when a sale in entry is on screen, as Tambah
        ' leaves it.
        If lblStatus.Text = "INPUT" Then ViewAktif.GridControl.Focus()
    End Sub

    ''' <summary>A sale found in the table (F7) opens for its lines again while it is not paid.</summary>
    Private Sub cmdUbah_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUbah.Click
        ' STATUS 'BAYAR' marks a paid sale, which stays read-only.
        If lblStatus.Text = "BAYAR" Then
            MsgBox("Invoice " & lblInvoice.Text & " sudah dibayar.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        setTombol(False)
        LockedControl(True)
        ViewAktif.GridControl.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the sale on screen with its lines: each line's stock is recounted, the cost taken by
    ''' goods without serials is given back and each serial's last status is rebuilt.
    ''' </summary>
    Private Sub cmdHapus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHapus.Click
        If lblInvoice.Text = "" Then Exit Sub
        If MsgBox("Invoice " & lblInvoice.Text & " akan di hapus?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        ' The lines are read before the rows are deleted, so cost, serials and stock can still be
        ' settled per line afterwards.
        Dim ds As DataSet = GetDataSetParam("TPOS2B", "SELECT KLP,KODE,QTY,TRACKING,SN FROM TPOS2B WHERE INV=@p0", lblInvoice.Text)
        ExecuteSQLParam("DELETE FROM TPOS2B WHERE INV=@p0", lblInvoice.Text)
        ExecuteSQLParam("DELETE FROM TPOS2A WHERE INV=@p0", lblInvoice.Text)
        ' This loop runs after both DELETEs, so the serial status rebuild and the stock recount no
        ' longer see this sale.
        For Each row As DataRow In ds.Tables("TPOS2B").Rows
            If row("TRACKING").ToString = "2" Then ProsesHPP_T2Edit(CDbl(row("QTY")), row("KLP").ToString, row("KODE").ToString)
            If row("TRACKING").ToString = "1" Then UpdateStatusAkhirSN(row("SN").ToString)
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, row("KLP"), row("KODE"))
        Next
        ClearForm()
        setTombol(True)
        LockedControl(False)
    End Sub

    Private Sub cmdTable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTable.Click
        ' ShowPrompt returns True when a row is picked and leaves the chosen values in sValues;
        ' the first value is BUKTI, the invoice number. The list is sorted newest number first.
        If ShowPrompt("Prompt Penjualan Retail", "SELECT A.INV AS BUKTI,DATE_FORMAT(A.TGL,'%d/%m/%Y %H:%i') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.TOTAL,A.STATUS,A.USER_NAME FROM TPOS2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE",
                      "TPOS2A", {"Invoice", "Tanggal", "Pelanggan", "Total", "Status", "User"}, True, {"BUKTI DESC"}, {150, 120, 200, 100, 80, 100}, {True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.POS2, "", "") Then
            RefreshData(sValues(0))
            ' Tambah is re-enabled so a new sale can start from here, and Bayar stays closed for a
            ' paid sale; the lines remain locked as RefreshData left them.
            setTombol(False)
            cmdTambah.Enabled = True
            cmdBayar.Enabled = lblStatus.Text <> "BAYAR"
        End If
    End Sub

    Private Sub cmdBatal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBatal.Click
        ' Only the screen is dropped; the header and each saved line are already in the database,
        ' because RowUpdated writes every line at once.
        ClearForm()
        setTombol(True)
        LockedControl(False)
    End Sub

    Private Sub cmdBayar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBayar.Click
        ' Pending cell edits are committed first; if the current row fails validation, payment
        ' does not open.
        ViewAktif.CloseEditor()
        If Not ViewAktif.UpdateCurrentRow() Then Exit Sub
        ' The count uses dtRetail, which holds the same lines as dtRetail2 after every
        ' RefreshGrid.
        If dtRetail.Rows.Count = 0 Then
            MsgBox("Tidak ada barang yang dibeli.", MsgBoxStyle.Information, "Pesan")
            Exit Sub
        End If
        frmPOS2Bayar.ShowDialog(Me)
    End Sub

    ''' <summary>The receipt of the sale on screen again, on the screen (a paid sale is reprinted from its table).</summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        If lblInvoice.Text = "" Then Exit Sub
        ' Single quotes in the number are doubled for the report filter. The paid and change
        ' amounts print without decimals, so 50000 shows as "50,000".
        ShowReportRibbon(Application.StartupPath & "\Report\FPOS2.repx", "[INV] = '" & lblInvoice.Text.Replace("'", "''") & "'",
                         {"NamaPerusahaan", "AL1", "AL2", "Telp", "sFooter", "lblBayar", "lblKembali"},
                         {lblPerusahaan.Text, lblAlamat.Text, lblAlamat2.Text, GetFieldValue("MSYSTEM", "", "TELP_PERUSAHAAN", "").ToString, GetFieldValue("MSYSTEM", "", "FOOTER_POS", "").ToString,
                          CDbl(GetFieldValue("TPOS2A", "INV='" & MySqlHelper.EscapeString(lblInvoice.Text) & "'", "BAYAR", "")).ToString("#,##0"),
                          CDbl(GetFieldValue("TPOS2A", "INV='" & MySqlHelper.EscapeString(lblInvoice.Text) & "'", "KEMBALI", "")).ToString("#,##0")},
                         "Print Struct Penjualan", bPrint, True, "", "", Nothing, Nothing, eJTrans.POS2, lblInvoice.Text, True, dtRetail.Rows.Count, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' The picture control closes the form the same way the Exit button does.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click, PictureEdit5.Click
        Close()
    End Sub

    Private Sub cmdDeleteBarang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDeleteBarang.Click
        ' Lines are removed through the same checks as DeleteBarang, including its confirmation.
        DeleteBarang()
    End Sub

    Private Sub cmdHargaBarang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdHargaBarang.Click
        ' The price check opens modally over the till.
        frmCekHargaBarcode.ShowDialog(Me)
    End Sub

    ''' <summary>The stock of the goods in the POS warehouse (MSYSTEM.GD9), looked up by name.</summary>
    Private Sub cmdStockBarang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStockBarang.Click
        ' Read-only lookup sorted by name; the picked row is not used here.
        ShowPrompt("Stock Barang", "SELECT A.NAMA,A.BARCODE,B.STOCK,A.HJUAL FROM MBARANG A INNER JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE B.GD='" &
                   MySqlHelper.EscapeString(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "'", "MBARANG", {"Nama Barang", "Barcode", "Stock", "Harga"}, True, {"NAMA"},
                   {300, 150, 80, 100}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")
    End Sub

    Private Sub cmdSetingBonus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetingBonus.Click
        ' The bonus settings open modeless, so the till stays usable while they are open.
        frmPOS2SetingBonus.Show(Me)
    End Sub

    Private Sub cmdSetingPOS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetingPOS.Click
        ' The POS settings open modally, unlike the bonus settings.
        frmPOS2Setting.ShowDialog(Me)
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText, GridView2.CustomColumnDisplayText
        ' Numbering uses the list source index plus one, so the third line shows "3."; a row with
        ' no list index, such as the new-item row, shows the view's RowCount instead.
        If e.Column.Name = "ROW_NO" OrElse e.Column.Name = "ROW_NO2" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, CType(sender, GridView).RowCount).ToString & "."
    End Sub

    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException, GridView2.InvalidRowException
        ' ValidateRow already shows its own message and cancels the row, so the grid's error
        ' dialog is suppressed.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>Leaving the barcode cell of the new line takes the line in at once.</summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged, GridView2.FocusedColumnChanged
        Dim view As GridView = CType(sender, GridView)
        ' Leaving the SN cell of the new row commits it, which starts ValidateRow and then
        ' RowUpdated without the user moving rows.
        If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "SN" AndAlso view.IsNewItemRow(view.FocusedRowHandle) Then view.UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' A line is a barcode or an IMEI typed in the new row: an IMEI in stock (STATUS_SN MK 'M')
    ''' that this sale does not hold yet, or the barcode of goods without serials with stock in the
    ''' POS warehouse (MSYSTEM.GD9). The line takes one unit at the selling price of the sale's type
    ''' (HJUAL retail, HJUAL2 wholesale, HJUAL3 member).
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow, GridView2.ValidateRow
        Dim view As GridView = CType(sender, GridView)
        ' Stored lines are not checked again; only the new-item row is looked up.
        If Not view.IsNewItemRow(e.RowHandle) Then Exit Sub
        Dim sSN As String = view.GetRowCellValue(e.RowHandle, "SN").ToString.Trim
        Dim sGD As String = GetFieldValue("MSYSTEM", "", "GD9", "").ToString
        ' One query tries both kinds of code: an in-stock serial, which carries its own warehouse,
        ' or an active barcode item, which gets warehouse GD9 through @p1. Only the first row
        ' returned is used.
        Dim ds As DataSet = GetDataSetParam("BARANG", "SELECT A.KLP,A.KODE,A.GD,1 AS TRACKING FROM STATUS_SN A WHERE A.SN=@p0 AND A.MK='M' UNION ALL " &
                                            "SELECT KLP,KODE,@p1,2 FROM MBARANG WHERE BARCODE=@p0 AND BARCODE<>'' AND TRACKING='2' AND AKTIF=1", sSN, sGD)
        Dim sPesan As String = ""
        ' An empty entry is rejected before the lookup result is considered.
        If sSN = "" Then
            sPesan = "Barcode/Imei tidak boleh kosong."
        ElseIf ds Is Nothing OrElse ds.Tables("BARANG").Rows.Count = 0 Then
            sPesan = "Barang dengan barcode/imei '" & sSN & "' tidak ditemukan."
        End If
        If sPesan = "" Then
            Dim row As DataRow = ds.Tables("BARANG").Rows(0)
            Dim sKLP As String = row("KLP").ToString, sKode As String = row("KODE").ToString
            ' A serial can appear only once per invoice; barcode goods may repeat as separate
            ' one-unit lines.
            If row("TRACKING").ToString = "1" AndAlso bValidFieldValue("TPOS2B", "INV='" & MySqlHelper.EscapeString(lblInvoice.Text) & "' AND SN='" & MySqlHelper.EscapeString(sSN) & "'") Then
                sPesan = "Imei '" & sSN & "' sudah ada di invoice ini."
            ElseIf row("TRACKING").ToString = "2" AndAlso GetStock(sKLP, sKode, sGD) < 1 Then
                sPesan = "Persedian tidak mencukupi." & vbCrLf & "Sisa persediaan " & GetStock(sKLP, sKode, sGD) & " untuk Gudang " & sGD & "."
            Else
                Dim dsBarang As DataSet = GetDataSetParam("MBARANG", "SELECT NAMA,SATUAN,HJUAL,HJUAL2,HJUAL3 FROM MBARANG WHERE KLP=@p0 AND KODE=@p1", sKLP, sKode)
                Dim brg As DataRow = dsBarang.Tables("MBARANG").Rows(0)
                ' The first character of lblTipe picks the price: "2.GROSIR" uses HJUAL2,
                ' "3.MEMBER" uses HJUAL3, and anything else uses HJUAL.
                Dim dHarga As Double = CDbl(brg(If(lblTipe.Text.StartsWith("2"), "HJUAL2", If(lblTipe.Text.StartsWith("3"), "HJUAL3", "HJUAL"))))
                Dim oKolom() As String = {"INV", "KLP", "KODE", "NAMA", "GD", "HARGA", "QTY", "SATUAN", "DISC", "NILAI_DISC", "TOTAL", "TRACKING", "INPOS_BARANG", "INPOS_SN", "HPP"}
                ' QTY is 1, the discount is 0 and TOTAL equals the price, so an HJUAL2 of 45000
                ' gives HARGA and TOTAL of 45000. HPP starts at 0 and is set in RowUpdated.
                Dim oNilai() As Object = {lblInvoice.Text, sKLP, sKode, brg("NAMA"), row("GD"), dHarga, 1, brg("SATUAN"), 0, 0, dHarga, row("TRACKING"), GetINPOS(sKLP & "." & sKode),
                                          If(row("TRACKING").ToString = "1", GetINPOS(sSN), ""), 0}
                For i As Integer = 0 To oKolom.Length - 1
                    view.SetRowCellValue(e.RowHandle, oKolom(i), oNilai(i))
                Next
                ' A valid row leaves here; every other path falls through to the rejection below.
                Exit Sub
            End If
        End If
        ' The row is rejected, the reason is shown, and the new row is cancelled so the typed code
        ' is discarded.
        e.Valid = False
        MsgBox(sPesan, MsgBoxStyle.Information, "Pesan")
        view.CancelUpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' The line is written to TPOS2B; goods without serials take their cost (HPP, FIFO), an IMEI's
    ''' last status becomes this sale, and the item's stock is recounted.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated, GridView2.RowUpdated
        Dim view As GridView = CType(sender, GridView)
        ' The cell values and the new-row flag are read before anything else, because both the
        ' error path and the final step replace the table.
        Dim sKLP As String = view.GetRowCellValue(e.RowHandle, "KLP").ToString, sKode As String = view.GetRowCellValue(e.RowHandle, "KODE").ToString
        Dim sSN As String = view.GetRowCellValue(e.RowHandle, "SN").ToString, sTracking As String = view.GetRowCellValue(e.RowHandle, "TRACKING").ToString
        Dim bBaru As Boolean = view.IsNewItemRow(e.RowHandle)
        Try
            ' Each grid saves through its own adapter and table, so the inserted row goes to
            ' TPOS2B once.
            If view Is GridView2 Then daRetail2.Update(dtRetail2) Else daRetail.Update(dtRetail)
        Catch ex As Exception
            ' On a failed save the grid is reloaded from the database, which drops the unsaved
            ' line.
            MsgBox(ex.Message)
            RefreshGrid()
            Exit Sub
        End Try
        If bBaru Then
            ' The new line's RECNUM is taken as the highest RECNUM on this invoice, which is the
            ' row just inserted.
            Dim sRecnum As String = GetFieldValue("TPOS2B", "INV='" & MySqlHelper.EscapeString(lblInvoice.Text) & "'", "MAX(RECNUM)", "").ToString
            If sTracking = "2" Then
                ' The cost of one unit is consumed and stored on the line as HPP.
                ExecuteSQLParam("UPDATE TPOS2B SET HPP=@p0 WHERE RECNUM=@p1", ProsesHPP_T2(1, sKLP, sKode), sRecnum)
            Else
                ' A serial's last status is rebuilt so it now reflects this sale.
                UpdateStatusAkhirSN(sSN)
            End If
            ' The stock is recounted for the item after the line is saved.
            ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, sKLP, sKode)
        End If
        ' A reload shows the stored RECNUM and HPP and recomputes the total.
        RefreshGrid()
    End Sub
End Class
