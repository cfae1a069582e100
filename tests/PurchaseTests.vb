' Drives the program's purchase and payables windows the way a user does and checks the rows they
' write and the pages they print. Layar supplies the shared moves: opening a window from the main
' menu, opening a grid cell's editor, picking rows in lists and prompts, querying rows, and
' finding printed text. PurchaseTests adds a supplier, two items, a warehouse, payment types and a
' cash balance once, then starts the program. Before each test it sets both default warehouses and
' makes a fresh Dialogs, and after each test it disposes the windows and that Dialogs. Dialog
' handlers and answers are always registered on d before the click or key that opens the dialog.
' Beli, Bayar, Retur and ReturService build the documents that later tests look up, pay, return or
' settle.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' What the purchase and finance tests add to App to work the program's windows as a user: grid
''' cells, the program's prompts, the rows a job wrote and the pages it printed.
''' </summary>
Friend Module Layar
    ''' <summary>
    ''' Integer.MinValue + 1 is the handle that DevExpress grids give the new-item row, so focusing
    ''' it starts a new line.
    ''' </summary>
    Public Const BarisBaru As Integer = Integer.MinValue + 1

    ''' <summary>The main window's menu item of that name, clicked; the window it opened.</summary>
    Public Function Menu(Of T As Form)(ByVal sItem As String) As T
        ' The program is started only when its main window is not open, so calls within a run
        ' reuse one instance. DirectCast throws if the item opens a window of another type.
        If App.FindForm(Of frmUtama)() Is Nothing Then App.Start()
        Return DirectCast(App.OpenFromMenu(sItem), T)
    End Function

    ''' <summary>Lets the program work its messages for a while.</summary>
    Public Sub Tunggu(Optional ByVal ms As Integer = 200)
        ' Pumps the message queue every 10 ms until the deadline. This lets the program's timers,
        ' Load handlers and posted messages run on this STA thread, which Thread.Sleep alone would
        ' block.
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Opens the editor of a grid cell as a click does and returns it.</summary>
    Public Function Sel(ByVal view As GridView, ByVal iRow As Integer, ByVal sField As String) As BaseEdit
        ' Sets the row first, then the column, then starts editing on the grid's inner
        ' DataGridView. The result is whatever ActiveEditor holds afterwards, so it is Nothing if
        ' no editor opened.
        view.FocusedRowHandle = iRow
        view.FocusedColumn = view.Columns.ColumnByFieldName(sField)
        view.GridControl.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Return view.ActiveEditor
    End Function

    ''' <summary>Picks the row of a list whose column holds the value and confirms it.</summary>
    Public Sub Pilih(ByVal view As GridView, ByVal sField As String, ByVal sValue As String, ByVal ok As SimpleButton)
        ' Only the first matching row is focused. If no row matches, the focus stays where it was
        ' and OK is clicked anyway.
        For i = 0 To view.RowCount - 1
            If view.GetRowCellValue(i, sField).ToString = sValue Then view.FocusedRowHandle = i : Exit For
        Next
        ok.PerformClick()
    End Sub

    ''' <summary>
    ''' Picks a row of the program's prompt (frmPrompt) and confirms it with its OK button. The prompt's
    ''' Load lets messages run before it reads its rows, so a timer waits for the row without holding
    ''' that Load up; a row that does not come within 20 s closes the prompt unpicked.
    ''' </summary>
    Public Sub PilihPrompt(ByVal f As frmPrompt, ByVal sField As String, ByVal sValue As String)
        ' A Windows Forms timer fires on the UI thread, so its Tick can touch the prompt's grid.
        ' It polls every 50 ms until the 20-second deadline.
        Dim t As New Timer With {.Interval = 50}
        Dim dSampai As Date = Now.AddSeconds(20)
        AddHandler t.Tick, Sub()
                               ' The row counts as found only when the prompt is still open, the
                               ' column exists and some row's value, as a string, equals sValue.
                               Dim bAda = Not f.IsDisposed AndAlso f.GridView1.Columns.ColumnByFieldName(sField) IsNot Nothing AndAlso
                                   Enumerable.Range(0, f.GridView1.RowCount).Any(Function(i) CStr(f.GridView1.GetRowCellValue(i, sField)) = sValue)
                               ' Keeps waiting while the row has not been found, the deadline has
                               ' not passed and the prompt is still open.
                               If Not bAda AndAlso Now < dSampai AndAlso Not f.IsDisposed Then Return
                               ' Past this point the timer is disposed, so each call ends in one
                               ' pick, one close, or nothing at all if the prompt was closed by
                               ' something else.
                               t.Dispose()
                               If bAda Then
                                   Pilih(f.GridView1, sField, sValue, f.SimpleButton1)
                               ElseIf Not f.IsDisposed Then
                                   f.Close()
                               End If
                           End Sub
        t.Start()
    End Sub

    Public Function Baris(ByVal sSql As String, ByVal ParamArray oNilai() As Object) As DataTable
        Return GetDataSetParam("T", sSql, oNilai).Tables(0)
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when there are no rows. Callers such
    ''' as Stock turn Nothing into 0 with If.
    ''' </summary>
    Public Function Nilai(ByVal sSql As String, ByVal ParamArray oNilai() As Object) As Object
        Dim dt = Baris(sSql, oNilai)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>The folder the program prints into during the tests.</summary>
    Public ReadOnly Property FolderCetak As String
        Get
            ' One folder per process under the temp path keeps concurrent runs apart. Every read
            ' sets the environment variable and creates the folder; CreateDirectory does nothing
            ' if the folder already exists.
            Dim s = IO.Path.Combine(IO.Path.GetTempPath(), "quavifen-print-" & Process.GetCurrentProcess().Id)
            Environment.SetEnvironmentVariable("QUAVIFEN_PRINT_DIR", s)
            IO.Directory.CreateDirectory(s)
            Return s
        End Get
    End Property

    ''' <summary>
    ''' A new purchase (T3) from the supplier with a line of the item group, picked from the item prompt;
    ''' the serial dialog that the line opens is filled by isiSerial and closed. Not saved.
    ''' </summary>
    Public Function BarisBeli(ByVal d As Dialogs, ByVal sSupp As String, ByVal sKlp As String, ByVal isiSerial As Action(Of frmNewSN)) As frmPembelian
        ' Registering the item prompt and serial handlers before clicking the NAMA button lets
        ' them answer the dialogs that the click opens. The item prompt picks the first row of the
        ' group sKlp.
        Dim p = Menu(Of frmPembelian)("T3")
        App.Click(p.cmdTambah)
        App.TypeInto(p.txtSupp, sSupp)
        App.PressKey(p.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", sKlp, pb.cmdOK))
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    isiSerial(sn)
                                    sn.Close()
                                End Sub)
        ' The first button of the new-item row's NAMA editor opens the item prompt.
        Dim ed = DirectCast(Sel(p.GridView1, BarisBaru, "NAMA"), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        ' The waits around UpdateCurrentRow let the dialogs and the row's own processing finish.
        ' The tests below read TBELIB and TBELIC right after this returns, without cmdSimpan.
        Tunggu()
        p.GridView1.UpdateCurrentRow()
        Tunggu()
        Return p
    End Function

    ''' <summary>The text of the report preview that opened last.</summary>
    Public Function Pratinjau() As String
        ' Returns the preview opened last in OpenForms order, or "" when no preview is open.
        Dim f = Application.OpenForms.OfType(Of frmReportRibbon)().LastOrDefault()
        Return If(f Is Nothing, "", f.PrintControl1.Text)
    End Function

    ''' <summary>Closes the windows a test opened: the main window's children and the report previews.</summary>
    Public Sub TutupJendela()
        ' ToList takes a copy first, because disposing a form removes it from OpenForms while the
        ' loop runs.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.IsMdiChild OrElse TypeOf x Is frmReportRibbon).ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>The text of the last pages printed from the layout of that name.</summary>
    Public Function Cetakan(ByVal sLayout As String) As String
        ' Printed pages are files named after the layout plus "_*.txt". The newest by write time
        ' is read, and "" is returned when there is none.
        Dim f = IO.Directory.GetFiles(FolderCetak, sLayout & "_*.txt").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).LastOrDefault()
        Return If(f Is Nothing, "", IO.File.ReadAllText(f))
    End Function
End Module

''' <summary>Purchasing and payables, as the users work them from the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PurchaseTests
    ''' <summary>
    ''' Created new in Buka and disposed in Tutup, so handlers and answers from one test do not
    ''' carry into the next.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Data()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AL2,TELP,FAX,AKTIF,TERM,HUTANG) VALUES ('PF1','Supplier PF','Jl. Pasar 1','','021-1','',1,30,1)")
        ' PFH costs 1,000,000 and is bought with serials in the tests; PFA costs 50,000 and is
        ' bought without them.
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,HBELI,AKTIF) VALUES ('PFH','00001','Ponsel PF','','1','UNIT',1000000,1),('PFA','00001','Charger PF','','2','PCS',50000,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('PFG','00','Gudang PF')")
        ' Z7 is the cash that payments draw on, and Z6 serves as the down payment type.
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('Z7','Kas PF','1'),('Z6','Uang Muka PF','6')")
        ' The cash that the payments are made from.
        ExecuteSQLParam("INSERT INTO TKAS (JFORM,NO_FAKTUR,TGL,TIPE_BAYAR,NILAI) VALUES ('1','PF-KAS-AWAL',NOW(),'Z7',50000000)")
        ' A cash entry of 50,000,000 under Z7 gives the payments funds to draw on.
        ExecuteSQLParam("INSERT INTO TKASDETIL (JFORM,NO_FAKTUR,PERINCIAN,NILAI,TGL_INPUT) VALUES ('1','PF-KAS-AWAL','Modal',50000000,NOW())")
        ' Reading FolderCetak sets the print folder variable in this process before App.Start runs
        ' the program.
        Dim x = FolderCetak
        App.Start()
    End Sub

    <SetUp>
    Public Sub Buka()
        ' Both default warehouses are set to PFG before each test, and Stock reads PFG.
        ExecuteSQLParam("UPDATE MSYSTEM SET GD1='PFG',GD2='PFG'")
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        ' The windows are closed before the Dialogs is disposed.
        TutupJendela()
        d.Dispose()
    End Sub

    Private Shared Function Stock(ByVal sKlp As String) As Double
        ' Reads item 00001 of the group in warehouse PFG. A missing row reads as 0.
        Return CDbl(If(Nilai("SELECT STOCK FROM MGUDANGDETIL WHERE KLP=@p0 AND KODE='00001' AND GD='PFG'", sKlp), 0))
    End Function

    ''' <summary>A purchase invoice: header, one serial-tracked line with the serials scanned in, saved.</summary>
    Private Function Beli(ByVal sKlp As String, ByVal ParamArray sSerial() As String) As String
        ' Each serial is typed and confirmed with Enter. With no serials, as for PFA, the dialog
        ' is just closed.
        Dim p = BarisBeli(d, "PF1", sKlp, Sub(sn)
                                              For Each s In sSerial
                                                  App.TypeInto(sn.txtSerial, s)
                                                  App.PressKey(sn.txtSerial, Keys.Enter)
                                              Next
                                          End Sub)
        App.Click(p.cmdSimpan)
        ' The invoice number is read after the save.
        Return p.txtFaktur.Text
    End Function

    <Test>
    Public Sub PurchaseInvoiceBooksSerialsStockAndDebt()
        Dim dStock = Stock("PFH")
        ' Two serials at 1,000,000 give QTY 2 and NETTO 2,000,000, and the stock in PFG rises by
        ' 2.
        Dim sFaktur = Beli("PFH", "35PF0000000011", "35PF0000000012")

        Dim b = Baris("SELECT A.NETTO,A.SUPP,B.QTY,B.TOTAL FROM TBELIA A JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@p0", sFaktur)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("QTY"), [Is].EqualTo(2))
        Assert.That(b.Rows(0)("NETTO"), [Is].EqualTo(2000000))
        ' Each scanned serial gets one incoming ('M') STATUS_SN row with the invoice as its proof.
        Assert.That(Nilai("SELECT COUNT(*) FROM STATUS_SN WHERE BUKTI=@p0 AND MK='M' AND GD='PFG'", sFaktur), [Is].EqualTo(2))
        Assert.That(Stock("PFH"), [Is].EqualTo(dStock + 2))

        Dim p = App.FindForm(Of frmPembelian)()
        ' The print buttons are clicked in this order before the page is read. The amount is
        ' expected with comma grouping, as "2,000,000".
        App.Click(p.cmdCetak)
        App.Click(p.SimpleButton13)
        App.Click(p.SimpleButton2)
        App.Click(p.SimpleButton5)
        Assert.That(Cetakan("FPembelian"), [Does].Contain(sFaktur).And.Contain("35PF0000000012").And.Contain("2,000,000"))
    End Sub

    <Test>
    Public Sub ARangeOfSerialsIsBookedIntoAPurchaseLine()
        Dim dStock = Stock("PFH")
        Dim p = BarisBeli(d, "PF1", "PFH", Sub(sn)
                                              ' F7 opens the range entry. Prefix 35PFR with the
                                              ' range 201 to 203 gives 35PFR201, 35PFR202 and
                                              ' 35PFR203.
                                              App.PressKey(sn.txtSerial, Keys.F7)
                                              App.TypeInto(sn.txtPrefiksRange, "35PFR")
                                              App.TypeInto(sn.txtDariRange, "201")
                                              App.TypeInto(sn.txtSampaiRange, "203")
                                              App.Click(sn.SimpleButton2)
                                          End Sub)
        Dim sFaktur = p.txtFaktur.Text
        Assert.That(Baris("SELECT SN FROM TBELIC WHERE NO_FAKTUR=@p0 ORDER BY SN", sFaktur).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()),
                    [Is].EqualTo({"35PFR201", "35PFR202", "35PFR203"}), String.Join(" | ", d.Messages))
        ' LIKE '35PFR20_' matches those three serials, each booked in with JFORM '2'.
        Assert.That(Nilai("SELECT COUNT(*) FROM STATUS_SN WHERE BUKTI=@p0 AND SN LIKE '35PFR20_' AND MK='M' AND JFORM='2' AND GD='PFG'", sFaktur), [Is].EqualTo(3))
        ' The line's QTY follows the number of serials, which is 3, and so does the stock.
        Assert.That(Nilai("SELECT QTY FROM TBELIB WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(3))
        Assert.That(Stock("PFH"), [Is].EqualTo(dStock + 3))
    End Sub

    <Test>
    Public Sub ALineWhoseStockIsGoneIsNotDeleted()
        Dim sFaktur = Beli("PFA")
        ' The stock is read after the purchase so that Finally can put it back, since other tests
        ' use this item.
        Dim dStock = Stock("PFA")
        ' What was bought has been sold since (as a sale lowers the warehouse's stock).
        ExecuteSQLParam("UPDATE MGUDANGDETIL SET STOCK=0 WHERE KLP='PFA' AND KODE='00001' AND GD='PFG'")
        Try
            Dim p = App.FindForm(Of frmPembelian)()
            Tunggu()
            ' The lookup prompt opened by cmdTabel picks the invoice by BUKTI.
            d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", sFaktur))
            App.Click(p.cmdTabel)
            App.Click(p.cmdUbah)
            p.GridView1.FocusedRowHandle = 0
            ' The Yes answer is registered before SimpleButton10 so that the delete confirmation
            ' is accepted and the stock check is what stops the delete.
            d.Answer(DialogResult.Yes)
            App.Click(p.SimpleButton10)
            Assert.That(d.LastMessage, [Is].EqualTo("Tidak bisa hapus. Karena akan menyebabkan Qty minus."))
            Assert.That(Nilai("SELECT COUNT(*) FROM TBELIB WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(1))
        Finally
            ExecuteSQLParam("UPDATE MGUDANGDETIL SET STOCK=@p0 WHERE KLP='PFA' AND KODE='00001' AND GD='PFG'", dStock)
        End Try
    End Sub

    <Test>
    Public Sub ALinePastTheSuppliersLimitIsRefusedWithoutAnAuthorization()
        ' Supplier PF9 has a KREDIT_LIMIT of 100,000.
        ExecuteSQLParam("INSERT INTO MSUPPLIER (KODE,NAMA,AKTIF,TERM,HUTANG,KREDIT_LIMIT,BATAS_KREDIT) VALUES ('PF9','Supplier Limit PF',1,30,1,100000,30000)")
        ' The opening payables are written for the branch ModulGlobal.sToko.
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,SUPP,TGL,JTGL,SALDO,CABANG) VALUES ('PF9-A1','PF9',CURDATE(),CURDATE(),30000,@p0),('PF9-A2','PF9',CURDATE(),CURDATE(),40000,@p0)", ModulGlobal.sToko)
        Dim sInfo = ""
        ' Captures the authorization box's text, then closes the box with SimpleButton1 without
        ' authorizing.
        d.OnDialog(Of frmAuthorized)(Sub(a)
                                         sInfo = a.lblInfo.Text
                                         App.Click(a.SimpleButton1)
                                     End Sub)
        Dim p = BarisBeli(d, "PF9", "PFA", Sub(sn)
                                           End Sub)
        ' Both open payables, 30,000 and 40,000, count: with the line's 50,000 that is 120,000 against a limit of 100,000.
        Assert.That(sInfo, [Does].Contain("OVER LIMIT").And.Contain(Format(120000, "#,##0.00")), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT COUNT(*) FROM TBELIB WHERE NO_FAKTUR=@p0", p.txtFaktur.Text), [Is].EqualTo(0), "closing the authorization leaves the line out")
    End Sub

    <Test>
    Public Sub AnAuthorizationPastTheSuppliersLimitIsUsedUp()
        ExecuteSQLParam("INSERT INTO MSUPPLIER (KODE,NAMA,AKTIF,TERM,HUTANG,KREDIT_LIMIT,BATAS_KREDIT) VALUES ('PF8','Supplier Otorisasi PF',1,30,1,100000,10000)")
        ' 90,000 is already open, so each 50,000 line goes past the limit of 100,000.
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,SUPP,TGL,JTGL,SALDO,CABANG) VALUES ('PF8-A1','PF8',CURDATE(),CURDATE(),90000,@p0)", ModulGlobal.sToko)
        d.OnDialog(Of frmAuthorized)(Sub(a)
                                         ' The handler enters the password and authorizes with
                                         ' SimpleButton2.
                                         a.txtPassword.Text = "admin"
                                         a.SimpleButton2.PerformClick()
                                     End Sub)
        For i = 1 To 2
            Dim p = BarisBeli(d, "PF8", "PFA", Sub(sn)
                                               End Sub)
            ' The authorized line is stored, and the purchase is then saved.
            Assert.That(Nilai("SELECT COUNT(*) FROM TBELIB WHERE NO_FAKTUR=@p0", p.txtFaktur.Text), [Is].EqualTo(1), String.Join(" | ", d.Messages))
            App.Click(p.cmdSimpan)
        Next
        ' The authorization is used up: the next line past the limit asks again, and closing the box leaves it out.
        d.OnDialog(Of frmAuthorized)(Sub(a) App.Click(a.SimpleButton1))
        Dim q = BarisBeli(d, "PF8", "PFA", Sub(sn)
                                           End Sub)
        Assert.That(Nilai("SELECT COUNT(*) FROM TBELIB WHERE NO_FAKTUR=@p0", q.txtFaktur.Text), [Is].EqualTo(0), String.Join(" | ", d.Messages))
    End Sub

    ''' <summary>A payment voucher: its header, then one line that pays part of an invoice from cash.</summary>
    Private Function Bayar(ByVal sFaktur As String, ByVal dBayar As Double) As frmPembayaran
        Dim p = Menu(Of frmPembayaran)("T12")
        ' The voucher header is saved before any line is added.
        App.Click(p.cmdTambah)
        App.Click(p.cmdSimpan)
        ' Both handlers are registered before the grid is touched. The detail dialog's F1 opens
        ' the invoice prompt, where the invoice is picked by NO_FAKTUR.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sFaktur))
        d.OnDialog(Of frmPembayaranDetil)(Sub(pd)
                                               App.TypeInto(pd.txtSupp, "PF1")
                                               App.PressKey(pd.txtFaktur, Keys.F1)
                                               App.TypeInto(pd.txtTipeBayar, "Z7")
                                               ' The amount is written in the current culture.
                                               App.TypeInto(pd.txtBayar, dBayar.ToString())
                                               App.Click(pd.cmdSimpan)
                                               ' The detail dialog is closed with cmdKeluar if
                                               ' saving did not close it.
                                               If pd.Visible Then App.Click(pd.cmdKeluar)
                                           End Sub)
        ' Focuses the new-item row and moves it from NAMA to NO_FAKTUR. Tunggu lets the dialogs
        ' handled above run before the voucher is saved.
        p.GridView1.FocusedRowHandle = BarisBaru
        p.GridView1.FocusedColumn = p.GridView1.Columns.ColumnByFieldName("NAMA")
        p.GridView1.FocusedColumn = p.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        App.Click(p.cmdSimpan)
        Return p
    End Function

    <Test>
    Public Sub PaymentPaysPartOfAnInvoiceFromCash()
        ' A single serial makes the invoice's debt 1,000,000, and 400,000 of it is paid.
        Dim sFaktur = Beli("PFH", "35PF0000000021")
        Dim p = Bayar(sFaktur, 400000)

        Dim b = Baris("SELECT SUPP,TIPE_BAYAR,SALDO_HUTANG,BAYAR FROM TPEMBAYARANB WHERE VOUCHER=@p0 AND NO_FAKTUR=@p1", p.txtVoucher.Text, sFaktur)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("SALDO_HUTANG"), [Is].EqualTo(1000000))
        Assert.That(b.Rows(0)("BAYAR"), [Is].EqualTo(400000))

        App.Click(p.cmdCetak)
        App.Click(p.SimpleButton2)
        Assert.That(Cetakan("FPembayaran"), [Does].Contain(p.txtVoucher.Text).And.Contain(sFaktur).And.Contain("400,000"))
    End Sub

    <Test>
    Public Sub APaidInvoiceIsLookedUpButNotDeleted()
        Dim sFaktur = Beli("PFH", "35PF0000000121")
        Bayar(sFaktur, 100000)
        ' The purchase window that Beli left open is reused; TearDown closes it only after the
        ' test.
        Dim p = App.FindForm(Of frmPembelian)()
        Tunggu()
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", sFaktur))
        App.Click(p.cmdTabel)
        Assert.That(p.txtFaktur.Text, [Is].EqualTo(sFaktur))
        App.Click(p.cmdHapus)
        ' A paid invoice is found by the lookup, but deleting it is refused and its header stays.
        Assert.That(d.LastMessage, [Does].StartWith("Transaksi '" & sFaktur & "' tidak bisa di hapus karena sudah ada pembayaran."))
        Assert.That(Nilai("SELECT COUNT(*) FROM TBELIA WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub OpeningPayableIsSavedAndAnEmptySupplierRefused()
        Dim f = Menu(Of frmHutangDagangAwal)("T11")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtRef, "SALDO AWAL PF")
        ' Saving with no supplier is refused with this message, and the form stays in add mode for
        ' the retry.
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Supplier tidak boleh kosong."))

        App.TypeInto(f.txtSupp, "PF1")
        App.TypeInto(f.txtSaldo, "750000")
        App.Click(f.cmdSimpan)
        Dim b = Baris("SELECT SUPP,SALDO,REF FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR=@p0", f.txtFaktur.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("SALDO"), [Is].EqualTo(750000))
        ' After a save, cmdTambah is enabled again.
        Assert.That(f.cmdTambah.Enabled, [Is].True)
    End Sub

    ''' <summary>Looks the opening payable up through the form's Tabel prompt and opens it for editing.</summary>
    Private Sub UbahHutangAwal(ByVal f As frmHutangDagangAwal, ByVal sFaktur As String)
        ' The wait lets the form settle after its last save before the lookup prompt's handler is
        ' registered.
        Tunggu()
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sFaktur))
        App.Click(f.cmdTabel)
        App.Click(f.cmdUbah)
    End Sub

    <Test>
    Public Sub OpeningPayableIsEditedUntilAPaymentTakesIt()
        Dim f = Menu(Of frmHutangDagangAwal)("T11")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.TypeInto(f.txtSaldo, "500000")
        App.Click(f.cmdSimpan)
        Dim sFaktur = f.txtFaktur.Text
        UbahHutangAwal(f, sFaktur)
        App.TypeInto(f.txtSaldo, "600000")
        App.Click(f.cmdSimpan)
        Assert.That(Nilai("SELECT SALDO FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(600000), String.Join(" | ", d.Messages))

        ' A payment of it (as the payment voucher writes its line).
        ExecuteSQLParam("INSERT INTO TPEMBAYARANB (VOUCHER,TGL,SUPP,NO_FAKTUR,TIPE_BAYAR,SALDO_HUTANG,BAYAR) VALUES ('PV-PF-AWAL',NOW(),'PF1',@p0,'Z7',600000,100000)", sFaktur)
        UbahHutangAwal(f, sFaktur)
        Assert.That(d.LastMessage, [Does].StartWith("Transaksi '" & sFaktur & "' tidak bisa di ubah karena sudah ada pembayaran."))
        ' After the refusal, the form does not allow saving.
        Assert.That(f.cmdSimpan.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub OpeningPayableSavedWithEnterIsUnlocked()
        Dim f = Menu(Of frmHutangDagangAwal)("T11")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.TypeInto(f.txtSaldo, "500000")
        App.Click(f.cmdSimpan)
        Dim sFaktur = f.txtFaktur.Text
        UbahHutangAwal(f, sFaktur)
        ' Opening the record for editing writes one LOCKED row under its number.
        Assert.That(Nilai("SELECT COUNT(*) FROM LOCKED WHERE BUKTI=@p0", sFaktur), [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' ZZ9 is not a known supplier, so the save is refused and the lock stays.
        App.TypeInto(f.txtSupp, "ZZ9")
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Salah pengisian di kolom Supplier."))
        Assert.That(Nilai("SELECT COUNT(*) FROM LOCKED WHERE BUKTI=@p0", sFaktur), [Is].EqualTo(1), "a save stopped by its check keeps the lock")
        App.TypeInto(f.txtSupp, "PF1")
        App.TypeInto(f.txtSaldo, "650000")
        ' Enter in the balance field saves just as cmdSimpan does, and the saved edit releases its
        ' lock.
        App.PressKey(f.txtSaldo, Keys.Enter)
        Assert.That(Nilai("SELECT SALDO FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(650000), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT COUNT(*) FROM LOCKED WHERE BUKTI=@p0", sFaktur), [Is].EqualTo(0), "the edit is saved, so its lock is let go")
        Assert.That(f.cmdTabel.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub DownPaymentIsSavedAndPrinted()
        Dim f = Menu(Of frmUangMukaBeli)("BarButtonItem106")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        ' Z6 is the down payment type and Z7 is the cash it is paid from.
        App.TypeInto(f.txtTipeBayar, "Z6")
        App.TypeInto(f.txtTipeBayar2, "Z7")
        App.TypeInto(f.txtSaldo, "300000")
        App.Click(f.cmdSimpan)
        Dim b = Baris("SELECT SUPP,NILAI,TIPE_BAYAR FROM TUMBELI WHERE NO_FAKTUR=@p0", f.txtFaktur.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("NILAI"), [Is].EqualTo(300000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FUMBeli"), [Does].Contain(f.txtFaktur.Text).And.Contain("Supplier PF").And.Contain("300,000"))
    End Sub

    <Test>
    Public Sub SerialSwapSendsTheOldSerialBackAndTakesTheNewOneIn()
        Dim sFaktur = Beli("PFH", "35PF0000000031")
        Dim f = Menu(Of frmTukarSNBeli)("T4")
        App.Click(f.cmdTambah)
        ' The SN prompt picks the old serial. Enter in txtSNLama then fills in the purchase
        ' invoice it came from.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "SN", "35PF0000000031"))
        App.PressKey(f.txtSNLama, Keys.Enter)
        Assert.That(f.txtNoFaktur.Text, [Is].EqualTo(sFaktur))
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFH", pb.cmdOK))
        App.PressKey(f.txtNamaBarang2, Keys.F1)
        App.TypeInto(f.txtHarga2, "1000000")
        App.TypeInto(f.txtGD2, "PFG")
        ' Enter on the replacement serial completes the swap. The old serial goes out (K) and the
        ' new one comes in (M).
        App.TypeInto(f.txtSNPengganti, "35PF0000000032")
        App.PressKey(f.txtSNPengganti, Keys.Enter)

        Assert.That(Nilai("SELECT SN2 FROM TTUKARSNBELI WHERE NO_FAKTUR=@p0 AND SN_LAMA='35PF0000000031'", f.txtFaktur.Text), [Is].EqualTo("35PF0000000032"), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35PF0000000031'"), [Is].EqualTo("K"))
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35PF0000000032'"), [Is].EqualTo("M"))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FTukarSNBeli"), [Does].Contain("35PF0000000031").And.Contain("35PF0000000032"))
    End Sub

    ''' <summary>A purchase return of one serial of a purchase, saved.</summary>
    Private Function Retur(ByVal sSerial As String) As String
        Dim r = Menu(Of frmReturPembelian)("T7")
        App.Click(r.cmdTambah)
        App.TypeInto(r.txtSupp, "PF1")
        App.PressKey(r.txtSupp, Keys.Enter)
        ' F1 on the new-item row's NAMA editor opens the item prompt here, in place of the button
        ' click used in BarisBeli.
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFH", pb.cmdOK))
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    App.TypeInto(sn.txtSerial, sSerial)
                                    App.PressKey(sn.txtSerial, Keys.Enter)
                                    ' Enter in MemoEdit5 with no text typed confirms the serial's
                                    ' entry.
                                    App.PressKey(sn.MemoEdit5, Keys.Enter)
                                    sn.Close()
                                End Sub)
        App.PressKey(Sel(r.GridView1, BarisBaru, "NAMA"), Keys.F1)
        r.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(r.cmdSimpan)
        Return r.txtFaktur.Text
    End Function

    <Test>
    Public Sub PurchaseReturnSendsTheSerialOutAndLowersTheDebt()
        Beli("PFH", "35PF0000000041", "35PF0000000042")
        Dim sRetur = Retur("35PF0000000042")

        ' One returned serial at its purchase price of 1,000,000 gives the return's NETTO. The
        ' other serial stays in (M).
        Assert.That(Nilai("SELECT NETTO FROM TRETURBELIA WHERE NO_FAKTUR=@p0", sRetur), [Is].EqualTo(1000000), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35PF0000000042'"), [Is].EqualTo("K"))
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35PF0000000041'"), [Is].EqualTo("M"))

        Dim r = App.FindForm(Of frmReturPembelian)()
        App.Click(r.cmdCetak)
        App.Click(r.SimpleButton8)
        App.Click(r.SimpleButton2)
        App.Click(r.SimpleButton5)
        Assert.That(Cetakan("FReturPembelian"), [Does].Contain(sRetur).And.Contain("35PF0000000042"))
    End Sub

    <Test>
    Public Sub DebitNoteTakesTheRefundOfAReturn()
        Beli("PFH", "35PF0000000051")
        ' The debit note takes the return's 1,000,000 refund. Its lines are entered the same way
        ' Bayar enters a payment's lines.
        Dim sRetur = Retur("35PF0000000051")
        Dim f = Menu(Of frmNotaDebet)("T13")
        App.Click(f.cmdTambah)
        App.Click(f.cmdSimpan)
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sRetur))
        d.OnDialog(Of frmNotaDebetDetil)(Sub(nd)
                                              App.TypeInto(nd.txtSupp, "PF1")
                                              App.Click(nd.txtFaktur)
                                              App.PressKey(nd.txtFaktur, Keys.F1)
                                              App.TypeInto(nd.txtTipeBayar, "Z7")
                                              App.TypeInto(nd.txtDK, "1000000")
                                              App.Click(nd.cmdSimpan)
                                              If nd.Visible Then App.Click(nd.cmdKeluar)
                                          End Sub)
        f.GridView1.FocusedRowHandle = BarisBaru
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NAMA")
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        App.Click(f.cmdSimpan)

        Assert.That(Nilai("SELECT DK FROM TNOTADEBETB WHERE VOUCHER=@p0 AND NO_FAKTUR=@p1", f.txtVoucher.Text, sRetur), [Is].EqualTo(1000000), String.Join(" | ", d.Messages))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FNotaDebet"), [Does].Contain(f.txtVoucher.Text).And.Contain(sRetur).And.Contain("1,000,000"))
    End Sub

    <Test>
    Public Sub PriceRefundOfAPurchasedItem()
        Beli("PFA")
        Dim f = Menu(Of frmRefundPembelian)("T9")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.PressKey(f.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFA", pb.cmdOK))
        App.PressKey(Sel(f.GridView1, BarisBaru, "NAMA"), Keys.F1)
        f.GridView1.UpdateCurrentRow()
        Tunggu()
        App.TypeInto(Sel(f.GridView1, 0, "HARGA"), "45000")
        f.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(f.cmdSimpan)

        Dim b = Baris("SELECT QTY,HARGA_LAMA,HARGA,TOTAL FROM TREFUNDBELIB WHERE NO_NOTA=@p0", f.txtNota.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("HARGA_LAMA"), [Is].EqualTo(50000))
        ' TOTAL is the old price less the new: 50,000 − 45,000 = 5,000.
        Assert.That(b.Rows(0)("TOTAL"), [Is].EqualTo(5000), String.Join(" | ", d.Messages))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(Cetakan("FRefundPembelian"), [Does].Contain(f.txtNota.Text).And.Contain("5,000"))
    End Sub

    <Test>
    Public Sub RefundRequestIsSavedWithItsLinesAndPrinted()
        Beli("PFA")
        Dim f = Menu(Of frmPengajuanRefundBeli)("T18")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.PressKey(f.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFA", pb.cmdOK))
        App.PressKey(Sel(f.GridView1, BarisBaru, "NAMA"), Keys.F1)
        f.GridView1.UpdateCurrentRow()
        Tunggu()
        App.TypeInto(Sel(f.GridView1, 0, "HARGA"), "40000")
        f.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(f.cmdSimpan)

        Dim b = Baris("SELECT QTY,HARGA_LAMA,HARGA,TOTAL FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA=@p0", f.txtNota.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' 50,000 − 40,000 = 10,000.
        Assert.That(b.Rows(0)("TOTAL"), [Is].EqualTo(10000), String.Join(" | ", d.Messages))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(Cetakan("FPengajuanRefundBeli"), [Does].Contain(f.txtNota.Text).And.Contain("10,000"))
    End Sub

    <Test>
    Public Sub ServiceNoteCutOfASerialAtTheSuppliersService()
        Dim sFaktur = Beli("PFH", "35PF0000000071")
        ' The unit went to the supplier's service (as the service part's sending records it).
        ExecuteSQLParam("INSERT INTO TSERVICEA (NO_ORDER,TGL) VALUES ('PF-SV-1',NOW())")
        ' These rows put the serial at the supplier's service, sent on note PF-KS-1 against this
        ' purchase.
        ExecuteSQLParam("INSERT INTO TSERVICEB (NO_ORDER,SN,NAMA,INPOS) VALUES ('PF-SV-1','35PF0000000071','Ponsel PF','1')")
        ExecuteSQLParam("INSERT INTO TKIRIMSERVICEA (NO_NOTA,SUPP,TGL) VALUES ('PF-KS-1','PF1',NOW())")
        ExecuteSQLParam("INSERT INTO TKIRIMSERVICEB (NO_NOTA,SN,KLP,KODE,NAMA,GD,SUPP,NO_FAKTUR) VALUES ('PF-KS-1','35PF0000000071','PFH','00001','Ponsel PF','PFG','PF1',@p0)", sFaktur)
        ExecuteSQLParam("INSERT INTO STATUS_SERVICE (SN,KLP,KODE,NAMA,MK,LOKASI,BUKTI,TGL) VALUES ('35PF0000000071','PFH','00001','Ponsel PF','K','2','PF-KS-1',NOW())")

        Dim f = Menu(Of frmPotongNotaSupplier)("TS4B")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSN, "35PF0000000071")
        ' Typing the serial fills in the supplier from the service sending's rows.
        Assert.That(f.txtSupp.Text, [Is].EqualTo("PF1"))
        App.TypeInto(f.txtNilaiPR, "800000")
        App.Click(f.cmdSimpan)

        Dim b = Baris("SELECT SN,SUPP,NILAI_PR,STOCK FROM TPOTONGNOTASERVICE2 WHERE NO_FAKTUR=@p0", f.txtFaktur.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("NILAI_PR"), [Is].EqualTo(800000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FPotongNota2"), [Does].Contain("35PF0000000071").And.Contain("800,000"))
    End Sub

    ''' <summary>A service return to the supplier of one serial, with its damage, saved.</summary>
    Private Function ReturService(ByVal sSerial As String) As String
        Dim r = Menu(Of frmReturPembelian2)("BarButtonItem159")
        App.Click(r.cmdTambah)
        App.TypeInto(r.txtSupp, "PF1")
        App.PressKey(r.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFH", pb.cmdOK))
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    App.TypeInto(sn.txtSerial, sSerial)
                                    App.PressKey(sn.txtSerial, Keys.Enter)
                                    ' The damage text is stored in TRETURBELI2C.KERUSAKAN.
                                    App.TypeInto(sn.MemoEdit5, "LAYAR RETAK")
                                    App.PressKey(sn.MemoEdit5, Keys.Enter)
                                    sn.Close()
                                End Sub)
        App.PressKey(Sel(r.GridView1, BarisBaru, "NAMA"), Keys.F1)
        r.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(r.cmdSimpan)
        Return r.txtFaktur.Text
    End Function

    <Test>
    Public Sub ServiceReturnAndItsNoteCutSettleTheSerial()
        Beli("PFH", "35PF0000000081")
        Dim sRetur = ReturService("35PF0000000081")
        Assert.That(Nilai("SELECT KERUSAKAN FROM TRETURBELI2C WHERE NO_FAKTUR=@p0 AND SN='35PF0000000081'", sRetur), [Is].EqualTo("LAYAR RETAK"), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35PF0000000081'"), [Is].EqualTo("K"))

        Dim f = Menu(Of frmPotongNota2Supp)("BarButtonItem155")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.PressKey(f.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPotongNota2SuppInput)(Sub(pi)
                                                    ' The input dialog takes the returned serial and its
                                                    ' value. SimpleButton1 is clicked before
                                                    ' SimpleButton2.
                                                    App.TypeInto(pi.txtSNLama, "35PF0000000081")
                                                    App.TypeInto(pi.txtHarga, "950000")
                                                    App.Click(pi.SimpleButton1)
                                                    App.Click(pi.SimpleButton2)
                                                End Sub)
        ' Focuses the new-item row and moves it from SN to NAMA, then waits so the input dialog
        ' handled above runs before the save.
        f.GridView1.FocusedRowHandle = BarisBaru
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("SN")
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NAMA")
        Tunggu()
        App.Click(f.cmdSimpan)

        Assert.That(Nilai("SELECT NILAI_RETUR FROM TPOTONGNOTA1B WHERE NO_FAKTUR=@p0 AND SN='35PF0000000081'", f.txtFaktur.Text), [Is].EqualTo(950000), String.Join(" | ", d.Messages))
        ' Settling the return writes the received serial into IMEI_TERIMA.
        Assert.That(Nilai("SELECT IMEI_TERIMA FROM TRETURBELI2C WHERE NO_FAKTUR=@p0", sRetur), [Is].EqualTo("35PF0000000081"))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' This note's print opens a preview rather than writing a file, so Pratinjau reads it.
        Assert.That(Pratinjau(), [Does].Contain(f.txtFaktur.Text).And.Contain("950,000"))
    End Sub

    <Test>
    Public Sub MoneyFromTheSupplierSettlesAServiceReturn()
        Beli("PFH", "35PF0000000091")
        Dim sRetur = ReturService("35PF0000000091")
        Dim f = Menu(Of frmTerimaUangSupplier)("BarButtonItem163")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.PressKey(f.txtSupp, Keys.Enter)
        d.OnDialog(Of frmTerimaUangSupplierInput)(Sub(ti)
                                                       App.TypeInto(ti.txtSNLama, "35PF0000000091")
                                                       App.TypeInto(ti.txtHarga, "700000")
                                                       App.Click(ti.SimpleButton1)
                                                       App.Click(ti.SimpleButton2)
                                                   End Sub)
        App.PressKey(Sel(f.GridView1, BarisBaru, "NAMA"), Keys.F1)
        Tunggu()
        App.Click(f.cmdSimpan)

        Assert.That(Nilai("SELECT NILAI_RETUR FROM TTERIMAUANGB WHERE NO_FAKTUR=@p0 AND SN='35PF0000000091'", f.txtFaktur.Text), [Is].EqualTo(700000), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT IMEI_TERIMA FROM TRETURBELI2C WHERE NO_FAKTUR=@p0", sRetur), [Is].EqualTo("35PF0000000091"))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FTerimaUang"), [Does].Contain(f.txtFaktur.Text).And.Contain("700,000"))
    End Sub

    <Test>
    Public Sub ImeiListsShowThePurchasedSerials()
        Dim sFaktur = Beli("PFH", "35PF0000000101")
        Dim g = Menu(Of frmDaftarImeiBeliGrid)("BarButtonItem225")
        App.TypeInto(g.txtSupp_d, "PF1")
        App.Click(g.SimpleButton1)
        ' Collects every SN in the grid after SimpleButton1 fills it for supplier PF1.
        Dim rows = Enumerable.Range(0, g.GridView6.RowCount).Select(Function(i) g.GridView6.GetRowCellValue(i, "SN").ToString).ToList()
        Assert.That(rows, [Does].Contain("35PF0000000101"), String.Join(" | ", d.Messages))

        Dim j = Menu(Of frmDaftarImeiBeliJual)("BarButtonItem249")
        App.TypeInto(j.txtSupp_d, "PF1")
        App.Click(j.SimpleButton1)
        ' The list's rows are stored per user, keyed by ModulGlobal.sUserName, and the row's SORT
        ' begins with the purchase invoice.
        Assert.That(Nilai("SELECT SORT FROM LDAFTARIMEI_BELI_JUAL WHERE UID=@p0 AND SN='35PF0000000101'", ModulGlobal.sUserName).ToString, [Does].StartWith(sFaktur), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub SaleDateCheckListsTheSoldSerialWithItsPurchase()
        Dim sFaktur = Beli("PFH", "35PF0000000111")
        ' A sale of that serial dated before its purchase (as the sales part records it), which the check lists.
        ExecuteSQLParam("INSERT INTO TJUALA (NO_FAKTUR,TGL,USER_NAME) VALUES ('PF-J-1',NOW() - INTERVAL 2 DAY,'ADMIN')")
        ExecuteSQLParam("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,NAMA,HARGA,QTY,TRACKING) VALUES ('PF-J-1','PFH','00001','Ponsel PF',1200000,1,1)")
        ' RECNUM_BARANG takes the MAX RECNUM of the sale's lines, which is the one line just
        ' inserted.
        ExecuteSQLParam("INSERT INTO TJUALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'PF-J-1',MAX(RECNUM),'PFH','00001','35PF0000000111','9' FROM TJUALB WHERE NO_FAKTUR='PF-J-1'")

        Dim f = Menu(Of CheckTglJualdariBeli)("BarButtonItem234")
        ' A start date seven days back covers the sale's date.
        f.dtTgl_d.DateTime = Today.AddDays(-7)
        App.Click(f.SimpleButton3)
        Assert.That(Nilai("SELECT FAKTUR_BELI FROM LCHECK_IMEI WHERE UID=@p0 AND SN='35PF0000000111'", ModulGlobal.sUserName), [Is].EqualTo(sFaktur), String.Join(" | ", d.Messages))
        App.Click(f.SimpleButton1)
        Assert.That(Pratinjau(), [Does].Contain("35PF0000000111").And.Contain("PF-J-1"))
    End Sub

    <Test>
    Public Sub SerialsAddedToADiscountedLineKeepItsTotalsUnderADecimalCommaCulture()
        Dim p = BarisBeli(d, "PF1", "PFH", Sub(sn)
                                              App.TypeInto(sn.txtSerial, "35PF0000000131")
                                              App.PressKey(sn.txtSerial, Keys.Enter)
                                          End Sub)
        ' The line's price and 12.5 % discount as its edit leaves them: the discount has cents.
        ExecuteSQLParam("UPDATE TBELIB SET HARGA=1000001,DISC=12.5 WHERE NO_FAKTUR=@p0", p.txtFaktur.Text)
        ' The second serial's dialog is handled with this handler. It is registered before F11
        ' opens the dialog.
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    App.TypeInto(sn.txtSerial, "35PF0000000132")
                                    App.PressKey(sn.txtSerial, Keys.Enter)
                                    sn.Close()
                                End Sub)
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            p.GridView1.FocusedRowHandle = 0
            ' F11 on focused row 0 adds the serial under the comma culture. The culture is
            ' restored before the assertion, and CONCAT writes the result with dots.
            App.PressKey(p.grdGrid, Keys.F11)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
        Assert.That(Nilai("SELECT CONCAT(QTY,'/',NILAI_DISC,'/',TOTAL) FROM TBELIB WHERE NO_FAKTUR=@p0", p.txtFaktur.Text), [Is].EqualTo("2/250000.25/1750001.75"), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub FreightIsAddedToTheCostOfAPurchasedLine()
        Dim p = BarisBeli(d, "PF1", "PFA", Sub(sn)
                                           End Sub)
        ' Freight of 10,000 on the purchase.
        App.TypeInto(p.txtOngkos, "10000")
        ' The next line's check shares the freight over the lines stored so far.
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFA", pb.cmdOK))
        ' Adding a second line of the same item sets off the sharing of the freight.
        Dim ed = DirectCast(Sel(p.GridView1, BarisBaru, "NAMA"), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        Tunggu()
        p.GridView1.UpdateCurrentRow()
        Tunggu()
        ' Only the first line is stored when the freight is shared, so it takes all of it: HPP =
        ' 50,000 + 10,000 = 60,000.
        Assert.That(Nilai("SELECT HPP FROM TBELIB WHERE NO_FAKTUR=@p0 ORDER BY RECNUM LIMIT 1", p.txtFaktur.Text), [Is].EqualTo(60000), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub ALineDiscountIsTakenOnceWhenTheTaxIsInThePrice()
        Dim p = BarisBeli(d, "PF1", "PFA", Sub(sn)
                                           End Sub)
        ' The line's 2,000 discount as its edit leaves it.
        ExecuteSQLParam("UPDATE TBELIB SET NILAI_DISC1=2000,NILAI_DISC=2000,TOTAL=48000 WHERE NO_FAKTUR=@p0", p.txtFaktur.Text)
        ' The default tax is set only for this save, and Finally resets it to 0 for the other
        ' tests.
        ExecuteSQLParam("UPDATE MSYSTEM SET DEFAULT_PPN=2")
        Try
            App.Click(p.cmdSimpan)
        Finally
            ExecuteSQLParam("UPDATE MSYSTEM SET DEFAULT_PPN=0")
        End Try
        ' After the save with tax in the price, TOTAL is still 48,000, not reduced by the discount
        ' a second time.
        Assert.That(Nilai("SELECT TOTAL FROM TBELIB WHERE NO_FAKTUR=@p0", p.txtFaktur.Text), [Is].EqualTo(48000), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub TheOnlyLineOfADebitNoteIsDeletedAndThenTheNote()
        ' A debit note with a single line, inserted directly.
        ExecuteSQLParam("INSERT INTO TNOTADEBETA (VOUCHER,CABANG,TGL,TIPE_BAYAR) VALUES ('ND-DEL-1','00',NOW(),'Z7')")
        ExecuteSQLParam("INSERT INTO TNOTADEBETB (VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DK) VALUES ('ND-DEL-1','PF1','Supplier PF','RB-DEL-1',NOW(),'Z7',-100000,100000)")
        Dim f = Menu(Of frmNotaDebet)("T13")
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "ND-DEL-1"))
        App.Click(f.cmdTabel)
        f.GridView1.FocusedRowHandle = 0
        ' One Yes answers the Delete key on the line.
        d.Answer(DialogResult.Yes)
        App.PressKey(f.grdGrid, Keys.Delete)
        ' Two Yes answers cover the confirmations that cmdHapus asks before the empty note is
        ' deleted.
        d.Answer(DialogResult.Yes, DialogResult.Yes)
        App.Click(f.cmdHapus)

        Assert.That(Nilai("SELECT COUNT(*) FROM TNOTADEBETA WHERE VOUCHER='ND-DEL-1'"), [Is].EqualTo(0), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub AServiceReturnWhoseOnlyLineIsDeletedIsSavedWithNoNetAmount()
        Beli("PFA")
        Dim r = Menu(Of frmReturPembelian2)("BarButtonItem159")
        App.Click(r.cmdTambah)
        App.TypeInto(r.txtSupp, "PF1")
        App.PressKey(r.txtSupp, Keys.Enter)
        ' PFA has no serial dialog, so only the item prompt is handled.
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PFA", pb.cmdOK))
        App.PressKey(Sel(r.GridView1, BarisBaru, "NAMA"), Keys.F1)
        r.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(r.cmdSimpan)
        ' One piece of PFA at 50,000 gives the NETTO.
        Assert.That(Nilai("SELECT NETTO FROM TRETURBELI2A WHERE NO_FAKTUR=@p0", r.txtFaktur.Text), [Is].EqualTo(50000), String.Join(" | ", d.Messages))
        Dim sRetur = r.txtFaktur.Text
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", sRetur))
        App.Click(r.cmdTabel)
        App.Click(r.cmdUbah)
        r.GridView1.FocusedRowHandle = 0
        ' Yes confirms deleting the only line. Saving after that leaves NETTO at 0.
        d.Answer(DialogResult.Yes)
        App.PressKey(r.grdGrid, Keys.Delete)
        App.Click(r.cmdSimpan)

        Assert.That(Nilai("SELECT NETTO FROM TRETURBELI2A WHERE NO_FAKTUR=@p0", r.txtFaktur.Text), [Is].EqualTo(0), String.Join(" | ", d.Messages))
    End Sub
    <Test>
    Public Sub MoneyFromTheSupplierWithCentsIsSavedUnderADecimalCommaCulture()
        Beli("PFH", "35PF0000000141")
        Dim sRetur = ReturService("35PF0000000141")
        Dim f = Menu(Of frmTerimaUangSupplier)("BarButtonItem163")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "PF1")
        App.PressKey(f.txtSupp, Keys.Enter)
        d.OnDialog(Of frmTerimaUangSupplierInput)(Sub(ti)
                                                       ' The culture is switched only inside the handler,
                                                       ' around typing "700000,5" and SimpleButton1. It is
                                                       ' restored before SimpleButton2.
                                                       Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
                                                       Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
                                                       Try
                                                           App.TypeInto(ti.txtSNLama, "35PF0000000141")
                                                           App.TypeInto(ti.txtHarga, "700000,5")
                                                           App.Click(ti.SimpleButton1)
                                                       Finally
                                                           Threading.Thread.CurrentThread.CurrentCulture = ciStart
                                                       End Try
                                                       App.Click(ti.SimpleButton2)
                                                   End Sub)
        App.PressKey(Sel(f.GridView1, BarisBaru, "NAMA"), Keys.F1)
        Tunggu()

        ' Under id-ID the comma is the decimal separator, so 700000,5 is read as 700,000.5. The
        ' rows are checked without cmdSimpan.
        Assert.That(Nilai("SELECT NILAI_RETUR FROM TTERIMAUANGB WHERE NO_FAKTUR=@p0 AND SN='35PF0000000141'", f.txtFaktur.Text), [Is].EqualTo(700000.5), String.Join(" | ", d.Messages))
        ' The value received and the serial are written back onto the return's serial row.
        Assert.That(Nilai("SELECT CONCAT(HARGA_TERIMA,'/',IMEI_TERIMA) FROM TRETURBELI2C WHERE NO_FAKTUR=@p0", sRetur), [Is].EqualTo("700000.5/35PF0000000141"))
        Assert.That(Nilai("SELECT NETTO FROM TTERIMAUANGA WHERE NO_FAKTUR=@p0", f.txtFaktur.Text), [Is].EqualTo(700000.5))
    End Sub
End Class
