' Saves purchases, payments, receipts, down payments and a stock count through the program's own
' forms, then queries the database to check what the save left behind. Each test inserts the rows
' it needs and opens its form from a menu item. It scripts the clicks and keys, and registers
' handlers on the current Dialogs before the action that shows a prompt or detail form. Every test
' gets a new Dialogs, disposed after the open windows are closed. BayarHutangAwal holds the shared
' steps for adding one payment line that pays a supplier's opening invoice.
Imports QuaviFen

''' <summary>Figures that a saved entry leaves behind: the supplier's payable, a payment type's code and balance, scanned serials.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PayableEntryTests
    ''' <summary>
    ''' The current test's Dialogs. Its Messages are joined into the assertion texts, so a failing
    ''' save shows what the program said.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub MasterData()
        ' Runs once per fixture. INSERT IGNORE keeps the run going when E9 already exists, and the
        ' stock count test types E9 as its warehouse.
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA,TIPE) VALUES ('E9','00','Gudang PE','0')")
        ExecuteSQLParam("UPDATE MSYSTEM SET GD1='E9',GD2='E9'")
    End Sub

    <SetUp>
    Public Sub Buka()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        TutupJendela()
        d.Dispose()
    End Sub

    <Test>
    Public Sub TheSuppliersPayableEqualsTheSavedInvoice()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF,TERM,HUTANG) VALUES ('PE1','Supplier PE','Jl. PE',1,30,1)")
        ' HBELI 52750 gives the line a purchase price, so the saved NETTO can pass the
        ' greater-than-zero check.
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,HBELI,AKTIF) VALUES ('PEA','00001','Charger PE','','2','PCS',52750,1)")
        Dim p = Menu(Of frmPembelian)("T3")
        App.Click(p.cmdTambah)
        App.TypeInto(p.txtSupp, "PE1")
        App.PressKey(p.txtSupp, Keys.Enter)
        ' Registered before the button click that opens the item prompt. It picks the row whose
        ' KLP is PEA and confirms.
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", "PEA", pb.cmdOK))
        ' The new row's NAMA cell editor; clicking its first button opens frmPromptBarang.
        Dim ed = DirectCast(Sel(p.GridView1, BarisBaru, "NAMA"), DevExpress.XtraEditors.ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        Tunggu()
        ' Commits the new row to the grid's data before Simpan, so the save includes the line.
        p.GridView1.UpdateCurrentRow()
        App.Click(p.cmdSimpan)
        Dim dNetto = Nilai("SELECT NETTO FROM TBELIA WHERE NO_FAKTUR=@p0", p.txtFaktur.Text)
        ' NETTO above zero shows the invoice row was saved; the next check compares the supplier's
        ' payable with that same value.
        Assert.That(dNetto, [Is].GreaterThan(0), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT SALDO_HUTANG FROM MSUPPLIER WHERE KODE='PE1'"), [Is].EqualTo(dNetto))
    End Sub

    <Test>
    Public Sub ADownPaymentReceivedIntoAThreeLetterPaymentTypeKeepsIt()
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AKTIF,TIPE) VALUES ('PE1','Pelanggan PE','Jl. PE',1,'1')")
        ' U8 is the down payment's own type, and KAS is the three-letter type it is received into,
        ' the case the test name describes.
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('KAS','Kas PE','1'),('U8','Uang Muka PE','6')")
        Dim f = Menu(Of frmUangMukaJual)("BarButtonItem107")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, "PE1")
        App.TypeInto(f.txtTipeBayar, "U8")
        ' Answers the prompt that Enter on txtTipeBayar2 opens by picking KAS.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "KAS"))
        App.PressKey(f.txtTipeBayar2, Keys.Enter)
        App.TypeInto(f.txtSaldo, "150000")
        App.Click(f.cmdSimpan)
        ' The full three-letter code must come back from TIPE_BAYAR2.
        Assert.That(Nilai("SELECT TIPE_BAYAR2 FROM TUMJUAL WHERE NO_FAKTUR=@p0", f.txtFaktur.Text), [Is].EqualTo("KAS"), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub ADownPaymentPickedIntoASupplierPaymentKeepsItsPaymentTypeAndPrints()
        Dim sFolder As String = FolderCetak
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF,TERM,HUTANG) VALUES ('PE2','Supplier PE2','Jl. PE',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('U8','Uang Muka PE','6')")
        ' An opening payable of 300,000 for PE2 and a 200,000 down payment of type U8, which the
        ' line below uses in full.
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,SALDO) VALUES ('PE-AWAL-1','00',CURDATE(),CURDATE(),'PE2',300000)")
        ExecuteSQLParam("INSERT INTO TUMBELI (NO_FAKTUR,CABANG,TGL,SUPP,TIPE_BAYAR,NILAI) VALUES ('DP-2026/12-000001','00',CURDATE(),'PE2','U8',200000)")
        Dim p = BayarHutangAwal("PE2", "PE-AWAL-1", Sub(pd)
                                                        ' Queued inside the detail handler, so it answers
                                                        ' the prompt opened by F1 on txtFakturUM with the
                                                        ' down payment's number.
                                                        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", "DP-2026/12-000001"))
                                                        App.PressKey(pd.txtFakturUM, Keys.F1)
                                                        App.TypeInto(pd.txtBayar, "200000")
                                                    End Sub)
        App.Click(p.cmdSimpan)
        ' The line that uses the down payment must carry U8, its type, as TIPE_BAYAR.
        Assert.That(Nilai("SELECT TIPE_BAYAR FROM TPEMBAYARANB WHERE UANG_MUKA='DP-2026/12-000001'"), [Is].EqualTo("U8"), String.Join(" | ", d.Messages))
        App.Click(p.cmdCetak)
        ' The printed slip must name the opening invoice the line pays.
        App.Click(p.SimpleButton2)
        Assert.That(Cetakan("FPembayaran"), [Does].Contain("PE-AWAL-1"))
    End Sub

    <Test>
    Public Sub ABankPickedWithThePaymentTypesButtonPaysASupplierAtTheFirstSimpan()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF,TERM,HUTANG) VALUES ('PE3','Supplier PE3','Jl. PE',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('B1','BANK BCA','2')")
        ' Gives bank B1 a deposit of 9,600,000 in TKAS and TKASDETIL, above the 1,000,000 the line
        ' pays.
        ExecuteSQLParam("INSERT INTO TKAS (JFORM,NO_FAKTUR,TGL,TIPE_BAYAR,NILAI) VALUES ('1','PE-BANK-1',NOW(),'B1',9600000)")
        ExecuteSQLParam("INSERT INTO TKASDETIL (JFORM,NO_FAKTUR,PERINCIAN,NILAI,TGL_INPUT) VALUES ('1','PE-BANK-1','Setoran',9600000,NOW())")
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,SALDO) VALUES ('PE-AWAL-3','00',CURDATE(),CURDATE(),'PE3',1500000)")
        BayarHutangAwal("PE3", "PE-AWAL-3", Sub(pd)
                                                d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "B1"))
                                                ' The first Button inside txtTipeBayar opens the
                                                ' payment-type prompt, which the handler above
                                                ' answers with B1.
                                                App.Click(pd.txtTipeBayar.Controls.OfType(Of Button)().First())
                                                App.TypeInto(pd.txtBayar, "1000000")
                                            End Sub)
        ' No further Simpan on the payment form: the line must exist after the one save inside the
        ' detail form.
        Assert.That(Nilai("SELECT BAYAR FROM TPEMBAYARANB WHERE NO_FAKTUR='PE-AWAL-3' AND TIPE_BAYAR='B1'"), [Is].EqualTo(1000000), String.Join(" | ", d.Messages))
    End Sub

    ''' <summary>
    ''' KEUANGAN > Hutang > Pembayaran from the menu: a new payment whose line pays the supplier's opening
    ''' invoice, picked with F1, the rest of the line filled by isi and saved in frmPembayaranDetil; returns the
    ''' payment form with the line in its grid.
    ''' </summary>
    Private Function BayarHutangAwal(ByVal sSupp As String, ByVal sFaktur As String, ByVal isi As Action(Of frmPembayaranDetil)) As frmPembayaran
        Dim p = Menu(Of frmPembayaran)("T12")
        App.Click(p.cmdTambah)
        ' Simpan on the fresh payment runs before any line is added.
        App.Click(p.cmdSimpan)
        ' Both handlers are queued before the line is started below, so they answer the invoice
        ' prompt and the detail form in turn.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sFaktur))
        d.OnDialog(Of frmPembayaranDetil)(Sub(pd)
                                               App.TypeInto(pd.txtSupp, sSupp)
                                               App.PressKey(pd.txtFaktur, Keys.F1)
                                               isi(pd)
                                               App.Click(pd.cmdSimpan)
                                               ' Keluar only when Simpan left the detail form open.
                                               If pd.Visible Then App.Click(pd.cmdKeluar)
                                           End Sub)
        ' Focusing the new row, then moving from NAMA to NO_FAKTUR, makes sure the focused column
        ' changes. That change is what brings up the detail form here, and Tunggu waits for the
        ' handlers to finish.
        p.GridView1.FocusedRowHandle = BarisBaru
        p.GridView1.FocusedColumn = p.GridView1.Columns.ColumnByFieldName("NAMA")
        p.GridView1.FocusedColumn = p.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        Return p
    End Function

    <Test>
    Public Sub TwoSerialsScannedIntoTheStockCountKeepAllTheirCharacters()
        ' Registered before the menu click because the chooser appears as the stock count form
        ' opens.
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton4))
        Dim f = Menu(Of frmStockOpname)("BarButtonItem130")
        App.Click(f.cmdTambah)
        f.cboTipeGudang.SelectedIndex = 1
        App.TypeInto(f.txtGD, "E9")
        App.PressKey(f.txtGD, Keys.Enter)
        ' Each serial is typed into the grid and confirmed with Enter in the active editor, one
        ' row per serial.
        For Each sSN In {"IMEIPE000001", "IMEIPE000002"}
            App.TypeInto(f.grdGrid, sSN)
            App.PressKey(f.GridView1.ActiveEditor, Keys.Enter)
        Next
        ' Ordered by RECNUM, so both serials must be saved in scan order and with all twelve
        ' characters.
        Assert.That(Baris("SELECT SN FROM TSTOCKOPNAMEC WHERE NO_FAKTUR=@p0 ORDER BY RECNUM", f.txtFaktur.Text).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()),
                    [Is].EqualTo({"IMEIPE000001", "IMEIPE000002"}), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub ADownPaymentTakenIntoAReceiptLineIsNumberedUnderItsPaymentType()
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AKTIF,TIPE) VALUES ('PE4','Pelanggan PE4','Jl. PE',1,'1')")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('U9','Uang Muka PE9','6')")
        ExecuteSQLParam("INSERT INTO TPIUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,PELANGGAN,SALDO) VALUES ('PE-AWAL-4','00',CURDATE(),CURDATE(),'PE4',300000)")
        ExecuteSQLParam("INSERT INTO TUMJUAL (NO_FAKTUR,CABANG,TGL,PELANGGAN,TIPE_BAYAR,NILAI) VALUES ('DJ-PE-4','00',CURDATE(),'PE4','U9',200000)")
        Dim f = Menu(Of frmPenerimaan)("T15")
        ' Inserted after the form opens. The assertion compares the line's INPOS_TB with the
        ' highest URUT for U9, so the number must come from this series.
        ExecuteSQLParam("INSERT INTO INPOS_TB (BATAS,URUT) VALUES ('U9','2000010007')")
        App.Click(f.cmdTambah)
        App.Click(f.cmdSimpan)
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", "PE-AWAL-4"))
        d.OnDialog(Of frmPenerimaanDetil)(Sub(pd)
                                              App.TypeInto(pd.txtPelanggan, "PE4")
                                              App.PressKey(pd.txtFaktur, Keys.F1)
                                              ' Nested inside the detail handler, so it answers
                                              ' the prompt opened by F1 on txtFakturUM.
                                              d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", "DJ-PE-4"))
                                              App.PressKey(pd.txtFakturUM, Keys.F1)
                                              App.TypeInto(pd.txtBayar, "200000")
                                              App.Click(pd.cmdSimpan)
                                              If pd.Visible Then App.Click(pd.cmdKeluar)
                                          End Sub)
        f.GridView1.FocusedRowHandle = BarisBaru
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NAMA")
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        Assert.That(Nilai("SELECT INPOS_TB FROM TPENERIMAANB WHERE UANG_MUKA='DJ-PE-4'"), [Is].EqualTo(Nilai("SELECT MAX(URUT) FROM INPOS_TB WHERE BATAS='U9'")), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub AnInvoiceNumberTypedIntoAReceiptLineBringsItsBalance()
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AKTIF,TIPE) VALUES ('PE6','Pelanggan PE6','Jl. PE',1,'1')")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('KAS','Kas PE','1')")
        ExecuteSQLParam("INSERT INTO TPIUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,PELANGGAN,SALDO) VALUES ('PE-AWAL-6','00',CURDATE(),CURDATE(),'PE6',300000)")
        Dim f = Menu(Of frmPenerimaan)("T15")
        App.Click(f.cmdTambah)
        App.Click(f.cmdSimpan)
        d.OnDialog(Of frmPenerimaanDetil)(Sub(pd)
                                              App.TypeInto(pd.txtPelanggan, "PE6")
                                              ' The invoice number is typed and confirmed with
                                              ' Enter instead of picked with F1.
                                              App.TypeInto(pd.txtFaktur, "PE-AWAL-6")
                                              App.PressKey(pd.txtFaktur, Keys.Enter)
                                              App.TypeInto(pd.txtTipeBayar, "KAS")
                                              App.TypeInto(pd.txtBayar, "100000")
                                              App.Click(pd.cmdSimpan)
                                              If pd.Visible Then App.Click(pd.cmdKeluar)
                                          End Sub)
        f.GridView1.FocusedRowHandle = BarisBaru
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NAMA")
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        ' 300,000 is the opening invoice's SALDO, which the line must bring along.
        Assert.That(Nilai("SELECT SALDO_PIUTANG FROM TPENERIMAANB WHERE NO_FAKTUR='PE-AWAL-6'"), [Is].EqualTo(300000), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub ALineOpenedWithF1OnANewPaymentFindsItsHeaderSaved()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AKTIF,TERM,HUTANG) VALUES ('PE5','Supplier PE5','Jl. PE',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('B5','BANK PE5','2')")
        ExecuteSQLParam("INSERT INTO TKAS (JFORM,NO_FAKTUR,TGL,TIPE_BAYAR,NILAI) VALUES ('1','PE-BANK-5',NOW(),'B5',500000)")
        ExecuteSQLParam("INSERT INTO TKASDETIL (JFORM,NO_FAKTUR,PERINCIAN,NILAI,TGL_INPUT) VALUES ('1','PE-BANK-5','Setoran',500000,NOW())")
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,SALDO) VALUES ('PE-AWAL-5','00',CURDATE(),CURDATE(),'PE5',300000)")
        Dim p = Menu(Of frmPembayaran)("T12")
        ' Unlike BayarHutangAwal, there is no Simpan before the line, so the header is not saved
        ' beforehand.
        App.Click(p.cmdTambah)
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", "PE-AWAL-5"))
        d.OnDialog(Of frmPembayaranDetil)(Sub(pd)
                                               App.TypeInto(pd.txtSupp, "PE5")
                                               App.PressKey(pd.txtFaktur, Keys.F1)
                                               App.TypeInto(pd.txtTipeBayar, "B5")
                                               App.TypeInto(pd.txtBayar, "100000")
                                               App.Click(pd.cmdSimpan)
                                               If pd.Visible Then App.Click(pd.cmdKeluar)
                                           End Sub)
        ' F1 on the new row's NAMA cell opens the line through the handlers above.
        App.PressKey(Sel(p.GridView1, BarisBaru, "NAMA"), Keys.F1)
        Tunggu()
        Assert.That(Nilai("SELECT COUNT(*) FROM TPEMBAYARANB WHERE NO_FAKTUR='PE-AWAL-5'"), [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' The voucher shown on the form must have exactly one header row for its single line.
        Assert.That(Nilai("SELECT COUNT(*) FROM TPEMBAYARANA WHERE VOUCHER=@p0", p.txtVoucher.Text), [Is].EqualTo(1), "the line's voucher has its header")
    End Sub

    <Test>
    Public Sub TheOnlyLineOfAPaymentIsDeletedAndThenThePayment()
        ExecuteSQLParam("INSERT INTO TPEMBAYARANA (VOUCHER,CABANG,TGL) VALUES ('PY-DEL-1','00',NOW())")
        ExecuteSQLParam("INSERT INTO TPEMBAYARANB (VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,BAYAR) VALUES ('PY-DEL-1','PE5','Supplier PE5','PE-DEL-1',NOW(),'B5',300000,100000)")
        Dim p = Menu(Of frmPembayaran)("T12")
        ' Answers the prompt that cmdTabel opens by picking voucher PY-DEL-1.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "PY-DEL-1"))
        App.Click(p.cmdTabel)
        p.GridView1.FocusedRowHandle = 0
        ' One Yes for deleting the only line, then two Yes answers for cmdHapus on the payment.
        d.Answer(DialogResult.Yes)
        App.PressKey(p.grdGrid, Keys.Delete)
        d.Answer(DialogResult.Yes, DialogResult.Yes)
        App.Click(p.cmdHapus)
        Assert.That(Nilai("SELECT COUNT(*) FROM TPEMBAYARANA WHERE VOUCHER='PY-DEL-1'"), [Is].EqualTo(0), String.Join(" | ", d.Messages))
    End Sub
End Class
