' Drives the program's stock windows through their real controls and checks the database rows that
' each action leaves. A test opens a window by its main-menu key and works it with the App
' helpers. The shared Dialogs object answers message boxes, handles the modal forms a click opens,
' and keeps the messages shown. Results are then read back with Sql and Value. SerialInStock and
' QtyInStock write stock straight into the tables so a test starts from known quantities, while
' master rows are made once per fixture. Dialog handlers and answers are always set up before the
' click that raises them, and MSYSTEM settings a test changes are put back in a Finally block.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports QuaviFen

''' <summary>
''' The stock part's jobs as a user runs them from the main window's menu: opening stock,
''' warehouse transfers and their receipt, adjustments, stock counts, serial numbers, and the
''' rules of the stock and serial bookkeeping that they rest on.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class StockTests
    ''' <summary>The row handle of a grid's new item row.</summary>
    Private Const NewRow As Integer = -2147483647
    ''' <summary>
    ''' Made anew in StartProgram and disposed in CloseDialogs, so the handlers, queued answers and
    ''' recorded messages such as LastMessage belong to one test only.
    ''' </summary>
    Private d As Dialogs

    ''' <summary>
    ''' Runs once before all tests; the rows it writes are shared by every test in the fixture.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub MasterData()
        ' INSERT IGNORE leaves rows that already exist, so the fixture can run again on the same
        ' database; supplier ST1 and warehouses S1 and S2 of branch '00' are the codes the tests
        ' use.
        Sql("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF) VALUES ('ST1','Supplier Stock','Jl. Satu',1)")
        Sql("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA,TIPE) VALUES ('S1','00','Gudang Satu','0'),('S2','00','Gudang Dua','0')")
        ' TRACKING '1' marks the phones, whose line QTY comes from their serials (two serials give
        ' QTY 2), and '2' the chargers, which are counted by quantity.
        Sql("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,AKTIF) VALUES " &
            "('ST','P1','Phone P1','','1','PCS',1),('ST','P2','Phone P2','','1','PCS',1),('ST','P3','Phone P3','','1','PCS',1)," &
            "('ST','C1','Charger C1','','2','PCS',1),('ST','C2','Charger C2','','2','PCS',1),('ST','C3','Charger C3','','2','PCS',1)")
        ' C4 is the one item with a barcode, BRC4, which the scan, count, label and price-check
        ' tests look up; B0001 of group BND is the bundle item and E1 the item the MPECAHAN cost
        ' row points at.
        Sql("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,AKTIF,BARCODE) VALUES ('ST','C4','Charger C4','','2','PCS',1,'BRC4'),('BND','B0001','Kabel Data','','2','M',1,''),('LG','D0001','Dokumen','','3','KG',1,''),('ST','P4','Phone P4','','1','PCS',1,''),('ST','P5','Phone P5','','1','PCS',1,''),('ST','C5','Charger C5','','2','PCS',1,''),('ST','E1','Pulsa E1','','4','RP',1,''),('ST','C6','Charger C6','','2','PCS',1,'')")
        ' The group's name, Jakarta, is what a logistics line shows as its destination when JKT is
        ' typed.
        Sql("INSERT IGNORE INTO MKLPPELANGGAN (KODE,NAMA,SUB_INDEX) VALUES ('JKT','Jakarta',2)")
        ' LP1 and LP2 are the sender and receiver of the logistics invoices and the customer of
        ' the seeded sales.
        Sql("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AL2,KLP,AKTIF,PELANGGAN_UMUM) VALUES ('LP1','Pengirim Satu','Jl. Kirim','','JKT',1,0),('LP2','Penerima Dua','Jl. Terima','','JKT',1,0)")
    End Sub

    ''' <summary>
    ''' Runs before each test, so every test starts with a running program; tests that change
    ''' MSYSTEM start it once more after the change.
    ''' </summary>
    <SetUp>
    Public Sub StartProgram()
        d = New Dialogs()
        App.Start()
    End Sub

    <TearDown>
    Public Sub CloseDialogs()
        d.Dispose()
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Runs raw SQL text through CELLULAR.ExecuteSQL; callers build it by concatenation, so a value
    ''' with an apostrophe is written doubled, as in 'CV D''Jaya'.
    ''' </summary>
    Private Shared Sub Sql(ByVal sQuery As String)
        CELLULAR.ExecuteSQL(sQuery)
    End Sub

    ''' <summary>
    ''' Returns one field as text, so asserts compare with strings like "0" or "1800"; sField may be
    ''' an expression such as COUNT(*), CONCAT or GROUP_CONCAT, and sTable may be a join, as the
    ''' transfer-line check shows.
    ''' </summary>
    Private Shared Function Value(ByVal sTable As String, ByVal sWhere As String, ByVal sField As String) As String
        Return CELLULAR.GetFieldValue(sTable, sWhere, sField, "").ToString
    End Function

    ''' <summary>
    ''' Reads the STOCK of group ST in warehouse sGD as a number; Val turns empty text into 0.
    ''' </summary>
    Private Shared Function Stock(ByVal sKode As String, ByVal sGD As String) As Double
        Return Val(Value("MGUDANGDETIL", "KLP='ST' AND KODE='" & sKode & "' AND GD='" & sGD & "'", "STOCK"))
    End Function

    ''' <summary>Opens the cell's editor as a click in the cell does and returns it.</summary>
    Private Shared Function EditCell(ByVal view As GridView, ByVal iRow As Integer, ByVal sField As String) As BaseEdit
        ' Looks the column up by field name and opens its editor through the overload below.
        Return EditCell(view, iRow, view.Columns(sField))
    End Function

    ''' <summary>
    ''' The row and column are focused first, because the editor that opens belongs to the focused
    ''' cell.
    ''' </summary>
    Private Shared Function EditCell(ByVal view As GridView, ByVal iRow As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn) As BaseEdit
        view.FocusedRowHandle = iRow
        view.FocusedColumn = column
        ' BeginEdit(True) opens the editor with its text selected on the first DataGridView among
        ' the grid control's child controls; First throws if there is none.
        view.GridControl.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        ' The caller casts this to ButtonEdit and clicks its button, as AddItem and the bundle and
        ' logistics tests do.
        Return view.ActiveEditor
    End Function

    ''' <summary>Picks the item in the goods prompt that the name cell's button of the new row opens.</summary>
    Private Sub AddItem(ByVal view As GridView, ByVal sKode As String)
        ' The handler is registered before the button is clicked, because the prompt opens during
        ' that click; it focuses the row whose KODE matches and confirms with cmdOK, and an
        ' unknown code focuses -1.
        d.OnDialog(Of frmPromptBarang)(Sub(p)
                                           p.GridView1.FocusedRowHandle = RowOf(p.GridView1, "KODE", sKode)
                                           p.cmdOK.PerformClick()
                                       End Sub)
        ' The new row's NAMA cell must be in edit mode for its ButtonEdit to exist; its first
        ' button opens the goods prompt.
        Dim ed As ButtonEdit = DirectCast(EditCell(view, NewRow, "NAMA"), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
    End Sub

    ''' <summary>
    ''' Walks the rows from 0 to RowCount - 1 and returns the first one whose cell text equals
    ''' sValue exactly; -1 means no match, which DeleteLineAndDocument and LookUp both rely on.
    ''' </summary>
    Private Shared Function RowOf(ByVal view As GridView, ByVal sField As String, ByVal sValue As String) As Integer
        For i As Integer = 0 To view.RowCount - 1
            If CStr(view.GetRowCellValue(i, sField) & "") = sValue Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Types each serial into the serial entry that opens next, then closes it. The typing is
    ''' posted to the entry's own message loop, so that the boxes that it opens are answered too.
    ''' </summary>
    Private Sub EnterSerials(ByVal ParamArray serials As String())
        ' The handler returns at once and the typing runs later on the form's own loop; Enter
        ' after each serial submits it, and cmdClose ends the entry once all serials are in.
        ' Callers set this up before the action that opens the entry, such as AddItem or
        ' SimpleButton16, and the serials then land on that line.
        d.OnDialog(Of frmNewSN)(Sub(f) f.BeginInvoke(Sub()
                                                         For Each sSN As String In serials
                                                             App.TypeInto(f.txtSerial, sSN)
                                                             App.PressKey(f.txtSerial, Keys.Enter)
                                                         Next
                                                         f.cmdClose.PerformClick()
                                                     End Sub))
    End Sub

    ''' <summary>The text of the report preview that the print opened; the preview is closed.</summary>
    Private Shared Function ReportText() As String
        ' Waits for the preview, then reads its rendered text from PrintControl1.
        Dim f As frmReportRibbon = App.WaitFor(Function() App.FindForm(Of frmReportRibbon)(), "the report preview")
        Dim s As String = f.PrintControl1.Text
        ' Closing it here keeps a later WaitFor in the same test from finding this preview again.
        f.Close()
        Return s
    End Function

    ''' <summary>A serial in stock: an opening stock of its own in that warehouse, and its status.</summary>
    Private Shared Sub SerialInStock(ByVal sSN As String, ByVal sKode As String, ByVal sGD As String)
        ' The serial itself serves as the document number, so each serial gets its own opening
        ' stock; the price of 500 is the cost that later recounts expect, e.g. 500 as HPP_SN, or
        ' 500 + 100 = 600 after a price update.
        Sql("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,SUPP,CABANG) VALUES ('" & sSN & "',NOW(),'ST1','00')")
        Sql("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('" & sSN & "','ST','" & sKode & "','','" & sGD & "',1,500,500,1)")
        ' INSERT ... SELECT takes the RECNUM of the line just written, so the serial row points at
        ' its line through RECNUM_BARANG.
        Sql("INSERT INTO TPERSEDIAANAWALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,DOE,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'" & sSN & "',NOW(),'" & sSN & "' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='" & sSN & "'")
        ' The status row marks the serial 'M' in warehouse sGD with the serial as BUKTI, the same
        ' mark an opening stock leaves; an outgoing adjustment turns MK to 'K'.
        Sql("INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,TGL,GD,HARGA,SERVICE) VALUES ('" & sSN & "','ST','" & sKode & "','M','" & sSN & "','1','Persediaan Barang','" & sSN & "',NOW(),'" & sGD & "',500,'N')")
    End Sub

    ''' <summary>Stock of an item counted by quantity, as an opening stock leaves it.</summary>
    Private Shared Sub QtyInStock(ByVal sKode As String, ByVal sGD As String, ByVal dQty As Double)
        ' The document number is AWAL- plus item and warehouse, e.g. AWAL-C2S1, so there is one
        ' such opening stock per item and warehouse.
        Sql("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,SUPP,CABANG) VALUES ('AWAL-" & sKode & sGD & "',NOW(),'ST1','00')")
        ' Each unit costs 100, so 10 units give a TOTAL of 1000; this 100 is the cost the recounts
        ' read back, e.g. 2 sold C4 cost 200.
        Sql("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('AWAL-" & sKode & sGD & "','ST','" & sKode & "','','" & sGD & "'," & dQty & ",100," & dQty * 100 & ",2)")
        Sql("UPDATE TPERSEDIAANAWALB SET INPOS='0000' WHERE NO_FAKTUR='AWAL-" & sKode & sGD & "'")
        ' The recount for branch '00', group ST and the item brings MGUDANGDETIL to the new
        ' quantity: after QtyInStock("C2", "S1", 10), Stock reads 10, and a transfer of 3 leaves
        ' 7.
        Sql("CALL sp_HitungStock('00','ST','" & sKode & "')")
    End Sub

    ''' <summary>
    ''' Looks the document up through the form's table button and picks it in the prompt, as a
    ''' user does once the prompt shows its rows (the prompt fills its grid while it loads, so the
    ''' pick waits on a timer of the prompt's own message loop; after 20 s it cancels the prompt).
    ''' </summary>
    Private Sub LookUp(ByVal cmdTabel As Control, ByVal sBukti As String)
        ' Started before the click, so the 20 s limit also covers the time the prompt takes to
        ' load.
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' A WinForms timer ticks on the UI thread, so it keeps firing while the prompt is open;
        ' Using disposes it once the click returns.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim p As frmPrompt = App.FindForm(Of frmPrompt)()
                                   ' The prompt has not opened yet, so the next tick tries again.
                                   If p Is Nothing Then Return
                                   Dim iRow As Integer = RowOf(p.GridView1, "BUKTI", sBukti)
                                   ' A missing row waits while the grid may still be filling; past
                                   ' 20 s the tick goes on with -1.
                                   If iRow < 0 AndAlso sw.Elapsed.TotalSeconds < 20 Then Return
                                   ' Stopped before the button is pressed, so no later tick acts
                                   ' on the prompt while it closes.
                                   t.Stop()
                                   p.GridView1.FocusedRowHandle = iRow
                                   ' With a row found the document loads into the form; with -1
                                   ' the prompt is left and the test's next asserts fail on the
                                   ' empty form.
                                   If iRow < 0 Then p.SimpleButton2.PerformClick() Else p.SimpleButton1.PerformClick()
                               End Sub
            t.Start()
            App.Click(cmdTabel)
        End Using
    End Sub

    ''' <summary>Deletes the item's line with the form's delete button, then the document, each confirmed.</summary>
    Private Sub DeleteLineAndDocument(ByVal view As GridView, ByVal sKode As String, ByVal cmdDelete As Control, ByVal cmdSimpan As Control, ByVal cmdHapus As Control)
        ' The line to delete must be focused, because the delete button acts on the focused row.
        view.FocusedRowHandle = RowOf(view, "KODE", sKode)
        ' The Yes is queued before the click, because the delete asks for confirmation during it.
        d.Answer(DialogResult.Yes)
        App.Click(cmdDelete)
        Assert.That(RowOf(view, "KODE", sKode), [Is].EqualTo(-1), "the line is gone")
        ' Saving without the line comes before the delete, because a document that still has lines
        ' is refused with "Hapus Barang dahulu.".
        App.Click(cmdSimpan)
        ' The document delete asks again, so a second Yes is queued before cmdHapus.
        d.Answer(DialogResult.Yes)
        App.Click(cmdHapus)
    End Sub
#End Region

#Region "Opening stock"
    ''' <summary>
    ''' Walks a whole opening stock: header, a counted line, a serial line, save and print.
    ''' </summary>
    <Test>
    Public Sub OpeningStockSavesItsLinesStockAndSerials()
        ' Menu key T1 opens the opening stock window; cmdTambah starts a new document whose number
        ' is read from txtFaktur for every lookup below.
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "ST1")
        ' Enter on the supplier writes the header at once, before any line or cmdSimpan.
        App.PressKey(f.txtSupp, Keys.Enter)
        Assert.That(Value("TPERSEDIAANAWALA", "NO_FAKTUR='" & sFaktur & "'", "SUPP"), [Is].EqualTo("ST1"), "Enter on the supplier saves the header")

        AddItem(f.GridView1, "C1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.SetRowCellValue(NewRow, "HARGA", 40)
        f.GridView1.SetRowCellValue(NewRow, "QTY", 5)
        ' Read just before the commit, so the check does not depend on stock that earlier tests
        ' left.
        Dim dStock As Double = Stock("C1", "S1")
        ' Committing the row alone stores the line and raises S1 by 5; no save is needed for the
        ' stock to move.
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].True)
        Assert.That(Stock("C1", "S1"), [Is].EqualTo(dStock + 5))

        ' The serials go in before the phone line is added, because adding a serial-tracked item
        ' opens the serial entry; no QTY is set for P1.
        EnterSerials("IMEIAWAL0001", "IMEIAWAL0002")
        AddItem(f.GridView1, "P1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.SetRowCellValue(NewRow, "HARGA", 900)
        f.GridView1.UpdateCurrentRow()
        App.Click(f.cmdSimpan)

        ' Two serials give QTY 2, and TOTAL is 2 × 900 = 1800.
        Assert.That(Value("TPERSEDIAANAWALB", "NO_FAKTUR='" & sFaktur & "' AND KODE='P1'", "QTY"), [Is].EqualTo("2"), "a serial line counts its serials")
        Assert.That(Value("TPERSEDIAANAWALB", "NO_FAKTUR='" & sFaktur & "' AND KODE='P1'", "TOTAL"), [Is].EqualTo("1800"))
        ' MS1 followed by the number shows the serial as in, in warehouse S1, on this document.
        Assert.That(Value("STATUS_SN", "SN='IMEIAWAL0002'", "CONCAT(MK,GD,BUKTI)"), [Is].EqualTo("MS1" & sFaktur))

        ' cmdCetak, then SimpleButton1 and SimpleButton5, is the sequence of clicks that opens
        ' this document's report preview.
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton1)
        App.Click(f.SimpleButton5)
        Dim sReport As String = ReportText()
        StringAssert.Contains(sFaktur, sReport)
        StringAssert.Contains("IMEIAWAL0001", sReport)
        ' 2,000 is the document's total: 5 × 40 = 200 for C1 plus 1800 for P1.
        StringAssert.Contains("2,000", sReport)
    End Sub

    <Test>
    Public Sub ScannedBarcodesAddAnOpeningStockLineAndCountRepeatedScans()
        ' GD0 supplies the warehouse of scanned lines, S2 here, because the scan sets none; the
        ' Finally block empties it again even when an assert fails.
        Sql("UPDATE MSYSTEM SET GD0='S2'")
        Try
            Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
            App.Click(f.cmdTambah)
            Dim sFaktur As String = f.txtFaktur.Text
            App.TypeInto(f.txtSupp, "ST1")
            App.PressKey(f.txtSupp, Keys.Enter)
            ' SimpleButton8 opens the barcode scan form, which the test waits for by type.
            App.Click(f.SimpleButton8)
            Dim scan As frmScanBarcode = App.WaitFor(Function() App.FindForm(Of frmScanBarcode)(), "the barcode scan")
            ' BRC4 scanned twice raises the one C4 line to QTY 2 instead of adding a second line;
            ' NOBARCODE only raises the not-found message.
            For Each sBarcode As String In {"BRC4", "BRC4", "NOBARCODE"}
                App.TypeInto(scan.txtBarcode, sBarcode)
                App.PressKey(scan.txtBarcode, Keys.Enter)
            Next
            Assert.That(d.LastMessage, [Is].EqualTo("Barcode tidak ditemukan di master barang"))
            scan.Close()
            ' GROUP_CONCAT joins every line of the document, so "C4/S2/2" shows there is exactly
            ' one line.
            Assert.That(Value("TPERSEDIAANAWALB", "NO_FAKTUR='" & sFaktur & "'", "GROUP_CONCAT(CONCAT(KODE,'/',GD,'/',QTY))"), [Is].EqualTo("C4/S2/2"))
            ' The grid counts the new item row as well, hence 2.
            Assert.That(f.GridView1.RowCount, [Is].EqualTo(2), "the line and the new row")
        Finally
            Sql("UPDATE MSYSTEM SET GD0=''")
        End Try
    End Sub

    <Test>
    Public Sub OpeningStockRefusesNoSupplierAKnownSerialALineWithoutSerialsAndAHeaderWithLines()
        ' IMEIKNOWN001 is already in stock on its own opening stock, so entering it again must be
        ' refused.
        SerialInStock("IMEIKNOWN001", "P2", "S1")
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        ' Saving without a supplier is refused, and the header row keeps an empty SUPP.
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Supplier tidak boleh kosong."))
        Assert.That(Value("TPERSEDIAANAWALA", "NO_FAKTUR='" & sFaktur & "'", "SUPP"), [Is].EqualTo(""))

        App.TypeInto(f.txtSupp, "ST1")
        App.PressKey(f.txtSupp, Keys.Enter)
        Dim sStatus As String = ""
        ' The status window that the known serial raises is caught, its text kept, and then closed
        ' so the serial entry can go on.
        d.OnDialog(Of frmMsgStatusSN)(Sub(m)
                                          sStatus = m.lblInfo.Text
                                          m.Close()
                                      End Sub)
        EnterSerials("IMEIKNOWN001")
        AddItem(f.GridView1, "P2")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.UpdateCurrentRow()
        StringAssert.Contains("IMEIKNOWN001", sStatus, "the serial's status is shown instead")
        ' No serial row is written for this document, and the serial's status still names its
        ' first document.
        Assert.That(Value("TPERSEDIAANAWALC", "NO_FAKTUR='" & sFaktur & "'", "COUNT(*)"), [Is].EqualTo("0"))
        Assert.That(Value("STATUS_SN", "SN='IMEIKNOWN001'", "BUKTI"), [Is].EqualTo("IMEIKNOWN001"))

        ' The P2 line now has no serials and so no quantity, which the save refuses.
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Tidak bisa simpan, karena barang 'Phone P2' tidak ada Qty."), "a serial line without serials")

        d.Answer(DialogResult.Yes)
        ' SimpleButton10 deletes the focused line after a Yes, which clears the empty P2 line
        ' before C1 is added.
        App.Click(f.SimpleButton10)
        AddItem(f.GridView1, "C1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.UpdateCurrentRow()
        App.Click(f.cmdSimpan)
        d.Answer(DialogResult.Yes)
        ' The delete is refused while the saved C1 line remains, and the header stays.
        App.Click(f.cmdHapus)
        Assert.That(d.LastMessage, [Is].EqualTo("Hapus Barang dahulu."))
        Assert.That(Value("TPERSEDIAANAWALA", "NO_FAKTUR='" & sFaktur & "'", "SUPP"), [Is].EqualTo("ST1"))
    End Sub

    <Test>
    Public Sub AnOpeningStockIsFoundEditedAndDeletedWithItsStock()
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "ST1")
        App.PressKey(f.txtSupp, Keys.Enter)
        AddItem(f.GridView1, "C6")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.SetRowCellValue(NewRow, "QTY", 3)
        f.GridView1.UpdateCurrentRow()
        App.Click(f.cmdSimpan)
        ' Read after the save, so the later check shows the deletion taking back exactly the 3
        ' units.
        Dim dStock As Double = Stock("C6", "S1")
        f.Close()

        f = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        ' Reopened from the menu, the document comes back only through the lookup, which fills the
        ' supplier.
        LookUp(f.cmdTabel, sFaktur)
        Assert.That(f.txtSupp.Text, [Is].EqualTo("ST1"))
        ' cmdUbah opens the found document for editing, which the line delete needs.
        App.Click(f.cmdUbah)
        DeleteLineAndDocument(f.GridView1, "C6", f.SimpleButton10, f.cmdSimpan, f.cmdHapus)
        Assert.That(Stock("C6", "S1"), [Is].EqualTo(dStock - 3))
        Assert.That(Value("TPERSEDIAANAWALA", "NO_FAKTUR='" & sFaktur & "'", "COUNT(*)"), [Is].EqualTo("0"))
    End Sub
#End Region

#Region "Warehouse transfer"
    <Test>
    Public Sub TransferMovesStockAndSerialsToTheOtherWarehouse()
        ' C2 starts with 10 in S1; the serial starts in S1 as well.
        QtyInStock("C2", "S1", 10)
        SerialInStock("IMEITRF00001", "P2", "S1")
        Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        App.Click(f.cmdTambah)
        Dim sNota As String = f.txtNota.Text
        App.TypeInto(f.txtDrGD, "S1")
        App.TypeInto(f.txtKeGD, "S2")
        ' Enter on the target warehouse writes the header with both warehouses.
        App.PressKey(f.txtKeGD, Keys.Enter)
        Assert.That(Value("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "CONCAT(DR_GD,KE_GD)"), [Is].EqualTo("S1S2"))

        AddItem(f.GridView1, "C2")
        ' The line gets no warehouse; committing it moves 3 from the note's source to its target:
        ' 10 − 3 = 7 in S1 and 3 in S2.
        f.GridView1.SetRowCellValue(NewRow, "QTY", 3)
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].True)
        Assert.That(Stock("C2", "S1"), [Is].EqualTo(7))
        Assert.That(Stock("C2", "S2"), [Is].EqualTo(3))

        EnterSerials("IMEITRF00001")
        ' SimpleButton16 opens the note's serial entry, and the serial typed there becomes a P2
        ' line.
        App.Click(f.SimpleButton16)
        Assert.That(Value("TTRANSFERGUDANGC", "NO_NOTA='" & sNota & "'", "SN"), [Is].EqualTo("IMEITRF00001"))
        ' The serial now stands in S2 with this note as its document.
        Assert.That(Value("STATUS_SN", "SN='IMEITRF00001'", "CONCAT(GD,BUKTI)"), [Is].EqualTo("S2" & sNota))
        App.Click(f.cmdSimpan)
        ' The serial line is counted by its one serial, QTY 1.
        Assert.That(Value("TTRANSFERGUDANGB", "NO_NOTA='" & sNota & "' AND KODE='P2'", "QTY"), [Is].EqualTo("1"))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton1)
        App.Click(f.SimpleButton4)
        Dim sReport As String = ReportText()
        StringAssert.Contains("Charger C2", sReport)
        ' The print also lists the serials, so the serial shows in the same preview as the
        ' charger.
        StringAssert.Contains("IMEITRF00001", sReport, "the listing report follows the note")
    End Sub

    <Test>
    Public Sub TransferLinesBuiltAgainFromItsSerialsLeaveAnEarlierTransfersSerialOnItsLine()
        ' The serial starts in S1 on its own opening stock before the older note is written.
        SerialInStock("IMEITRF00002", "P2", "S1")
        ' The serial went to S2 on an earlier note and has come back since.
        Sql("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,TGL,DR_GD,KE_GD,CABANG) VALUES ('TRF-OLD',NOW() - INTERVAL 1 DAY,'S1','S2','00')")
        Sql("INSERT INTO TTRANSFERGUDANGB (NO_NOTA,KLP,KODE,NAMA,QTY,HARGA,TOTAL,TRACKING,INPOS) VALUES ('TRF-OLD','ST','P2','Phone P2',1,500,500,1,'ZZZZ')")
        Sql("INSERT INTO TTRANSFERGUDANGC (NO_NOTA,RECNUM_BARANG,KLP,KODE,SN,DOE,INPOS) SELECT NO_NOTA,RECNUM,KLP,KODE,'IMEITRF00002',NOW(),'IMEITRF00002Y' FROM TTRANSFERGUDANGB WHERE NO_NOTA='TRF-OLD'")
        ' The older note's line number, against which the older serial row is checked after the
        ' rebuild.
        Dim sLine As String = Value("TTRANSFERGUDANGB", "NO_NOTA='TRF-OLD'", "RECNUM")
        Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        App.Click(f.cmdTambah)
        Dim sNota As String = f.txtNota.Text
        App.TypeInto(f.txtDrGD, "S1")
        App.TypeInto(f.txtKeGD, "S2")
        App.PressKey(f.txtKeGD, Keys.Enter)
        EnterSerials("IMEITRF00002")
        ' The first pass adds the serial to the new note as it does in the transfer test above.
        App.Click(f.SimpleButton16)
        ' Shift+F4 again with "Reset Tipe Barang" ticked builds the note's lines again from its serials.
        d.OnDialog(Of frmNewSN)(Sub(sn) sn.BeginInvoke(Sub()
                                                           sn.CheckEdit1.Checked = True
                                                           sn.cmdClose.PerformClick()
                                                       End Sub))
        App.Click(f.SimpleButton16)
        ' The older note's serial row still points at its own line after the rebuild; the failure
        ' text lists every message shown.
        Assert.That(Value("TTRANSFERGUDANGC", "NO_NOTA='TRF-OLD'", "RECNUM_BARANG"), [Is].EqualTo(sLine), String.Join(" | ", d.Messages))
        ' Counts the new note's serial rows whose line belongs to the same note; 1 means its
        ' serial sits on one of its own rebuilt lines.
        Assert.That(Value("TTRANSFERGUDANGC C INNER JOIN TTRANSFERGUDANGB B ON C.RECNUM_BARANG=B.RECNUM", "C.NO_NOTA='" & sNota & "' AND B.NO_NOTA=C.NO_NOTA", "COUNT(*)"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub AFoundTransferGivesBackItsStockWhenItsLineAndNoteAreDeleted()
        ' C6 gets 6 in S2, the warehouse this note takes from.
        QtyInStock("C6", "S2", 6)
        Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        App.Click(f.cmdTambah)
        Dim sNota As String = f.txtNota.Text
        App.TypeInto(f.txtDrGD, "S2")
        App.TypeInto(f.txtKeGD, "S1")
        App.PressKey(f.txtKeGD, Keys.Enter)
        AddItem(f.GridView1, "C6")
        f.GridView1.SetRowCellValue(NewRow, "QTY", 4)
        f.GridView1.UpdateCurrentRow()
        App.Click(f.cmdSimpan)
        ' Saving the transfer of 4 leaves 6 − 4 = 2 in S2.
        Assert.That(Stock("C6", "S2"), [Is].EqualTo(2))
        ' S1's stock after the transfer, whatever earlier tests left there.
        Dim dTarget As Double = Stock("C6", "S1")
        f.Close()

        f = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        LookUp(f.cmdTabel, sNota)
        Assert.That(f.txtDrGD.Text & f.txtKeGD.Text, [Is].EqualTo("S2S1"))
        App.Click(f.cmdUbah)
        DeleteLineAndDocument(f.GridView1, "C6", f.SimpleButton10, f.cmdSimpan, f.cmdHapus)
        ' Deleting the line and note gives the 4 back to S2 and takes them from S1.
        Assert.That(Stock("C6", "S2"), [Is].EqualTo(6))
        Assert.That(Stock("C6", "S1"), [Is].EqualTo(dTarget - 4))
        Assert.That(Value("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "COUNT(*)"), [Is].EqualTo("0"))
    End Sub

    <Test>
    Public Sub TransferRefusesMoreThanTheSourceWarehouseHolds()
        ' Only 2 of C3 are in S1.
        QtyInStock("C3", "S1", 2)
        Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtDrGD, "S1")
        App.TypeInto(f.txtKeGD, "S2")
        App.PressKey(f.txtKeGD, Keys.Enter)
        AddItem(f.GridView1, "C3")
        ' The line is committed without a quantity; the stored QTY of 1 checked below is what it
        ' gets.
        f.GridView1.UpdateCurrentRow()
        Dim iRow As Integer = RowOf(f.GridView1, "KODE", "C3")
        f.GridView1.FocusedRowHandle = iRow
        ' Raising the stored line to 5 asks for more than the 2 in S1.
        f.GridView1.SetRowCellValue(iRow, "QTY", 5)
        ' The refusal keeps the row from committing.
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].False)
        StringAssert.StartsWith("Stock untuk barang Charger C3 tidak mencukupi", d.LastMessage)
        ' The stored line keeps its earlier QTY of 1.
        Assert.That(Value("TTRANSFERGUDANGB", "NO_NOTA='" & f.txtNota.Text & "' AND KODE='C3'", "QTY"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub ALockedTransferIsNeitherEditedNorDeletedWithoutAnAuthorisation()
        ' The note is written already locked ('Y') and with no lines.
        Sql("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,TGL,DR_GD,KE_GD,CABANG,LOCKED) VALUES ('TRF-LCK',NOW(),'S1','S2','00','Y')")
        Dim sInfo As String = ""
        ' Runs for each authorisation box; its text is appended and SimpleButton1 leaves the box
        ' without an authorisation.
        d.OnDialog(Of frmAuthorized)(Sub(a)
                                         sInfo &= a.lblInfo.Text & ";"
                                         App.Click(a.SimpleButton1)
                                     End Sub)
        Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
        LookUp(f.cmdTabel, "TRF-LCK")
        App.Click(f.cmdUbah)
        ' The save button stays off, so the note was not opened for editing.
        Assert.That(f.cmdSimpan.Enabled, [Is].False, "not opened for editing")
        App.Click(f.cmdHapus)
        ' One box for the edit and one for the delete, both with the lock message.
        Assert.That(sInfo, [Is].EqualTo("Transaction is Locked.;Transaction is Locked.;"))
        ' The note is still there after the refused delete.
        Assert.That(Value("TTRANSFERGUDANGA", "NO_NOTA='TRF-LCK'", "COUNT(*)"), [Is].EqualTo("1"))
    End Sub

    <Test>
    Public Sub AReceivedTransferMovesItsSerialsOnlyOnReceipt()
        ' With this setting at 0, a transfer's serials stay in the source until the note is
        ' received; the Finally block sets it back to 1.
        Sql("UPDATE MSYSTEM SET TRANSFER_GUDANG_SERAH_TERIMA=0")
        Try
            ' Started again after the setting changes, since SetUp started the program before it.
            App.Start()
            SerialInStock("IMEIRCV00001", "P3", "S1")
            Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
            App.Click(f.cmdTambah)
            Dim sNota As String = f.txtNota.Text
            App.TypeInto(f.txtDrGD, "S1")
            App.TypeInto(f.txtKeGD, "S2")
            f.txtUserTuju.Text = "ADMIN" ' as the user prompt fills it: the field takes two typed characters
            ' The header is saved before the serials are entered.
            App.Click(f.cmdSimpan)
            EnterSerials("IMEIRCV00001")
            App.Click(f.SimpleButton16)
            App.Click(f.cmdSimpan)
            ' After the save the serial carries this note as its document but still stands in S1.
            Assert.That(Value("STATUS_SN", "SN='IMEIRCV00001'", "CONCAT(GD,BUKTI)"), [Is].EqualTo("S1" & sNota), "in transit: still in the source warehouse")
            f.Close()

            ' The receipt window lists notes by BUKTI with their STATUS.
            Dim r As frmTransferGudangTerima = DirectCast(App.OpenFromMenu("BarButtonItem197"), frmTransferGudangTerima)
            r.GridView6.FocusedRowHandle = RowOf(r.GridView6, "BUKTI", sNota)
            Assert.That(r.GridView6.GetRowCellValue(r.GridView6.FocusedRowHandle, "STATUS"), [Is].EqualTo("Sedang Dikirim"))
            ' The receipt asks twice; Yes and then OK are queued in that order.
            d.Answer(DialogResult.Yes, DialogResult.OK)
            App.Click(r.cmdTerima)
            ' The receipt records the user the note was addressed to.
            Assert.That(Value("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "USER_TERIMA"), [Is].EqualTo("ADMIN"))
            ' Only the receipt moves the serial to S2.
            Assert.That(Value("STATUS_SN", "SN='IMEIRCV00001'", "GD"), [Is].EqualTo("S2"))
        Finally
            Sql("UPDATE MSYSTEM SET TRANSFER_GUDANG_SERAH_TERIMA=1")
        End Try
    End Sub
#End Region

#Region "Adjustment"
    <Test>
    Public Sub AdjustmentAddsAndTakesStockAndSerials()
        ' C1 gets 4 in S2, and the serial starts there too.
        QtyInStock("C1", "S2", 4)
        SerialInStock("IMEIADJ00001", "P1", "S2")
        Dim f As frmAdjustmentStock = DirectCast(App.OpenFromMenu("T20"), frmAdjustmentStock)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtRef, "OPNAME")
        ' Enter on the date writes the header with its reference.
        App.PressKey(f.dtTgl, Keys.Enter)
        Assert.That(Value("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & sFaktur & "'", "REF"), [Is].EqualTo("OPNAME"))

        AddItem(f.GridView1, "C1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S2")
        ' KELUAR takes stock out: 4 − 3 = 1 left in S2.
        f.GridView1.SetRowCellValue(NewRow, "MK", "KELUAR")
        f.GridView1.SetRowCellValue(NewRow, "QTY", 3)
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].True)
        Assert.That(Stock("C1", "S2"), [Is].EqualTo(1))

        ' The serial entry opens when the P1 line is added, so the serials are set up before
        ' AddItem.
        EnterSerials("IMEIADJ00001")
        AddItem(f.GridView1, "P1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S2")
        f.GridView1.SetRowCellValue(NewRow, "MK", "KELUAR")
        f.GridView1.UpdateCurrentRow()
        ' An outgoing adjustment turns the status to 'K' with this document as BUKTI.
        Assert.That(Value("STATUS_SN", "SN='IMEIADJ00001'", "CONCAT(MK,BUKTI)"), [Is].EqualTo("K" & sFaktur))
        App.Click(f.cmdSimpan)
        Assert.That(Value("TADJUSTMENTSTOCKB", "NO_FAKTUR='" & sFaktur & "' AND KODE='P1'", "QTY"), [Is].EqualTo("1"))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton1)
        App.Click(f.SimpleButton5)
        Dim sReport As String = ReportText()
        StringAssert.Contains("IMEIADJ00001", sReport)
        ' The print shows each line's direction next to its serials.
        StringAssert.Contains("KELUAR", sReport)
    End Sub

    <Test>
    Public Sub AFoundAdjustmentGivesBackItsStockWhenItsLineAndDocumentAreDeleted()
        ' C6 gets 5 in S1; dStock is read after that, so it includes any stock earlier tests left.
        QtyInStock("C6", "S1", 5)
        Dim dStock As Double = Stock("C6", "S1")
        Dim f As frmAdjustmentStock = DirectCast(App.OpenFromMenu("T20"), frmAdjustmentStock)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.PressKey(f.dtTgl, Keys.Enter)
        AddItem(f.GridView1, "C6")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        ' MASUK adds: dStock + 2 after the save.
        f.GridView1.SetRowCellValue(NewRow, "MK", "MASUK")
        f.GridView1.SetRowCellValue(NewRow, "QTY", 2)
        f.GridView1.UpdateCurrentRow()
        App.Click(f.cmdSimpan)
        Assert.That(Stock("C6", "S1"), [Is].EqualTo(dStock + 2))
        f.Close()

        f = DirectCast(App.OpenFromMenu("T20"), frmAdjustmentStock)
        LookUp(f.cmdTabel, sFaktur)
        Assert.That(f.txtFaktur.Text, [Is].EqualTo(sFaktur))
        App.Click(f.cmdUbah)
        DeleteLineAndDocument(f.GridView1, "C6", f.SimpleButton10, f.cmdSimpan, f.cmdHapus)
        ' Deleting the line and the document brings S1 back to dStock.
        Assert.That(Stock("C6", "S1"), [Is].EqualTo(dStock))
        Assert.That(Value("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & sFaktur & "'", "COUNT(*)"), [Is].EqualTo("0"))
    End Sub

    <Test>
    Public Sub AdjustmentRefusesTakingMoreThanTheWarehouseHolds()
        ' Only 1 of C3 is in S2.
        QtyInStock("C3", "S2", 1)
        Dim f As frmAdjustmentStock = DirectCast(App.OpenFromMenu("T20"), frmAdjustmentStock)
        App.Click(f.cmdTambah)
        App.PressKey(f.dtTgl, Keys.Enter)
        AddItem(f.GridView1, "C3")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S2")
        f.GridView1.SetRowCellValue(NewRow, "MK", "KELUAR")
        ' Taking 2 of the 1 in stock would leave −1, so the commit is refused and the stock stays
        ' at 1.
        f.GridView1.SetRowCellValue(NewRow, "QTY", 2)
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].False)
        Assert.That(d.LastMessage, [Is].EqualTo("Tidak bisa rubah. Karena akan menyebabkan Qty minus."))
        Assert.That(Stock("C3", "S2"), [Is].EqualTo(1))
        ' An empty direction is refused in turn, so the row is never committed.
        f.GridView1.SetRowCellValue(NewRow, "MK", "")
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].False)
        Assert.That(d.LastMessage, [Is].EqualTo("Masuk/Keluar tidak boleh kosong."))
    End Sub

    <Test>
    Public Sub AnAdjustmentWhoseCloseIsRefusedForAZeroLineStaysLocked()
        ' The document is seeded with a line of QTY 0.
        Sql("INSERT INTO TADJUSTMENTSTOCKA (NO_FAKTUR,TGL,CABANG) VALUES ('ADJ-NOL',NOW(),'00')")
        Sql("INSERT INTO TADJUSTMENTSTOCKB (NO_FAKTUR,KLP,KODE,NAMA,GD,MK,QTY,TRACKING) VALUES ('ADJ-NOL','ST','C5','Charger C5','S1','MASUK',0,2)")
        Dim f As frmAdjustmentStock = DirectCast(App.OpenFromMenu("T20"), frmAdjustmentStock)
        Try
            LookUp(f.cmdTabel, "ADJ-NOL")
            ' Opening it for editing writes a LOCKED row under the user's name.
            App.Click(f.cmdUbah)
            ' Closing is refused because of the zero line, so the form stays open and the lock
            ' stays in place.
            f.Close()
            StringAssert.Contains("tidak ada Qty", d.LastMessage)
            Assert.That(f.IsDisposed, [Is].False)
            Assert.That(Value("LOCKED", "BUKTI='ADJ-NOL'", "USERNAME"), [Is].EqualTo("ADMIN"))
        Finally
            ' The line gets a quantity so that the Close below is not refused again.
            Sql("UPDATE TADJUSTMENTSTOCKB SET QTY=1 WHERE NO_FAKTUR='ADJ-NOL'")
            f.Close()
        End Try
    End Sub
#End Region
#Region "Stock count"
    <Test>
    Public Sub SerialCountReportsCountedMissingAndUnknownSerials()
        ' Two serials stand in S1; only the first will be counted.
        SerialInStock("IMEIOPN00001", "P3", "S1")
        SerialInStock("IMEIOPN00002", "P3", "S1")
        ' SimpleButton4 of the choice box opens the serial count window, frmStockOpname.
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton4))
        Dim f As frmStockOpname = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        ' Index 1 gives TIPE_GD '1', and the count is type '1', as the header check reads "11S1".
        f.cboTipeGudang.SelectedIndex = 1
        App.TypeInto(f.txtGD, "S1")
        App.PressKey(f.txtGD, Keys.Enter)
        Assert.That(Value("TSTOCKOPNAMEA", "NO_FAKTUR='" & sFaktur & "'", "CONCAT(TIPE,TIPE_GD,GD)"), [Is].EqualTo("11S1"))

        ' One known serial and one that no status row holds are entered as counted rows.
        For Each sSN As String In {"IMEIOPN00001", "IMEIOPN99999"}
            f.GridView1.FocusedRowHandle = NewRow
            f.GridView1.SetRowCellValue(NewRow, "SN", sSN)
            Assert.That(f.GridView1.UpdateCurrentRow(), [Is].True)
        Next
        ' cmdProses compares the counted rows with the serials held in S1.
        App.Click(f.cmdProses)
        ' A counted serial held in S1 is OK; one that no status row holds is noted as unknown, and
        ' a held serial that was not counted is added with a note that it is missing.
        Assert.That(Value("TSTOCKOPNAMEB", "NO_FAKTUR='" & sFaktur & "' AND SN='IMEIOPN00001'", "STATUS"), [Is].EqualTo("OK"))
        Assert.That(Value("TSTOCKOPNAMEB", "NO_FAKTUR='" & sFaktur & "' AND SN='IMEIOPN99999'", "KET"), [Is].EqualTo("IMEI Fisik ada tapi tidak terdaftar di system."))
        Assert.That(Value("TSTOCKOPNAMEB", "NO_FAKTUR='" & sFaktur & "' AND SN='IMEIOPN00002'", "KET"), [Is].EqualTo("IMEI terdaftar di system tapi di fisik tidak ada."))

        f.GridView1.FocusedRowHandle = NewRow
        f.GridView1.SetRowCellValue(NewRow, "SN", "IMEIOPN00001")
        ' A serial already processed is refused on commit.
        Assert.That(f.GridView1.UpdateCurrentRow(), [Is].False)
        Assert.That(d.LastMessage, [Is].EqualTo("IMEI sudah pernah di proses."))
        ' The refused row is dropped, so the save below is not blocked by it.
        f.GridView1.CancelUpdateCurrentRow()

        App.Click(f.cmdSimpan)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton4)
        Dim sReport As String = ReportText()
        StringAssert.Contains("IMEIOPN99999", sReport)
        StringAssert.Contains("IMEI terdaftar di system tapi di fisik tidak ada.", sReport)
    End Sub

    <Test>
    Public Sub QuantityCountSetsTheDifferenceFromTheScans()
        QtyInStock("C4", "S2", 6)
        ' SimpleButton1 of the choice box opens the quantity count window, frmStockOpname2.
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton1))
        Dim f As frmStockOpname2 = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname2)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtGD, "S2")
        App.PressKey(f.txtGD, Keys.Enter)
        ' Enter on the warehouse loads its stock as the system quantity, 6, with nothing counted
        ' yet.
        Assert.That(Value("TSTOCKOPNAMEB2", "NO_FAKTUR='" & sFaktur & "' AND KODE='C4'", "CONCAT(QTY_SYSTEM,'/',QTY_FISIK)"), [Is].EqualTo("6/0"), "the warehouse's stock is loaded")

        For i As Integer = 1 To 2
            App.TypeInto(f.txtScanBarcode, "BRC4")
            App.PressKey(f.txtScanBarcode, Keys.Enter)
        Next
        ' Each scan of BRC4 adds 1 to the count: 2 counted and a difference of 6 − 2 = 4.
        Assert.That(Value("TSTOCKOPNAMEB2", "NO_FAKTUR='" & sFaktur & "' AND KODE='C4'", "CONCAT(QTY_FISIK,'/',SELISIH)"), [Is].EqualTo("2/4"))

        Dim iRow As Integer = RowOf(f.GridView2, "KODE", "C4")
        f.GridView2.FocusedRowHandle = iRow
        ' A typed count replaces the scanned one: 5 counted, 6 − 5 = 1.
        f.GridView2.SetRowCellValue(iRow, "QTY_FISIK", 5)
        Assert.That(f.GridView2.UpdateCurrentRow(), [Is].True)
        Assert.That(Value("TSTOCKOPNAMEB2", "NO_FAKTUR='" & sFaktur & "' AND KODE='C4'", "CONCAT(QTY_FISIK,'/',SELISIH)"), [Is].EqualTo("5/1"), "a typed count is saved with its difference")

        App.Click(f.cmdSimpan)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton4)
        StringAssert.Contains("Charger C4", ReportText())
    End Sub

    <Test>
    Public Sub AQuantityCountOfABranchIsEditedAndSavedWithItsBranch()
        ' Seeded as a quantity count (TIPE '2') of S2 for branch '00'.
        Sql("INSERT INTO TSTOCKOPNAMEA (NO_FAKTUR,TGL,TIPE,TIPE_GD,GD,CABANG) VALUES ('SO-EDT-2',NOW(),'2','1','S2','00')")
        ' bAdaToko is a program-wide flag, so its value is kept and restored in Finally.
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton1))
            Dim f As frmStockOpname2 = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname2)
            LookUp(f.cmdTabel, "SO-EDT-2")
            App.Click(f.cmdUbah)
            App.Click(f.cmdSimpan)
            ' The save ends editing and turns the button off; the failure text lists every message
            ' shown.
            Assert.That(f.cmdSimpan.Enabled, [Is].False, String.Join("|", d.Messages))
            ' The branch stays '00', and the editing user is recorded.
            Assert.That(Value("TSTOCKOPNAMEA", "NO_FAKTUR='SO-EDT-2'", "CONCAT(CABANG,'/',USER_EDIT)"), [Is].EqualTo("00/" & sUserName))
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub ASerialCountOfABranchIsEditedAndSavedWithItsBranch()
        ' Seeded as a serial count (TIPE '1') of S1 for branch '00'.
        Sql("INSERT INTO TSTOCKOPNAMEA (NO_FAKTUR,TGL,TIPE,TIPE_GD,GD,CABANG) VALUES ('SO-EDT-1',NOW(),'1','1','S1','00')")
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton4))
            Dim f As frmStockOpname = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname)
            LookUp(f.cmdTabel, "SO-EDT-1")
            App.Click(f.cmdUbah)
            App.Click(f.cmdSimpan)
            ' Same checks as the quantity count above, for the serial count window.
            Assert.That(f.cmdSimpan.Enabled, [Is].False, String.Join("|", d.Messages))
            Assert.That(Value("TSTOCKOPNAMEA", "NO_FAKTUR='SO-EDT-1'", "CONCAT(CABANG,'/',USER_EDIT)"), [Is].EqualTo("00/" & sUserName))
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub ASerialCountIsFoundAndDeletedWithItsSerials()
        Sql("INSERT INTO TSTOCKOPNAMEA (NO_FAKTUR,TGL,TIPE,TIPE_GD,GD,CABANG) VALUES ('SO-DEL-1',NOW(),'1','1','S1','00')")
        ' One counted serial row belongs to the count, so the delete has a row to take with it.
        Sql("INSERT INTO TSTOCKOPNAMEB (NO_FAKTUR,SN,GD,KLP,KODE) VALUES ('SO-DEL-1','IMEIOPNDEL01','S1','ST','P3')")
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton4))
        Dim f As frmStockOpname = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname)
        LookUp(f.cmdTabel, "SO-DEL-1")
        Assert.That(f.txtGD.Text, [Is].EqualTo("S1"))
        d.Answer(DialogResult.Yes)
        App.Click(f.cmdHapus)
        ' Both counts are joined, so "00" means the header and its serial rows are gone.
        Assert.That(Value("TSTOCKOPNAMEA", "NO_FAKTUR='SO-DEL-1'", "COUNT(*)") & Value("TSTOCKOPNAMEB", "NO_FAKTUR='SO-DEL-1'", "COUNT(*)"), [Is].EqualTo("00"))
    End Sub

    <Test>
    Public Sub AQuantityCountIsFoundAndDeletedWithItsLines()
        Sql("INSERT INTO TSTOCKOPNAMEA (NO_FAKTUR,TGL,TIPE,TIPE_GD,GD,CABANG) VALUES ('SO-DEL-2',NOW(),'2','1','S2','00')")
        ' One count line belongs to the document, so the delete has a line to take with it.
        Sql("INSERT INTO TSTOCKOPNAMEB2 (NO_FAKTUR,SN,KLP,KODE,NAMA,GD,TRACKING,QTY_SYSTEM,QTY_FISIK,SELISIH,URUT) VALUES ('SO-DEL-2','BRC4','ST','C4','Charger C4','S2','2',3,1,2,1)")
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton1))
        Dim f As frmStockOpname2 = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname2)
        LookUp(f.cmdTabel, "SO-DEL-2")
        ' The lookup loads the seeded line into the grid.
        Assert.That(f.GridView2.RowCount, [Is].GreaterThanOrEqualTo(1))
        d.Answer(DialogResult.Yes)
        App.Click(f.cmdHapus)
        ' "00" means the header and its lines are gone.
        Assert.That(Value("TSTOCKOPNAMEA", "NO_FAKTUR='SO-DEL-2'", "COUNT(*)") & Value("TSTOCKOPNAMEB2", "NO_FAKTUR='SO-DEL-2'", "COUNT(*)"), [Is].EqualTo("00"))
    End Sub
#End Region
#Region "Serial numbers"
    <Test>
    Public Sub SerialStatusAndHistoryFollowTheSerialsDocuments()
        ' The serial starts in S1 on its own opening stock.
        SerialInStock("IMEIHIS00001", "P1", "S1")
        ' With USER_TERIMA set, the note counts as received into S2; its line price has a
        ' fraction, 500.5.
        Sql("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,TGL,DR_GD,KE_GD,USER_TERIMA) VALUES ('TRF-HIS',NOW(),'S1','S2','ADMIN')")
        Sql("INSERT INTO TTRANSFERGUDANGB (NO_NOTA,KLP,KODE,NAMA,QTY,HARGA,TRACKING) VALUES ('TRF-HIS','ST','P1','Phone P1',1,500.5,1)")
        Sql("INSERT INTO TTRANSFERGUDANGC (NO_NOTA,RECNUM_BARANG,KLP,KODE,SN,DOE,INPOS) SELECT NO_NOTA,RECNUM,KLP,KODE,'IMEIHIS00001',NOW(),'IMEIHIS00001Z' FROM TTRANSFERGUDANGB WHERE NO_NOTA='TRF-HIS'")

        Dim sStatus As String = ""
        ' Catches the status box the lookup shows and keeps its text.
        d.OnDialog(Of frmMsgStatusSN)(Sub(m)
                                          sStatus = m.lblInfo.Text
                                          m.Close()
                                      End Sub)
        ' The lookup runs on the status form's own loop: the serial is typed, Enter submits it,
        ' and SimpleButton2 shows the status.
        d.OnDialog(Of frmStatusSN)(Sub(f) f.BeginInvoke(Sub()
                                                            App.TypeInto(f.txtSN, "IMEIHIS00001")
                                                            App.PressKey(f.txtSN, Keys.Enter)
                                                            App.Click(f.SimpleButton2)
                                                        End Sub))
        App.OpenFromMenu("L1")
        ' The status arrives through the form's loop, so the test waits until the box has been
        ' read.
        App.WaitUntil(Function() sStatus <> "", "the serial's status")
        StringAssert.Contains("TRANSFER GUDANG - MASUK", sStatus)
        StringAssert.Contains("TRF-HIS", sStatus)
        ' The status row now names the received note and S2.
        Assert.That(Value("STATUS_SN", "SN='IMEIHIS00001'", "CONCAT(GD,BUKTI)"), [Is].EqualTo("S2TRF-HIS"), "the lookup rebuilds the status from the documents")

        Dim g As frmHistorisSNGrid = DirectCast(App.OpenFromMenu("BarButtonItem230"), frmHistorisSNGrid)
        ' On a machine whose decimal separator is a comma, the transfer's fractional price is stored as it is.
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is changed for the search only and restored in Finally, so later tests keep
        ' the thread's own culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            App.TypeInto(g.txtCari, "IMEIHIS00001")
            App.PressKey(g.txtCari, Keys.Enter)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
        Assert.That(g.GridView1.RowCount, [Is].EqualTo(1))
        ' Three history rows: the opening stock, the transfer out of S1 and the transfer into S2.
        Assert.That(g.GridView6.RowCount, [Is].EqualTo(3), "opening stock, transfer out and transfer in")
        ' The outgoing row (QTY −1) keeps 500.5 as both HARGA and NETTO.
        Assert.That(Value("HISTORISSN", "NO_FAKTUR='TRF-HIS' AND QTY=-1", "CONCAT(HARGA,'/',NETTO)"), [Is].EqualTo("500.5/500.5"))
        ' The opening stock comes first in the history.
        Assert.That(g.GridView6.GetRowCellValue(0, "NFORM"), [Is].EqualTo("Persediaan Barang"))
    End Sub
    <Test>
    Public Sub DeletingASerialRemovesItsStatusAndKeepsItsDeletionHistory()
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "ST1")
        App.PressKey(f.txtSupp, Keys.Enter)
        ' The serial is entered with the P3 line, so it lands on this document in S2.
        EnterSerials("IMEIDEL00001")
        AddItem(f.GridView1, "P3")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S2")
        f.GridView1.UpdateCurrentRow()
        Assert.That(Value("STATUS_SN", "SN='IMEIDEL00001'", "BUKTI"), [Is].EqualTo(sFaktur))

        ' Types the serial, queues a Yes for the delete prompt, deletes it and closes the entry.
        d.OnDialog(Of frmNewSN)(Sub(sn) sn.BeginInvoke(Sub()
                                                           App.TypeInto(sn.txtSerial, "IMEIDEL00001")
                                                           d.Answer(DialogResult.Yes)
                                                           App.Click(sn.cmdDelete)
                                                           sn.cmdClose.PerformClick()
                                                       End Sub))
        f.GridView1.FocusedRowHandle = RowOf(f.GridView1, "KODE", "P3")
        ' SimpleButton12 opens the serial entry of the focused P3 line, so the row is focused
        ' first.
        App.Click(f.SimpleButton12)
        Assert.That(Value("TPERSEDIAANAWALC", "SN='IMEIDEL00001'", "COUNT(*)"), [Is].EqualTo("0"))
        Assert.That(Value("STATUS_SN", "SN='IMEIDEL00001'", "COUNT(*)"), [Is].EqualTo("0"))
        ' The deletion is kept with its document and the user, ADMIN.
        Assert.That(Value("DELETE_SN", "SN='IMEIDEL00001'", "CONCAT(BUKTI,'/',USER_NAME)"), [Is].EqualTo(sFaktur & "/ADMIN"))
        f.Close()

        Dim h As frmHistorisDeleteSN = DirectCast(App.OpenFromMenu("BarButtonItem127"), frmHistorisDeleteSN)
        App.TypeInto(h.txtSN, "IMEIDEL00001")
        App.PressKey(h.txtSN, Keys.Enter)
        ' The deletion history finds the serial and shows its item's name.
        Assert.That(h.GridView6.RowCount, [Is].EqualTo(1))
        Assert.That(h.GridView6.GetRowCellValue(0, "NAMA_BRG"), [Is].EqualTo("Phone P3"))
    End Sub
    <Test>
    Public Sub ReindexAndRefreshRebuildASerialsStatusFromItsDocuments()
        SerialInStock("IMEIIDX00001", "P2", "S1")
        SerialInStock("IMEIIDX00002", "P2", "S2")
        ' Both statuses are spoiled to 'K' in a warehouse XX that does not exist, so a rebuild
        ' shows.
        Sql("UPDATE STATUS_SN SET GD='XX',MK='K' WHERE SN IN ('IMEIIDX00001','IMEIIDX00002')")

        Dim r As frmReIndexImei = DirectCast(App.OpenFromMenu("BarButtonItem132"), frmReIndexImei)
        App.TypeInto(r.txtSN, "IMEIIDX00001")
        ' Enter on the serial rebuilds its status from its documents: in ('M'), in S1.
        App.PressKey(r.txtSN, Keys.Enter)
        Assert.That(Value("STATUS_SN", "SN='IMEIIDX00001'", "CONCAT(MK,GD)"), [Is].EqualTo("MS1"))
        Assert.That(r.GridView6.GetRowCellValue(0, "KET"), [Is].EqualTo("OK"))
        ' The second serial stays spoiled, so the reindex touches only the serial typed.
        Assert.That(Value("STATUS_SN", "SN='IMEIIDX00002'", "CONCAT(MK,GD)"), [Is].EqualTo("KXX"), "only the serial asked for")

        Dim p As frmProsesRefreshSN = DirectCast(App.OpenFromMenu("BarButtonItem100"), frmProsesRefreshSN)
        App.TypeInto(p.txtKlpBarang, "ST")
        App.TypeInto(p.txtKodeBarang, "P2")
        ' The refresh by group and item rebuilds every P2 serial, which brings the second back to
        ' 'M' in S2.
        App.Click(p.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Completed"))
        Assert.That(Value("STATUS_SN", "SN='IMEIIDX00002'", "CONCAT(MK,GD)"), [Is].EqualTo("MS2"))
    End Sub
    <Test>
    Public Sub ReindexKeepsASerialFromASupplierWithAnApostropheInItsName()
        ' The supplier name holds an apostrophe, written doubled in the SQL text.
        Sql("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF) VALUES ('ST9','CV D''Jaya','Jl. Sembilan',1)")
        SerialInStock("IMEIAPOS0001", "P1", "S1")
        ' Points the serial's opening stock at that supplier.
        Sql("UPDATE TPERSEDIAANAWALA SET SUPP='ST9' WHERE NO_FAKTUR='IMEIAPOS0001'")
        Dim r As frmReIndexImei = DirectCast(App.OpenFromMenu("BarButtonItem132"), frmReIndexImei)
        App.TypeInto(r.txtSN, "IMEIAPOS0001")
        App.PressKey(r.txtSN, Keys.Enter)
        ' The rebuilt status keeps the document and the full name with its apostrophe.
        Assert.That(Value("STATUS_SN", "SN='IMEIAPOS0001'", "CONCAT(BUKTI,'/',NRELASI)"), [Is].EqualTo("IMEIAPOS0001/CV D'Jaya"), String.Join(" | ", d.Messages))
    End Sub
#End Region
#Region "Bundles"
    <Test>
    Public Sub BundleMakesBarcodedPacksAndTheirPurchase()
        ' AD8 is turned on and the program restarted; the Finally block turns it off again.
        Sql("UPDATE MSYSTEM SET AD8=1")
        Try
            App.Start()
            Dim f As frmProsesBundle = DirectCast(App.OpenFromMenu("BarButtonItem231"), frmProsesBundle)
            App.Click(f.cmdTambah)
            Dim sFaktur As String = f.txtFaktur.Text
            App.TypeInto(f.txtSupp, "ST1")
            App.PressKey(f.txtSupp, Keys.Enter)
            App.TypeInto(f.txtGD_d, "S1")
            ' Enter on the warehouse writes the header with supplier and warehouse.
            App.PressKey(f.txtGD_d, Keys.Enter)
            Assert.That(Value("TBUNDLEA", "NO_FAKTUR='" & sFaktur & "'", "CONCAT(SUPP,GD)"), [Is].EqualTo("ST1S1"))

            ' The input form's handler first registers the goods prompt's handler, then clicks the
            ' code's button, so the prompt is answered when it opens.
            d.OnDialog(Of frmProsesBundleInput)(Sub(b) b.BeginInvoke(Sub()
                                                                         d.OnDialog(Of frmPromptBarang)(Sub(p)
                                                                                                            p.GridView1.FocusedRowHandle = RowOf(p.GridView1, "KODE", "B0001")
                                                                                                            p.cmdOK.PerformClick()
                                                                                                        End Sub)
                                                                         b.txtKodeBarang.PerformClick(b.txtKodeBarang.Properties.Buttons(0))
                                                                         ' Quantity 3 a pack at a price of 150, bought at
                                                                         ' 100, with a net quantity of 2.5, in two copies.
                                                                         b.txtQty.Value = 3
                                                                         b.txtQtyBersih.Value = 2.5D
                                                                         b.txtHargaBeli.Value = 100
                                                                         b.txtHarga.Value = 150
                                                                         b.txtTotalCopy.Value = 2
                                                                         App.Click(b.cmdSimpan)
                                                                         App.Click(b.cmdKeluar)
                                                                     End Sub))
            ' The new row's NAMA button opens the bundle input form.
            Dim ed As ButtonEdit = DirectCast(EditCell(f.GridView1, NewRow, "NAMA"), ButtonEdit)
            ed.PerformClick(ed.Properties.Buttons(0))
            ' Two copies make two packs, each a row of its own.
            Assert.That(f.GridView1.RowCount, [Is].EqualTo(3), "two packs and the new row")
            ' Each pack gets its own barcode: group BND, code B0001 and a running number 00001,
            ' 00002.
            Assert.That(Value("TBUNDLEB", "NO_FAKTUR='" & sFaktur & "'", "GROUP_CONCAT(BARCODE ORDER BY BARCODE)"), [Is].EqualTo("BNDB000100001,BNDB000100002"))
            ' 2 packs × 3 × 150 = 900.
            Assert.That(Value("TBUNDLEB", "NO_FAKTUR='" & sFaktur & "'", "SUM(TOTAL)"), [Is].EqualTo("900"))

            App.Click(f.cmdSimpan)
            Dim sBeli As String = Value("TBUNDLEA", "NO_FAKTUR='" & sFaktur & "'", "FAKTUR_BELI")
            ' The save buys the packs in as one purchase: 2 × 3 × 100 = 600.
            Assert.That(Value("TBELIA", "NO_FAKTUR='" & sBeli & "'", "CONCAT(REF,'/',SUPP,'/',NETTO)"), [Is].EqualTo("PROSES-BUNDLE/ST1/600"), "the packs are bought in as one purchase")
            ' One purchase line of 2 × 3 = 6 units into S1.
            Assert.That(Value("TBELIB", "NO_FAKTUR='" & sBeli & "'", "CONCAT(KODE,'/',QTY,'/',GD)"), [Is].EqualTo("B0001/6/S1"))

            App.Click(f.cmdCetak)
            App.Click(f.SimpleButton17)
            Dim sReport As String = ReportText()
            StringAssert.Contains("BNDB000100002", sReport)
            ' The net quantity prints with the item's unit, M.
            StringAssert.Contains("Bersih : 2.5 M", sReport)
        Finally
            Sql("UPDATE MSYSTEM SET AD8=0")
        End Try
    End Sub
    <Test>
    Public Sub AFoundBundleWithPacksIsNotDeleted()
        ' A bundle with one pack is seeded directly.
        Sql("INSERT INTO TBUNDLEA (NO_FAKTUR,TGL,SUPP,NSUPP,GD,USER_NAME) VALUES ('BND-DEL-1',NOW(),'ST1','Supplier Stock','S1','ADMIN')")
        Sql("INSERT INTO TBUNDLEB (NO_FAKTUR,KLP,KODE,NAMA,BARCODE,QTY,HARGA_BELI,HARGA,TOTAL) VALUES ('BND-DEL-1','BND','B0001','Kabel Data','BNDDEL000001',1,100,150,100)")
        Sql("UPDATE MSYSTEM SET AD8=1")
        Try
            App.Start()
            Dim f As frmProsesBundle = DirectCast(App.OpenFromMenu("BarButtonItem231"), frmProsesBundle)
            LookUp(f.cmdTabel, "BND-DEL-1")
            Assert.That(f.GridView1.GetRowCellValue(0, "BARCODE"), [Is].EqualTo("BNDDEL000001"))
            ' Two Yes answers are queued, one for each confirmation the delete may ask.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            App.Click(f.cmdHapus)
            ' The delete is refused while the pack is there, and the bundle remains.
            Assert.That(d.LastMessage, [Is].EqualTo("Hapus Barang dahulu."))
            Assert.That(Value("TBUNDLEA", "NO_FAKTUR='BND-DEL-1'", "COUNT(*)"), [Is].EqualTo("1"))
        Finally
            Sql("UPDATE MSYSTEM SET AD8=0")
        End Try
    End Sub
    <Test>
    Public Sub BarcodeLabelsPrintEachCopyWithItsPrice()
        ' Every item is unmarked first, so only C4 is printed.
        Sql("UPDATE MBARANG SET CENTANG='0'")
        ' C4 is marked with 2 copies at a price of 35000.
        Sql("UPDATE MBARANG SET CENTANG='1',QTY_CETAK=2,HJUAL=35000 WHERE KLP='ST' AND KODE='C4'")
        ' AD9 is turned on and the program restarted; the Finally block turns it off and unmarks
        ' C4.
        Sql("UPDATE MSYSTEM SET AD9=1")
        Try
            App.Start()
            Dim f As FormMBarcode = DirectCast(App.OpenFromMenu("M13"), FormMBarcode)
            ' Picks the popup's paper and price choices and confirms with SimpleButton3.
            d.OnDialog(Of FormPopUpCetakBarcode)(Sub(p)
                                                     p.cboTipeKertas.SelectedIndex = 1
                                                     p.cboDenganHarga.SelectedIndex = 0
                                                     p.SimpleButton3.PerformClick()
                                                 End Sub)
            App.Click(f.SimpleButton1)
            Dim sReport As String = ReportText()
            ' Split into n + 1 parts means n labels carry BRC4, here one per copy.
            Assert.That(Split(sReport, "BRC4").Length - 1, [Is].EqualTo(2), "one label a copy")
            StringAssert.Contains("Rp 35,000", sReport)
        Finally
            Sql("UPDATE MSYSTEM SET AD9=0")
            Sql("UPDATE MBARANG SET CENTANG='0' WHERE KLP='ST' AND KODE='C4'")
        End Try
    End Sub

    <Test>
    Public Sub PriceCheckShowsTheNameAndPriceOfAScannedBarcode()
        ' C4's selling price is set so the check has a known price to show.
        Sql("UPDATE MBARANG SET HJUAL=35000 WHERE KLP='ST' AND KODE='C4'")
        Dim sShown As String = ""
        ' Each barcode is typed and its name and price recorded; Escape then closes the check.
        d.OnDialog(Of frmCekHargaBarcode)(Sub(c) c.BeginInvoke(Sub()
                                                                   For Each sBarcode As String In {"BRC4", "NOBARCODE"}
                                                                       App.TypeInto(c.txtCari, sBarcode)
                                                                       App.PressKey(c.txtCari, Keys.Enter)
                                                                       sShown &= c.txtNama.Text & "/" & c.txtHJual.Value & ";"
                                                                   Next
                                                                   App.PressKey(c.txtCari, Keys.Escape)
                                                               End Sub))
        ' The price check is reached from the point-of-sale window, T25.
        Dim f As frmPOS2 = DirectCast(App.OpenFromMenu("T25"), frmPOS2)
        App.Click(f.cmdHargaBarang)
        f.Close()
        ' The unknown barcode leaves an empty name and a price of 0.
        Assert.That(sShown, [Is].EqualTo("Charger C4/35000;/0;"), "an unknown barcode clears the price")
    End Sub
#End Region
#Region "Logistics"
    <Test>
    Public Sub LogisticsInvoiceTotalsItsLinesAndCharges()
        ' AD7 is turned on and the program restarted; the Finally block turns it off.
        Sql("UPDATE MSYSTEM SET AD7=1")
        Try
            App.Start()
            Dim f As frmLogistik = DirectCast(App.OpenFromMenu("BarButtonItem227"), frmLogistik)
            App.Click(f.cmdTambah)
            ' The invoice number is typed rather than given by cmdTambah.
            App.TypeInto(f.txtFaktur, "INV-LOG-1")
            App.TypeInto(f.txtPengirim, "LP1")
            ' Enter on each party writes it to the header: the sender by code and the receiver by
            ' name.
            App.PressKey(f.txtPengirim, Keys.Enter)
            App.TypeInto(f.txtPenerima, "LP2")
            App.PressKey(f.txtPenerima, Keys.Enter)
            Assert.That(Value("TLOGISTIKA", "NO_FAKTUR='INV-LOG-1'", "CONCAT(PENGIRIM,'/',NPENERIMA)"), [Is].EqualTo("LP1/Penerima Dua"))

            ' The input form is filled and saved on its own loop; the destination JKT becomes the
            ' group's name, Jakarta.
            d.OnDialog(Of frmLogistikInput)(Sub(b) b.BeginInvoke(Sub()
                                                                     App.TypeInto(b.txtJenisBarang, "Dokumen")
                                                                     App.TypeInto(b.txtAWB_No, "AWB-77")
                                                                     App.TypeInto(b.txtTujuan, "JKT")
                                                                     b.txtKG.Value = 10
                                                                     b.txtTarif.Value = 5000
                                                                     App.Click(b.cmdSimpan)
                                                                     App.Click(b.cmdKeluar)
                                                                 End Sub))
            ' The new row's JENIS_BARANG button opens the input form.
            Dim ed As ButtonEdit = DirectCast(EditCell(f.GridView1, NewRow, "JENIS_BARANG"), ButtonEdit)
            ed.PerformClick(ed.Properties.Buttons(0))
            ' 10 kg × 5000 = 50000.
            Assert.That(Value("TLOGISTIKB", "NO_FAKTUR='INV-LOG-1'", "CONCAT(NTUJUAN,'/',JUMLAH)"), [Is].EqualTo("Jakarta/50000"), "the line's amount is weight times rate")

            App.TypeInto(f.txtForklift, "2000")
            ' Clicking the packing box moves the focus off the forklift box, so its 2000 is taken
            ' into the total: 50000 + 2000 = 52000.
            App.Click(f.txtPacking)
            Assert.That(Value("TLOGISTIKA", "NO_FAKTUR='INV-LOG-1'", "NETTO"), [Is].EqualTo("52000"), "lines plus charges")
            App.Click(f.cmdSimpan)

            App.Click(f.cmdCetak)
            App.Click(f.SimpleButton1)
            Dim sReport As String = ReportText()
            StringAssert.Contains("AWB-77", sReport)
            ' The invoice prints the total in words.
            StringAssert.Contains("LIMA PULUH DUA RIBU", sReport)
        Finally
            Sql("UPDATE MSYSTEM SET AD7=0")
        End Try
    End Sub

    <Test>
    Public Sub AFoundLogisticsInvoiceIsDeletedAfterItsLine()
        ' Header and one line of 5000 are seeded directly.
        Sql("INSERT INTO TLOGISTIKA (NO_FAKTUR,TGL,TGL_INPUT,PENGIRIM,PENERIMA,NETTO,USER_NAME) VALUES ('INV-LOG-2',NOW(),NOW(),'LP1','LP2',5000,'ADMIN')")
        Sql("INSERT INTO TLOGISTIKB (NO_FAKTUR,JENIS_BARANG,KG,TARIF,JUMLAH) VALUES ('INV-LOG-2','Paket',1,5000,5000)")
        Sql("UPDATE MSYSTEM SET AD7=1")
        Try
            App.Start()
            Dim f As frmLogistik = DirectCast(App.OpenFromMenu("BarButtonItem227"), frmLogistik)
            LookUp(f.cmdTabel, "INV-LOG-2")
            Assert.That(f.txtPengirim.Text, [Is].EqualTo("LP1"))
            App.Click(f.cmdUbah)
            ' The Yes is queued for the line delete that the button below asks to confirm.
            d.Answer(DialogResult.Yes)
            d.OnDialog(Of frmLogistikInput)(Sub(b) App.Click(b.cmdKeluar)) ' the new row that takes the focus asks for a line
            ' GridColumn9's button on row 0 deletes that line.
            Dim ed As ButtonEdit = DirectCast(EditCell(f.GridView1, 0, f.GridColumn9), ButtonEdit)
            ed.PerformClick(ed.Properties.Buttons(0))
            ' The line is gone before the save, so the delete below is not refused.
            Assert.That(Value("TLOGISTIKB", "NO_FAKTUR='INV-LOG-2'", "COUNT(*)"), [Is].EqualTo("0"))
            App.Click(f.cmdSimpan)
            d.Answer(DialogResult.Yes)
            App.Click(f.cmdHapus)
            ' The invoice is gone after the delete.
            Assert.That(Value("TLOGISTIKA", "NO_FAKTUR='INV-LOG-2'", "COUNT(*)"), [Is].EqualTo("0"))
        Finally
            Sql("UPDATE MSYSTEM SET AD7=0")
        End Try
    End Sub
#End Region
#Region "Costs, prices and stock fixes"
    <Test>
    Public Sub PriceUpdateRaisesTheIncomingCostOfTheSerialsInStock()
        SerialInStock("IMEIUPD00001", "P4", "S1")
        ' The opening stock and the status are renamed to PB-UPD-1, so the serial's incoming
        ' document has that number.
        Sql("UPDATE TPERSEDIAANAWALA SET NO_FAKTUR='PB-UPD-1' WHERE NO_FAKTUR='IMEIUPD00001'")
        Sql("UPDATE TPERSEDIAANAWALB SET NO_FAKTUR='PB-UPD-1' WHERE NO_FAKTUR='IMEIUPD00001'")
        Sql("UPDATE TPERSEDIAANAWALC SET NO_FAKTUR='PB-UPD-1' WHERE NO_FAKTUR='IMEIUPD00001'")
        Sql("UPDATE STATUS_SN SET BUKTI='PB-UPD-1' WHERE SN='IMEIUPD00001'")
        Dim f As frmUpdateHargaStock = DirectCast(App.OpenFromMenu("BarButtonItem235"), frmUpdateHargaStock)
        App.TypeInto(f.txtKlpBarang, "ST")
        App.TypeInto(f.txtKodeBarang, "P4")
        ' SimpleButton1 lists the serials in stock for the item into LPERSEDIAANAKHIR under the
        ' user's UID.
        App.Click(f.SimpleButton1)
        Assert.That(Value("LPERSEDIAANAKHIR", "UID='ADMIN' AND SN='IMEIUPD00001'", "BUKTI"), [Is].EqualTo("PB-UPD-1"), "the serial is listed with its incoming document")
        ' With the first choice, 100 is added to the incoming price: 500 + 100 = 600.
        f.ComboBoxEdit2.SelectedIndex = 0
        f.txtHarga.Value = 100
        App.Click(f.SimpleButton3)
        Assert.That(Value("TPERSEDIAANAWALB", "NO_FAKTUR='PB-UPD-1'", "HARGA"), [Is].EqualTo("600"))
    End Sub

    <Test>
    Public Sub CostRecountGivesASoldSerialTheCostOfItsIncomingDocument()
        SerialInStock("IMEIHPP00001", "P5", "S1")
        Sql("INSERT INTO TJUALA (NO_FAKTUR,TGL,PELANGGAN) VALUES ('SI-HPP-1',NOW(),'LP1')")
        ' A sale of the serial at 800 with HPP_SN still 0.
        Sql("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,NILAI_DISC,TOTAL,TRACKING) VALUES ('SI-HPP-1','ST','P5','Phone P5','S1',1,800,0,800,1)")
        Sql("INSERT INTO TJUALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS,HPP_SN) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'IMEIHPP00001','IMEIHPP00001Z',0 FROM TJUALB WHERE NO_FAKTUR='SI-HPP-1'")
        Dim f As frmHitungUlangHPP = DirectCast(App.OpenFromMenu("BarButtonItem102"), frmHitungUlangHPP)
        ' Index 1 recounts by the serial typed in txtIMEI.
        f.RadioGroup1.SelectedIndex = 1
        App.TypeInto(f.txtIMEI, "IMEIHPP00001")
        App.Click(f.SimpleButton1)
        ' The sale keeps its price, 800, and gets the cost of the serial's opening stock, 500.
        Assert.That(Value("TJUALC", "NO_FAKTUR='SI-HPP-1'", "CONCAT(HARGA_SN,'/',HPP_SN)"), [Is].EqualTo("800/500"))
    End Sub

    <Test>
    Public Sub CostRecountCostsTheSalesOfAnItemCodeGivenWithoutItsGroup()
        ' C4 gets 4 in S1 at 100 each.
        QtyInStock("C4", "S1", 4)
        Sql("INSERT INTO TJUALA (NO_FAKTUR,TGL,PELANGGAN) VALUES ('SI-HPP-2',NOW(),'LP1')")
        Sql("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING,INPOS,HPP) VALUES ('SI-HPP-2','ST','C4','Charger C4','S1',2,300,600,2,'ZZZZ',0)")
        Dim f As frmHitungUlangHPP = DirectCast(App.OpenFromMenu("BarButtonItem102"), frmHitungUlangHPP)
        ' Index 1 with only the code C4 typed, no group.
        f.ImageComboBoxEdit1.SelectedIndex = 1
        App.TypeInto(f.txtKodeBarang, "C4")
        App.Click(f.SimpleButton1)
        ' 2 sold × 100 = 200.
        Assert.That(Value("TJUALB", "NO_FAKTUR='SI-HPP-2'", "HPP"), [Is].EqualTo("200"))
    End Sub

    <Test>
    Public Sub VatRecountFillsTheVatOfAOneLineInvoice()
        ' A purchase with PPN 10 and one line of 1000.
        Sql("INSERT INTO TBELIA (NO_FAKTUR,TGL,SUPP,PPN) VALUES ('PB-PPN-1',NOW(),'ST1',10)")
        Sql("INSERT INTO TBELIB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('PB-PPN-1','ST','C6','Charger C6','S1',2,500,1000,2)")
        Dim f As frmHitungUlangHPP = DirectCast(App.OpenFromMenu("BarButtonItem102"), frmHitungUlangHPP)
        f.CheckEdit1.Checked = True
        App.Click(f.SimpleButton1)
        ' 10 % of 1000 = 100.
        Assert.That(Value("TBELIB", "NO_FAKTUR='PB-PPN-1'", "HPPN"), [Is].EqualTo("100"))
    End Sub

    <Test>
    Public Sub TransferPriceRecountFillsZeroPricesWithTheLatestCost()
        ' C5 gets 4 in S1 at 100 each.
        QtyInStock("C5", "S1", 4)
        ' A transfer line of 2 with a zero price.
        Sql("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,TGL,DR_GD,KE_GD) VALUES ('TRF-NOL',NOW(),'S1','S2')")
        Sql("INSERT INTO TTRANSFERGUDANGB (NO_NOTA,KLP,KODE,NAMA,QTY,HARGA,TOTAL,TRACKING,INPOS) VALUES ('TRF-NOL','ST','C5','Charger C5',2,0,0,2,'ZZZZ')")
        ' An item code with an apostrophe takes its cost from its own purchase.
        Sql("INSERT INTO TBELIB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING,INPOS) VALUES ('PB-O-NEIL','ST','O''N','Kabel O''Neil','S1',1,300,300,2,'A')")
        ' A second zero-priced transfer line, for the apostrophe item.
        Sql("INSERT INTO TTRANSFERGUDANGB (NO_NOTA,KLP,KODE,NAMA,QTY,HARGA,TOTAL,TRACKING,INPOS) VALUES ('TRF-NOL2','ST','O''N','Kabel O''Neil',1,0,0,2,'ZZZZ')")
        Dim f As frmHitungUlangHargaTGudang = DirectCast(App.OpenFromMenu("BarButtonItem221"), frmHitungUlangHargaTGudang)
        ' The check box is ticked, then SimpleButton3 runs the recount.
        App.Click(f.CheckEdit1)
        App.Click(f.SimpleButton3)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai."))
        ' The line takes C5's cost: 100, and 2 × 100 = 200.
        Assert.That(Value("TTRANSFERGUDANGB", "NO_NOTA='TRF-NOL'", "CONCAT(HARGA,'/',TOTAL)"), [Is].EqualTo("100/200"))
        ' The apostrophe item takes 300 from its purchase: 1 × 300.
        Assert.That(Value("TTRANSFERGUDANGB", "NO_NOTA='TRF-NOL2'", "CONCAT(HARGA,'/',TOTAL)"), [Is].EqualTo("300/300"))
    End Sub

    <Test>
    Public Sub StockRecountRebuildsTheWarehouseStockFromTheDocuments()
        QtyInStock("C5", "S2", 3)
        ' The stock is spoiled to 99 so the recount shows.
        Sql("UPDATE MGUDANGDETIL SET STOCK=99 WHERE KLP='ST' AND KODE='C5' AND GD='S2'")
        Dim f As frmHitungUlangStock = DirectCast(App.OpenFromMenu("BarButtonItem104"), frmHitungUlangStock)
        App.Click(f.cmdProses)
        ' With no item chosen and not all items ticked, the recount is refused.
        Assert.That(d.LastMessage, [Is].EqualTo("Pilih barang dahulu."), "no item and not all items")
        App.Click(f.chkSemua)
        App.Click(f.cmdProses)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai."))
        ' Rebuilt from the opening stock: 3.
        Assert.That(Stock("C5", "S2"), [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub PieceCostsAreEditedInTheirGrid()
        ' A piece row of E1 with a cost of 9800.
        Sql("INSERT INTO MPECAHAN (KLP,KODE,NAMA,PECAHAN,HPP) VALUES ('ST','E1','Pulsa 10',10000,9800)")
        Dim f As frmUpdateHPPElektrik = DirectCast(App.OpenFromMenu("BarButtonItem75"), frmUpdateHPPElektrik)
        App.Click(f.SimpleButton1)
        Dim iRow As Integer = RowOf(f.GridView6, "NAMA", "Pulsa 10")
        f.GridView6.FocusedRowHandle = iRow
        ' The cost is edited in place and saved when the row is committed.
        f.GridView6.SetRowCellValue(iRow, "HPP", 9750)
        Assert.That(f.GridView6.UpdateCurrentRow(), [Is].True)
        Assert.That(Value("MPECAHAN", "NAMA='Pulsa 10'", "HPP"), [Is].EqualTo("9750"))
    End Sub

    <Test>
    Public Sub StockCheckReportsAnOpeningStockWithoutItsSerials()
        SerialInStock("IMEIMIN00001", "P5", "S2")
        ' The opening stock line now claims 2 units while only one serial belongs to it.
        Sql("UPDATE TPERSEDIAANAWALB SET QTY=2 WHERE NO_FAKTUR='IMEIMIN00001'")
        Dim f As frmCekStockMinus = DirectCast(App.OpenFromMenu("BarButtonItem134"), frmCekStockMinus)
        App.Click(f.SimpleButton1)
        ' Without an item the check is refused.
        Assert.That(d.LastMessage, [Is].EqualTo("Cari barang dahulu..."))
        App.TypeInto(f.txtKlpBarang, "ST")
        App.TypeInto(f.txtKodeBarang, "P5")
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai"))
        ' The check writes its finding to LCEKMINUS.
        StringAssert.Contains("Error Persediaan Awal", Value("LCEKMINUS", "PROSES LIKE '%Error Persediaan Awal%'", "PROSES"))
    End Sub

    <Test>
    Public Sub EmptyWarehouseFixCopiesTheWarehouseOfAnUnchangedReturn()
        ' The return row has the same serial on both sides, a warehouse S1 and an empty GD_RETUR.
        Sql("INSERT INTO TGANTIRETUR2B (NO_FAKTUR,SN,SN_RETUR,GD,GD_RETUR) VALUES ('GR-FIX-1','IMEIFIX00001','IMEIFIX00001','S1','')")
        ' SimpleButton1 runs the fix on the form's own loop; the test waits for its closing
        ' message.
        d.OnDialog(Of frmFixGudangKosong)(Sub(x) x.BeginInvoke(Sub() App.Click(x.SimpleButton1)))
        App.OpenFromMenu("BarButtonItem176")
        App.WaitUntil(Function() d.LastMessage = "Proses Selesai...", "the fix to finish")
        ' The empty warehouse is filled from the row's own GD.
        Assert.That(Value("TGANTIRETUR2B", "NO_FAKTUR='GR-FIX-1'", "GD_RETUR"), [Is].EqualTo("S1"))
    End Sub

    <Test>
    Public Sub AnOpeningStockLineKeepsItsDiscountWhenSaved()
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "ST1")
        App.PressKey(f.txtSupp, Keys.Enter)
        AddItem(f.GridView1, "C1")
        f.GridView1.SetRowCellValue(NewRow, "GD", "S1")
        f.GridView1.SetRowCellValue(NewRow, "HARGA", 40)
        f.GridView1.SetRowCellValue(NewRow, "QTY", 5)
        f.GridView1.UpdateCurrentRow()
        ' The line's 10 % discount as its edit leaves it.
        ExecuteSQLParam("UPDATE TPERSEDIAANAWALB SET DISC=10,NILAI_DISC=20,TOTAL=180 WHERE NO_FAKTUR=@p0", sFaktur)
        App.Click(f.cmdSimpan)
        ' The save keeps the discounted amounts.
        Assert.That(Nilai("SELECT CONCAT(NILAI_DISC,'/',TOTAL) FROM TPERSEDIAANAWALB WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo("20/180"))
    End Sub

    <Test>
    Public Sub PriceUpdateTakesTheFromPartNumberAloneWhenTheToIsEmpty()
        SerialInStock("IMEIUPD00002", "P5", "S1")
        ' The item gets a part number to search by.
        Sql("UPDATE MBARANG SET PN='PN-P5' WHERE KLP='ST' AND KODE='P5'")
        Dim f As frmUpdateHargaStock = DirectCast(App.OpenFromMenu("BarButtonItem235"), frmUpdateHargaStock)
        ' Only the from part number is typed; the to box stays empty.
        App.TypeInto(f.txtPN_d, "PN-P5")
        App.Click(f.SimpleButton1)
        ' The serial of the P5 item comes up in the list.
        Assert.That(Value("LPERSEDIAANAKHIR", "UID='ADMIN' AND SN='IMEIUPD00002'", "KODE"), [Is].EqualTo("P5"))
    End Sub
#End Region

    <Test>
    Public Sub AReceivedTransferRefusedForEditingIsLeftUnlocked()
        ' With this setting at 0, notes go through receipt; the Finally block sets it back to 1.
        Sql("UPDATE MSYSTEM SET TRANSFER_GUDANG_SERAH_TERIMA=0")
        Try
            ' The note is written as already received by another user.
            Sql("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,TGL,DR_GD,KE_GD,CABANG,USER_TERIMA) VALUES ('TRF-RCV',NOW(),'S1','S2','00','GUDANG')")
            Dim f As frmTransferAntarGudang = DirectCast(App.OpenFromMenu("T2"), frmTransferAntarGudang)
            LookUp(f.cmdTabel, "TRF-RCV")
            App.Click(f.cmdUbah)
            ' Editing a received note is refused.
            StringAssert.StartsWith("Tidak bisa diubah", d.LastMessage)
            ' The refusal leaves no LOCKED row behind.
            Assert.That(Value("LOCKED", "BUKTI='TRF-RCV'", "COUNT(*)"), [Is].EqualTo("0"), "another user may still edit it")
        Finally
            Sql("UPDATE MSYSTEM SET TRANSFER_GUDANG_SERAH_TERIMA=1")
        End Try
    End Sub
End Class
