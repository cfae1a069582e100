' Prints lists and a sales invoice through the report preview, then checks the printed text and
' the invoice's print counter. The one-time setup inserts a customer and a supplier with balances
' and starts the program once. Each test gets its own Dialogs and closes its windows in teardown.
' Preview waits for the preview form that a print button opens.
Imports QuaviFen

''' <summary>
''' Printing as its user does: a list or a transaction printed from the report preview, and the
''' layouts of the customer and supplier lists and of the cash mutation report, over their own rows.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PrintTests
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Mulai()
        ' The balances 255,000 and 1,250,000 are the amounts the customer and supplier list lines
        ' must end with.
        CELLULAR.ExecuteSQL("INSERT INTO MPELANGGAN(KODE,NAMA,KREDIT_LIMIT,BATAS_KREDIT,SALDO_PIUTANG) VALUES('PC1','TOKO BERSALDO',5000000,4745000,255000)")
        CELLULAR.ExecuteSQL("INSERT INTO MSUPPLIER(KODE,NAMA,KREDIT_LIMIT,BATAS_KREDIT,SALDO_HUTANG) VALUES('PS1','CV CETAK',5000000,3750000,1250000)")
        Dim x = FolderCetak
        App.Start()
    End Sub

    <SetUp>
    Public Sub BukaSesi()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub TutupSesi()
        d.Dispose()
        TutupJendela()
    End Sub

    Private Shared Function Preview() As frmReportRibbon
        Return App.WaitFor(Function() App.FindForm(Of frmReportRibbon)(), "the report preview")
    End Function

    <Test>
    Public Sub SupplierListPrintedFromItsPreviewLandsInThePrintFolderWithItsBalance()
        App.Click(Menu(Of frMSUPPLIER)("M7").cmdCetak)
        Dim p As frmReportRibbon = Preview()
        ' BarButtonItem1 on the preview sends the report to print; the printed text is read back
        ' with Cetakan.
        p.BarButtonItem1.PerformClick()
        Assert.That(Reports.LineOf(Cetakan("MSUPPLIER"), "PS1"), [Does].Contain("CV CETAK").And.EndWith(" 1,250,000"))
        App.PressKey(p.PrintControl1, Keys.Escape)
        ' Escape on the print control must dispose the preview form.
        Assert.That(p.IsDisposed, "Escape closes the preview")
    End Sub

    <Test>
    Public Sub SalesInvoicePrintedFromItsPreviewCountsItsPrint()
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,TGL2,JTGL,TERM,PELANGGAN,NETTO,JFORM,CABANG,ICETAK) VALUES('PJ-0001',NOW(),NOW(),NOW(),0,'PC1',150000,'1','00',0)")
        ' One line of 3 at 50,000 gives 150,000, equal to the header's NETTO. ICETAK starts at 0.
        CELLULAR.ExecuteSQL("INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES('PJ-0001','PKL','00001',2,'Kabel Cetak','PG1',3,'PCS',50000,150000)")
        Dim f = Menu(Of frmPenjualan2)("T5")
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "PJ-0001"))
        App.Click(f.cmdTabel)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton9)
        App.Click(f.SimpleButton1)
        App.Click(f.SimpleButton5)
        Preview().BarButtonItem1.PerformClick()
        Assert.That(Cetakan("FPenjualan"), [Does].Contain("PJ-0001").And.Contain("Kabel Cetak"), String.Join("|", d.Messages))
        ' One print raises ICETAK from 0 to 1.
        Assert.That(Nilai("SELECT ICETAK FROM TJUALA WHERE NO_FAKTUR='PJ-0001'"), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub PrintOfAnInvoiceNumberWithAnApostropheIsCounted()
        ' The apostrophe is doubled in the SQL literal, while UpdateCetakFaktur receives the
        ' number as typed with one apostrophe.
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,TGL2,JTGL,TERM,PELANGGAN,NETTO,JFORM,CABANG,ICETAK) VALUES('PJ-O''NEIL',NOW(),NOW(),NOW(),0,'PC1',0,'1','00',0)")
        ModuleProject.UpdateCetakFaktur(ModuleProject.eJTrans.FakturPenjualan, "PJ-O'NEIL")
        Assert.That(Nilai("SELECT ICETAK FROM TJUALA WHERE NO_FAKTUR='PJ-O''NEIL'"), [Is].EqualTo(1), String.Join("|", d.Messages))
    End Sub

    <Test>
    Public Sub CustomerListPrintsEachCustomersBalance()
        Dim s As String = Reports.Preview(Menu(Of frMPELANGGAN)("M10").cmdCetak)
        Assert.That(Reports.LineOf(s, "PC1"), [Does].Contain("TOKO BERSALDO").And.EndWith(" 255,000"))
    End Sub

    <Test>
    Public Sub CashMutationReportPrintsOpeningAndClosingBalancesFromItsData()
        CELLULAR.ExecuteSQL("INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('PK','KAS CETAK','1')")
        ' A 300,000 row under JFORM 1 and a 50,000 row under JFORM 2 for PK. The test expects
        ' 300,000 as the opening balance and 300,000 less 50,000, that is 250,000, as the closing
        ' one.
        CELLULAR.ExecuteSQL("INSERT INTO TKAS(NO_FAKTUR,CABANG,JFORM,TGL,TIPE_BAYAR,NILAI) VALUES('PKM-1','00','1','2019-02-10','PK',300000),('PKK-1','00','2','2019-03-06','PK',50000)")
        CELLULAR.ExecuteSQL("INSERT INTO TKASDETIL(NO_FAKTUR,JFORM,PERINCIAN,NILAI,TGL_INPUT) VALUES('PKM-1','1','MODAL',300000,'2019-02-10'),('PKK-1','2','BENSIN',50000,'2019-03-06')")
        Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
        App.TypeInto(f.txtTipeBayar_d, "PK")
        Dim s As String = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "Saldo awal"), [Does].EndWith(" 300,000"))
        Assert.That(Reports.LineOf(s, "Saldo akhir"), [Does].EndWith(" 250,000"))
    End Sub
End Class
