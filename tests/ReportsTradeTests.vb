' Runs the program's report forms end to end over a fixed March 2019 data set and checks the text
' their previews print. The Reports module seeds the database once. It opens a form from a
' main-window menu item with its date boxes set to the month, clicks the print button and reads
' back the preview text, from which LineOf cuts the one line a test inspects. ReportsFixture ties
' this to NUnit: the program and data start once per fixture, each test gets a fresh Dialogs, and
' teardown closes every form but the main window. Tests that add or change rows undo them in
' Finally blocks, because every later test relies on the seeded figures.
Imports System.IO
Imports QuaviFen

''' <summary>
''' What the report tests share: the rows of tests/ReportsData.sql (March 2019), loaded once a
''' run; the report form that a menu item opens, with its period set to that month; and the text
''' of the preview that its print button shows.
''' </summary>
Friend Module Reports
    ''' <summary>
    ''' First and last day of the month the seeded rows fall in. Open puts Dari into the from-date
    ''' box and Sampai into every other date box it finds.
    ''' </summary>
    Friend ReadOnly Dari As New Date(2019, 3, 1)
    Friend ReadOnly Sampai As New Date(2019, 3, 31)

    ''' <summary>
    ''' Starts the program behind the licence and the login, with the rows loaded once a run (after a
    ''' first start, which creates the ledger tables; the menu shows what the rows' settings allow).
    ''' </summary>
    Friend Sub StartWithData()
        ' The seed runs only when bValidFieldValue returns False for supplier RS1. A database that
        ' already holds the rows from an earlier run is therefore not seeded a second time, and
        ' the inserts are not repeated.
        If Not CELLULAR.bValidFieldValue("MSUPPLIER", "KODE='RS1'") Then
            ' This start must come before the script, because the script's statements need the
            ' tables that this first start leaves in place.
            App.Start()
            ' The Dialogs is open while the script runs, so any message box a statement raises is
            ' answered and recorded. The assertion below then fails the setup on the first such
            ' message.
            Using d As New Dialogs()
                ' The path is built from TestSetup.RootFolder rather than from the current
                ' directory.
                Dim sql As String = File.ReadAllText(Path.Combine(TestSetup.RootFolder(), "tests", "ReportsData.sql"))
                ' Statements are cut only where a semicolon ends a line, so a semicolon that is
                ' not followed by a line feed stays inside its statement. RemoveEmptyEntries drops
                ' the empty piece after the last one. For "INSERT A;\n-- x\nUPDATE B;\n" the
                ' pieces are "INSERT A" and "-- x\nUPDATE B".
                For Each s As String In sql.Split({";" & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    ' Lines that begin with -- are dropped before execution, so the second piece
                    ' above becomes "UPDATE B". A comment that does not start its own line stays
                    ' in the statement.
                    s = String.Join(vbLf, s.Split(vbLf(0)).Where(Function(l) Not l.StartsWith("--")))
                    ' A piece left with only whitespace, such as one made only of comment lines,
                    ' is skipped rather than sent as an empty statement.
                    If s.Trim() <> "" Then CELLULAR.ExecuteSQL(s)
                Next
                ' The script's path is the failure message, so a bad statement in the seed shows
                ' up as a failed fixture setup instead of as wrong report figures later.
                Assert.That(d.Messages, [Is].Empty, "tests/ReportsData.sql")
            End Using
        End If
        ' This start runs for every fixture, seeded or not. When the seed has just run, this is
        ' the program's second start.
        App.Start()
        ' Users see every customer (AD13 off), whatever an earlier fixture switched on.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET AD13='0'")
    End Sub

    ''' <summary>The form that the main window's menu item opens, its period set to March 2019.</summary>
    Friend Function Open(Of T As Form)(ByVal item As String) As T
        ' The cast fails at once if the menu item opens a form of another type, so a test cannot
        ' drive the wrong report without noticing.
        Dim f As T = DirectCast(App.OpenFromMenu(item), T)
        ' Forms name their period boxes differently: a range uses dtTgl_d and dtTgl_s, and a
        ' single date uses dtTgl. Find with True searches nested containers as well. A name the
        ' form lacks gives Nothing and is skipped.
        For Each n As String In {"dtTgl_d", "dtTgl_s", "dtTgl"}
            Dim c As Control = f.Controls.Find(n, True).FirstOrDefault()
            ' Only the from box gets the first of the month; dtTgl_s and a lone dtTgl both get the
            ' 31st. Any control found under these names is assumed to be a DateEdit, and the cast
            ' throws if it is not.
            If c IsNot Nothing Then DirectCast(c, DevExpress.XtraEditors.DateEdit).DateTime = If(n = "dtTgl_d", Dari, Sampai)
        Next
        Return f
    End Function

    ''' <summary>Clicks the button and returns the text that the report preview shows; closes both.</summary>
    Friend Function Preview(ByVal button As Control) As String
        ' The preview is found by polling, not taken from the click, so this works whether the
        ' preview form appears during the click or after it.
        App.Click(button)
        Dim p As frmReportRibbon = Nothing
        ' The lambda both tests and stores: each poll assigns the current frmReportRibbon to p.
        ' When the wait ends, p holds the form that satisfied it.
        App.WaitUntil(Function()
                          p = App.FindForm(Of frmReportRibbon)()
                          Return p IsNot Nothing
                      End Function, "the report preview")
        ' The text is read before either form closes, because closing a modeless form disposes it
        ' along with its PrintControl1.
        Dim s As String = p.PrintControl1.Text
        ' The whole preview goes to the test output, so a failed assertion can be checked against
        ' the full text.
        TestContext.Out.WriteLine(s)
        p.Close()
        ' The report form is closed through the button's own form, so callers need not keep a
        ' reference to it. A test that wants a second run opens the form again, as several tests
        ' do.
        button.FindForm().Close()
        Return s
    End Function

    ''' <summary>
    ''' Answers the next Save dialog as the user does: types the file name into its name box and
    ''' clicks its Save button (Mono's file dialog is a form of its own, shown modal).
    ''' </summary>
    Friend Sub SaveAs(ByVal sFile As String)
        ' A 100 ms timer is used because the Save dialog is modal. The click that opens it does
        ' not return until the dialog closes, so the answer must come from ticks that run while
        ' the dialog pumps messages. SaveAs therefore has to be called before that click, not
        ' after it.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Ticks that come before the dialog exists return at once, and the
                               ' timer keeps polling. The dialog is recognised by its full type
                               ' name, a type nested in CommonDialog.
                               Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm")
                               If f Is Nothing Then Return
                               ' The timer is stopped before the dialog is touched, so a later
                               ' tick cannot answer it a second time.
                               t.Stop()
                               Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                               ' The dialog form's private owner field leads back to the
                               ' FileDialog object. That object's private fields hold the name box
                               ' and the Save button.
                               Dim dlg As Object = f.GetType().GetField("owner", hidden).GetValue(f)
                               ' The text is set first and then the button is clicked, so the
                               ' dialog takes the name through its own Save path. If a field name
                               ' is not found, GetField returns Nothing and this tick throws.
                               DirectCast(GetType(FileDialog).GetField("fileNameComboBox", hidden).GetValue(dlg), Control).Text = sFile
                               DirectCast(GetType(FileDialog).GetField("openSaveButton", hidden).GetValue(dlg), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>The preview's line that begins with the text (after spaces), or "".</summary>
    Friend Function LineOf(ByVal sText As String, ByVal sStart As String) As String
        ' CR LF counts as one break, so no line keeps a trailing carriage return. For "Total\r\n
        ' Grand Total 5" with sStart "Grand Total", the second line is returned with its leading
        ' spaces kept. With no match, If turns Nothing into "", so callers can assert Is.Empty.
        Return If(sText.Split({vbCrLf, vbLf}, StringSplitOptions.None).FirstOrDefault(Function(l) l.TrimStart().StartsWith(sStart)), "")
    End Function
End Module

''' <summary>
''' Report tests start the program once with the rows of tests/ReportsData.sql; each test runs with
''' a Dialogs that answers the program's message boxes and leaves only the main window open.
''' </summary>
Public MustInherit Class ReportsFixture
    ''' <summary>
    ''' Created fresh in each SetUp and disposed in TearDown, so the Messages and LastMessage a test
    ''' asserts hold only what that test's own steps raised.
    ''' </summary>
    Protected d As Dialogs

    ''' <summary>
    ''' Runs once per fixture class, before any test, so seeding and the program start are not
    ''' repeated for each test.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub StartProgram()
        Reports.StartWithData()
    End Sub

    <SetUp>
    Public Sub AnswerBoxes()
        ' A new instance per test, created before the test opens any form.
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub CloseReports()
        ' Disposed first. Then the forms a test left open, including those left by a failed
        ' assertion, are closed.
        d.Dispose()
        ' The ToList copy is needed because closing a form removes it from OpenForms, which would
        ' break enumeration of the live collection. frmUtama is kept open so the next test can
        ' reach reports through its menu.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is frmUtama).ToList()
            f.Close()
        Next
    End Sub
End Class

''' <summary>The stock, purchase, sales and profit reports, each run from its menu item over March 2019.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ReportsTradeTests
    Inherits ReportsFixture

    <Test>
    Public Sub SalesReportListsEachInvoiceWithItsNettoAndWhatWasPaid()
        Dim f = Reports.Open(Of frmLapPenjualan)("BarButtonItem12")
        ' Index 1 asks for serial detail, which is why the serial under RJ-001 is expected below.
        ' SerialsShowOnlyWhenTheDetailIsAskedFor runs the same report with index 0.
        f.cboSN.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        Dim sFaktur As String = Reports.LineOf(s, "RJ-001")
        Assert.That(sFaktur, [Does].Contain("TOKO REPORT JAYA").And.Contain("2,050,000").And.Contain("500,000").And.Contain("BELUM LUNAS"))
        ' The serial is searched in the whole text, not in RJ-001's line, because it prints on a
        ' line of its own.
        Assert.That(s, [Does].Contain("359000000000002"), "the serial under its line")
        Assert.That(s, [Does].Not.Contain("RJ-K01"), "canvasser sales have their own report")
        Dim sTotal As String = Reports.LineOf(s, "Grand Total")
        Assert.That(sTotal, [Does].Contain("2,050,000").And.Contain("500,000"))
        ' Each figure is searched with a leading space so it matches the whole number, not the
        ' tail of a longer one. Equal positions on the invoice line and the total line mean the
        ' total sits right under the column it sums. RJ-001 is the only invoice here, so each
        ' total equals its single figure.
        For Each sAngka As String In {" 2,050,000", " 500,000"}
            Assert.That(sTotal.IndexOf(sAngka), [Is].EqualTo(sFaktur.IndexOf(sAngka)), sAngka & " ends in the column of the figure it sums")
        Next
    End Sub

    <Test>
    Public Sub SalesDetailReportListsTheItemLinesOfEachInvoice()
        Dim f = Reports.Open(Of frmLapPenjualanDetil)("BarButtonItem73")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "SAMSUNG A10"), [Does].Contain("2,000,000"))
        Assert.That(Reports.LineOf(s, "CASING A10"), [Does].Contain("50,000"))
        Assert.That(Reports.LineOf(s, "Netto faktur"), [Does].Contain("2,050,000"))
        ' RJ-001's 2,050,000 plus the canvasser invoice RJ-K01's 75,000 gives 2,125,000. This
        ' detail report counts both, unlike the sales report above.
        Assert.That(Reports.LineOf(s, "Total netto"), [Does].Contain("2,125,000"), "with the canvasser invoice")
    End Sub

    <Test>
    Public Sub SalesDetailReportGroupsByTheCustomersGroup()
        Dim f = Reports.Open(Of frmLapPenjualanDetil)("BarButtonItem73")
        ' Index 1 of rgTotal is the grouping under which the customer group's caption, GROSIR
        ' REPORT, must appear.
        f.rgTotal.SelectedIndex = 1
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("GROSIR REPORT"))
    End Sub

    <Test>
    Public Sub CanvasserSalesReportListsOnlyTheCanvasserInvoices()
        Dim f = Reports.Open(Of frmLapPenjualanKanvaser)("BarButtonItem15")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' The title shows that a preview really printed, so the missing RJ-001 comes from the
        ' canvasser filter and not from an empty run.
        Assert.That(s, [Does].Contain("LAPORAN PENJUALAN KANVASER"))
        Assert.That(Reports.LineOf(s, "RJ-K01"), [Does].Contain("75,000"))
        Assert.That(s, [Does].Not.Contain("RJ-001"))
        Dim g = Reports.Open(Of frmLapPenjualanKanvaser)("BarButtonItem15")
        ' Only the lower bound of the part-number range is typed. The report must still find
        ' RJ-K01, treating the bound alone as that part number.
        App.TypeInto(g.txtPN_d, "CSA10")
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("RJ-K01"), "a lower part number alone")
    End Sub

    <Test>
    Public Sub SalesBonusReportCountsTheQuantitiesSold()
        Dim f = Reports.Open(Of frmLapBonusPenjualan)("BarButtonItem138")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("SAMSUNG A10"))
        ' EndWith with a leading space pins the quantity total to exactly 3, so 13 or 23 would not
        ' pass.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].EndWith(" 3"))
        Dim g = Reports.Open(Of frmLapBonusPenjualan)("BarButtonItem138")
        App.TypeInto(g.txtRef, "PO-9")
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("RJ-001"), "a start ref alone")
        ' bAdaToko is shared program state. It is saved and set to True here so the store box is
        ' used, and Finally restores it so later tests keep the value they started with.
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            Dim h = Reports.Open(Of frmLapBonusPenjualan)("BarButtonItem138")
            App.TypeInto(h.txtToko, "01")
            ' Store 01 holds none of the seeded sales, so RJ-001 must drop out. The empty Messages
            ' check shows that filtering by store raised no message box either.
            Assert.That(Reports.Preview(h.SimpleButton1), [Does].Not.Contain("RJ-001"), "RJ-001 is store 00's")
            Assert.That(d.Messages, [Is].Empty)
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub SalesBySupplierReportTracesEachSoldSerialToItsPurchase()
        Dim f = Reports.Open(Of frmLapPenjualanSupplier)("BarButtonItem252")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' One line must join the sale, the sold serial, its supplier and the purchase document
        ' RB-001.
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("359000000000002").And.Contain("CV SUMBER REPORT").And.Contain("RB-001"))
    End Sub

    <Test>
    Public Sub PurchaseReportListsEachInvoiceWithWhatWasPaid()
        Dim f = Reports.Open(Of frmLapPembelian)("BarButtonItem9")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' RB-001 shows 3,100,000 with 1,000,000 paid, which is why its status is the unpaid one.
        Assert.That(Reports.LineOf(s, "RB-001"), [Does].Contain("CV SUMBER REPORT").And.Contain("3,100,000").And.Contain("1,000,000").And.Contain("BELUM LUNAS"))
        Assert.That(s, [Does].Not.Contain("TIDAK"), "grouped by nothing (Blank), the rows stand under no caption")
    End Sub

    <Test>
    Public Sub PurchaseDetailReportListsTheSerialsOfEachLine()
        Dim f = Reports.Open(Of frmLapPembelianDetil)("BarButtonItem70")
        f.cboSN.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "SAMSUNG A10"), [Does].Contain("3,000,000"))
        ' Both purchased serials must appear, including ...002, which was later sold on RJ-001.
        Assert.That(s, [Does].Contain("359000000000002").And.Contain("359000000000003"))
    End Sub

    <Test>
    Public Sub OpeningStockReportListsTheOpeningDocument()
        Dim f = Reports.Open(Of frmLapPersediaanAwal)("BarButtonItem139")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RA-001"), [Does].Contain("CV SUMBER REPORT"))
        ' The opening document RA-001 is the only one in the month, so its 1,100,000 is also the
        ' grand total.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("1,100,000"))
    End Sub

    <Test>
    Public Sub PurchaseRecapTotalsThePurchasesOfThePeriod()
        Dim f = Reports.Open(Of frmLapRekapBeli)("BarButtonItem10")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Spaces around 12 keep it from matching inside a longer number, such as 112 or 120. The
        ' same holds for 6 in the sales recap below.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain(" 12 ").And.Contain("3,100,000"))
    End Sub

    <Test>
    Public Sub SalesRecapTotalsTheSalesOfThePeriod()
        Dim f = Reports.Open(Of frmLapRekapJual)("BarButtonItem13")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain(" 6 ").And.Contain("2,125,000"))
    End Sub

    <Test>
    Public Sub CanvasserSalesRecapTotalsTheCanvasserSales()
        Dim f = Reports.Open(Of frmLapRekapJualKanvaser)("BarButtonItem16")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Only RJ-K01's 75,000 is a canvasser sale, so it is the whole total.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("75,000"))
    End Sub

    <Test>
    Public Sub SupplierSalesRecapTotalsTheSalesBySupplier()
        Dim f = Reports.Open(Of frmLapRekapJualSupplier)("BarButtonItem79")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Counted items only: RJ-001's casing at 50,000 plus RJ-K01's 75,000 gives 125,000. That
        ' is 2,125,000 less the 2,000,000 serial-tracked phone.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("125,000"), "the counted items: the serials have their own report")
    End Sub

    <Test>
    Public Sub PurchaseReturnReportsListTheReturnAndItsRecap()
        Dim f = Reports.Open(Of frmLapReturPembelian)("BarButtonItem18")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RRB-001"), [Does].Contain("CV SUMBER REPORT"))
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("10,000"))
        Dim r = Reports.Open(Of frmLapRekapReturBeli)("BarButtonItem19")
        ' The recap uses a second form and must reach the same 10,000 as the detail report.
        Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "Grand Total"), [Does].Contain("10,000"))
    End Sub

    <Test>
    Public Sub SalesReturnReportsListTheReturnAndItsRecap()
        Dim f = Reports.Open(Of frmLapReturPenjualan)("BarButtonItem20")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RRJ-001"), [Does].Contain("TOKO REPORT JAYA"))
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("25,000"))
        Dim r = Reports.Open(Of frmLapRekapReturJual)("BarButtonItem21")
        ' The sales-return recap likewise has to agree with the 25,000 of the detail report.
        Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "Grand Total"), [Does].Contain("25,000"))
    End Sub

    <Test>
    Public Sub PurchaseRefundReportListsTheRefundedSerial()
        Dim f = Reports.Open(Of frmLapRefundPembelian)("BarButtonItem22")
        ' Serial detail is asked for, which is why refunded serial ...003 must be listed.
        f.cboSN.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RFB-001"), [Does].Contain("CV SUMBER REPORT"))
        ' The refunded phone line carries two amounts, 1,500,000 and 1,400,000.
        Assert.That(Reports.LineOf(s, "SAMSUNG A10"), [Does].Contain("1,500,000").And.Contain("1,400,000"))
        Assert.That(s, [Does].Contain("359000000000003"))
    End Sub

    <Test>
    Public Sub SalesRefundReportListsTheRefundedSerial()
        Dim f = Reports.Open(Of frmLapRefundPenjualan)("BarButtonItem23")
        ' RP1 is typed into the customer box, so the refund must still show under that customer.
        App.TypeInto(f.txtPelanggan_d, "RP1")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RFJ-001"), [Does].Contain("TOKO REPORT JAYA"))
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("100,000"))
    End Sub

    <Test>
    Public Sub WarehouseTransferReportListsTheTransfer()
        Dim f = Reports.Open(Of frmLapTransferGudang)("BarButtonItem8")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RT-001"), [Does].Contain("GUDANG PUSAT R").And.Contain("GUDANG CABANG R"))
        ' The spaces pin the casing quantity on the transfer line to exactly 2.
        Assert.That(Reports.LineOf(s, "CASING A10"), [Does].Contain(" 2 "))
    End Sub

    <Test>
    Public Sub WarehouseTransferMarkUpReportListsTheTransfer()
        Dim f = Reports.Open(Of frmLapTransferGudangMarkUP)("BarButtonItem250")
        f.ComboBoxEdit1.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RT-002"), [Does].Contain("GUDANG PUSAT R"))
        ' The mark-up line traces serial ...003 back to RB-001: bought at 1,500,000 and
        ' transferred at 1,600,000, a mark-up of 100,000.
        Assert.That(Reports.LineOf(s, "SAMSUNG A10"), [Does].Contain("359000000000003").And.Contain("RB-001").And.Contain("1,500,000").And.Contain("1,600,000").And.Contain("100,000"))
    End Sub

    <Test>
    Public Sub SerialSwapReportsListTheSwapsWithSupplierAndCustomer()
        Dim f = Reports.Open(Of frmLapTukarSNBeli)("BarButtonItem11")
        ' The purchase-side swap lists both the returned serial and the one that replaced it.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RTB-001"), [Does].Contain("359000000000003").And.Contain("359000000000009"))
        Dim j = Reports.Open(Of frmLapTukarSNJual)("BarButtonItem14")
        ' The sale-side swap must name the customer and the serial ...002 that RJ-001 had sold.
        Assert.That(Reports.LineOf(Reports.Preview(j.SimpleButton1), "RTJ-001"), [Does].Contain("TOKO REPORT JAYA").And.Contain("359000000000002"))
    End Sub

    <Test>
    Public Sub PointOfSaleReportListsThePaidBills()
        Dim f = Reports.Open(Of frmLapPOS)("L20")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RPOS-001"), [Does].Contain("ADMIN"))
        ' The point-of-sale grand total is 25,000, the one casing sold at the till.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("25,000"))
        Dim g = Reports.Open(Of frmLapPOS)("L20")
        App.TypeInto(g.txtKodeBarang, "R0002")
        ' The title shows that the report printed, so the missing RPOS-001 comes from the item
        ' filter on R0002, which that bill does not hold.
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("LAPORAN POINT OF SALES").And.Not.Contain("RPOS-001"), "a bill without the chosen item")
    End Sub

    <Test>
    Public Sub ImeiListsOfPurchasesAndSalesListEachSerial()
        Dim b = Reports.Open(Of frmLapDaftarImeiBeli)("BarButtonItem71")
        Dim s = Reports.Preview(b.SimpleButton1)
        Assert.That(s, [Does].Contain("359000000000002").And.Contain("359000000000003"))
        ' The leading space pins the count to exactly the two serials checked above.
        Assert.That(Reports.LineOf(s, "Jumlah IMEI"), [Does].EndWith(" 2"))
        Dim j = Reports.Open(Of frmLapDaftarImeiJual)("BarButtonItem74")
        ' The sale of serial ...002 carries its 2,000,000 price on the serial's own line.
        Assert.That(Reports.LineOf(Reports.Preview(j.SimpleButton1), "359000000000002"), [Does].Contain("2,000,000"))
    End Sub

    <Test>
    Public Sub StockCardRunsTheBalanceOfAnItem()
        Dim f = Reports.Open(Of frmLapKartuStock)("L3")
        App.TypeInto(f.txtKlpBarang, "RAC")
        App.TypeInto(f.txtKodeBarang, "R0001")
        Dim s = Reports.Preview(f.SimpleButton1)
        Dim sBaris As String = Reports.LineOf(s, "04/03/2019")
        ' The 4 March line is found by its date at the line start; it holds RB-001, and its last
        ' column ends at 10.
        Assert.That(sBaris, [Does].Contain("RB-001").And.EndWith("10"))
        ' The dated line's length is the reference width. The opening and closing lines must have
        ' the same length, so their figures end in the same column as the running balance.
        Dim nSaldo As Integer = sBaris.Length
        Assert.That(Reports.LineOf(s, "Saldo awal"), [Does].EndWith(" 0").And.Length.EqualTo(nSaldo), "its figure under Saldo")
        Assert.That(Reports.LineOf(s, "Saldo akhir"), [Does].EndWith(" 4").And.Length.EqualTo(nSaldo))
        ' April, when nothing moved: the card closes at its opening balance, under this item's name.
        f = Reports.Open(Of frmLapKartuStock)("L3")
        ' April has no seeded movements, so both the opening and the closing balance equal March's
        ' closing 4.
        f.dtTgl_d.DateTime = New Date(2019, 4, 1) : f.dtTgl_s.DateTime = New Date(2019, 4, 30)
        App.TypeInto(f.txtKlpBarang, "RAC")
        App.TypeInto(f.txtKodeBarang, "R0001")
        s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "Saldo awal"), [Does].EndWith(" 4"))
        Assert.That(Reports.LineOf(s, "Saldo akhir"), [Does].EndWith(" 4"))
        ' Trimmed, the line must be only the item name, which shows the card is headed by this
        ' item even when nothing moved.
        Assert.That(Reports.LineOf(s, "CASING A10").Trim(), [Is].EqualTo("CASING A10"))
    End Sub

    <Test>
    Public Sub StockCardOpensLessTheSalesOfTheSecondTill()
        ' A second-till sale of one casing on 29 March, added only for this test and removed in
        ' Finally. It is what lowers the April opening from 4 to 3.
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2A (INV,TGL,STATUS) VALUES ('RPT-001','2019-03-29 10:00:00','BAYAR')")
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2B (INV,KLP,KODE,NAMA,GD,QTY,SATUAN,INPOS_BARANG) VALUES ('RPT-001','RAC','R0001','CASING A10','R1',1,'PCS','20190329000001')")
        Try
            Dim f = Reports.Open(Of frmLapKartuStock)("L3")
            f.dtTgl_d.DateTime = New Date(2019, 4, 1) : f.dtTgl_s.DateTime = New Date(2019, 4, 30)
            App.TypeInto(f.txtKlpBarang, "RAC")
            App.TypeInto(f.txtKodeBarang, "R0001")
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Saldo awal"), [Does].EndWith(" 3"), "four at the end of March, less one sold on 29 March")
        Finally
            ' Child rows are deleted before their header row, the reverse of the insert order.
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2B WHERE INV='RPT-001'")
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2A WHERE INV='RPT-001'")
        End Try
    End Sub

    <Test>
    Public Sub ItemHistoryListsTheDocumentsOfAnItem()
        Dim f = Reports.Open(Of frmLapHistorisBarang)("L4")
        App.TypeInto(f.txtKlpBarang, "RAC")
        App.TypeInto(f.txtKodeBarang, "R0001")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Both the purchase and the sale of the item must appear in its history.
        Assert.That(s, [Does].Contain("RB-001").And.Contain("RJ-001"))
    End Sub

    <Test>
    Public Sub SerialHistoryListsTheDocumentsOfASerial()
        Dim f = Reports.Open(Of frmLapHistorisSN)("L2")
        App.TypeInto(f.txtSN, "359000000000002")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Contain("RB-001").And.Contain("RJ-001"))
        Dim a = Reports.Open(Of frmLapHistorisSNAll)("BarButtonItem131")
        App.TypeInto(a.txtKlpBarang, "RHP")
        App.TypeInto(a.txtKodeBarang, "R0001")
        ' Filtered by group RHP and item R0001, the all-serials history must list serial ...001,
        ' which is still in stock, as well as serial ...003.
        Assert.That(Reports.Preview(a.SimpleButton1), [Does].Contain("359000000000001").And.Contain("359000000000003"))
    End Sub

    <Test>
    Public Sub StockMovementReportBalancesEachItem()
        Dim f = Reports.Open(Of frmLapMutasiPersediaan)("L6")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "CASING A10"), [Does].Contain("10"))
    End Sub

    <Test>
    Public Sub StockMovementReportTakesALonePartNumberAsItself()
        Dim f = Reports.Open(Of frmLapMutasiPersediaan)("L6")
        App.TypeInto(f.txtPN_d, "CSA10")
        ' Only the lower part-number bound is typed, and the casing must still be counted as
        ' though that number alone had been chosen.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "CASING A10"), [Does].Contain("10"))
    End Sub

    <Test>
    Public Sub StockReportsListTheSerialsInStock()
        Dim f = Reports.Open(Of frmLapPersediaanAkhir)("L5A")
        f.cboSN.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Serial ...002 was sold on RJ-001, so only ...001 and ...003 remain in stock.
        Assert.That(s, [Does].Contain("359000000000001").And.Contain("359000000000003").And.Not.Contain("359000000000002"))
        Dim g = Reports.Open(Of frmLapPersediaanAkhir2)("L5B")
        ' The second stock report counts the phone as 2 units, the same two serials.
        Assert.That(Reports.LineOf(Reports.Preview(g.SimpleButton1), "SAMSUNG A10"), [Does].Contain(" 2 "))
    End Sub

    <Test>
    Public Sub StockReportsFilterByOnePartNumber()
        Dim f = Reports.Open(Of frmLapPersediaanAkhir)("L5A")
        f.cboSN.SelectedIndex = 1
        App.TypeInto(f.txtPN_d, "SMA10")
        ' Filtering on SMA10 keeps the phone's serial and leaves out the casing.
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("359000000000001").And.Not.Contain("CASING A10"))
        Dim g = Reports.Open(Of frmLapPersediaanAkhir2)("L5B")
        App.TypeInto(g.txtPN_d, "SMA10")
        Assert.That(Reports.LineOf(Reports.Preview(g.SimpleButton1), "SAMSUNG A10"), [Does].Contain(" 2 "))
    End Sub

    <Test>
    Public Sub StockReportTakesALoneUpperWarehouseAsTheEndOfTheRange()
        Dim f = Reports.Open(Of frmLapPersediaanAkhir)("L5A")
        ' Only the upper warehouse bound is typed. R1 must then end the range, so R2 is left out.
        App.TypeInto(f.txtGD_s, "R1")
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("R1 - GUDANG PUSAT R").And.Not.Contain("R2 - GUDANG CABANG R"))
        Dim g = Reports.Open(Of frmLapPersediaanAkhir2)("L5B")
        App.TypeInto(g.txtGD_s, "R1")
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("R1 - GUDANG PUSAT R").And.Not.Contain("R2 - GUDANG CABANG R"))
    End Sub

    <Test>
    Public Sub StockFormatReportListsTheSerialsInStock()
        Dim f = Reports.Open(Of frmLapFormatPersediaan)("BarButtonItem145")
        f.cboSN.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        ' With serial detail on, the in-stock serial ...001 must appear.
        Assert.That(s, [Does].Contain("359000000000001"))
    End Sub

    <Test>
    Public Sub MinimumStockReportListsTheItemsBelowTheirMinimum()
        Dim f = Reports.Open(Of frmLapMinimalStock)("BarButtonItem144")
        ' With a threshold of 3, SAMSUNG A10 at 2 units is listed, and HEADSET X at 5 is not.
        f.txtJumlah.Value = 3
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RHP"), [Does].Contain("SAMSUNG A10").And.EndWith("2 UNIT"))
        Assert.That(s, [Does].Not.Contain("HEADSET X"), "five in stock, more than three")
    End Sub

    <Test>
    Public Sub UnsoldItemsReportListsTheItemsWithoutSales()
        Dim f = Reports.Open(Of frmLapBarangTidakBergerak)("L9")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Contain("HEADSET X").And.Not.Contain("CASING A10"))
        ' A one-casing stock row for store 01 in warehouse R3. Finally deletes every R3 row.
        CELLULAR.ExecuteSQL("INSERT INTO MGUDANGDETIL (CABANG,GD,KLP,KODE,AWAL,MASUK,KELUAR,STOCK) VALUES ('01','R3','RAC','R0001',1,0,0,1)")
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            Dim g = Reports.Open(Of frmLapBarangTidakBergerak)("L9")
            App.TypeInto(g.txtToko, "01")
            ' The result flips: store 01 has the casing and no sale of it, while the headset
            ' belongs elsewhere.
            Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("CASING A10").And.Not.Contain("HEADSET X"), "store 01 holds one casing and sold none")
        Finally
            bAdaToko = bToko
            CELLULAR.ExecuteSQL("DELETE FROM MGUDANGDETIL WHERE GD='R3'")
        End Try
    End Sub

    <Test>
    Public Sub BestSellersReportRanksTheItemsByQuantity()
        Dim f = Reports.Open(Of frmLapPenjualanTerlaris2)("L8")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' Position in the text is taken as rank order, so the casing must print above the phone.
        Assert.That(s.IndexOf("CASING A10"), [Is].LessThan(s.IndexOf("SAMSUNG A10")))
    End Sub

    <Test>
    Public Sub SalesCommissionReportsComputeTheCommissionOfTheProfit()
        Dim f = Reports.Open(Of frmLapKomisiSales)("L22")
        ' At 10 percent, RJ-001's 540,000 profit gives a commission of 54,000. The recap's
        ' 1,130,000 gives 113,000.
        f.txtKomisi.Value = 10
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("540,000").And.Contain("54,000"))
        Dim r = Reports.Open(Of frmLapRekapKomisiSales)("L23")
        r.txtKomisi.Value = 10
        Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "Grand Total"), [Does].Contain("1,130,000").And.EndWith("113,000"), "10% of the period's profit, the walk-in cashier sale's included")
    End Sub

    <Test>
    Public Sub SalesCommissionReportKeepsWalkInCashierSales()
        Dim f = Reports.Open(Of frmLapKomisiSales)("L22")
        f.txtKomisi.Value = 10
        f.rgTotal.SelectedIndex = 3
        ' A non-empty line is enough to show that the till bill was kept in this grouping.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RPOS-001"), [Is].Not.Empty, "a walk-in cashier sale")
    End Sub

    <Test>
    Public Sub ProfitReportsGiveTheProfitOfEachInvoice()
        Dim f = Reports.Open(Of frmLapLabaRugi)("L18A")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' 2,050,000 netto less 1,510,000 cost leaves the 540,000 profit.
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("2,050,000").And.Contain("1,510,000").And.Contain("540,000"))
        ' The return's -25,000 sale and -15,000 profit imply a cost of 10,000 taken back.
        Assert.That(Reports.LineOf(s, "RRJ-001"), [Does].Contain("-25,000").And.Contain("-15,000"), "a return takes its profit back")
        Assert.That(Reports.LineOf(s, "RTJ-001"), [Does].Contain("2,000,000").And.EndWith("1,000,000"), "a swap sells the new serial")
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].EndWith("1,605,000"))
        Dim r = Reports.Open(Of frmLapRekapLabaRugi)("L18B")
        Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "Grand Total"), [Does].EndWith("1,105,000"))
        Dim p = Reports.Open(Of frmLapLabaRugiSupplier)("BarButtonItem200")
        Assert.That(Reports.Preview(p.SimpleButton1), [Does].Contain("CV SUMBER REPORT"))
        Dim q = Reports.Open(Of frmLapLabaRugiSupplier)("BarButtonItem200")
        ' Index 2 limits the report to sales returns, so RJ-001 drops out while RRJ-001 keeps the
        ' same signed figures as in the full report.
        q.cboTransaksi.SelectedIndex = 2
        Dim sRetur = Reports.Preview(q.SimpleButton1)
        Assert.That(sRetur, [Does].Contain("RRJ-001").And.Contain("CASING A10"))
        Assert.That(Reports.LineOf(sRetur, "RRJ-001"), [Does].Contain("-25,000").And.Contain("-15,000"), "a return takes its profit back")
        Assert.That(Reports.LineOf(sRetur, "RJ-001"), [Is].Empty, "sales returns only")
    End Sub

    <Test>
    Public Sub ProfitReportOfASalesmanLeavesOutTheSerialSwaps()
        Dim f = Reports.Open(Of frmLapLabaRugi)("L18A")
        App.TypeInto(f.txtSalesman, "RSL")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("540,000"))
        ' Filtered by salesman RSL, RJ-001 stays and the swap disappears.
        Assert.That(Reports.LineOf(s, "RTJ-001"), [Is].Empty, "a serial swap has no salesman")
    End Sub

    <Test>
    Public Sub ProfitReportOfASalesmanLeavesOutAnotherSalesmansTillSales()
        ' A till sale by salesman RS9 on a March date, inserted only for this test. With RSL
        ' chosen, it must not show, while RJ-001 still does.
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2A (INV,TGL,STATUS,PELANGGAN,SALESMAN) VALUES ('RPT-003','2019-03-29 10:00:00','BAYAR','RP1','RS9')")
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2B (INV,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TRACKING) VALUES ('RPT-003','RAC','R0001','CASING A10','R1',1,'PCS',25000,2)")
        Try
            Dim f = Reports.Open(Of frmLapLabaRugi)("L18A")
            App.TypeInto(f.txtSalesman, "RSL")
            Dim s = Reports.Preview(f.SimpleButton1)
            Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("540,000"))
            Assert.That(Reports.LineOf(s, "RPT-003"), [Is].Empty, "a till sale of RS9")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2B WHERE INV='RPT-003'")
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2A WHERE INV='RPT-003'")
        End Try
    End Sub

    <Test>
    Public Sub ProfitReportTakesBackAReturnedTracking4LineAtItsCost()
        ' The returned line is 2 at 30,000, which is 60,000, against a cost of 2 × 10,000 =
        ' 20,000. Its 40,000 profit comes off 1,605,000, giving 1,565,000.
        CELLULAR.ExecuteSQL("INSERT INTO TRETURJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,HPP,TRACKING) VALUES ('RRJ-001','RAC','R0002','ONGKOS REPORT','R1',2,'PCS',30000,60000,10000,4)")
        Try
            Dim f = Reports.Open(Of frmLapLabaRugi)("L18A")
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Grand Total"), [Does].EndWith("1,565,000"), "1,605,000 less the 40,000 profit of the returned line")
        Finally
            ' The delete is narrowed to TRACKING=4, so the seeded RRJ-001 line, whose tracking is
            ' 2, stays in place.
            CELLULAR.ExecuteSQL("DELETE FROM TRETURJUALB WHERE NO_FAKTUR='RRJ-001' AND TRACKING=4")
        End Try
    End Sub

    <Test>
    Public Sub ProfitReportOfReturnsLeavesOutTheTillSales()
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2A (INV,TGL,STATUS,PELANGGAN,SALESMAN) VALUES ('RPT-002','2019-03-29 10:00:00','BAYAR','RP1','RSL')")
        ' A till sale of serial ...009 by salesman RSL, so only the returns choice, not the
        ' salesman, can keep it out.
        CELLULAR.ExecuteSQL("INSERT INTO TPOS2B (INV,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TRACKING,SN) VALUES ('RPT-002','RHP','R0001','SAMSUNG A10','R1',1,'UNIT',2000000,1,'359000000000009')")
        Try
            Dim f = Reports.Open(Of frmLapLabaRugi)("L18A")
            f.cboTransaksi.SelectedIndex = 2
            Dim s = Reports.Preview(f.SimpleButton1)
            Assert.That(s, [Does].Contain("RRJ-001"))
            Assert.That(Reports.LineOf(s, "RPT-002"), [Is].Empty, "sales returns only")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2B WHERE INV='RPT-002'")
            CELLULAR.ExecuteSQL("DELETE FROM TPOS2A WHERE INV='RPT-002'")
        End Try
    End Sub

    <Test>
    Public Sub SupplierProfitReportLeavesOutARefWithAnApostrophe()
        Dim f = Reports.Open(Of frmLapLabaRugiSupplier)("BarButtonItem200")
        f.chkKecuali.Checked = True
        ' An apostrophe in the excluded ref is the case being checked. The report must still run,
        ' and since no invoice has that ref, RJ-001 must still be listed.
        App.TypeInto(f.txtRef, "O'Neil")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RJ-001"), [Is].Not.Empty, "no invoice has that ref")
    End Sub

    <Test>
    Public Sub SupplierProfitReportTakesBackAReturnOfAStockTrackedItem()
        ' Every RRJ-001 line is switched to tracking 4. Finally sets it back to 2, the seeded
        ' value other tests expect.
        CELLULAR.ExecuteSQL("UPDATE TRETURJUALB SET TRACKING=4 WHERE NO_FAKTUR='RRJ-001'")
        Try
            Dim f = Reports.Open(Of frmLapLabaRugiSupplier)("BarButtonItem200")
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RRJ-001"), [Does].Contain("-25,000").And.Contain("-15,000"))
        Finally
            CELLULAR.ExecuteSQL("UPDATE TRETURJUALB SET TRACKING=2 WHERE NO_FAKTUR='RRJ-001'")
        End Try
    End Sub

    <Test>
    Public Sub PurchaseProfitReportsFollowEachSerialFromPurchaseToSale()
        Dim f = Reports.Open(Of frmLapLabaRugiPembelian)("BarButtonItem142")
        ' The spacing in the search text matches the preview's fixed-width columns, so the line
        ' must start with the item and the serial in their columns.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "SAMSUNG A10         359000000000002"), [Does].Contain("RJ-001").And.Contain("500,000"))
        Dim g = Reports.Open(Of frmLapLabaRugiPembelian2)("BarButtonItem222")
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("359000000000002"))
    End Sub

    <Test>
    Public Sub SerialProfitReportListsTheProfitOfEachSerial()
        Dim f = Reports.Open(Of frmLapSNLabaRugi)("BarButtonItem204")
        ' The serial box takes the purchase document number here. Serial ...002 then shows buying
        ' at 1,500,000 and selling at 2,000,000, a margin of 500,000.
        App.TypeInto(f.txtSN, "RB-001")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "SAMSUNG A10              359000000000002"), [Does].Contain("1,500,000").And.Contain("2,000,000").And.Contain("500,000").And.Contain("RJ-001"))
    End Sub

    <Test>
    Public Sub TradeInReportListsTheTradeIns()
        Dim f = Reports.Open(Of frmLapTukarTambah)("BarButtonItem147")
        ' RTT-001 is the only trade-in seeded for March.
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("RTT-001"))
    End Sub

    <Test>
    Public Sub TradeInReportListsTheSerialsOfASalesmansTradeIn()
        ' The row with RECNUM 9002 is made serial-tracked and given serial HSX-SN-01 for this
        ' test. Finally deletes the serial and puts back tracking 2 with an empty SN.
        CELLULAR.ExecuteSQL("UPDATE TTUKARTAMBAHB SET TRACKING=1 WHERE RECNUM=9002")
        CELLULAR.ExecuteSQL("INSERT INTO TTUKARTAMBAHC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('RTT-001',9002,'RAC','R0002','HSX-SN-01','1')")
        Try
            Dim f = Reports.Open(Of frmLapTukarTambah)("BarButtonItem147")
            f.cboSN.SelectedIndex = 1
            Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("HSX-SN-01"), "RSL is a salesman, not an employee")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TTUKARTAMBAHC WHERE NO_FAKTUR='RTT-001'")
            CELLULAR.ExecuteSQL("UPDATE TTUKARTAMBAHB SET TRACKING=2,SN='' WHERE RECNUM=9002")
        End Try
    End Sub

    <Test>
    Public Sub TradeInReportFiltersByALonePartNumber()
        Dim f = Reports.Open(Of frmLapTukarTambah)("BarButtonItem147")
        App.TypeInto(f.txtPN_d, "HSX")
        ' The part number HSX alone must select the headset and leave out the casing.
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("HEADSET X").And.Not.Contain("CASING A10"))
    End Sub

    <Test>
    Public Sub TradeInReportKeepsToTheChosenStore()
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            Dim f = Reports.Open(Of frmLapTukarTambah)("BarButtonItem147")
            App.TypeInto(f.txtToko, "01")
            ' The title shows that the report printed, so RTT-001's absence comes from the store
            ' filter.
            Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("LAPORAN TUKAR TAMBAH").And.Not.Contain("RTT-001"), "RTT-001 is store 00's")
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub LogisticsReportsListTheShipments()
        Dim f = Reports.Open(Of frmLapLogistik)("BarButtonItem228")
        App.TypeInto(f.txtPelanggan_d, "RP1")
        ' The logistics detail is filtered to customer RP1, while the recap below runs unfiltered.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RL-001"), [Does].Contain("TOKO REPORT JAYA"))
        Dim r = Reports.Open(Of frmLapRekapLogistik)("BarButtonItem229")
        Assert.That(Reports.Preview(r.SimpleButton1), [Does].Contain("RL-001"))
    End Sub

    <Test>
    Public Sub BundleStockReportListsTheBundles()
        Dim f = Reports.Open(Of frmLapStockBundle)("BarButtonItem232")
        ' RBD-001 is the bundle the stock report must list.
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("RBD-001"))
    End Sub

    <Test>
    Public Sub MonthlySalesChartPlotsTheNettoOfEachDay()
        Dim f = Reports.Open(Of frmLapGrafikJualBulanan)("L10")
        ' Index 2 picks the month from the list. The 31 points, one per day, and the dated values
        ' below show it is March.
        f.cboBulan.SelectedIndex = 2
        App.TypeInto(f.cboTahun, "2019")
        App.Click(f.SimpleButton1)
        Dim c = App.FindForm(Of frmChart)()
        Dim pts = c.CC.Series(0).Points
        Assert.That(pts.Count, [Is].EqualTo(31))
        ' Points are zero-based by day: index 9 is 10 March and index 11 is 12 March.
        Assert.That(CDbl(pts(9).Values(0)), [Is].EqualTo(2050000), "10 March")
        Assert.That(CDbl(pts(11).Values(0)), [Is].EqualTo(75000), "12 March")
        c.Close()
        f.Close()
    End Sub

    <Test>
    Public Sub BestSellersChartPlotsTheQuantitiesSold()
        Dim f = Reports.Open(Of frmLapPenjualanTerlaris)("L11")
        App.Click(f.SimpleButton1)
        Dim c = App.FindForm(Of frmChart)()
        Dim pts = c.CC.Series(0).Points
        ' Arguments are matched by substring and their values summed, so several points for the
        ' casing count together: 2 + 3 + 1 = 6.
        Dim casing = pts.Where(Function(p) CStr(p.Argument).Contains("CASING A10")).Sum(Function(p) CDbl(p.Values(0)))
        Assert.That(casing, [Is].EqualTo(6), "two on RJ-001, three on RJ-K01, one at the point of sale")
        c.Close()
        f.Close()
    End Sub

    <Test>
    Public Sub BestSellersChartKeepsToTheChosenBranch()
        ' A branch 01 invoice for four casings on a seeded date. With store 00 chosen it must not
        ' count, so the sum stays at RJ-001's 2 plus RJ-K01's 3.
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA (NO_FAKTUR,CABANG,TGL,PELANGGAN,SALESMAN,NETTO) VALUES ('RJ-B01','01','2019-03-10','RP1','RSL',100000)")
        CELLULAR.ExecuteSQL("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES ('RJ-B01','RAC','R0001','CASING A10','R1',4,'PCS',25000,100000,2)")
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            Dim f = Reports.Open(Of frmLapPenjualanTerlaris)("L11")
            App.TypeInto(f.txtToko, "00")
            App.Click(f.SimpleButton1)
            Dim c = App.FindForm(Of frmChart)()
            Assert.That(c, [Is].Not.Null, "the chart")
            Dim casing = c.CC.Series(0).Points.Where(Function(p) CStr(p.Argument).Contains("CASING A10")).Sum(Function(p) CDbl(p.Values(0)))
            Assert.That(casing, [Is].EqualTo(5), "RJ-001 and RJ-K01, not branch 01's sale of the same day nor the point of sale")
            c.Close()
            f.Close()
        Finally
            bAdaToko = bToko
            ' The LIKE pattern removes RJ-B01 and any other RJ-B0 row.
            CELLULAR.ExecuteSQL("DELETE FROM TJUALB WHERE NO_FAKTUR LIKE 'RJ-B0%'")
            CELLULAR.ExecuteSQL("DELETE FROM TJUALA WHERE NO_FAKTUR LIKE 'RJ-B0%'")
        End Try
    End Sub

    <Test>
    Public Sub BestSellersChartKeepsToTheChosenCustomer()
        ' One casing sold to customer RP2 on the same day. Filtered to RP1, the sum must stay at
        ' 5.
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA (NO_FAKTUR,CABANG,TGL,PELANGGAN,SALESMAN,NETTO) VALUES ('RJ-B02','00','2019-03-10','RP2','RSL',25000)")
        CELLULAR.ExecuteSQL("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES ('RJ-B02','RAC','R0001','CASING A10','R1',1,'PCS',25000,25000,2)")
        Try
            Dim f = Reports.Open(Of frmLapPenjualanTerlaris)("L11")
            App.TypeInto(f.txtPelanggan_d, "RP1")
            App.Click(f.SimpleButton1)
            Dim c = App.FindForm(Of frmChart)()
            Dim casing = c.CC.Series(0).Points.Where(Function(p) CStr(p.Argument).Contains("CASING A10")).Sum(Function(p) CDbl(p.Values(0)))
            Assert.That(casing, [Is].EqualTo(5), "RJ-001 and RJ-K01, not another customer's sale of the same day")
            c.Close()
            f.Close()
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TJUALB WHERE NO_FAKTUR='RJ-B02'")
            CELLULAR.ExecuteSQL("DELETE FROM TJUALA WHERE NO_FAKTUR='RJ-B02'")
        End Try
    End Sub

    <Test>
    Public Sub ShippedSalesListShowsPrintsAndSavesTheCourierOfEachInvoice()
        Dim f = Reports.Open(Of frmLapPenjualanKirimExpedisi)("BarButtonItem236")
        f.ImageComboBoxEdit1.SelectedIndex = 0
        App.Click(f.SimpleButton1)
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(1))
        ' Only RJ-001 is shipped by courier, so the grid holds exactly that one row.
        Assert.That(f.GridView6.GetRowCellValue(0, "NO_FAKTUR"), [Is].EqualTo("RJ-001"))
        App.Click(f.SimpleButton3)
        ' The preview is taken as the last open form titled Preview, the one just opened. Its
        ' first control holds the printed text.
        Dim p = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Text = "Preview")
        Assert.That(p.Controls(0).Text, [Does].Contain("RJ-001").And.Contain("JNE"))
        p.Close()

        ' The courier note is edited in the grid and saved to the invoice.
        f.GridView6.SetRowCellValue(0, "KIRIM_KET", "TIKI")
        ' UpdateCurrentRow commits the edit, and the check below reads TJUALA to show that the
        ' commit reached the invoice. The seeded JNE is then put back by SQL.
        f.GridView6.UpdateCurrentRow()
        Assert.That(CELLULAR.GetFieldValue("TJUALA", "NO_FAKTUR='RJ-001'", "KIRIM_KET"), [Is].EqualTo("TIKI"))
        CELLULAR.ExecuteSQL("UPDATE TJUALA SET KIRIM_KET='JNE' WHERE NO_FAKTUR='RJ-001'")
        f.Close()
    End Sub

    <Test>
    Public Sub WarehouseSerialListShowsTheSerialsInStockAndExportsThem()
        Dim f = Reports.Open(Of frmLapPersediaanGudang)("BarButtonItem251")
        App.TypeInto(f.txtGD, "R1")
        App.Click(f.SimpleButton3)
        ' Every row's SN cell is read. EquivalentTo ignores order but not extra or missing
        ' serials.
        Dim sns = Enumerable.Range(0, f.GridView1.RowCount).Select(Function(i) CStr(f.GridView1.GetRowCellValue(i, "SN"))).ToList()
        Assert.That(sns, [Is].EquivalentTo({"359000000000001", "359000000000003"}))

        ' A GUID in the name keeps this export apart from any other file in the temporary folder.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "persediaan-gudang-" & Guid.NewGuid().ToString("N") & ".xls")
        ' Armed before the export click, because the Save dialog that click opens blocks until
        ' SaveAs answers it.
        Reports.SaveAs(sFile)
        App.Click(f.SimpleButton4)
        Assert.That(d.LastMessage, [Is].EqualTo("Berhasil Export ke Excel..."))
        ' The bytes are decoded as ASCII, which is enough to find the serial's digits in the saved
        ' sheet.
        Assert.That(Text.Encoding.ASCII.GetString(File.ReadAllBytes(sFile)), [Does].Contain("359000000000003"))
        File.Delete(sFile)
        f.Close()
    End Sub

    <Test>
    Public Sub ReportsThatNeedASubjectRefuseToRunWithoutIt()
        Dim k = Reports.Open(Of frmLapKartuStock)("L3")
        ' The stock card run with no item group must stop with a message instead of printing.
        App.Click(k.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Cari kelompok barang dahulu.."))
        Dim h = Reports.Open(Of frmLapHistorisSN)("BarButtonItem40")
        App.Click(h.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Cari Serial Number dahulu.."))
        Dim c = Reports.Open(Of frmLapKomisiSales)("L22")
        ' 150 percent is over the 100 limit, so this run is refused too.
        c.txtKomisi.Value = 150
        App.Click(c.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Persentase hanya bisa sampai 100%"))
        ' Checked after all three runs: none of the refused runs may leave a preview open.
        Assert.That(App.FindForm(Of frmReportRibbon)(), [Is].Null, "no preview")
    End Sub

    <Test>
    Public Sub SerialsShowOnlyWhenTheDetailIsAskedFor()
        Dim f = Reports.Open(Of frmLapPenjualan)("BarButtonItem12")
        f.cboSN.SelectedIndex = 0
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("2,050,000"))
        ' Without serial detail, neither the serial nor the item lines appear, although the
        ' invoice line does.
        Assert.That(s, [Does].Not.Contain("359000000000002").And.Not.Contain("CASING A10"))
    End Sub

    <Test>
    Public Sub AReversedPeriodGivesAnEmptyReport()
        Dim f = Reports.Open(Of frmLapPenjualan)("BarButtonItem12")
        ' From and to are swapped, giving 31 March to 1 March. The report still prints, with that
        ' range in its heading, no invoices and zero totals.
        f.dtTgl_d.DateTime = Reports.Sampai
        f.dtTgl_s.DateTime = Reports.Dari
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Contain("31/03/2019 - 01/03/2019").And.Not.Contain("RJ-001"))
        ' EndWith pins both total columns at 0, separated by the fixed spacing of the printed
        ' columns.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].EndWith(" 0              0"))
    End Sub

    <Test>
    Public Sub TheReportFilterKeepsOnlyTheChosenSupplier()
        Dim f = Reports.Open(Of frmLapDaftarImeiBeli)("BarButtonItem71")
        App.TypeInto(f.txtSupp_d, "RS1")
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("359000000000002"))
        Dim g = Reports.Open(Of frmLapDaftarImeiBeli)("BarButtonItem71")
        App.TypeInto(g.txtSupp_d, "RS9")
        Dim s = Reports.Preview(g.SimpleButton1)
        Assert.That(s, [Does].Not.Contain("RB-001"))
        ' With RS9 as the supplier nothing matches, so the count line reads 0.
        Assert.That(Reports.LineOf(s, "Total IMEI"), [Does].Contain(" 0 "))
    End Sub

    <Test>
    Public Sub WarehouseRightsLimitTheSalesReport()
        ' The old value is read so that Finally can put back exactly what was there.
        Dim sOld As String = CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD").ToString()
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MLOGIN_GD='0'")
        Try
            Dim f = Reports.Open(Of frmLapPenjualan)("BarButtonItem12")
            App.TypeInto(f.txtGD, "R1")
            App.Click(f.SimpleButton1)
            ' The message names the logged-in user, ADMIN, and no preview opens.
            Assert.That(d.LastMessage, [Is].EqualTo("Gudang tidak terdaftar untuk user 'ADMIN'"))
            Assert.That(App.FindForm(Of frmReportRibbon)(), [Is].Null)
            f.Close()

            ' Granting ADMIN warehouse R2 lets the report run, but RJ-001 was sold from R1 and
            ' must stay out.
            CELLULAR.ExecuteSQL("INSERT INTO MLOGIN_GD (UID,GD,NAMA) VALUES ('ADMIN','R2','GUDANG CABANG R')")
            Dim g = Reports.Open(Of frmLapPenjualan)("BarButtonItem12")
            Assert.That(Reports.Preview(g.SimpleButton1), [Does].Not.Contain("RJ-001"), "sold from R1, which the user may not see")
        Finally
            CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MLOGIN_GD='" & sOld & "'")
            CELLULAR.ExecuteSQL("DELETE FROM MLOGIN_GD WHERE UID='ADMIN' AND GD='R2'")
        End Try
    End Sub

    <Test>
    Public Sub CanvasserSalesRecapKeepsALowerPartNumberAndTheChosenSalesman()
        Dim f = Reports.Open(Of frmLapRekapJualKanvaser)("BarButtonItem16")
        App.TypeInto(f.txtPN_d, "CSA10")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Grand Total"), [Does].Contain("75,000"), "a lower part number alone")
        Dim g = Reports.Open(Of frmLapRekapJualKanvaser)("BarButtonItem16")
        App.TypeInto(g.txtSalesman, "RS2")
        ' With salesman RS2 chosen, RJ-K01's 75,000 must vanish from the recap.
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Not.Contain("75,000"), "RJ-K01 is RSL's")
    End Sub

    <Test>
    Public Sub PurchaseRefundSerialsFollowALowerPartNumber()
        ' The serial is cleared on the RFB-001 refund lines. Filtered by part number alone, serial
        ' ...003 must still show.
        CELLULAR.ExecuteSQL("UPDATE TREFUNDBELIB SET SN='' WHERE NO_NOTA='RFB-001'")
        Dim f = Reports.Open(Of frmLapRefundPembelian)("BarButtonItem22")
        f.cboSN.SelectedIndex = 1
        App.TypeInto(f.txtPN_d, "SMA10")
        Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("359000000000003"))
    End Sub

    <Test>
    Public Sub CustomerRightsLimitTheSalesRecapForATypedCustomer()
        ' AD13 is switched on for this test only. Finally sets it back to 0, as StartWithData
        ' leaves it.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET AD13='1'")
        Try
            Dim f = Reports.Open(Of frmLapRekapJual)("BarButtonItem13")
            App.TypeInto(f.txtPelanggan_d, "RP1")
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Grand Total"), [Does].Not.Contain("2,125,000"), "RP1 is not ADMIN's in MLOGIN_CUST")
        Finally
            CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET AD13='0'")
        End Try
    End Sub

    <Test>
    Public Sub AnUnknownItemGroupMatchesNoSale()
        Dim f = Reports.Open(Of frmLapRekapJual)("BarButtonItem13")
        ' No seeded sale falls in group RXX, so the recap must not reach the full 2,125,000.
        App.TypeInto(f.txtKlpBarang, "RXX")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Grand Total"), [Does].Not.Contain("2,125,000"))
    End Sub

    <Test>
    Public Sub SerialSwapReportsTakeTheCodePickedInThePrompt()
        Dim f = Reports.Open(Of frmLapTukarSNBeli)("BarButtonItem11")
        ' The prompt handler is registered before F1 is pressed, because the key opens the prompt.
        ' PilihPrompt picks the row whose KODE is RS1 for the supplier box.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "RS1"))
        App.PressKey(f.txtSupp_d, Keys.F1)
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RTB-001"), [Does].Contain("359000000000003"))
        Dim j = Reports.Open(Of frmLapTukarSNJual)("BarButtonItem14")
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "RP1"))
        App.PressKey(j.txtPelanggan_d, Keys.F1)
        ' The customer prompt works the same way, picking RP1 for the sale-side swap report.
        Assert.That(Reports.LineOf(Reports.Preview(j.SimpleButton1), "RTJ-001"), [Does].Contain("359000000000002"))
    End Sub

    <Test>
    Public Sub ProfitRecapsTakeBackAReturnedTracking4LineAtItsCost()
        CELLULAR.ExecuteSQL("INSERT INTO TRETURJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,HPP,TRACKING) VALUES ('RRJ-001','RAC','R0002','ONGKOS REPORT','R1',2,'PCS',30000,60000,10000,4)")
        Try
            Dim r = Reports.Open(Of frmLapRekapLabaRugi)("L18B")
            ' This is the same returned line as in the detail test. Its 40,000 profit comes off
            ' both recaps: 1,105,000 becomes 1,065,000, and 1,130,000 becomes 1,090,000.
            Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "Grand Total"), [Does].EndWith("1,065,000"), "1,105,000 less the 40,000 profit of the returned line")
            Dim k = Reports.Open(Of frmLapRekapKomisiSales)("L23")
            Assert.That(Reports.LineOf(Reports.Preview(k.SimpleButton1), "Grand Total"), [Does].Contain("1,090,000"), "1,130,000 less the 40,000 profit of the returned line")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TRETURJUALB WHERE NO_FAKTUR='RRJ-001' AND TRACKING=4")
        End Try
    End Sub
End Class
