' Seeds one stored document of each return kind straight into the database once, then opens each
' report from its menu button through ServiceTests.Preview and checks the preview text for a
' document number, an amount or a recap's Grand Total line. Every seeded document is first deleted
' by its number, so the fixture can run again on the same database. Some tests change seeded rows
' or add documents of their own, such as branch codes set to '01', and those changes stay in the
' database after the test. The global bAdaToko flag is switched on only inside a Try whose Finally
' restores its earlier value, and NonParallelizable keeps other fixtures from running while it is
' changed.
Imports QuaviFen

''' <summary>
''' The reports on warranty and service returns, each from its menu item, over one document of
''' each kind that other parts' forms enter (returns from customers and to suppliers, their
''' replacements and receipts, money paid and received for them), written here as those forms
''' store them.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ReturnReportTests

    <OneTimeSetUp>
    Public Sub ReturnDocuments()
        ' The outstanding-returns test expects the names Pelanggan Service and Service Center,
        ' which none of the rows seeded below carry, so the reports take them from master rows for
        ' the codes VP1 and V1 that must exist before these documents are read.
        ServiceTests.CreateMasters()
        App.Start()
        ' Each kind has a header table (A) and a line table (B), and most have a serial table (C)
        ' whose RECNUM_BARANG repeats the line's RECNUM. The LIKE 'SVRJ-0%' delete takes SVRJ-01
        ' and SVRJ-02 but not SVRJ2-01, whose fifth character is '2'. Each NETTO differs, from
        ' 800,000 to 2,800,000, so an amount in a preview points to one document. SVRB-01 returns
        ' two units while SVTR-01 receives one, which leaves one unit outstanding. The kinds
        ' without a C table, including the money kinds, keep the serial on the line.
        ServiceTests.RunSQL(
            "DELETE FROM TRETURJUALA WHERE NO_FAKTUR LIKE 'SVRJ-0%'", "DELETE FROM TRETURJUALB WHERE NO_FAKTUR LIKE 'SVRJ-0%'", "DELETE FROM TRETURJUALC WHERE NO_FAKTUR LIKE 'SVRJ-0%'",
            "INSERT INTO TRETURJUALA (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVRJ-01',NOW(),NOW(),'VP1','V1','',1500000)",
            "INSERT INTO TRETURJUALB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47001,'SVRJ-01','SV1','SV001','HP Service A','V2',1,'UNIT',1500000,1500000,1)",
            "INSERT INTO TRETURJUALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVRJ-01',47001,'SV1','SV001','SVRR0001','1')",
            "INSERT INTO TRETURJUALA (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVRJ-02',NOW(),NOW(),'VP1','V1','',1500000)",
            "INSERT INTO TRETURJUALB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47002,'SVRJ-02','SV1','SV001','HP Service A','V2',1,'UNIT',1500000,1500000,1)",
            "INSERT INTO TRETURJUALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVRJ-02',47002,'SV1','SV001','SVRR0012','2')",
            "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-01'", "DELETE FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-01'", "DELETE FROM TGANTIRETURC WHERE NO_FAKTUR='SVGR-01'",
            "INSERT INTO TGANTIRETURA (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVGR-01',NOW(),NOW(),'VP1','V1','',1450000)",
            "INSERT INTO TGANTIRETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47001,'SVGR-01','SV1','SV001','HP Service A','V2',1,'UNIT',1450000,1450000,1)",
            "INSERT INTO TGANTIRETURC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVGR-01',47001,'SV1','SV001','SVRR0002','1')",
            "DELETE FROM TRETURBELIA WHERE NO_FAKTUR='SVRB-01'", "DELETE FROM TRETURBELIB WHERE NO_FAKTUR='SVRB-01'", "DELETE FROM TRETURBELIC WHERE NO_FAKTUR='SVRB-01'",
            "INSERT INTO TRETURBELIA (NO_FAKTUR,TGL,JTGL,SUPP,REF,NETTO) VALUES ('SVRB-01',NOW(),NOW(),'V1','',2800000)",
            "INSERT INTO TRETURBELIB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47001,'SVRB-01','SV1','SV001','HP Service A','V2',2,'UNIT',1400000,2800000,1)",
            "INSERT INTO TRETURBELIC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVRB-01',47001,'SV1','SV001','SVRR0003','1'),('SVRB-01',47001,'SV1','SV001','SVRR0004','2')",
            "DELETE FROM TTERIMARETURA WHERE NO_FAKTUR='SVTR-01'", "DELETE FROM TTERIMARETURB WHERE NO_FAKTUR='SVTR-01'", "DELETE FROM TTERIMARETURC WHERE NO_FAKTUR='SVTR-01'",
            "INSERT INTO TTERIMARETURA (NO_FAKTUR,TGL,JTGL,SUPP,REF,NETTO) VALUES ('SVTR-01',NOW(),NOW(),'V1','',1400000)",
            "INSERT INTO TTERIMARETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47001,'SVTR-01','SV1','SV001','HP Service A','V2',1,'UNIT',1400000,1400000,1)",
            "INSERT INTO TTERIMARETURC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVTR-01',47001,'SV1','SV001','SVRR0005','1')",
            "DELETE FROM TRETURJUAL2A WHERE NO_FAKTUR='SVRJ2-01'", "DELETE FROM TRETURJUAL2B WHERE NO_FAKTUR='SVRJ2-01'", "DELETE FROM TRETURJUAL2C WHERE NO_FAKTUR='SVRJ2-01'",
            "INSERT INTO TRETURJUAL2A (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVRJ2-01',NOW(),NOW(),'VP1','V1','',1300000)",
            "INSERT INTO TRETURJUAL2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING,SN) VALUES (47001,'SVRJ2-01','SV1','SV001','HP Service A','V2',1,'UNIT',1300000,1300000,1,'SVRR0006')",
            "INSERT INTO TRETURJUAL2C (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,INPOS,IMEI_GANTI,BUKTI_GANTI) VALUES ('SVRJ2-01',47001,'SV1','SV001','SVRR0006','LAYAR PECAH','1','','')",
            "DELETE FROM TRETURBELI2A WHERE NO_FAKTUR='SVRB2-01'", "DELETE FROM TRETURBELI2B WHERE NO_FAKTUR='SVRB2-01'", "DELETE FROM TRETURBELI2C WHERE NO_FAKTUR='SVRB2-01'",
            "INSERT INTO TRETURBELI2A (NO_FAKTUR,TGL,JTGL,SUPP,REF,NETTO) VALUES ('SVRB2-01',NOW(),NOW(),'V1','',1200000)",
            "INSERT INTO TRETURBELI2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING,SN) VALUES (47001,'SVRB2-01','SV1','SV001','HP Service A','V2',1,'UNIT',1200000,1200000,1,'SVRR0007')",
            "INSERT INTO TRETURBELI2C (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,INPOS,BUKTI_TERIMA,IMEI_TERIMA) VALUES ('SVRB2-01',47001,'SV1','SV001','SVRR0007','MATI TOTAL','1','','')",
            "DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='SVTR2-01'", "DELETE FROM TTERIMARETUR2B WHERE NO_FAKTUR='SVTR2-01'",
            "INSERT INTO TTERIMARETUR2A (NO_FAKTUR,TGL,JTGL,SUPP,REF,NETTO) VALUES ('SVTR2-01',NOW(),NOW(),'V1','',1150000)",
            "INSERT INTO TTERIMARETUR2B (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING,SN,SN_RETUR,NAMA_RETUR,NO_RETUR) VALUES ('SVTR2-01','SV1','SV001','HP Service A','V2',1,1150000,1150000,1,'SVRR0008','SVRR0017','HP Service A','SVRB2-00')",
            "DELETE FROM TGANTIRETUR2A WHERE NO_FAKTUR='SVGR2-01'", "DELETE FROM TGANTIRETUR2B WHERE NO_FAKTUR='SVGR2-01'",
            "INSERT INTO TGANTIRETUR2A (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVGR2-01',NOW(),NOW(),'VP1','V1','',1250000)",
            "INSERT INTO TGANTIRETUR2B (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING,SN,SN_RETUR,NAMA_RETUR,NO_RETUR) VALUES ('SVGR2-01','SV1','SV001','HP Service A','V2',1,1250000,1250000,1,'SVRR0009','SVRR0006','HP Service A','SVRJ2-01')",
            "DELETE FROM TGANTIUANGA WHERE NO_FAKTUR='SVGU-01'", "DELETE FROM TGANTIUANGB WHERE NO_FAKTUR='SVGU-01'",
            "INSERT INTO TGANTIUANGA (NO_FAKTUR,TGL,PELANGGAN,REF,NETTO) VALUES ('SVGU-01',NOW(),'VP1','',900000)",
            "INSERT INTO TGANTIUANGB (NO_FAKTUR,SN,NAMA,NO_RETUR,NILAI_RETUR,TOTAL) VALUES ('SVGU-01','SVRR0010','HP Service A','SVRJ2-01',900000,900000)",
            "DELETE FROM TTERIMAUANGA WHERE NO_FAKTUR='SVTU-01'", "DELETE FROM TTERIMAUANGB WHERE NO_FAKTUR='SVTU-01'",
            "INSERT INTO TTERIMAUANGA (NO_FAKTUR,TGL,SUPP,REF,NETTO) VALUES ('SVTU-01',NOW(),'V1','',800000)",
            "INSERT INTO TTERIMAUANGB (NO_FAKTUR,SN,NAMA,NO_RETUR,NILAI_RETUR,TOTAL) VALUES ('SVTU-01','SVRR0011','HP Service A','SVRB2-01',800000,800000)")
    End Sub

    ''' <summary>
    ''' Each case names a menu button and two texts the preview must contain. Detail reports are
    ''' checked for the document number and its netto as printed with thousands separators; for
    ''' example, NETTO 1450000 of SVGR-01 appears as 1,450,000. Recap cases check Grand Total with
    ''' the amount and pass the document number as sFaktur, so the recap's number range covers that
    ''' one document. The two money reports have no recap case.
    ''' </summary>
    <TestCase("BarButtonItem86", "SVGR-01", "1,450,000", TestName:="ReplacementsToCustomers")>
    <TestCase("BarButtonItem87", "Grand Total", "1,450,000", "SVGR-01", TestName:="ReplacementsToCustomersRecap")>
    <TestCase("BarButtonItem83", "SVTR-01", "1,400,000", TestName:="ReturnsReceivedFromSuppliers")>
    <TestCase("BarButtonItem84", "Grand Total", "1,400,000", "SVTR-01", TestName:="ReturnsReceivedFromSuppliersRecap")>
    <TestCase("BarButtonItem173", "SVRJ2-01", "1,300,000", TestName:="ServiceReturnsOfCustomers")>
    <TestCase("BarButtonItem174", "Grand Total", "1,300,000", "SVRJ2-01", TestName:="ServiceReturnsOfCustomersRecap")>
    <TestCase("BarButtonItem167", "SVRB2-01", "1,200,000", TestName:="ServiceReturnsToSuppliers")>
    <TestCase("BarButtonItem168", "Grand Total", "1,200,000", "SVRB2-01", TestName:="ServiceReturnsToSuppliersRecap")>
    <TestCase("BarButtonItem169", "SVTR2-01", "1,150,000", TestName:="ServiceReturnsReceivedFromSuppliers")>
    <TestCase("BarButtonItem185", "Grand Total", "1,150,000", "SVTR2-01", TestName:="ServiceReturnsReceivedFromSuppliersRecap")>
    <TestCase("BarButtonItem175", "SVGR2-01", "1,250,000", TestName:="ServiceReplacementsToCustomers")>
    <TestCase("BarButtonItem186", "Grand Total", "1,250,000", "SVGR2-01", TestName:="ServiceReplacementsToCustomersRecap")>
    <TestCase("BarButtonItem178", "SVGU-01", "900,000", TestName:="MoneyPaidForServiceReturns")>
    <TestCase("BarButtonItem172", "SVTU-01", "800,000", TestName:="MoneyReceivedForServiceReturns")>
    Public Sub ReturnReportShowsItsDocument(ByVal sItem As String, ByVal sText1 As String, ByVal sText2 As String, Optional ByVal sFaktur As String = "")
        ' A recap totals the period: its number range keeps it to this document, which other tests' documents share.
        Assert.That(ServiceTests.Preview(sItem, Sub(f)
                                                  ' Detail reports run on the form's own default
                                                  ' criteria, and only recap cases set a range.
                                                  If sFaktur = "" Then Return
                                                  ' Start and end number get the same value, so the
                                                  ' range is exactly one document; for example,
                                                  ' SVTR-01 to SVTR-01 leaves Grand Total at
                                                  ' 1,400,000.
                                                  For Each s As String In {"txtFaktur_d", "txtFaktur_s"}
                                                      ' The control is read by reflection because f is
                                                      ' known only as a form here, and the binding flags
                                                      ' find the property whatever its access. On a form
                                                      ' without txtFaktur_d or txtFaktur_s, GetProperty
                                                      ' returns Nothing and the call fails with a null
                                                      ' reference, so each recap form named above needs
                                                      ' both.
                                                      CType(f.GetType().GetProperty(s, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(f), Control).Text = sFaktur
                                                  Next
                                              End Sub), [Does].Contain(sText1).And.Contain(sText2))
    End Sub

    <Test>
    Public Sub OutstandingReturnsOfCustomersAndSuppliers()
        Dim s As String = ServiceTests.Preview("BarButtonItem88")
        ' SVRJ-02 has no replacement among the seeded documents, and its customer's name must
        ' appear as well as its number.
        Assert.That(s, [Does].Contain("SVRJ-02").And.Contain("Pelanggan Service"))
        ' SVGR-01's line carries RECNUM 47001 and item SV001, as SVRJ-01's line does, while
        ' SVRJ-02's line is 47002.
        Assert.That(s, [Does].Not.Contain("SVRJ-01"), "replaced by SVGR-01")
        ' Two units were returned on SVRB-01 and one was received on SVTR-01, so 2 − 1 = 1 unit
        ' keeps the supplier return listed.
        Assert.That(ServiceTests.Preview("BarButtonItem85"), [Does].Contain("SVRB-01").And.Contain("Service Center"), "two returned, one received")
        ' The date is set to the present moment, which is on or after each document seeded with
        ' NOW() in the one-time setup. SVRJ2-01's IMEI_GANTI and BUKTI_GANTI are empty, so the
        ' report keeps it listed.
        Assert.That(ServiceTests.Preview("BarButtonItem166", Sub(f) CType(f, frmLapStockReturServicePelanggan).dtTgl_d.DateTime = Now), [Does].Contain("SVRJ2-01"))
        ' MATI TOTAL is the KERUSAKAN text of SVRB2-01's serial row, so the supplier report must
        ' print the damage note.
        Assert.That(ServiceTests.Preview("BarButtonItem165", Sub(f) CType(f, frmLapStockReturServiceSupp).dtTgl_d.DateTime = Now), [Does].Contain("SVRB2-01").And.Contain("MATI TOTAL"))
    End Sub

    <Test>
    Public Sub ReceivedReturnsExceptAnEmptyRefKeepTheirDocuments()
        ' SVTR-01 was seeded with an empty REF, and with chkKecuali checked the receipt report
        ' must still list it.
        Assert.That(ServiceTests.Preview("BarButtonItem83", Sub(f) CType(f, frmLapTerimaRetur).chkKecuali.Checked = True), [Does].Contain("SVTR-01"))
    End Sub

    <Test>
    Public Sub ServiceReturnsReceivedByDueDateOfASupplier()
        Assert.That(ServiceTests.Preview("BarButtonItem169", Sub(f)
                                                                 ' Index 1 of cboKriteria is the choice the test name
                                                                 ' calls due date. SVTR2-01 has JTGL = NOW() and
                                                                 ' supplier V1, which txtSupp_d selects.
                                                                 CType(f, frmLapTerimaServiceSupplier).cboKriteria.SelectedIndex = 1
                                                                 CType(f, frmLapTerimaServiceSupplier).txtSupp_d.Text = "V1"
                                                             End Sub), [Does].Contain("SVTR2-01"))
    End Sub

    <Test>
    Public Sub ServiceReturnsReceivedKeepToThePNAndTheZeroPriceChoice()
        ' Builds one preview for a PN filter and a cboHargaNol index, so the three checks below
        ' differ only in those two values.
        Dim preview = Function(sPN As String, iHargaNol As Integer) ServiceTests.Preview("BarButtonItem169", Sub(f)
                                                                                                              CType(f, frmLapTerimaServiceSupplier).txtPN_d.Text = sPN
                                                                                                              CType(f, frmLapTerimaServiceSupplier).cboHargaNol.SelectedIndex = iHargaNol
                                                                                                          End Sub)
        ' With % as the PN filter, every part number passes and SVTR2-01 is listed.
        Assert.That(preview("%", 0), [Does].Contain("SVTR2-01"), "every PN")
        ' SV-PN is not the part number of SVTR2-01's item, so the document drops out.
        Assert.That(preview("SV-PN", 0), [Does].Not.Contain("SVTR2-01"), "another PN")
        ' With index 1 the report drops SVTR2-01's line priced 1,150,000, so that choice keeps
        ' only lines whose price is zero.
        Assert.That(preview("%", 1), [Does].Not.Contain("SVTR2-01"), "a price that is not zero")
    End Sub

    <Test>
    Public Sub ServiceReplacementsByDueDateOfACustomer()
        Assert.That(ServiceTests.Preview("BarButtonItem175", Sub(f)
                                                                 ' As in the supplier report, index 1 picks the
                                                                 ' due-date criterion. SVGR2-01 has JTGL = NOW() and
                                                                 ' customer VP1.
                                                                 CType(f, frmLapGantiServicePelanggan).cboKriteria.SelectedIndex = 1
                                                                 CType(f, frmLapGantiServicePelanggan).txtPelanggan_d.Text = "VP1"
                                                             End Sub), [Does].Contain("SVGR2-01"))
    End Sub

    <Test>
    Public Sub ReturnReportsKeepToTheChosenBranch()
        ' Only these three documents move to branch '01'. The change is not undone, so later tests
        ' find them there.
        ServiceTests.RunSQL("UPDATE TTERIMARETURA SET CABANG='01' WHERE NO_FAKTUR='SVTR-01'", "UPDATE TRETURBELI2A SET CABANG='01' WHERE NO_FAKTUR='SVRB2-01'", "UPDATE TTERIMARETUR2A SET CABANG='01' WHERE NO_FAKTUR='SVTR2-01'")
        ' bAdaToko is shared global state, so its value is kept for the Finally block to restore
        ' even when an assertion fails.
        Dim bToko As Boolean = bAdaToko
        ' The loop below expects the branch typed in txtToko to filter each report while the flag
        ' is on.
        bAdaToko = True
        Try
            ' Branch '01' must list each document and branch '00' must not, so one loop checks
            ' both sides of each filter.
            For Each sToko As String In {"01", "00"}
                Assert.That(ServiceTests.Preview("BarButtonItem83", Sub(f) CType(f, frmLapTerimaRetur).txtToko.Text = sToko).Contains("SVTR-01"), [Is].EqualTo(sToko = "01"), "receipts, branch " & sToko)
                Assert.That(ServiceTests.Preview("BarButtonItem167", Sub(f) CType(f, frmLapReturServiceSupp).txtToko.Text = sToko).Contains("SVRB2-01"), [Is].EqualTo(sToko = "01"), "service returns, branch " & sToko)
                Assert.That(ServiceTests.Preview("BarButtonItem169", Sub(f) CType(f, frmLapTerimaServiceSupplier).txtToko.Text = sToko).Contains("SVTR2-01"), [Is].EqualTo(sToko = "01"), "service returns received, branch " & sToko)
            Next
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub OutstandingServiceReturnsKeepAUnitReplacedAfterTheEndDate()
        ' SVRJ2-02 is a second customer service return whose serial SVRR0018 already has a
        ' replacement (SVRR0019 on SG-02), with TGL_GANTI one day after now.
        ServiceTests.RunSQL(
            "DELETE FROM TRETURJUAL2A WHERE NO_FAKTUR='SVRJ2-02'", "DELETE FROM TRETURJUAL2B WHERE NO_FAKTUR='SVRJ2-02'", "DELETE FROM TRETURJUAL2C WHERE NO_FAKTUR='SVRJ2-02'",
            "INSERT INTO TRETURJUAL2A (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVRJ2-02',NOW(),NOW(),'VP1','V1','',1300000)",
            "INSERT INTO TRETURJUAL2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING,SN) VALUES (47002,'SVRJ2-02','SV1','SV001','HP Service A','V2',1,'UNIT',1300000,1300000,1,'SVRR0018')",
            "INSERT INTO TRETURJUAL2C (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,INPOS,IMEI_GANTI,BUKTI_GANTI,TGL_GANTI) VALUES ('SVRJ2-02',47002,'SV1','SV001','SVRR0018','LAYAR PECAH','1','SVRR0019','SG-02',NOW() + INTERVAL 1 DAY)")
        ' The report date is the present, before TGL_GANTI, so at that date the unit is not yet
        ' replaced and the return must still be listed.
        Assert.That(ServiceTests.Preview("BarButtonItem166", Sub(f) CType(f, frmLapStockReturServicePelanggan).dtTgl_d.DateTime = Now), [Does].Contain("SVRJ2-02"), "replaced only after the end date")
    End Sub

    <Test>
    Public Sub ReplacementRecapTakesAStartCustomerAloneAndTheChosenSalesman()
        ' Returns the form setup for one salesman code, so both previews share the same
        ' single-document range and start customer.
        Dim setup = Function(sSalesman As String) New Action(Of Form)(Sub(f)
                                                                         Dim r = CType(f, frmLapRekapGantiRetur)
                                                                         r.txtFaktur_d.Text = "SVGR-01" : r.txtFaktur_s.Text = "SVGR-01"
                                                                         ' Only the start customer is filled, and the end
                                                                         ' customer is left as the form sets it. SVGR-01
                                                                         ' (customer VP1, salesman V1) must still be found.
                                                                         r.txtPelanggan_d.Text = "VP1" : r.txtSalesman.Text = sSalesman
                                                                     End Sub)
        ' V1 is SVGR-01's salesman, so its 1,450,000 appears.
        Assert.That(ServiceTests.Preview("BarButtonItem87", setup("V1")), [Does].Contain("1,450,000"), "a start customer alone")
        ' No seeded document has salesman V9, so SVGR-01's amount must be absent.
        Assert.That(ServiceTests.Preview("BarButtonItem87", setup("V9")), [Does].Not.Contain("1,450,000"), "another salesman's replacements")
    End Sub

    <Test>
    Public Sub ServiceReplacementRecapSumsEqualLinesOfOneDocument()
        ' SVGR2-02 holds two lines that differ only in SN (SVRR0021 and SVRR0022), each 600,000,
        ' with NETTO 1,200,000.
        ServiceTests.RunSQL("DELETE FROM TGANTIRETUR2A WHERE NO_FAKTUR='SVGR2-02'", "DELETE FROM TGANTIRETUR2B WHERE NO_FAKTUR='SVGR2-02'",
            "INSERT INTO TGANTIRETUR2A (NO_FAKTUR,TGL,JTGL,PELANGGAN,SALESMAN,REF,NETTO) VALUES ('SVGR2-02',NOW(),NOW(),'VP1','V1','',1200000)",
            "INSERT INTO TGANTIRETUR2B (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING,SN,SN_RETUR,NAMA_RETUR,NO_RETUR) VALUES " &
            "('SVGR2-02','SV1','SV001','HP Service A','V2',1,600000,600000,1,'SVRR0021','','HP Service A',''),('SVGR2-02','SV1','SV001','HP Service A','V2',1,600000,600000,1,'SVRR0022','','HP Service A','')")
        Dim s As String = ServiceTests.Preview("BarButtonItem186", Sub(f)
                                                                       CType(f, frmLapRekapGantiServicePelanggan).txtFaktur_d.Text = "SVGR2-02"
                                                                       CType(f, frmLapRekapGantiServicePelanggan).txtFaktur_s.Text = "SVGR2-02"
                                                                   End Sub)
        ' Only the Grand Total line is checked, so 1,200,000 cannot be matched from the NETTO
        ' printed elsewhere. 600,000 + 600,000 = 1,200,000, while a total that counted the two
        ' equal lines once would read 600,000.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("1,200,000"), "two replacements of 600,000")
    End Sub

    <Test>
    Public Sub ReplacementReportAndRecapKeepToTheChosenBranch()
        ' SVGR-01 alone moves to branch '01' and stays there after the test.
        ServiceTests.RunSQL("UPDATE TGANTIRETURA SET CABANG='01' WHERE NO_FAKTUR='SVGR-01'")
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            For Each sToko As String In {"01", "00"}
                Dim s As String = ServiceTests.Preview("BarButtonItem87", Sub(f)
                                                                             Dim r = CType(f, frmLapRekapGantiRetur)
                                                                             r.txtFaktur_d.Text = "SVGR-01" : r.txtFaktur_s.Text = "SVGR-01" : r.txtToko.Text = sToko
                                                                         End Sub)
                ' The recap is narrowed to SVGR-01, so its amount appears only under branch '01'.
                Assert.That(s.Contains("1,450,000"), [Is].EqualTo(sToko = "01"), "branch " & sToko)
                ' Apart from the branch, the detail report runs on its default criteria.
                Assert.That(ServiceTests.Preview("BarButtonItem86", Sub(f) CType(f, frmLapGantiRetur).txtToko.Text = sToko).Contains("SVGR-01"), [Is].EqualTo(sToko = "01"), "report, branch " & sToko)
            Next
        Finally
            bAdaToko = bToko
        End Try
    End Sub
End Class
