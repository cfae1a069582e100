Imports QuaviFen

''' <summary>
''' The reports on service and warranty returns, each from its menu item over the documents that
''' the service forms entered in the set-up: a device taken in, repaired and handed back, one sent
''' to the service centre and received back, one taken in and swapped, one still in service.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ServiceReportTests

    <OneTimeSetUp>
    Public Sub ServiceDocuments()
        ServiceTests.CreateMasters()
        App.Start()
        Using d As New Dialogs()
            Dim fBack As frmPengembalianService = Nothing
            ServiceTests.GiveBack(d, "SVRP0001", fBack)
            fBack.Close()
            Dim fOut As frmKirimService = Nothing
            ServiceTests.SendOut(d, "SVRP0002", fOut)
            fOut.Close()
            ServiceTests.Receive(d, "SVRP0002")
            Dim fIn As frmService = Nothing
            ServiceTests.TakeIn(d, "SVRP0004", fIn)
            fIn.Close()
            Dim fSwap As frmSwapStockService = Nothing
            ServiceTests.Swap(d, "SVRP0003", "SVRP0013", fSwap)
            fSwap.Close()
        End Using
    End Sub

    <SetUp>
    Public Sub MainWindow()
        If App.FindForm(Of frmUtama)() Is Nothing Then App.Start()
    End Sub

    ''' <summary>Opens a report from its menu item, lets the test set its filters, previews it and returns the preview's text.</summary>
    Private Shared Function Preview(ByVal d As Dialogs, ByVal sItem As String, Optional ByVal setup As Action(Of Form) = Nothing) As String
        Dim f As Form = App.OpenFromMenu(sItem)
        If setup IsNot Nothing Then setup(f)
        CType(f.GetType().GetProperty("SimpleButton1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(f), Button).PerformClick()
        Dim sText As String = ServiceTests.LastPreview()
        f.Close()
        Assert.That(sText, [Is].Not.Empty, String.Join("|", d.Messages))
        Return sText
    End Function

    <Test>
    Public Sub ServiceIntakeReport()
        Using d As New Dialogs()
            Dim s As String = Preview(d, "BarButtonItem115")
            Assert.That(s, [Does].Contain("LAPORAN SERVICE MASUK").And.Contain("SVRP0001").And.Contain("SVRP0004").And.Contain("LCD MATI"))
        End Using
    End Sub

    <Test>
    Public Sub RepairWorkReportListsTheSpareParts()
        Using d As New Dialogs()
            Dim s As String = Preview(d, "BarButtonItem116", Sub(f) CType(f, frmLapKerjaTeknisi).cboSparePart.SelectedIndex = 0)
            Assert.That(s, [Does].Contain("SVRP0001").And.Contain("LCD A").And.Contain("250,000"), String.Join("|", d.Messages))
        End Using
    End Sub

    <Test>
    Public Sub ExternalServiceReports()
        Using d As New Dialogs()
            Assert.That(Preview(d, "BarButtonItem117"), [Does].Contain("SVRP0002").And.Contain("Service Center").And.Contain("Pelanggan Service"))
            Assert.That(Preview(d, "BarButtonItem152"), [Does].Contain("SVRP0002").And.Contain("75,000"))
        End Using
    End Sub

    <Test>
    Public Sub FinishedServiceReport()
        Using d As New Dialogs()
            Assert.That(Preview(d, "BarButtonItem153"), [Does].Contain("SVRP0001").And.Contain("LCD A").And.Contain("250,000"))
        End Using
    End Sub

    <Test>
    Public Sub ServiceStockReportShowsWhereDevicesAre()
        Using d As New Dialogs()
            Dim s As String = Preview(d, "BarButtonItem113")
            Assert.That(s, [Does].Contain("SVRP0004"))
            Assert.That(s, [Does].Not.Contain("SVRP0001"), "handed back to its customer")
        End Using
    End Sub

    <Test>
    Public Sub SwapReport()
        Using d As New Dialogs()
            Assert.That(Preview(d, "BarButtonItem151"), [Does].Contain("SVRP0003").And.Contain("SVRP0013").And.Contain("1,400,000"))
        End Using
    End Sub

    <Test>
    Public Sub SerialHistoryOfAServicedDevice()
        Using d As New Dialogs()
            Dim s As String = Preview(d, "BarButtonItem114", Sub(f) App.TypeInto(CType(f, frmLapHistorisSNService).txtSN, "SVRP0001"))
            Assert.That(s, [Does].Contain("SVRP0001").And.Contain("Service Masuk").And.Contain("Pengembalian Service"))
        End Using
    End Sub
End Class
