' Drives the sales, point-of-sale, return and receivables forms with the same clicks, keys and
' dialog answers a user gives. It then checks the rows they leave in the database, the stock and
' receivable figures, the serial statuses and the printed files. Master data and stock are seeded
' once for the whole fixture, so every test shares one database and measures stock or receivables
' as a change from the figure it reads first. Each test gets a fresh program, a fresh dialog
' answerer and its own print folder. Helpers run SQL, read single values, pick prompt rows and add
' grid lines, and a dialog's answer is always registered before the action that opens it.
Imports QuaviFen
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Sales, POS and receivables, run as their user runs them from the main window's menu. The
''' fixture seeds a customer, a salesman, a warehouse and two items in stock: a charger counted
''' by quantity (tracking 2, 10 at cost 30,000) and a phone counted by serial number (tracking 1,
''' IMEI S-IMEI-01..03 at cost 1,500,000).
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class SalesTests
    ''' <summary>
    ''' Answers the modal dialogs and message boxes the forms show. It is replaced in every SetUp
    ''' and by AnswerAnew, and its Messages are joined into failure texts so that a refused step
    ''' shows why it was refused.
    ''' </summary>
    Private dDialogs As Dialogs
    ''' <summary>
    ''' Folder that printing writes into for the current test. It is new for every test, so the
    ''' printed document is read as the single file in it.
    ''' </summary>
    Private sPrintDir As String
    ''' <summary>
    ''' Thread culture at the start of the test, put back by TearDown after tests that switch to
    ''' en-GB or id-ID.
    ''' </summary>
    Private ciStart As Globalization.CultureInfo

    ''' <summary>
    ''' Runs once for the fixture, so the rows below are shared and grow as tests save invoices.
    ''' Tests that need figures no other test may touch add an item or serial of their own.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub SeedStock()
        ' SG1 is the warehouse every line in these tests takes its goods from; branch 00 matches
        ' the CABANG of the seeded documents.
        Sql("INSERT INTO MGUDANG(KODE,NAMA,CABANG) VALUES('SG1','Gudang Jual','00')")
        Sql("INSERT INTO MSUPPLIER(KODE,NAMA) VALUES('SP1','Distributor')")
        ' SC01 has term 0 and SC02 a 30-day term; the first sales test sees that 30 copied onto
        ' its invoice header.
        Sql("INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES('SC01','Toko Maju','Jl. Satu','SS1',0,1,'1'),('SC02','Toko Jaya','Jl. Dua','SS1',30,1,'2')")
        Sql("INSERT INTO MSALESMAN(KODE,NAMA,AKTIF) VALUES('SS1','Budi',1)")
        ' SK is a payment type of TIPE 1 and SU one of TIPE 6; the down-payment test accepts only
        ' SU in the down-payment field and refuses SK.
        Sql("INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('SK','Kas Toko','1'),('SU','Uang Muka','6')")
        Sql("INSERT INTO MKLPBARANG(KODE,NAMA) VALUES('SLS','Aksesoris')")
        ' Item 00001 is counted by quantity (tracking 2) and has barcode 899001, while item 00002
        ' is counted by serial (tracking 1) and has no barcode. Both sell at HJUAL, 50,000 and
        ' 2,000,000, the prices every total in these tests is built from.
        Sql("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,BARCODE,TRACKING,SATUAN,HJUAL,HJUAL2,HJUAL3,MIN_JUAL,AKTIF) VALUES('SLS','00001','Charger Cepat','CH-1','899001','2','PCS',50000,45000,48000,0,1)," &
            "('SLS','00002','Phone X','PX-1','','1','UNIT',2000000,1900000,1950000,0,1)")
        Sql("INSERT INTO TPERSEDIAANAWALA(NO_FAKTUR,TGL,CABANG,SUPP) VALUES('SAW-1',NOW() - INTERVAL 2 DAY,'00','SP1')")
        ' Opening stock in SG1 is 20 chargers at 30,000 and 5 phones at 1,500,000. SISA_T2 starts
        ' equal to QTY, and the charger's 30,000 is the cost each sale's HPP is checked against,
        ' e.g. 3 chargers give 90,000.
        Sql("INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('SAW-1','SLS','00001',2,'Charger Cepat','SG1',20,30000,600000,20,'2000010001')," &
            "('SAW-1','SLS','00002',1,'Phone X','SG1',5,1500000,7500000,5,'2000010002')")
        ' Serials S-IMEI-01 to 05 are each tied to the opening document's phone line through its
        ' RECNUM. UpdateStatusAkhirSN follows every serial insert so that STATUS_SN, where the
        ' tests read MK and BUKTI, has a row for it.
        For i As Integer = 1 To 5
            Sql("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'SAW-1',RECNUM,KLP,KODE,'S-IMEI-0" & i & "','200001000" & i & "' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='SAW-1' AND KODE='00002'")
            ModuleProject.UpdateStatusAkhirSN("S-IMEI-0" & i)
        Next
        ' An earlier sale to SC02: two chargers and the phones S-IMEI-04 and S-IMEI-05.
        Sql("INSERT INTO TJUALA(NO_FAKTUR,TGL,TGL2,JTGL,TERM,PELANGGAN,SALESMAN,NETTO,JFORM,CABANG) VALUES('SI-2000/01-000001',NOW() - INTERVAL 1 DAY,NOW(),NOW() + INTERVAL 30 DAY,30,'SC02','SS1',4100000,'1','00')")
        ' Lines of the earlier invoice: 2 × 50,000 = 100,000 and 2 × 2,000,000 = 4,000,000.
        ' Together they make the NETTO of 4,100,000 that the receipt and collector tests later see
        ' as this invoice's balance.
        Sql("INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES('SI-2000/01-000001','SLS','00001',2,'Charger Cepat','SG1',2,'PCS',50000,100000),('SI-2000/01-000001','SLS','00002',1,'Phone X','SG1',2,'UNIT',2000000,4000000)")
        ' Serials 04 and 05 leave stock on this invoice; later the sales return takes 05 back and
        ' the service return takes 04.
        For i As Integer = 4 To 5
            Sql("INSERT INTO TJUALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'S-IMEI-0" & i & "','200101000" & i & "' FROM TJUALB WHERE NO_FAKTUR='SI-2000/01-000001' AND KODE='00002'")
            ModuleProject.UpdateStatusAkhirSN("S-IMEI-0" & i)
        Next
        ' Called for each item after its rows are inserted directly, as every seeding in this
        ' fixture does, so that GetStock counts the opening document and the earlier sale.
        Sql("CALL sp_HitungStock('00','SLS','00001')")
        Sql("CALL sp_HitungStock('00','SLS','00002')")
        ' KODE_UMUM SC01 is the customer the second till records on its sale. The till-settings
        ' test expects both this value and GD9 SG1 to be unchanged after saving.
        Sql("UPDATE MSYSTEM SET KODE_UMUM='SC01',GD9='SG1'")
        ' The ADMIN login is given warehouse SG1, the warehouse the seeded stock is in.
        Sql("UPDATE MLOGIN SET GD='SG1' WHERE UID='ADMIN'")
    End Sub

    ''' <summary>
    ''' Runs before each test: the program and the dialog answerer start fresh, while the database
    ''' keeps whatever earlier tests saved.
    ''' </summary>
    <SetUp>
    Public Sub StartProgram()
        ' The GUID in the name keeps the folder unique, so no file from another test can already
        ' be there.
        sPrintDir = IO.Path.Combine(IO.Path.GetTempPath(), "sales-print-" & Guid.NewGuid().ToString("N"))
        ' Printing is pointed at this folder through an environment variable, set here before
        ' App.Start.
        Environment.SetEnvironmentVariable("QUAVIFEN_PRINT_DIR", sPrintDir)
        dDialogs = New Dialogs()
        ciStart = Threading.Thread.CurrentThread.CurrentCulture
        App.Start()
    End Sub

    ''' <summary>
    ''' Undoes SetUp in this order: culture, dialog answerer, print folder, then the program's open
    ''' forms.
    ''' </summary>
    <TearDown>
    Public Sub CloseProgram()
        ' Restores the culture even when a test fails between switching it and switching it back.
        Threading.Thread.CurrentThread.CurrentCulture = ciStart
        dDialogs.Dispose()
        ' The folder exists only if something was printed, so it is checked before it is deleted
        ' with its contents.
        If IO.Directory.Exists(sPrintDir) Then IO.Directory.Delete(sPrintDir, True)
        App.CloseAll()
    End Sub

    ' ---- helpers -------------------------------------------------------------------------------

    Private Shared Sub Sql(ByVal s As String)
        ' Runs a statement through CELLULAR.ExecuteSQL and reads no result.
        CELLULAR.ExecuteSQL(s)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as text, or an empty string when the query gives
    ''' no row. Assertions compare this text, so a number comes back without thousands separators,
    ''' e.g. 2150000.
    ''' </summary>
    Private Shared Function Value(ByVal sQuery As String) As String
        Dim ds As DataSet = CELLULAR.GetDataSet("T", sQuery)
        Return If(ds.Tables("T").Rows.Count = 0, "", ds.Tables("T").Rows(0)(0).ToString())
    End Function

    ''' <summary>Picks the row whose column holds the value in a prompt's grid and presses OK.</summary>
    Private Shared Sub Pick(ByVal view As GridView, ByVal ok As Control, ByVal sColumn As String, ByVal sValue As String)
        ' Every row is checked and the focus moves to each match, so with several matches the last
        ' one is chosen. With no match the focus stays where it was and OK is still clicked.
        For i As Integer = 0 To view.RowCount - 1
            If view.GetRowCellValue(i, sColumn).ToString = sValue Then view.FocusedRowHandle = i
        Next
        App.Click(ok)
    End Sub

    ''' <summary>Opens the editor of a cell of the grid as a click on it does.</summary>
    Private Shared Function EditCell(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As GridView, ByVal iRow As Integer, ByVal sColumn As String) As DevExpress.XtraEditors.BaseEdit
        ' The row is focused before the column so that the editor that opens belongs to that cell;
        ' passing NewRow opens a cell of the empty new line.
        view.FocusedRowHandle = iRow
        view.FocusedColumn = view.Columns(sColumn)
        grid.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        ' Callers type into this editor, set EditValue on it or press keys in it; it stays open
        ' until CloseEditor or until the row is left.
        Return view.ActiveEditor
    End Function

    ''' <summary>
    ''' Row handle of the grid's new-item line, where each test starts a line it adds by typing.
    ''' </summary>
    Private Const NewRow As Integer = -2147483647

    ''' <summary>
    ''' Answers a dialog that shows again with a new Dialogs: the one before may not have looked at
    ''' the open forms while the dialog was hidden, and would take it for one it has answered.
    ''' </summary>
    Private Sub AnswerAnew()
        ' Handlers registered on the old instance go with it, so every caller registers its prompt
        ' and detail handlers again after this call.
        dDialogs.Dispose()
        dDialogs = New Dialogs()
    End Sub

    ''' <summary>
    ''' A sales invoice line as the user adds it: F1 in the new row's item cell, the item picked in
    ''' the prompt, the quantity typed, the row left; a serial-tracked line asks for its serials.
    ''' </summary>
    Private Sub AddSaleLine(ByVal f As frmPenjualan2, ByVal sKode As String, ByVal iQty As Integer, ParamArray sSerials() As String)
        ' Only the invoice's own grid and view are passed on, with no custom serial handler.
        AddLine(f.grdGrid, f.GridView1, sKode, iQty, sSerials)
    End Sub

    ''' <summary>
    ''' Shared by the sales invoice, both return forms and the canvasser form, each passing its own
    ''' grid. isiSerial replaces the default serial entry; the autoload test uses it to fill serials
    ''' from the F9 page instead of typing them.
    ''' </summary>
    Private Sub AddLine(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal view As GridView, ByVal sKode As String, ByVal iQty As Integer, ByVal sSerials() As String, Optional ByVal isiSerial As Action(Of frmNewSN) = Nothing)
        ' Other classes' items share the code 00001: the line takes this class's group, SLS.
        dDialogs.OnDialog(Of frmPromptBarang)(Sub(p)
                                                  ' First throws when no row has group SLS and this
                                                  ' code, so a missing item fails the test here
                                                  ' instead of picking another group's 00001.
                                                  p.GridView1.FocusedRowHandle = Enumerable.Range(0, p.GridView1.RowCount).First(
                                                      Function(i) p.GridView1.GetRowCellValue(i, "KLP").ToString = "SLS" AndAlso p.GridView1.GetRowCellValue(i, "KODE").ToString = sKode)
                                                  App.Click(p.cmdOK)
                                              End Sub)
        ' Without a custom handler each serial is typed and confirmed with Enter, then the dialog
        ' is closed; for a line counted by quantity the array is empty.
        dDialogs.OnDialog(Of frmNewSN)(If(isiSerial, Sub(sn As frmNewSN)
                                           For Each s As String In sSerials
                                               App.TypeInto(sn.txtSerial, s)
                                               App.PressKey(sn.txtSerial, Keys.Enter)
                                           Next
                                           App.Click(sn.cmdClose)
                                       End Sub))
        ' F1 in the name cell opens the item prompt answered above. The handlers are registered
        ' before this key because the prompt is modal.
        App.PressKey(EditCell(grid, view, NewRow, "NAMA"), Keys.F1)
        ' A new line starts with quantity 1, so only other amounts are typed; CloseEditor then
        ' puts the typed value into the row.
        If iQty <> 1 Then
            EditCell(grid, view, view.FocusedRowHandle, "QTY").EditValue = iQty
            view.CloseEditor()
        End If
        ' Leaving the row is when the forms check and store the line. For example, 99 chargers
        ' bring the short-stock message at this call, and in the deleted-line test stock has
        ' already dropped before Save is clicked.
        view.UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' Opens the sales invoice from menu item T5, starts a new one and enters customer and
    ''' salesman; callers read the invoice number from txtFaktur afterwards.
    ''' </summary>
    Private Function NewInvoice(ByVal sPelanggan As String) As frmPenjualan2
        Dim f As frmPenjualan2 = DirectCast(App.OpenFromMenu("T5"), frmPenjualan2)
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, sPelanggan)
        App.PressKey(f.txtPelanggan, Keys.Enter)
        ' Enter on the salesman stores the header, as the overdue-invoice test shows. A prompt
        ' such as the authorization comes up inside this call, so its handler is registered before
        ' NewInvoice.
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        Return f
    End Function

    ' ---- sales invoice (frmPenjualan2) -----------------------------------------------------------

    <Test>
    Public Sub SalesInvoiceTakesStockAndSerialsAndLeavesTheCustomerADebt()
        ' Stock and receivable are read first because earlier tests in the fixture may have moved
        ' them; the asserts compare against these figures.
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim dPhone As Double = ModuleProject.GetStock("SLS", "00002", "SG1")
        Dim dPiutang As Double = ModuleProject.GetPiutang("SC02")
        Dim f As frmPenjualan2 = NewInvoice("SC02")
        Dim sFaktur As String = f.txtFaktur.Text
        AddSaleLine(f, "00001", 3)
        AddSaleLine(f, "00002", 1, "S-IMEI-01")
        App.Click(f.cmdSimpan)

        Assert.That(dDialogs.Messages, Has.None.Contains("rror"))
        ' NETTO is 3 × 50,000 + 1 × 2,000,000 = 2,150,000, and TERM 30 comes from SC02's master
        ' row.
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',SALESMAN,'/',TERM,'/',NETTO) FROM TJUALA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC02/SS1/30/2150000"))
        ' The charger's HPP is 3 × 30,000 = 90,000 from the opening cost; the phone line is
        ' expected to hold an HPP of 0.
        Assert.That(Value("SELECT GROUP_CONCAT(CONCAT(KODE,'x',QTY,'=',TOTAL,' hpp ',HPP) ORDER BY RECNUM) FROM TJUALB WHERE NO_FAKTUR='" & sFaktur & "'"),
                    [Is].EqualTo("00001x3=150000 hpp 90000,00002x1=2000000 hpp 0"))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 3))
        Assert.That(ModuleProject.GetStock("SLS", "00002", "SG1"), [Is].EqualTo(dPhone - 1))
        ' MK 'K' with this invoice as BUKTI records that S-IMEI-01 left stock on this sale.
        Assert.That(Value("SELECT CONCAT(MK,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-01'"), [Is].EqualTo("K/" & sFaktur))
        Assert.That(Value("SELECT COUNT(*) FROM TJUALC WHERE NO_FAKTUR='" & sFaktur & "' AND SN='S-IMEI-01'"), [Is].EqualTo("1"))
        ' The whole NETTO is added to SC02's receivable because nothing is paid on the invoice.
        Assert.That(ModuleProject.GetPiutang("SC02"), [Is].EqualTo(dPiutang + 2150000))

        ' After cmdCetak, this sequence of buttons ends with one file written into the test's
        ' print folder.
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton9)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        ' If nothing was printed the folder does not exist, and the failure text then lists the
        ' dialog messages on a single line.
        Assert.That(IO.Directory.Exists(sPrintDir), String.Join(" | ", dDialogs.Messages).Replace(vbCr, "").Replace(vbLf, " "))
        Dim sPrinted As String = IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single())
        ' 2,150,000 is the NETTO printed with thousands separators.
        Assert.That(sPrinted, Does.Contain(sFaktur).And.Contain("Charger Cepat").And.Contain("S-IMEI-01").And.Contain("2,150,000"))
    End Sub
    ' Named to run after SalesInvoiceTakesStock...: deleting a line draws the charger's cost layers (SISA_T2) down
    ' again through ProsesHPP_T2Edit, which that test's cost would feel.
    <Test>
    Public Sub SalesInvoiceNumberWhoseCounterIsNotSavedIsNotGiven()
        ' The counter for FORM 'SI' stands at 7 for the month and year of the date passed below,
        ' so the next number ends in 000008.
        Sql("INSERT INTO MAUTO_NUMBER(FORM,BULAN,TAHUN,AUTO_NUMBER) VALUES('SI','2','2001','7')")
        ' The counter's update fails: the number stays free for the next sale.
        Sql("CREATE TRIGGER TOLAK_NOMOR BEFORE UPDATE ON MAUTO_NUMBER FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT='ditolak'")
        ' Finally drops the trigger even when the assertion fails, so other tests can still take
        ' invoice numbers.
        Try
            ' With the counter's update rejected, GetAutoNumber returns this error text instead of
            ' an invoice number.
            Assert.That(ModuleProject.GetAutoNumber(ModuleProject.eJTrans.FakturPenjualan, New Date(2001, 2, 3)), [Is].EqualTo("ERR-012"))
        Finally
            Sql("DROP TRIGGER TOLAK_NOMOR")
        End Try
        ' Once the trigger is gone the same call gives 000008. The refused call left the counter
        ' at 7, so that number was not handed out before.
        Assert.That(ModuleProject.GetAutoNumber(ModuleProject.eJTrans.FakturPenjualan, New Date(2001, 2, 3)), [Is].EqualTo("SI-2001/02-000008"))
    End Sub

    <Test>
    Public Sub SalesInvoiceWithALineDeletedGivesItsStockBack()
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim f As frmPenjualan2 = NewInvoice("SC01")
        Dim sFaktur As String = f.txtFaktur.Text
        AddSaleLine(f, "00001", 2)
        AddSaleLine(f, "00001", 1)
        ' Stock is taken as each line is left, before Save: 2 + 1 = 3 chargers are already gone.
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 3))
        ' Row 0 is the two-charger line. The Yes answer confirms the deletion that SimpleButton10
        ' asks about.
        f.GridView1.FocusedRowHandle = 0
        dDialogs.Answer(DialogResult.Yes)
        App.Click(f.SimpleButton10)
        Assert.That(Value("SELECT GROUP_CONCAT(CONCAT(KODE,'x',QTY)) FROM TJUALB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("00001x1"))
        ' Only the one-charger line remains, so the two chargers of the deleted line are back in
        ' stock.
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 1))
    End Sub
    <Test>
    Public Sub SalesInvoiceLinesBuiltAgainFromItsSerialsLeaveAnotherInvoicesSerialOnItsLine()
        ' A phone of its own, sold before on the earlier invoice and back in stock since.
        Sql("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'SAW-1',RECNUM,KLP,KODE,'S-IMEI-RL','2000010010' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='SAW-1' AND KODE='00002'")
        ModuleProject.UpdateStatusAkhirSN("S-IMEI-RL")
        Sql("INSERT INTO TJUALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'S-IMEI-RL','2001010010' FROM TJUALB WHERE NO_FAKTUR='SI-2000/01-000001' AND KODE='00002'")
        Dim sLine As String = Value("SELECT RECNUM FROM TJUALB WHERE NO_FAKTUR='SI-2000/01-000001' AND KODE='00002'")
        Dim f As frmPenjualan2 = NewInvoice("SC01")
        AddSaleLine(f, "00002", 1, "S-IMEI-RL")
        ' Shift+F4 with "Reset Tipe Barang" ticked builds the invoice's lines again from its serials.
        dDialogs.OnDialog(Of frmNewSN)(Sub(sn)
                                           ' Ticking CheckEdit1 before closing the serial dialog
                                           ' is what asks for the lines to be built again.
                                           sn.CheckEdit1.Checked = True
                                           App.Click(sn.cmdClose)
                                       End Sub)
        App.Click(f.SimpleButton16)
        ' The earlier invoice's serial row must still point at its own phone line after this
        ' invoice's lines are rebuilt.
        Assert.That(Value("SELECT RECNUM_BARANG FROM TJUALC WHERE NO_FAKTUR='SI-2000/01-000001' AND SN='S-IMEI-RL'"), [Is].EqualTo(sLine), String.Join(" | ", dDialogs.Messages))
        ' The line that it builds is this invoice's own, also on the first Shift+F4 of a new install.
        Assert.That(Value("SELECT B.NO_FAKTUR FROM TJUALC C INNER JOIN TJUALB B ON C.RECNUM_BARANG=B.RECNUM WHERE C.NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo(f.txtFaktur.Text))
    End Sub
    <Test>
    Public Sub SalesInvoiceOpenedAgainShowsAndKeepsItsDiscountPercent()
        ' An item of its own, so that the chargers' costs stay as the other tests count them.
        Sql("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,BARCODE,TRACKING,SATUAN,HJUAL,HJUAL2,HJUAL3,MIN_JUAL,AKTIF) VALUES('SLS','00005','Kabel Data','KD-1','899005','2','PCS',50000,50000,50000,0,1)")
        ' One cable at 20,000 in stock, enough for a single sale.
        Sql("INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('SAW-1','SLS','00005',2,'Kabel Data','SG1',1,20000,20000,1,'2000010005')")
        Sql("CALL sp_HitungStock('00','SLS','00005')")
        Dim f As frmPenjualan2 = NewInvoice("SC01")
        Dim sFaktur As String = f.txtFaktur.Text
        AddSaleLine(f, "00005", 1)
        ' 10% of the 50,000 line is a discount of 5,000, which leaves a NETTO of 45,000.
        App.TypeInto(f.txtDiscPersen, "10")
        App.Click(f.cmdSimpan)
        f.Close()
        f = DirectCast(App.OpenFromMenu("T5"), frmPenjualan2)
        ' Previous on a freshly opened form brings back the last invoice, the one just saved.
        App.Click(f.cmdPrev)
        Assert.That(f.txtFaktur.Text, [Is].EqualTo(sFaktur))
        ' Both the percent and the amount must come back from the stored header.
        Assert.That({f.txtDiscPersen.Value, f.txtDisc.Value}, [Is].EqualTo({10D, 5000D}))
        ' Editing and saving with nothing changed must store the same 10/5000/45000.
        App.Click(f.cmdUbah)
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(DISC_PERSEN,'/',DISC,'/',NETTO) FROM TJUALA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("10/5000/45000"), String.Join(" | ", dDialogs.Messages))
    End Sub
    <Test>
    Public Sub SalesInvoiceRefusesNoCustomerShortStockAndChangesOnceLinesReceiptsOrALockExist()
        Dim f As frmPenjualan2 = DirectCast(App.OpenFromMenu("T5"), frmPenjualan2)
        App.Click(f.cmdTambah)
        ' Saving with no customer is refused, and no header is written under the number shown.
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Pelanggan tidak boleh kosong."))
        Assert.That(Value("SELECT COUNT(*) FROM TJUALA WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("0"))
        f.Close()

        f = NewInvoice("SC01")
        Dim sFaktur As String = f.txtFaktur.Text
        ' 99 chargers exceed the stock, so leaving the row shows the short-stock message and no
        ' line is stored.
        AddSaleLine(f, "00001", 99)
        Assert.That(dDialogs.LastMessage, Does.StartWith("Persedian tidak mencukupi."))
        ' The refused row is cancelled so that the next line starts clean.
        f.GridView1.CancelUpdateCurrentRow()
        Assert.That(Value("SELECT COUNT(*) FROM TJUALB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("0"))
        AddSaleLine(f, "00001", 1)
        App.Click(f.cmdSimpan)

        ' Delete is refused while the invoice still has a line.
        App.Click(f.cmdHapus)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Hapus Barang dahulu."))
        ' Opened again, the form's previous button (Ctrl+Left) brings the last invoice back.
        f.Close()
        f = DirectCast(App.OpenFromMenu("T5"), frmPenjualan2)
        App.Click(f.cmdPrev)
        Assert.That(f.txtFaktur.Text, [Is].EqualTo(sFaktur))
        ' A receipt against the invoice makes it uneditable: Edit shows the message, Save stays
        ' disabled, and the header stays in place.
        Sql("INSERT INTO TPENERIMAANB(VOUCHER,NO_FAKTUR,TGL,BAYAR) VALUES('SV-1','" & sFaktur & "',NOW(),10000)")
        App.Click(f.cmdUbah)
        Assert.That(dDialogs.LastMessage, Does.StartWith("Transaksi '" & sFaktur & "' tidak bisa di ubah karena sudah ada penerimaan."))
        Assert.That(f.cmdSimpan.Enabled, [Is].False)
        Assert.That(Value("SELECT COUNT(*) FROM TJUALA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1"))

        ' A locked invoice wants an authorized user's password; closing that box leaves it unchanged.
        Sql("DELETE FROM TPENERIMAANB WHERE VOUCHER='SV-1'")
        Sql("UPDATE TJUALA SET LOCKED='Y' WHERE NO_FAKTUR='" & sFaktur & "'")
        dDialogs.OnDialog(Of frmAuthorized)(Sub(a) App.Click(a.SimpleButton1))
        App.Click(f.cmdUbah)
        ' Exactly one authorization prompt appeared for the single Edit click.
        Assert.That(dDialogs.Answered.OfType(Of frmAuthorized)().Count(), [Is].EqualTo(1))
        Assert.That(f.cmdSimpan.Enabled, [Is].False)
    End Sub
    <Test>
    Public Sub SalesLinePastTheCreditLimitOfAllOpenInvoicesWantsAnAuthorization()
        ' SC09 has KREDIT_LIMIT 500,000, and its two opening receivables below count as open
        ' invoices.
        Sql("INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE,KREDIT_LIMIT,BATAS_KREDIT) VALUES('SC09','Toko Limit','Jl. Sembilan','SS1',0,1,'1',500000,20000)")
        Sql("INSERT INTO TPIUTANGDAGANGAWAL(NO_FAKTUR,PELANGGAN,TGL,JTGL,SALDO,CABANG) VALUES('SPA-1','SC09',CURDATE(),CURDATE() + INTERVAL 30 DAY,300000,'" & ModulGlobal.sToko & "'),('SPA-2','SC09',CURDATE(),CURDATE() + INTERVAL 30 DAY,180000,'" & ModulGlobal.sToko & "')")
        Dim sInfo As String = ""
        ' The prompt's info text is kept for the assertion and the box is closed without a
        ' password, so the line is refused.
        dDialogs.OnDialog(Of frmAuthorized)(Sub(a)
                                                sInfo = a.lblInfo.Text
                                                App.Click(a.SimpleButton1)
                                            End Sub)
        Dim f As frmPenjualan2 = NewInvoice("SC09")
        AddSaleLine(f, "00001", 1)
        ' Both open invoices, 300,000 and 180,000, count: with the line's 50,000 that is 530,000 against a limit of 500,000.
        Assert.That(sInfo, Does.Contain("OVER LIMIT").And.Contain(Format(530000, "#,##0.00")), String.Join(" | ", dDialogs.Messages))
        ' The refused line leaves no TJUALB row.
        Assert.That(Value("SELECT COUNT(*) FROM TJUALB WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("0"))
    End Sub
    ' ---- point of sale 2 (frmPOS2) ----------------------------------------------------------------

    ''' <summary>Types a barcode or IMEI into the new line of the till and presses Enter.</summary>
    Private Shared Sub Scan(ByVal f As frmPOS2, ByVal sKode As String)
        ' The till reads barcodes and IMEIs from the SN column of the new line; Enter looks the
        ' code up and adds the line.
        App.TypeInto(EditCell(f.grdGrid, f.GridView1, NewRow, "SN"), sKode)
        App.PressKey(f.GridView1.ActiveEditor, Keys.Enter)
    End Sub

    <Test>
    Public Sub PosSaleTakesGoodsAndAnImeiAndIsPaidInCash()
        ' Both tills' tables end at the same number, so a till counting only its own would give the other's next number too.
        Dim sLast As String = "POS-" & Now.Year & "/" & Now.Month.ToString("00") & "-000900"
        Sql("INSERT INTO TPOSA(INV) VALUES('" & sLast & "')")
        Sql("INSERT INTO TPOS2A(INV) VALUES('" & sLast & "')")
        ' A sale of three chargers started on the other till, Point Of Sales.
        Dim p As frmPOS = DirectCast(App.OpenFromMenu("BarButtonItem80"), frmPOS)
        App.Click(p.cmdTambah)
        App.TypeInto(p.txtQty, "3")
        App.TypeInto(p.txtBarcode, "899001")
        App.PressKey(p.txtBarcode, Keys.Enter)
        ' Stock is read after the other till's scan, so the check below counts only the one
        ' charger sold here.
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        ' SimpleButton2 confirms the new-sale dialog that cmdTambah shows.
        dDialogs.OnDialog(Of frmPOS2Tambah)(Sub(t) App.Click(t.SimpleButton2))
        App.Click(f.cmdTambah)
        Dim sInv As String = f.lblInvoice.Text
        ' The second till's number must differ from the one the first till has already taken.
        Assert.That(sInv, [Is].Not.Empty.And.Not.EqualTo(p.LabelControl6.Text))
        Scan(f, "899001")
        Scan(f, "S-IMEI-02")
        ' 1 × 50,000 + 2,000,000 = 2,050,000.
        Assert.That(f.lblTotal.Text, [Is].EqualTo("2,050,000.00"))
        dDialogs.OnDialog(Of frmPOS2Bayar)(Sub(b)
                                               App.TypeInto(b.txtTotalBayar, "2100000")
                                               App.PressKey(b.txtTotalBayar, Keys.Enter)
                                           End Sub)
        App.Click(f.cmdBayar)

        ' Paying 2,100,000 on 2,050,000 leaves KEMBALI 50,000; PELANGGAN is SC01, the KODE_UMUM
        ' seeded in MSYSTEM.
        Assert.That(Value("SELECT CONCAT(STATUS,'/',PELANGGAN,'/',TOTAL,'/',BAYAR,'/',KEMBALI) FROM TPOS2A WHERE INV='" & sInv & "'"), [Is].EqualTo("BAYAR/SC01/2050000/2100000/50000"))
        ' One charger costs 30,000 from the opening stock.
        Assert.That(Value("SELECT GROUP_CONCAT(CONCAT(KODE,'x',QTY,'=',TOTAL,' hpp ',HPP) ORDER BY RECNUM) FROM TPOS2B WHERE INV='" & sInv & "'"), [Is].EqualTo("00001x1=50000 hpp 30000,00002x1=2000000 hpp 0"))
        Assert.That(Value("SELECT CONCAT(MK,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-02'"), [Is].EqualTo("K/" & sInv))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 1))
        Dim sReceipt As String = IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single())
        ' The receipt must show 50,000 for one charger, not the 150,000 of the three chargers on
        ' the other till.
        Assert.That(sReceipt, Does.Contain(sInv).And.Contain("S-IMEI-02").And.Contain("50,000").And.Not.Contain("150,000"))
        Assert.That({Reports.LineOf(sReceipt, "Sub Total"), Reports.LineOf(sReceipt, "Total")}, Has.All.Contain("2,050,000"))
        ' An empty invoice label shows the till is ready for the next sale.
        Assert.That(f.lblInvoice.Text, [Is].Empty)
    End Sub
    <Test>
    Public Sub PosLineEditChangesItsQuantityAndTotalAndADeletedSaleGivesTheGoodsBack()
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        dDialogs.OnDialog(Of frmPOS2Tambah)(Sub(t) App.Click(t.SimpleButton2))
        App.Click(f.cmdTambah)
        Dim sInv As String = f.lblInvoice.Text
        Scan(f, "899001")
        f.GridView1.FocusedRowHandle = 0
        ' Quantity 0 is refused with "Qty harus diisi." and the dialog stays open, so 3 is then
        ' typed and confirmed with Enter.
        dDialogs.OnDialog(Of frmPOS2EditBarang)(Sub(d)
                                                    App.TypeInto(d.txtQty, "0")
                                                    App.Click(d.SimpleButton2)
                                                    App.TypeInto(d.txtQty, "3")
                                                    App.PressKey(d.txtQty, Keys.Enter)
                                                End Sub)
        App.Click(f.cmdEditBarang)
        Assert.That(dDialogs.Messages, Has.Member("Qty harus diisi."))
        ' 3 × 50,000 = 150,000, and HPP is 3 × 30,000 = 90,000.
        Assert.That(Value("SELECT CONCAT(KODE,'x',QTY,'=',TOTAL,'/',HPP) FROM TPOS2B WHERE INV='" & sInv & "'"), [Is].EqualTo("00001x3=150000/90000"))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 3))
        Assert.That(f.lblTotal.Text, [Is].EqualTo("150,000.00"))

        ' Yes confirms deleting the whole sale; its lines go and the three chargers return to
        ' stock.
        dDialogs.Answer(DialogResult.Yes)
        App.Click(f.cmdHapus)
        Assert.That(Value("SELECT COUNT(*) FROM TPOS2B WHERE INV='" & sInv & "'"), [Is].EqualTo("0"))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger))
    End Sub
    <Test>
    Public Sub PosSettingsKeepTheTillsCashTypeOnlyWhenItIsKnown()
        ' The current cash type is kept and written back at the end, since MSYSTEM is shared by
        ' all tests.
        Dim sTipe As String = Value("SELECT TIPE_BAYAR_POS FROM MSYSTEM")
        Sql("INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('SP','Kas POS','1')")
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        ' ZZ is no payment type and is refused with the dialog kept open; SP, inserted above, is
        ' then accepted.
        dDialogs.OnDialog(Of frmPOS2Setting)(Sub(d)
                                                 App.TypeInto(d.txtTipeBayar, "ZZ")
                                                 App.Click(d.SimpleButton2)
                                                 App.TypeInto(d.txtTipeBayar, "SP")
                                                 App.Click(d.SimpleButton2)
                                             End Sub)
        App.Click(f.cmdSetingPOS)
        Assert.That(dDialogs.Messages, Has.Member("Salah isi kode di kolom Tipe Bayar TUNAI."))
        ' KODE_UMUM and GD9 stay as seeded while the cash type becomes SP.
        Assert.That(Value("SELECT CONCAT(KODE_UMUM,'/',GD9,'/',TIPE_BAYAR_POS) FROM MSYSTEM"), [Is].EqualTo("SC01/SG1/SP"))
        Sql("UPDATE MSYSTEM SET TIPE_BAYAR_POS='" & sTipe & "'")
    End Sub
    <Test>
    Public Sub PosBonusRuleNeedsItsCriterionAndIsListedWhileInForce()
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        App.Click(f.cmdSetingBonus)
        ' The bonus form is found among the open forms after the button has shown it.
        Dim b As frmPOS2SetingBonus = App.FindForm(Of frmPOS2SetingBonus)()
        App.Click(b.cmdTambah)
        Dim sNo As String = b.txtFaktur.Text
        ' Saving with no criterion value is refused.
        App.Click(b.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Kriteria Nilai untuk mendapatkan bonus harus di isi dan tidak boleh minus."))
        App.TypeInto(b.txtKriteriaNilai, "3")
        b.cboBarangBonus.SelectedIndex = 1
        App.TypeInto(b.txtNilaiBonus, "5000")
        App.Click(b.cmdSimpan)
        ' The row stores the criterion kind, its value 3, the bonus kind and 5000, and the form's
        ' list then shows it as one row.
        Assert.That(Value("SELECT CONCAT(NKRITERIA_BONUS1,'/',NILAI1,'/',NTIPE_BONUS,'/',NILAI_BONUS) FROM TBONUS_POS WHERE NO_FAKTUR='" & sNo & "'"), [Is].EqualTo("Dari Total QTY/3/Dapat Potongan/5000"))
        Assert.That(b.GridView1.RowCount, [Is].EqualTo(1))
    End Sub
    ' ---- point of sale (frmPOS, frmBayarPOS) ------------------------------------------------------

    <Test>
    Public Sub PosCashSaleSettlesTheBillTakesStockAndTheImei()
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim f As frmPOS = DirectCast(App.OpenFromMenu("BarButtonItem80"), frmPOS)
        App.Click(f.cmdTambah)
        Dim sInv As String = f.LabelControl6.Text
        ' Quantity 2 is typed before the barcode, so the charger scan adds two; the IMEI then adds
        ' one phone.
        App.TypeInto(f.txtQty, "2")
        App.TypeInto(f.txtBarcode, "899001")
        App.PressKey(f.txtBarcode, Keys.Enter)
        App.TypeInto(f.txtBarcode, "S-IMEI-03")
        App.PressKey(f.txtBarcode, Keys.Enter)
        ' 2 × 50,000 + 2,000,000 = 2,100,000.
        Assert.That(f.lblTotalFaktur.Text, [Is].EqualTo("2,100,000.00"))
        ' Cash 2,200,000 is typed, Enter is pressed in the card field without typing into it, and
        ' SimpleButton4 confirms the payment.
        dDialogs.OnDialog(Of frmBayarPOS)(Sub(b)
                                              App.TypeInto(b.txtBayarTunai, "2200000")
                                              App.PressKey(b.txtBayarTunai, Keys.Enter)
                                              App.PressKey(b.txtBayarKartu, Keys.Enter)
                                              App.Click(b.SimpleButton4)
                                          End Sub)
        App.Click(f.cmdBayar)
        App.Click(f.SimpleButton4)

        ' Change is 2,200,000 − 2,100,000 = 100,000, and TOTAL_QTY 3 counts the two chargers and
        ' the phone.
        Assert.That(Value("SELECT CONCAT(STATUS,'/',TOTAL_HARGA,'/',TOTAL_BAYAR,'/',TOTAL_KEMBALI,'/',TOTAL_QTY) FROM TPOSA WHERE INV='" & sInv & "'"), [Is].EqualTo("BAYAR/2100000/2200000/100000/3"))
        ' HPP_T2 is 2 × 30,000.
        Assert.That(Value("SELECT HPP_T2 FROM TPOSB WHERE INV='" & sInv & "' AND KODE='00001'"), [Is].EqualTo("60000"))
        Assert.That(Value("SELECT CONCAT(MK,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-03'"), [Is].EqualTo("K/" & sInv))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 2))
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sInv).And.Contain("S-IMEI-03").And.Contain("100,000"))
        ' Every line of the printed receipt must be at most 32 characters long.
        Assert.That(IO.File.ReadAllLines(IO.Directory.GetFiles(sPrintDir).Single()).Max(Function(l) l.Length), [Is].AtMost(32), "the receipt's lines fit its 32 columns")
        Assert.That(f.LabelControl6.Text, [Is].Empty)
        ' The POS report, opened from L20 and previewed, must list this sale with its user and
        ' status.
        Dim s As String = Reports.Preview(DirectCast(App.OpenFromMenu("L20"), frmLapPOS).SimpleButton1)
        Assert.That(Reports.LineOf(s, sInv), [Does].Contain("ADMIN").And.Contain("BAYAR"))
        Assert.That(s, [Does].Contain("2,100,000"))
    End Sub
    <Test>
    Public Sub PosItemEditChangesTheQuantityOnlyWithinTheStock()
        Dim f As frmPOS = DirectCast(App.OpenFromMenu("BarButtonItem80"), frmPOS)
        App.Click(f.cmdTambah)
        Dim sInv As String = f.LabelControl6.Text
        App.TypeInto(f.txtBarcode, "899001")
        App.PressKey(f.txtBarcode, Keys.Enter)
        ' 999 is refused for short stock and the dialog stays open; 4 is then accepted.
        dDialogs.OnDialog(Of frmEditPOS)(Sub(d)
                                             App.TypeInto(d.txtQty, "999")
                                             App.Click(d.SimpleButton1)
                                             App.TypeInto(d.txtQty, "4")
                                             App.Click(d.SimpleButton1)
                                         End Sub)
        ' The line's own Edit button (the bar's edit button is hidden).
        f.GridView1.FocusedRowHandle = 0
        f.GridView1.FocusedColumn = f.GridColumn4
        f.grdGrid.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Dim ed As DevExpress.XtraEditors.ButtonEdit = DirectCast(f.GridView1.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
        ' Clicking the cell's first button opens the edit dialog answered above.
        ed.PerformClick(ed.Properties.Buttons(0))
        Assert.That(dDialogs.Messages, Has.Some.StartsWith("Persedian tidak mencukupi."))
        ' 4 × 50,000 = 200,000.
        Assert.That(Value("SELECT CONCAT(QTY,'=',TOTAL_GRID) FROM TPOSB WHERE INV='" & sInv & "'"), [Is].EqualTo("4=200000"))
    End Sub
    <Test>
    Public Sub PosItemEditBelowCostAndMinimumIsSavedAfterOneAuthorization()
        ' A cable of its own, bought at 40,000 and sold at no less than 45,000, by a cashier.
        Sql("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,BARCODE,TRACKING,SATUAN,HJUAL,HJUAL2,HJUAL3,HBELI,MIN_JUAL,AKTIF) VALUES('SLS','00003','Kabel Data','KD-1','899003','2','PCS',50000,50000,50000,40000,45000,1)")
        ' Five cables at 40,000, so a price of 30,000 is below both the cost and MIN_JUAL.
        Sql("INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('SAW-1','SLS','00003',2,'Kabel Data','SG1',5,40000,200000,5,'2000010003')")
        Sql("CALL sp_HitungStock('00','SLS','00003')")
        ModulGlobal.iLevelUser = "KASIR"
        Dim f As frmPOS = DirectCast(App.OpenFromMenu("BarButtonItem80"), frmPOS)
        App.Click(f.cmdTambah)
        Dim sInv As String = f.LabelControl6.Text
        App.TypeInto(f.txtBarcode, "899003")
        App.PressKey(f.txtBarcode, Keys.Enter)
        ' The authorization is answered with the admin password; the price must then be kept after
        ' this single authorization.
        dDialogs.OnDialog(Of frmAuthorized)(Sub(a)
                                                a.txtPassword.Text = "admin"
                                                a.SimpleButton2.PerformClick()
                                            End Sub)
        ' 30,000 is typed and OK is pressed twice, the second time after the authorization; if the
        ' dialog is still open it is closed so that control returns to the test.
        dDialogs.OnDialog(Of frmEditPOS)(Sub(d)
                                             App.TypeInto(d.txtHarga, "30000")
                                             App.Click(d.SimpleButton1)
                                             App.Click(d.SimpleButton1)
                                             If d.Visible Then d.Close()
                                         End Sub)
        f.GridView1.FocusedRowHandle = 0
        f.GridView1.FocusedColumn = f.GridColumn4
        f.grdGrid.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Dim ed As DevExpress.XtraEditors.ButtonEdit = DirectCast(f.GridView1.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        ' The line is stored at the price that was authorized.
        Assert.That(Value("SELECT HARGA FROM TPOSB WHERE INV='" & sInv & "'"), [Is].EqualTo("30000"))
    End Sub
    ' ---- sales return (frmReturPenjualan) ----------------------------------------------------------

    <Test>
    Public Sub SalesReturnTakesGoodsAndTheImeiBackIntoStock()
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        Dim dPhone As Double = ModuleProject.GetStock("SLS", "00002", "SG1")
        Dim f As frmReturPenjualan = DirectCast(App.OpenFromMenu("T8"), frmReturPenjualan)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC02")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        ' One charger with no serials and one phone that brings back S-IMEI-05, which the earlier
        ' invoice sold to SC02.
        AddLine(f.grdGrid, f.GridView1, "00001", 1, {})
        AddLine(f.grdGrid, f.GridView1, "00002", 1, {"S-IMEI-05"})
        App.Click(f.cmdSimpan)

        ' 50,000 + 2,000,000 = 2,050,000.
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NETTO) FROM TRETURJUALA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC02/2050000"))
        Assert.That(Value("SELECT GROUP_CONCAT(CONCAT(KODE,'x',QTY,'@',HARGA) ORDER BY RECNUM) FROM TRETURJUALB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("00001x1@50000,00002x1@2000000"))
        ' MK 'M' with this return as BUKTI records that the serial is back in stock.
        Assert.That(Value("SELECT CONCAT(MK,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-05'"), [Is].EqualTo("M/" & sFaktur))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger + 1))
        Assert.That(ModuleProject.GetStock("SLS", "00002", "SG1"), [Is].EqualTo(dPhone + 1))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton8)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        ' The printout carries the return's title, its number and the returned serial.
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain("RETUR PENJUALAN").And.Contain(sFaktur).And.Contain("S-IMEI-05"))
    End Sub
    <Test>
    Public Sub ServiceReturnTakesTheCustomersImeiWithItsDamageAndIsPrinted()
        Dim dPhone As Double = ModuleProject.GetStock("SLS", "00002", "SG1")
        Dim f As frmReturPenjualan2 = DirectCast(App.OpenFromMenu("BarButtonItem161"), frmReturPenjualan2)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC02")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        AddLine(f.grdGrid, f.GridView1, "00002", 1, {"S-IMEI-04"})
        ' Focus leaves row 0 for the new row and comes back to it before the serial grid is used.
        f.GridView1.FocusedRowHandle = NewRow
        f.GridView1.FocusedRowHandle = 0
        f.GridView2.FocusedRowHandle = 0
        f.GridView2.FocusedColumn = f.GridColumn8
        f.GridControl1.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Dim ed As DevExpress.XtraEditors.ButtonEdit = DirectCast(f.GridView2.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
        ' The first button of GridColumn8 in the serial grid opens the damage entry; the text is
        ' typed there and SimpleButton9 confirms it.
        ed.PerformClick(ed.Properties.Buttons(0))
        App.TypeInto(f.memoKerusakan, "LCD pecah")
        App.Click(f.SimpleButton9)
        App.Click(f.cmdSimpan)

        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NETTO) FROM TRETURJUAL2A WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC02/0"), "a service return carries no price")
        ' JFORM 4A records that the serial came in on a service return.
        Assert.That(Value("SELECT CONCAT(MK,'/',JFORM,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-04'"), [Is].EqualTo("M/4A/" & sFaktur))
        ' A service return still adds the phone back to stock, even though its NETTO is 0.
        Assert.That(ModuleProject.GetStock("SLS", "00002", "SG1"), [Is].EqualTo(dPhone + 1))
        Assert.That(Value("SELECT KERUSAKAN FROM TRETURJUAL2C WHERE NO_FAKTUR='" & sFaktur & "' AND SN='S-IMEI-04'"), [Is].EqualTo("LCD pecah"))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton8)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sFaktur).And.Contain("S-IMEI-04"))
    End Sub
    <Test>
    Public Sub CanvasserSaleIsAnInvoiceOfItsOwnKindAndIsPrinted()
        Dim dCharger As Double = ModuleProject.GetStock("SLS", "00001", "SG1")
        ' No menu item of the main window opens the canvasser's invoice (see the report); it is shown as the menu shows the others.
        Dim f As frmPenjualanKanvaser = Global.QuaviFen.My.MyProject.Forms.frmPenjualanKanvaser
        f.Show()
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        ' Two chargers on a line counted by quantity, so no serial dialog is answered.
        AddLine(f.grdGrid, f.GridView1, "00001", 2, {})
        App.Click(f.cmdSimpan)

        ' JFORM 2 marks the canvasser's invoice in the same TJUALA table as the sales invoices,
        ' which seed as JFORM 1; 2 × 50,000 = 100,000.
        Assert.That(Value("SELECT CONCAT(JFORM,'/',PELANGGAN,'/',NETTO) FROM TJUALA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("2/SC01/100000"))
        Assert.That(ModuleProject.GetStock("SLS", "00001", "SG1"), [Is].EqualTo(dCharger - 2))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton9)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sFaktur).And.Contain("Charger Cepat").And.Contain("100,000"))
    End Sub
    ' ---- receivables -------------------------------------------------------------------------------

    <Test>
    Public Sub OpeningReceivableIsOwedAndNeedsACustomer()
        Dim dPiutang As Double = ModuleProject.GetPiutang("SC01")
        Dim f As frmPiutangDagangAwal = DirectCast(App.OpenFromMenu("T14"), frmPiutangDagangAwal)
        App.Click(f.cmdTambah)
        ' Saving with no customer is refused before any saldo is entered.
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Pelanggan tidak boleh kosong."))

        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC01")
        App.TypeInto(f.txtSalesman, "SS1")
        App.TypeInto(f.txtSaldo, "750000")
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',SALESMAN,'/',SALDO) FROM TPIUTANGDAGANGAWAL WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC01/SS1/750000"))
        ' The whole saldo is added to SC01's receivable.
        Assert.That(ModuleProject.GetPiutang("SC01"), [Is].EqualTo(dPiutang + 750000))
    End Sub
    <Test>
    Public Sub DownPaymentIsReceivedIntoCashAndPrinted()
        Dim f As frmUangMukaJual = DirectCast(App.OpenFromMenu("BarButtonItem107"), frmUangMukaJual)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC01")
        ' Both payment types are SK first; SK is TIPE 1, so the down-payment field refuses it.
        App.TypeInto(f.txtTipeBayar, "SK")
        App.TypeInto(f.txtTipeBayar2, "SK")
        App.TypeInto(f.txtSaldo, "300000")
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Salah pengisian di kolom Tipe Bayar Uang Muka."), "a down payment goes to a down-payment type (TIPE 6)")

        ' SU, of TIPE 6, is accepted, while the second type SK stays as typed.
        App.TypeInto(f.txtTipeBayar, "SU")
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NILAI,'/',TIPE_BAYAR,'/',TIPE_BAYAR2) FROM TUMJUAL WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC01/300000/SU/SK"))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' The printout shows the customer's name and the 300,000 written out in words.
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sFaktur).And.Contain("Toko Maju").And.Contain("TIGA RATUS RIBU"))
    End Sub
    <Test>
    Public Sub CollectorBillListsTheInvoicesOfAnAreaAndIsPrinted()
        ' Area SW1 exists; SW9 is typed first and refused as unknown.
        Sql("INSERT INTO MKLPPELANGGAN(KODE,NAMA) VALUES('SW1','Utara')")
        ' The invoice prompt hands its date back as day/month/year text, as the shop's machines write dates.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Dim f As frmTagihanCollector = DirectCast(App.OpenFromMenu("TF6"), frmTagihanCollector)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtVoucher.Text
        App.TypeInto(f.txtUser, "SS1")
        App.TypeInto(f.txtCollector, "SS1")
        App.TypeInto(f.txtWilayah, "SW9")
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Salah pengisian di kolom Wilayah."))
        App.TypeInto(f.txtWilayah, "SW1")
        ' The invoice prompt picks the earlier invoice by its BUKTI. The line dialog enters SC02,
        ' opens that prompt with F1, saves and exits.
        dDialogs.OnDialog(Of frmPrompt)(Sub(p) Pick(p.GridView1, p.SimpleButton1, "BUKTI", "SI-2000/01-000001"))
        dDialogs.OnDialog(Of frmTagihanInput)(Sub(d)
                                                  App.TypeInto(d.txtPelanggan, "SC02")
                                                  App.PressKey(d.txtFaktur, Keys.F1)
                                                  App.Click(d.cmdSimpan)
                                                  App.Click(d.cmdKeluar)
                                              End Sub)
        ' Opening the NAMA cell of the new row and then moving the focus to the next visible
        ' column brings up the line dialog answered above.
        EditCell(f.grdGrid, f.GridView1, NewRow, "NAMA")
        f.GridView1.FocusedColumn = f.GridView1.VisibleColumns(f.GridView1.VisibleColumns.IndexOf(f.GridView1.Columns("NAMA")) + 1)
        ' Save is clicked twice, as with the credit note, before header and line are read back.
        App.Click(f.cmdSimpan)
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(FINANCE,'/',COLLECTOR,'/',WILAYAH) FROM TTAGIHANA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SS1/SS1/SW1"))
        ' SALDO 4,100,000 is the earlier invoice's NETTO.
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NAMA,'/',FAKTUR,'/',SALDO) FROM TTAGIHANB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC02/Toko Jaya/SI-2000/01-000001/4100000"))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sFaktur).And.Contain("Toko Jaya").And.Contain("4,100,000"))
    End Sub
    <Test>
    Public Sub MoneyRefundPaysForAServiceReturnsImeiAndIsPrinted()
        ' SC02 brought the phone S-IMEI-GU in as a service return; nothing has replaced it yet.
        Sql("INSERT INTO TRETURJUAL2A(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,CABANG) VALUES('SRS-GU-1',NOW() - INTERVAL 1 DAY,'SC02','SS1','00')")
        ' HARGA 1,900,000 on the return line is the amount the refund pays.
        Sql("INSERT INTO TRETURJUAL2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA) VALUES('SRS-GU-1','SLS','00002',1,'Phone X','SG1',1,1900000)")
        Sql("INSERT INTO TRETURJUAL2C(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'S-IMEI-GU','Mati total','2002010001' FROM TRETURJUAL2B WHERE NO_FAKTUR='SRS-GU-1'")
        ModuleProject.UpdateStatusAkhirSN("S-IMEI-GU")
        Dim f As frmGantiUangPelanggan = DirectCast(App.OpenFromMenu("BarButtonItem164"), frmGantiUangPelanggan)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "SC02")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        ' The prompt picks serial S-IMEI-GU; F1 on the old-serial field opens it, then the
        ' dialog's two buttons are clicked in turn.
        dDialogs.OnDialog(Of frmPrompt)(Sub(p) Pick(p.GridView1, p.SimpleButton1, "SN", "S-IMEI-GU"))
        dDialogs.OnDialog(Of frmGantiUangPelangganInput)(Sub(d)
                                                             App.PressKey(d.txtSNLama, Keys.F1)
                                                             App.Click(d.SimpleButton1)
                                                             App.Click(d.SimpleButton2)
                                                         End Sub)
        f.GridView1.FocusedColumn = f.GridView1.Columns("NO_RETUR")
        App.Click(f.cmdSimpan)

        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NETTO) FROM TGANTIUANGA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SC02/1900000"))
        Assert.That(Value("SELECT CONCAT(SN,'/',NO_RETUR,'/',NILAI_RETUR) FROM TGANTIUANGB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("S-IMEI-GU/SRS-GU-1/1900000"))
        ' The service return's serial row now names this refund as BUKTI_GANTI, with the same
        ' serial as IMEI_GANTI.
        Assert.That(Value("SELECT CONCAT(BUKTI_GANTI,'/',IMEI_GANTI) FROM TRETURJUAL2C WHERE SN='S-IMEI-GU'"), [Is].EqualTo(sFaktur & "/S-IMEI-GU"))
        ' STATUS_SN shows JFORM M2 with this refund as the serial's last document.
        Assert.That(Value("SELECT CONCAT(JFORM,'/',BUKTI) FROM STATUS_SN WHERE SN='S-IMEI-GU'"), [Is].EqualTo("M2/" & sFaktur))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sFaktur).And.Contain("S-IMEI-GU").And.Contain("1,900,000"))
    End Sub
    <Test>
    Public Sub CreditNotePaysOutAReturnOnlyFromCashThatCoversIt()
        ' A 500,000 return for SC01, which appears as a balance of −500,000 on the credit note
        ' line.
        Sql("INSERT INTO TRETURJUALA(NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,NETTO,CABANG) VALUES('SR-CN-1',NOW() - INTERVAL 1 DAY,NOW(),'SC01','SS1',500000,'00')")
        Dim dPiutang As Double = ModuleProject.GetPiutang("SC01")
        Dim f As frmNotaKredit = DirectCast(App.OpenFromMenu("T16"), frmNotaKredit)
        App.Click(f.cmdTambah)
        Dim sVoucher As String = f.txtVoucher.Text
        ' The prompt and detail handlers are kept in variables so the same answers can be
        ' registered again after AnswerAnew.
        Dim pickFaktur As Action(Of frmPrompt) = Sub(p) Pick(p.GridView1, p.SimpleButton1, "NO_FAKTUR", "SR-CN-1")
        Dim fill As Action(Of frmNotaKreditDetil) = Sub(d)
                                                        App.TypeInto(d.txtPelanggan, "SC01")
                                                        App.PressKey(d.txtFaktur, Keys.F1)
                                                        App.TypeInto(d.txtTipeBayar, "SK")
                                                        App.TypeInto(d.txtDK, "200000")
                                                        App.Click(d.cmdSimpan)
                                                        ' A refused save leaves the detail dialog open, so
                                                        ' it is closed here.
                                                        If d.Visible Then App.Click(d.cmdKeluar)
                                                    End Sub
        dDialogs.OnDialog(pickFaktur)
        dDialogs.OnDialog(fill)
        EditCell(f.grdGrid, f.GridView1, NewRow, "NAMA")
        f.GridView1.FocusedColumn = f.GridView1.VisibleColumns(f.GridView1.VisibleColumns.IndexOf(f.GridView1.Columns("NAMA")) + 1)
        ' Cash type SK holds nothing yet, so paying out 200,000 is refused and no line is stored.
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Saldo Kas Toko tidak mencukupi." & vbCrLf & "Saldo Tersisa = 0"))
        Assert.That(Value("SELECT COUNT(*) FROM TNOTAKREDITB WHERE VOUCHER='" & sVoucher & "'"), [Is].EqualTo("0"))

        ' A 1,000,000 deposit into SK, in both TKAS and TKASDETIL, gives the cash the payout
        ' needs.
        Sql("INSERT INTO TKAS(JFORM,NO_FAKTUR,TGL,TIPE_BAYAR,NILAI) VALUES('1','KM-CN-1',NOW(),'SK',1000000)")
        Sql("INSERT INTO TKASDETIL(JFORM,NO_FAKTUR,NILAI,PERINCIAN,TGL_INPUT) VALUES('1','KM-CN-1',1000000,'Setoran',NOW())")
        AnswerAnew()
        dDialogs.OnDialog(pickFaktur)
        dDialogs.OnDialog(fill)
        EditCell(f.grdGrid, f.GridView1, NewRow, "NAMA")
        f.GridView1.FocusedColumn = f.GridView1.VisibleColumns(f.GridView1.VisibleColumns.IndexOf(f.GridView1.Columns("NAMA")) + 1)
        ' The first save stores the header and keeps the voucher open for more lines; the second closes it.
        App.Click(f.cmdSimpan)
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NO_FAKTUR,'/',SALDO_PIUTANG,'/',DK,'/',TIPE_BAYAR) FROM TNOTAKREDITB WHERE VOUCHER='" & sVoucher & "'"),
                    [Is].EqualTo("SC01/SR-CN-1/-500000/200000/SK"))
        ' Paying out 200,000 of the return raises SC01's receivable by 200,000.
        Assert.That(ModuleProject.GetPiutang("SC01"), [Is].EqualTo(dPiutang + 200000))
        ' SK holds 1,000,000 − 200,000 = 800,000.
        Assert.That(ModuleProject.GetSaldoTipeBayar("SK"), [Is].EqualTo(800000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sVoucher).And.Contain("SR-CN-1").And.Contain("DUA RATUS RIBU"))
    End Sub
    <Test>
    Public Sub GiroFromACustomerIsRecordedOnceAndCashedForNoMoreThanItsValue()
        Dim f As frmGiro = DirectCast(App.OpenFromMenu("BarButtonItem108"), frmGiro)
        App.Click(f.cmdTambah)
        ' With this giro kind, stored as JFORM 1, the owner must be a customer, so supplier SP1 is
        ' refused.
        f.cboTipeGiro.SelectedIndex = 1
        App.TypeInto(f.txtNoGiro, "GR-001")
        App.TypeInto(f.txtRelasi, "SP1")
        App.TypeInto(f.txtBank, "SK")
        App.TypeInto(f.txtNominal, "750000")
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Salah pengisian di kolom pemilik"), "a giro received comes from a customer")
        App.TypeInto(f.txtRelasi, "SC02")
        App.Click(f.cmdSimpan)
        Assert.That(Value("SELECT CONCAT(JFORM,'/',RELASI,'/',NAMA,'/',BANK,'/',NOMINAL) FROM TGIRO WHERE NO_GIRO='GR-001'"), [Is].EqualTo("1/SC02/Toko Jaya/SK/750000"))
        ' A second giro with the same number is refused.
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtNoGiro, "GR-001")
        App.Click(f.cmdSimpan)
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("No Giro sudah ada"))
        f.Close()

        Dim g As frmGiro2 = DirectCast(App.OpenFromMenu("BarButtonItem109"), frmGiro2)
        ' The row of GR-001 is found by its number in the cashing list.
        Dim iRow As Integer = Enumerable.Range(0, g.GridView6.RowCount).First(Function(i) g.GridView6.GetRowCellValue(i, "NO_GIRO").ToString = "GR-001")
        EditCell(g.grdGrid, g.GridView6, iRow, "STATUS").EditValue = "Pencairan"
        ' 800,000 is over the 750,000 nominal and is refused when the row is left; the full
        ' 750,000 is then accepted.
        EditCell(g.grdGrid, g.GridView6, iRow, "NILAI_CAIR").EditValue = 800000
        g.GridView6.CloseEditor()
        g.GridView6.UpdateCurrentRow()
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Nilai Cair tidak boleh lebih besar dari Nominal Giro"))
        EditCell(g.grdGrid, g.GridView6, iRow, "NILAI_CAIR").EditValue = 750000
        g.GridView6.CloseEditor()
        g.GridView6.UpdateCurrentRow()
        Assert.That(Value("SELECT CONCAT(STATUS,'/',NILAI_CAIR) FROM TGIRO WHERE NO_GIRO='GR-001'"), [Is].EqualTo("Pencairan/750000"))
    End Sub
    <Test>
    Public Sub CustomerReceiptPaysPartOfAnInvoiceAndNoMoreThanItsBalanceAndIsPrinted()
        Dim dPiutang As Double = ModuleProject.GetPiutang("SC02")
        Dim f As frmPenerimaan = DirectCast(App.OpenFromMenu("T15"), frmPenerimaan)
        App.Click(f.cmdTambah)
        Dim sVoucher As String = f.txtVoucher.Text
        App.Click(f.cmdSimpan)
        ' The fill handler reads sBayar when it runs, so changing the variable later changes what
        ' the second attempt pays.
        Dim sBayar As String = "9000000"
        Dim pickFaktur As Action(Of frmPrompt) = Sub(p) Pick(p.GridView1, p.SimpleButton1, "NO_FAKTUR", "SI-2000/01-000001")
        Dim fill As Action(Of frmPenerimaanDetil) = Sub(d)
                                                        App.TypeInto(d.txtPelanggan, "SC02")
                                                        App.PressKey(d.txtFaktur, Keys.F1)
                                                        App.TypeInto(d.txtTipeBayar, "SK")
                                                        App.TypeInto(d.txtBayar, sBayar)
                                                        App.Click(d.cmdSimpan)
                                                        If d.Visible Then App.Click(d.cmdKeluar)
                                                    End Sub
        dDialogs.OnDialog(pickFaktur)
        dDialogs.OnDialog(fill)
        EditCell(f.grdGrid, f.GridView1, NewRow, "NAMA")
        f.GridView1.FocusedColumn = f.GridView1.VisibleColumns(f.GridView1.VisibleColumns.IndexOf(f.GridView1.Columns("NAMA")) + 1)
        ' 9,000,000 is more than the invoice's balance of 4,100,000, so the payment is refused.
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Pembayaran tidak bisa lebih besar dari saldo piutang"))
        Assert.That(Value("SELECT COUNT(*) FROM TPENERIMAANB WHERE VOUCHER='" & sVoucher & "'"), [Is].EqualTo("0"))

        sBayar = "1000000"
        AnswerAnew()
        dDialogs.OnDialog(pickFaktur)
        dDialogs.OnDialog(fill)
        EditCell(f.grdGrid, f.GridView1, NewRow, "NAMA")
        f.GridView1.FocusedColumn = f.GridView1.VisibleColumns(f.GridView1.VisibleColumns.IndexOf(f.GridView1.Columns("NAMA")) + 1)
        App.Click(f.cmdSimpan)
        ' SALDO_PIUTANG holds the invoice balance of 4,100,000, of which 1,000,000 is paid.
        Assert.That(Value("SELECT CONCAT(PELANGGAN,'/',NO_FAKTUR,'/',SALDO_PIUTANG,'/',BAYAR,'/',TIPE_BAYAR) FROM TPENERIMAANB WHERE VOUCHER='" & sVoucher & "'"),
                    [Is].EqualTo("SC02/SI-2000/01-000001/4100000/1000000/SK"))
        ' The receipt lowers SC02's receivable by the amount paid.
        Assert.That(ModuleProject.GetPiutang("SC02"), [Is].EqualTo(dPiutang - 1000000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(IO.File.ReadAllText(IO.Directory.GetFiles(sPrintDir).Single()), Does.Contain(sVoucher).And.Contain("Toko Jaya").And.Contain("1,000,000"))
    End Sub

    <Test>
    Public Sub AutoloadTakesTheSerialsOfTheChosenOpeningStockDocumentIntoTheSale()
        ' A separate opening document with one phone and serial S-F9-01, so that the autoload has
        ' exactly one serial to take.
        Sql("INSERT INTO TPERSEDIAANAWALA(NO_FAKTUR,TGL,CABANG,SUPP) VALUES('SAW-F9',NOW() - INTERVAL 2 DAY,'00','SP1')")
        Sql("INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('SAW-F9','SLS','00002',1,'Phone X','SG1',1,1500000,1500000,1,'2000019000')")
        Sql("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'S-F9-01','2000019001' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='SAW-F9'")
        ModuleProject.UpdateStatusAkhirSN("S-F9-01")
        Dim f As frmPenjualan2 = NewInvoice("SC01")
        ' The F9 page's autoload, from an opening stock document.
        AddLine(f.grdGrid, f.GridView1, "00002", 1, {}, Sub(sn)
                                                            ' The serial dialog's F9 page is opened and its
                                                            ' first transaction kind chosen. F1 on the document
                                                            ' field brings up the prompt, which chooses SAW-F9,
                                                            ' and autoload fills the serials before the dialog
                                                            ' is closed.
                                                            sn.XtraTabControl1.SelectedTabPage = sn.XtraTabPage5
                                                            sn.cboTransaksiF9.SelectedIndex = 0
                                                            dDialogs.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "SAW-F9"))
                                                            App.PressKey(sn.txtFakturF9, Keys.F1)
                                                            App.Click(sn.cmdAutoloadF9)
                                                            sn.Close()
                                                        End Sub)
        ' The new invoice must hold S-F9-01 and no other serial.
        Assert.That(Value("SELECT GROUP_CONCAT(SN ORDER BY SN) FROM TJUALC WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("S-F9-01"), String.Join(" | ", dDialogs.Messages))
    End Sub

    <Test>
    Public Sub PosPaymentCountsTheChangeAgainWhenTheDiscountFollowsTheAmountPaid()
        ' A case of its own, so that the chargers' costs stay as the other tests count them.
        Sql("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,BARCODE,TRACKING,SATUAN,HJUAL,HJUAL2,HJUAL3,MIN_JUAL,AKTIF) VALUES('SLS','00004','Casing','CS-1','899004','2','PCS',50000,50000,50000,0,1)")
        ' One casing at 20,000 in stock, sold at 50,000.
        Sql("INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('SAW-1','SLS','00004',2,'Casing','SG1',1,20000,20000,1,'2000010004')")
        Sql("CALL sp_HitungStock('00','SLS','00004')")
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        dDialogs.OnDialog(Of frmPOS2Tambah)(Sub(t) App.Click(t.SimpleButton2))
        App.Click(f.cmdTambah)
        Dim sInv As String = f.lblInvoice.Text
        Scan(f, "899004")
        dDialogs.OnDialog(Of frmPOS2Bayar)(Sub(b)
                                               App.TypeInto(b.txtTotalBayar, "50000")
                                               App.TypeInto(b.txtDiscPersen, "5")
                                               ' Changed to 10%, the discount is taken from the subtotal again, not from the total that holds the 5%.
                                               App.TypeInto(b.txtDiscPersen, "10")
                                               App.Click(b.cmdBayar)
                                           End Sub)
        App.Click(f.cmdBayar)
        ' 10% of 50,000 leaves 45,000 and change of 5,000. Taking 10% from 47,500, the total after
        ' 5%, would give 42,750 instead.
        Assert.That(Value("SELECT CONCAT(TOTAL,'/',BAYAR,'/',KEMBALI) FROM TPOS2A WHERE INV='" & sInv & "'"), [Is].EqualTo("45000/50000/5000"))
    End Sub

    <Test>
    Public Sub CreditSaleToACustomerWithAnOverdueInvoiceWantsOneAuthorization()
        Sql("INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES('SC11','Toko Telat','Jl. Sebelas','SS1',30,1,'2')")
        ' SC11's one invoice fell due a day ago.
        Sql("INSERT INTO TJUALA(NO_FAKTUR,TGL,TGL2,JTGL,TERM,PELANGGAN,SALESMAN,NETTO,JFORM,CABANG) VALUES('SI-2000/01-000011',NOW() - INTERVAL 2 DAY,NOW(),NOW() - INTERVAL 1 DAY,1,'SC11','SS1',100000,'1','00')")
        ' BATAS_LUNAS_FAKTUR is set for this test only; Finally resets it and deletes SC11's
        ' invoices so no later test meets them.
        Sql("UPDATE MSYSTEM SET BATAS_LUNAS_FAKTUR=30")
        Try
            ' The prompt comes up inside NewInvoice, so it is answered with the admin password
            ' before that call.
            dDialogs.OnDialog(Of frmAuthorized)(Sub(a)
                                                    a.txtPassword.Text = "admin"
                                                    a.SimpleButton2.PerformClick()
                                                End Sub)
            Dim f As frmPenjualan2 = NewInvoice("SC11")
            Assert.That(dDialogs.Answered.OfType(Of frmAuthorized)().Count(), [Is].EqualTo(1))
            ' Authorized once, Enter saves the header without asking again.
            AnswerAnew()
            ' A second prompt would be closed unanswered; the count of zero shows that none
            ' appeared.
            dDialogs.OnDialog(Of frmAuthorized)(Sub(a) App.Click(a.SimpleButton1))
            App.PressKey(f.txtSalesman, Keys.Enter)
            Assert.That(dDialogs.Answered.OfType(Of frmAuthorized)().Count(), [Is].EqualTo(0))
            Assert.That(Value("SELECT PELANGGAN FROM TJUALA WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("SC11"))
        Finally
            Sql("UPDATE MSYSTEM SET BATAS_LUNAS_FAKTUR=0")
            Sql("DELETE FROM TJUALA WHERE PELANGGAN='SC11'")
        End Try
    End Sub
    <Test>
    Public Sub CanvasserLineWhoseQuantityIsClearedIsSavedWithOne()
        Dim f As frmPenjualanKanvaser = Global.QuaviFen.My.MyProject.Forms.frmPenjualanKanvaser
        f.Show()
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, "SC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        AddLine(f.grdGrid, f.GridView1, "00001", 2, {})
        ' The quantity cell is cleared, and leaving the row stores the line with quantity 1.
        EditCell(f.grdGrid, f.GridView1, 0, "QTY").EditValue = ""
        f.GridView1.CloseEditor()
        f.GridView1.UpdateCurrentRow()
        Assert.That(Value("SELECT QTY FROM TJUALB WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("1"), String.Join(" | ", dDialogs.Messages))
    End Sub
    <Test>
    Public Sub SalesReturnSerialLineKeepsAFractionalPriceUnderADecimalCommaCulture()
        ' A phone of its own, sold to SC02 on the earlier invoice.
        Sql("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'SAW-1',RECNUM,KLP,KODE,'S-IMEI-RP','2000010009' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='SAW-1' AND KODE='00002'")
        Sql("INSERT INTO TJUALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'S-IMEI-RP','2001010009' FROM TJUALB WHERE NO_FAKTUR='SI-2000/01-000001' AND KODE='00002'")
        ModuleProject.UpdateStatusAkhirSN("S-IMEI-RP")
        Dim f As frmReturPenjualan = DirectCast(App.OpenFromMenu("T8"), frmReturPenjualan)
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, "SC02")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        App.TypeInto(f.txtSalesman, "SS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        AddLine(f.grdGrid, f.GridView1, "00002", 1, {"S-IMEI-RP"})
        ' id-ID uses a comma as its decimal separator; the culture is switched only for the price
        ' edit.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        EditCell(f.grdGrid, f.GridView1, 0, "HARGA").EditValue = 1999999.5
        f.GridView1.CloseEditor()
        f.GridView1.UpdateCurrentRow()
        ' The culture goes back before Value, so the number is read back with a decimal point and
        ' matches 1999999.5.
        Threading.Thread.CurrentThread.CurrentCulture = ciStart
        Assert.That(Value("SELECT HARGA FROM STATUS_SN WHERE SN='S-IMEI-RP'"), [Is].EqualTo("1999999.5"), String.Join(" | ", dDialogs.Messages))
    End Sub
    <Test>
    Public Sub CollectorBillLineTypedBeforeAValidHeaderIsNotSaved()
        Dim f As frmTagihanCollector = DirectCast(App.OpenFromMenu("TF6"), frmTagihanCollector)
        App.Click(f.cmdTambah)
        f.GridView1.FocusedRowHandle = NewRow
        ' A name is set straight into the new row while finance, collector and area are still
        ' empty.
        f.GridView1.SetRowCellValue(NewRow, "NAMA", "Toko Tanpa Kepala")
        f.GridView1.UpdateCurrentRow()
        ' Leaving the row checks the header first and refuses it because the finance field is
        ' empty.
        Assert.That(dDialogs.LastMessage, [Is].EqualTo("Finance tidak boleh kosong."))
        Assert.That(Value("SELECT COUNT(*) FROM TTAGIHANB WHERE NAMA='Toko Tanpa Kepala'"), [Is].EqualTo("0"), "no line without its header")
    End Sub
End Class
