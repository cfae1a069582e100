' Runs the service and warranty reports end to end over one fixed set of documents, and checks the
' text each preview shows. The one-time set-up builds the documents with the ServiceTests helpers,
' so every test here reads the same serials: SVRP0001 handed back, SVRP0002 sent out and received,
' SVRP0004 still in service, SVRP0003 swapped for SVRP0013. Each test opens its report through
' ServiceTests.Preview, which optionally sets filters, runs the report, closes it and returns its
' text. The tests assert only on that text, so they depend on the set-up having run first, but not
' on one another.
Imports QuaviFen

''' <summary>
''' The reports on service and warranty returns, each from its menu item over the documents that
''' the service forms entered in the set-up: a device taken in, repaired and handed back, one sent
''' to the service centre and received back, one taken in and swapped, one still in service.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ServiceReportTests

    ''' <summary>
    ''' Runs once before any test. Masters are created before the application starts, so the forms
    ''' see the customer, warehouses and parts. The order of calls matters: Receive answers a
    ''' send-out of the same serial, so SendOut of SVRP0002 must come first. Receive closes its own
    ''' form, which is why it alone has no Close.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub ServiceDocuments()
        ServiceTests.CreateMasters()
        App.Start()
        Using d As New Dialogs()
            ServiceTests.GiveBack(d, "SVRP0001").Close()
            ServiceTests.SendOut(d, "SVRP0002").Close()
            ServiceTests.Receive(d, "SVRP0002")
            ServiceTests.TakeIn(d, "SVRP0004").Close()
            ServiceTests.Swap(d, "SVRP0003", "SVRP0013").Close()
        End Using
    End Sub

    <Test>
    Public Sub ServiceIntakeReport()
        ' SVRP0001 and SVRP0004 both went through intake, and "LCD MATI" is the fault that TakeIn
        ' types, so both serials must be listed.
        Dim s As String = ServiceTests.Preview("BarButtonItem115")
        Assert.That(s, [Does].Contain("LAPORAN SERVICE MASUK").And.Contain("SVRP0001").And.Contain("SVRP0004").And.Contain("LCD MATI"))
    End Sub

    <Test>
    Public Sub RepairWorkReportListsTheSpareParts()
        ' Picks the first spare-part choice before running. 250,000 is the one LCD A at 250,000
        ' that Repair puts on SVRP0001's work order.
        Dim s As String = ServiceTests.Preview("BarButtonItem116", Sub(f) CType(f, frmLapKerjaTeknisi).cboSparePart.SelectedIndex = 0)
        Assert.That(s, [Does].Contain("SVRP0001").And.Contain("LCD A").And.Contain("250,000"))
    End Sub

    <Test>
    Public Sub ExternalServiceReports()
        Assert.That(ServiceTests.Preview("BarButtonItem117"), [Does].Contain("SVRP0002").And.Contain("Service Center").And.Contain("Pelanggan Service"))
        ' 75,000 is the cost that Receive types when SVRP0002 comes back from the service centre.
        Assert.That(ServiceTests.Preview("BarButtonItem152"), [Does].Contain("SVRP0002").And.Contain("75,000"))
        ' With a group code that matches no item group, the filter must drop the serial rather
        ' than ignore the group.
        Assert.That(ServiceTests.Preview("BarButtonItem152", Sub(f) CType(f, frmLapKembaliExternal).txtKlpBarang.Text = "SVX"), [Does].Not.Contain("SVRP0002"), "an unknown group matches no group")
    End Sub

    <Test>
    Public Sub FinishedServiceReport()
        Assert.That(ServiceTests.Preview("BarButtonItem153"), [Does].Contain("SVRP0001").And.Contain("LCD A").And.Contain("250,000"))
    End Sub

    <Test>
    Public Sub ServiceStockReportShowsWhereDevicesAre()
        Dim s As String = ServiceTests.Preview("BarButtonItem113")
        Assert.That(s, [Does].Contain("SVRP0004"))
        ' GiveBack returned SVRP0001 to its customer, so the service stock may show only devices
        ' that are still held, such as SVRP0004.
        Assert.That(s, [Does].Not.Contain("SVRP0001"), "handed back to its customer")
    End Sub

    <Test>
    Public Sub ServiceStockReportKeepsToDevicesDueTodayOrLater()
        ' No menu item opens this screen.
        Using d As New Dialogs()
            ' The form is built directly, so the same steps that Preview takes are written out
            ' here: pick the second limit choice, run the report, then read the newest report
            ' window.
            Dim f As New frmLapStockService()
            f.Show()
            f.cboBatasan.SelectedIndex = 1
            f.SimpleButton1.PerformClick()
            ' LastOrDefault takes the most recently opened report window, in case an earlier one
            ' is still open.
            Dim r As frmReportRibbon = Application.OpenForms.OfType(Of frmReportRibbon)().LastOrDefault()
            Assert.That(r.PrintControl1.Text, [Does].Contain("SVRP0004"), String.Join("|", d.Messages))
            r.Close()
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub SwapReport()
        Assert.That(ServiceTests.Preview("BarButtonItem151"), [Does].Contain("SVRP0003").And.Contain("SVRP0013").And.Contain("1,400,000"))
    End Sub

    <Test>
    Public Sub ProfitOfAHandBackIsItsPartsLessTheirCost()
        ' Reads the number of SVRP0001's hand-back, which the profit reports filter on.
        Dim sBack As String = ServiceTests.Scalar("SELECT NO_FAKTUR FROM TPENGEMBALIANSERVICEB WHERE SN='SVRP0001'")
        Using d As New Dialogs()
            ' The parts that the hand-back takes from the work order get their cost from the HPP recount.
            CType(App.OpenFromMenu("BarButtonItem136"), frmHitungUlangHPPService).SimpleButton1.PerformClick()
        End Using
        ' Profit is 250,000 charged for the part less its 150,000 opening-stock cost, which leaves
        ' 100,000; the three figures must all show.
        Assert.That(ServiceTests.Preview("L24", Sub(f) CType(f, frmLapLabaRugiService).txtFaktur_d.Text = sBack), [Does].Contain("Pelanggan Service").And.Contain("250,000").And.Contain("150,000").And.Contain("100,000"))
        Assert.That(ServiceTests.Preview("BarButtonItem135", Sub(f) CType(f, frmLapRekapLabaRugiService).txtFaktur_d.Text = sBack), [Does].Contain("REKAP LABA / RUGI").And.Contain("250,000").And.Contain("100,000"))
    End Sub

    <Test>
    Public Sub SerialHistoryOfAServicedDevice()
        ' The serial is typed through App.TypeInto rather than set as Text, so the form's own key
        ' handling runs.
        Dim s As String = ServiceTests.Preview("BarButtonItem114", Sub(f) App.TypeInto(CType(f, frmLapHistorisSNService).txtSN, "SVRP0001"))
        Assert.That(s, [Does].Contain("SVRP0001").And.Contain("Service Masuk").And.Contain("Pengembalian Service"))
    End Sub

    <Test>
    Public Sub FinishedServiceReportKeepsToAnUnknownGroup()
        Assert.That(ServiceTests.Preview("BarButtonItem153", Sub(f) CType(f, frmLapServiceSelesai).txtKlpBarang.Text = "SVX"), [Does].Not.Contain("SVRP0001"), "an unknown group matches no group")
    End Sub
End Class
