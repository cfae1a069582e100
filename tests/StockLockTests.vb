' Exercises cost of goods sold, a stock-reducing adjustment and document locks through the forms
' opened from the main window's menu. The one-time setup seeds suppliers, a customer, a salesman,
' a payment type, warehouse LKG and two items, plus an opening stock of two serials, and starts
' the program once for the whole fixture. Each test gets a fresh Dialogs instance, and the
' teardown closes the windows the test left open. NewLine adds a grid line through the goods
' prompt, and the purchase, sale, adjustment and lookup steps rely on it. The tests write real
' rows, so later tests see stock that earlier ones moved.
Imports DevExpress.XtraEditors
Imports QuaviFen

''' <summary>
''' The cost of a sale, the stock that an adjustment takes and the locks of Lock Transaksi, as the
''' users work them from the main window: a quantity item (LKB) bought at 25,000 and sold at
''' 40,000, a serial-tracked phone (LKH) with two serials in stock, all in warehouse LKG.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class StockLockTests
    ''' <summary>
    ''' The Dialogs instance answers the message boxes and the registered dialogs of the current
    ''' test. It is replaced in Buka and disposed in Tutup.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Data()
        ' INSERT IGNORE keeps a second run from failing on master rows that are already there.
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF,TERM,HUTANG) VALUES ('LK1','Supplier LK','Jl. Satu',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES ('LKC','Toko LK','Jl. Dua','LKS',0,1,'1')")
        ExecuteSQLParam("INSERT IGNORE INTO MSALESMAN (KODE,NAMA,AKTIF) VALUES ('LKS','Sales LK',1)")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('LT','Kas LK','1')")
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('LKG','00','Gudang LK')")
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,HBELI,HJUAL,HJUAL2,HJUAL3,AKTIF) VALUES " &
                        "('LKB','00001','Baterai LK','','2','PCS',25000,40000,40000,40000,1),('LKH','00001','Ponsel LK','','1','UNIT',0,0,0,0,1)")
        ' The opening stock is dated one day back, so it comes before the documents the tests
        ' create today.
        ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,SUPP,CABANG) VALUES ('LK-AWAL',NOW() - INTERVAL 1 DAY,'LK1','00')")
        ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('LK-AWAL','LKH','00001','Ponsel LK','LKG',2,900000,1800000,1)")
        ' Each serial gets a TPERSEDIAANAWALC row tied to the LKH line's RECNUM, and
        ' UpdateStatusAkhirSN then builds its status.
        For Each sSN In {"35LK0000000001", "35LK0000000002"}
            ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,@p0,@p0 FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='LK-AWAL'", sSN)
            ModuleProject.UpdateStatusAkhirSN(sSN)
        Next
        ' sp_HitungStock recounts LKH in branch 00 after the serials exist, so the warehouse stock
        ' shows the two phones.
        ExecuteSQLParam("CALL sp_HitungStock('00','LKH','00001')")
        ' GD1, GD2 and GD9 in MSYSTEM, and ADMIN's GD in MLOGIN, all point at LKG, the warehouse
        ' every item here is held in.
        ExecuteSQLParam("UPDATE MSYSTEM SET GD1='LKG',GD2='LKG',GD9='LKG'")
        ExecuteSQLParam("UPDATE MLOGIN SET GD='LKG' WHERE UID='ADMIN'")
        Dim x = FolderCetak
        ' The program is started once for the whole fixture, not once per test.
        App.Start()
    End Sub

    <SetUp>
    Public Sub Buka()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        ' The windows the test opened are closed before the Dialogs instance is disposed.
        TutupJendela()
        d.Dispose()
    End Sub

    ''' <summary>
    ''' Picks the item of that group in the goods prompt that the new row's name cell opens; with a
    ''' quantity, types it and leaves the row.
    ''' </summary>
    Private Sub NewLine(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal sKlp As String, Optional ByVal iQty As Integer = 0)
        ' The handler is registered before the button click, because the goods prompt is modal and
        ' the click returns only once it has closed.
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", sKlp, pb.cmdOK))
        Dim ed = DirectCast(Sel(view, BarisBaru, "NAMA"), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        Tunggu()
        ' With no quantity the row stays uncommitted, so the caller can set further cells, such as
        ' GD and MK, and commit the row itself.
        If iQty = 0 Then Return
        view.SetRowCellValue(view.FocusedRowHandle, "QTY", iQty)
        view.UpdateCurrentRow()
    End Sub

    <Test>
    Public Sub ASaleIsCostedAtWhatItsGoodsWereBoughtFor()
        Dim p = Menu(Of frmPembelian)("T3")
        App.Click(p.cmdTambah)
        App.TypeInto(p.txtSupp, "LK1")
        App.PressKey(p.txtSupp, Keys.Enter)
        ' The purchase brings in 4 LKB at its 25,000 purchase price. This is the cost the sale
        ' below is charged.
        NewLine(p.GridView1, "LKB", 4)
        App.Click(p.cmdSimpan)

        Dim j = Menu(Of frmPenjualan2)("T5")
        App.Click(j.cmdTambah)
        Dim sFaktur = j.txtFaktur.Text
        App.TypeInto(j.txtPelanggan, "LKC")
        App.PressKey(j.txtPelanggan, Keys.Enter)
        App.TypeInto(j.txtSalesman, "LKS")
        App.PressKey(j.txtSalesman, Keys.Enter)
        NewLine(j.GridView1, "LKB", 2)
        App.Click(j.cmdSimpan)
        ' Two LKB sold at 40,000 give a total of 80,000 and a cost of 2 × 25,000 = 50,000. The
        ' failure text lists every message shown, to explain a wrong value.
        Assert.That(Nilai("SELECT CONCAT(QTY,'/',TOTAL,'/',HPP) FROM TJUALB WHERE NO_FAKTUR=@p0", sFaktur), [Is].EqualTo("2/80000/50000"), String.Join(" | ", d.Messages))

        Dim r = Menu(Of frmLapLabaRugi)("L18A")
        App.Click(r.SimpleButton1)
        App.WaitFor(Function() App.FindForm(Of frmReportRibbon)(), "the report preview")
        ' The profit-and-loss grand total line shows 80,000 in sales and 50,000 in cost, and ends
        ' with the difference of 30,000.
        Assert.That(Reports.LineOf(Pratinjau(), "Grand Total"), [Does].Contain("80,000").And.Contain("50,000").And.EndWith("30,000"), Pratinjau())
    End Sub

    <Test>
    Public Sub AnAdjustmentThatTakesASerialOutLowersTheStock()
        Dim f = Menu(Of frmAdjustmentStock)("T20")
        App.Click(f.cmdTambah)
        App.PressKey(f.dtTgl, Keys.Enter)
        ' The serial entry's typing is posted with BeginInvoke so that it runs inside the entry's
        ' own modal loop. Closing it then returns control to the adjustment form.
        d.OnDialog(Of frmNewSN)(Sub(sn) sn.BeginInvoke(Sub()
                                                          App.TypeInto(sn.txtSerial, "35LK0000000001")
                                                          App.PressKey(sn.txtSerial, Keys.Enter)
                                                          sn.cmdClose.PerformClick()
                                                      End Sub))
        ' No quantity is given: a serial-tracked line takes its quantity from the serials, and its
        ' GD and MK are set below before the row is committed.
        NewLine(f.GridView1, "LKH")
        f.GridView1.SetRowCellValue(BarisBaru, "GD", "LKG")
        f.GridView1.SetRowCellValue(BarisBaru, "MK", "KELUAR")
        f.GridView1.UpdateCurrentRow()
        Tunggu()
        App.Click(f.cmdSimpan)
        Assert.That(Nilai("SELECT MK FROM STATUS_SN WHERE SN='35LK0000000001'"), [Is].EqualTo("K"), String.Join(" | ", d.Messages))
        ' The two opening serials leave one phone in LKG once one is taken out.
        Assert.That(Nilai("SELECT STOCK FROM MGUDANGDETIL WHERE KLP='LKH' AND KODE='00001' AND GD='LKG'"), [Is].EqualTo(1))
        ' SISA_T2 stays 0 on the KELUAR line, as the assertion's message puts it.
        Assert.That(Nilai("SELECT IFNULL(SISA_T2,0) FROM TADJUSTMENTSTOCKB WHERE KLP='LKH' AND MK='KELUAR'"), [Is].EqualTo(0), "an outgoing line is no cost layer")
    End Sub

    <Test>
    Public Sub ADocumentLockedInLockTransaksiIsEditedOnlyOnceUnlocked()
        ' The purchase is inserted directly, so that Lock Transaksi has a document to lock.
        ExecuteSQLParam("INSERT INTO TBELIA (NO_FAKTUR,REF,TGL,TGL2,JTGL,TERM,SUPP,CABANG) VALUES ('LK-BELI-1','',NOW(),NOW(),NOW(),0,'LK1','00')")
        Dim l = Menu(Of frmLockTransaksi)("BarButtonItem67")
        ' CheckEdit0 followed by SimpleButton1 locks the documents, so the purchase below is
        ' opened under the lock.
        App.Click(l.CheckEdit0)
        App.Click(l.SimpleButton1)

        Dim p = Menu(Of frmPembelian)("T3")
        Tunggu()
        ' The prompt handler is registered before cmdTabel, because the click waits on the modal
        ' prompt.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "LK-BELI-1"))
        App.Click(p.cmdTabel)
        ' The authorisation handler clicks SimpleButton1, and the purchase stays out of edit mode,
        ' which the disabled cmdSimpan below shows.
        d.OnDialog(Of frmAuthorized)(Sub(a) App.Click(a.SimpleButton1))
        App.Click(p.cmdUbah)
        ' Exactly one authorisation was answered: the locked purchase asked for it once.
        Assert.That(d.Answered.OfType(Of frmAuthorized)().Count(), [Is].EqualTo(1), "a locked purchase wants an authorisation")
        Assert.That(p.cmdSimpan.Enabled, [Is].False)

        ' SimpleButton3 on the still-open lock form lifts the lock. The next edit then opens
        ' without a new authorisation, so the count stays 1.
        App.Click(l.SimpleButton3)
        App.Click(p.cmdUbah)
        Assert.That(d.Answered.OfType(Of frmAuthorized)().Count(), [Is].EqualTo(1))
        Assert.That(p.cmdSimpan.Enabled, [Is].True, String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub ADocumentNumberWithAnApostropheIsLockedAndSeenLocked()
        ' The document number contains an apostrophe. The LOCKED row must be written and found
        ' with it intact; in the SQL below the apostrophe is doubled.
        ModuleProject.LOCKED(ModuleProject.eJTrans.FixedAsset, "FA-O'NEIL")
        Assert.That(Nilai("SELECT COUNT(*) FROM LOCKED WHERE BUKTI='FA-O''NEIL'"), [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' Giving the row to another user turns it into a lock held by someone else. bFakturLocked
        ' then reports it, and its message names that user.
        ExecuteSQLParam("UPDATE LOCKED SET USERNAME='LAIN' WHERE BUKTI='FA-O''NEIL'")
        Assert.That(ModuleProject.bFakturLocked(ModuleProject.eJTrans.FixedAsset, "FA-O'NEIL"), [Is].True, "another user holds it")
        Assert.That(d.LastMessage, [Does].EndWith("sedang di buka oleh LAIN"))
        ' The row is removed so that the number is not left locked for later runs.
        ExecuteSQLParam("DELETE FROM LOCKED WHERE BUKTI='FA-O''NEIL'")
    End Sub

    <Test>
    Public Sub ALedgerCashReceiptIsPrintedEditedAndDeletedWithoutAnError()
        Dim f = Menu(Of frmKasMasukGL)("BarButtonItem212")
        ' The receipt is inserted directly in branch 00 with one 150,000 line, so it can be looked
        ' up, printed, edited and deleted.
        ExecuteSQLParam("INSERT INTO TKASA (CABANG,JKAS,NO_FAKTUR,REF,TGL,TIPE_BAYAR,PERKIRAAN,USER_TERIMA,ICETAK,INPOS) VALUES ('00','M','LK-KM-1','SETOR',NOW(),'LT','','',0,'')")
        ExecuteSQLParam("INSERT INTO TKASB (NO_FAKTUR,PERKIRAAN,KET,BAGIAN,NAMA_BAGIAN,JUMLAH,INPOS) VALUES ('LK-KM-1','41010000','Setoran LK','','',150000,'')")
        Tunggu()
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "LK-KM-1"))
        App.Click(f.cmdTabel)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' The printed payment form carries the receipt's number and its 150,000 amount.
        Assert.That(Cetakan("FPembayaran"), [Does].Contain("LK-KM-1").And.Contain("150,000"))
        App.Click(f.cmdUbah)
        Assert.That(f.cmdSimpan.Enabled, [Is].True)
        f.GridView1.FocusedRowHandle = 0
        ' The Yes is queued before the Delete key, because the key raises a confirmation for the
        ' focused line.
        d.Answer(DialogResult.Yes)
        App.PressKey(f.grdGrid, Keys.Delete)
        App.Click(f.cmdSimpan)
        ' Deleting the receipt asks two questions, and both get Yes.
        d.Answer(DialogResult.Yes, DialogResult.Yes)
        App.Click(f.cmdHapus)
        Assert.That(Nilai("SELECT COUNT(*) FROM TKASA WHERE NO_FAKTUR='LK-KM-1'"), [Is].EqualTo(0), String.Join(" | ", d.Messages))
        ' The three confirmations match in any order, one from the line's deletion and two from
        ' the receipt's. No other message, such as an error, appeared.
        Assert.That(d.Messages, [Is].EquivalentTo({"Apakah anda yakin ingin menghapus perkiraan ini?", "NO_FAKTUR 'LK-KM-1' akan di hapus?", "Anda yakin ingin menghapus data di atas?"}))
    End Sub
End Class
