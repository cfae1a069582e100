''' <summary>Cash, bank and the general ledger, as the users work them from the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class FinanceTests
    ''' <summary>
    ''' The running test's Dialogs is made in the SetUp and disposed in the TearDown, so an
    ''' exception thrown inside a dialog handler is rethrown for that test.
    ''' </summary>
    Private d As Dialogs

    ''' <summary>
    ''' Runs once before the fixture's tests. It seeds the payment types Y1 and Y2, supplier FN1,
    ''' the opening payable AP-FN-1 of 400,000 with 150,000 paid from Y1, and 1,000,000 held in Y2,
    ''' and then calls App.Start.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Data()
        ' INSERT IGNORE leaves rows that already exist, so a rerun against the same database keeps
        ' these codes without a duplicate-key error.
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('Y1','Kas FN','1'),('Y2','Bank FN','2')")
        ' AC_KAS 11010000 on Y1 is the account that the ledger cash receipt test expects in the
        ' TKASA header once Y1 is chosen.
        ExecuteSQLParam("UPDATE MTIPEBAYAR SET AC_KAS='11010000' WHERE KODE='Y1'")
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AL2,TELP,FAX,AKTIF,TERM,HUTANG,AC_HUTANG) VALUES ('FN1','Supplier FN','','','','',1,30,1,'32010000')")
        ' An opening payable of FN1, partly paid from cash (as the payables part writes them).
        ExecuteSQLParam("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,TGL,SUPP,SALDO) VALUES ('AP-FN-1',NOW(),'FN1',400000)")
        ExecuteSQLParam("INSERT INTO TPEMBAYARANA (VOUCHER,TGL) VALUES ('PV-FN-1',NOW())")
        ' Paying 150,000 of AP-FN-1's 400,000 from Y1 gives the figures the debt history test
        ' expects: 150,000 paid and 400,000 - 150,000 = 250,000 left.
        ExecuteSQLParam("INSERT INTO TPEMBAYARANB (VOUCHER,SUPP,NAMA,NO_FAKTUR,TIPE_BAYAR,SALDO_HUTANG,DISC,BAYAR,BIAYA) VALUES ('PV-FN-1','FN1','Supplier FN','AP-FN-1','Y1',400000,0,150000,0)")
        ' What the bank holds before the payments are made from it.
        ExecuteSQLParam("INSERT INTO TKAS (JFORM,NO_FAKTUR,TGL,TIPE_BAYAR,NILAI) VALUES ('1','FN-BANK-AWAL',NOW(),'Y2',1000000)")
        ' The TKAS header and its TKASDETIL line share JFORM '1' and NO_FAKTUR; their 1,000,000 is
        ' Y2's balance, which later tests pay and transfer from.
        ExecuteSQLParam("INSERT INTO TKASDETIL (JFORM,NO_FAKTUR,PERINCIAN,NILAI,TGL_INPUT) VALUES ('1','FN-BANK-AWAL','Modal',1000000,NOW())")
        Dim x = FolderCetak
        App.Start()
    End Sub

    <SetUp>
    Public Sub Buka()
        ' Each test gets a fresh Dialogs, which becomes Dialogs.Current and starts its 50 ms timer
        ' on the test thread.
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        ' Windows are closed while this test's Dialogs still answers boxes. Dispose then stops it
        ' and rethrows the first exception a handler threw.
        TutupJendela()
        d.Dispose()
    End Sub

    ''' <summary>Adds one line to the cash voucher whose line entry (frmKasInputGrid) opens next.</summary>
    Private Sub Perincian(ByVal sKet As String, ByVal dNilai As Double)
        ' Dialogs sees a dialog that shows again only once it has seen it closed.
        Tunggu()
        ' The handler fills the description and amount, clicks SimpleButton1 and closes the form.
        ' Dialogs runs it from the message loop once the form shows modally, so boxes opened by
        ' the click are answered too.
        d.OnDialog(Of frmKasInputGrid)(Sub(g)
                                           App.TypeInto(g.txtKet, sKet)
                                           App.TypeInto(g.txtNilai, dNilai.ToString())
                                           App.Click(g.SimpleButton1)
                                           g.Close()
                                       End Sub)
    End Sub

    <Test>
    Public Sub CashReceiptIsSavedWithItsLinesAndPrinted()
        Dim f = Menu(Of frmKasMasuk)("T23")
        ' Y1's balance is read before the receipt, so that after saving it must equal this value
        ' plus 2,500,000.
        Dim dKas = GetSaldoTipeBayar("Y1")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtRef, "SETORAN FN")
        App.TypeInto(f.txtTipeBayar, "Y1")
        App.Click(f.cmdSimpan)
        ' Saving with no line is expected to be refused with this exact text.
        Assert.That(d.LastMessage, [Is].EqualTo("Isi data perincian dahulu"))

        ' This call only registers the handler. The line entry is answered when SimpleButton1
        ' opens it, after which the voucher is saved.
        Perincian("Setoran modal", 2500000)
        App.Click(f.SimpleButton1)
        App.Click(f.cmdSimpan)
        ' The voucher number is passed as @p0, and exactly one TKAS row with JFORM '1' carrying
        ' 2,500,000 is expected.
        Dim b = Baris("SELECT REF,TIPE_BAYAR,NILAI FROM TKAS WHERE JFORM='1' AND NO_FAKTUR=@p0", f.txtFaktur.Text)
        ' Joining every recorded message into the failure text shows which box, if any, stopped
        ' the save.
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("NILAI"), [Is].EqualTo(2500000))
        Assert.That(GetSaldoTipeBayar("Y1"), [Is].EqualTo(dKas + 2500000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton6)
        ' The printed output must contain the voucher number, the title, the line's text and the
        ' amount with thousands separators, as 2,500,000.
        Assert.That(Cetakan("FKas"), [Does].Contain(f.txtFaktur.Text).And.Contain("BUKTI PEMASUKAN KAS").And.Contain("Setoran modal").And.Contain("2,500,000"))
    End Sub

    <Test>
    Public Sub CashReceiptIsDeletedOnlyByALevelTheSettingsName()
        Dim f = Menu(Of frmKasMasuk)("T23")
        Dim dKas = GetSaldoTipeBayar("Y1")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtTipeBayar, "Y1")
        Perincian("Setoran salah", 700000)
        App.Click(f.SimpleButton1)
        App.Click(f.cmdSimpan)
        Dim sFaktur = f.txtFaktur.Text
        Tunggu()
        ' cmdTabel opens a frmPrompt, and the handler picks the row whose NO_FAKTUR is the voucher
        ' just saved. The form then shows its 700,000.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sFaktur))
        App.Click(f.cmdTabel)
        Assert.That(f.txtSaldo.Value, [Is].EqualTo(700000))
        Try
            ' Two Yes answers are queued for the delete's message boxes. Answers that go unused
            ' stay queued and answer later boxes of this test, in order.
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            App.Click(f.cmdHapus)
            Assert.That(d.LastMessage, [Is].EqualTo("Hanya level yang di daftarkan di parameter system yang bisa hapus data."))
            ' AUTHORIZED is set to the current user's level, iLevelUser, so the second delete is
            ' allowed. The Finally sets it to '' again even when an assertion fails.
            ExecuteSQLParam("UPDATE MSYSTEM SET AUTHORIZED=@p0", iLevelUser)
            d.Answer(DialogResult.Yes, DialogResult.Yes)
            App.Click(f.cmdHapus)
        Finally
            ExecuteSQLParam("UPDATE MSYSTEM SET AUTHORIZED=''")
        End Try
        ' After the allowed delete, no TKASDETIL line may remain for the voucher, and Y1 must be
        ' back at its balance from before the receipt.
        Assert.That(Nilai("SELECT COUNT(*) FROM TKASDETIL WHERE JFORM='1' AND NO_FAKTUR=@p0", sFaktur), [Is].EqualTo(0), String.Join(" | ", d.Messages))
        Assert.That(GetSaldoTipeBayar("Y1"), [Is].EqualTo(dKas))
    End Sub

    <Test>
    Public Sub CashPaymentTakesNoMoreThanThePaymentTypeHolds()
        Dim f = Menu(Of frmKasKeluar)("T24")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtTipeBayar, "Y2")
        ' The balance is read after Y2 is typed, and the form's shown balance must match it.
        Dim dSaldo = GetSaldoTipeBayar("Y2")
        Assert.That(f.txtSaldoTipeBayar.Value, [Is].EqualTo(dSaldo))
        ' One more than the balance is expected to be refused with the "tidak mencukupi" message
        ' naming Bank FN, and no grid row is added.
        Perincian("Sewa toko", dSaldo + 1)
        App.Click(f.SimpleButton1)
        Assert.That(d.Messages, Has.Some.StartsWith("Saldo Bank FN tidak mencukupi."))
        Assert.That(f.GridView1.RowCount, [Is].EqualTo(0))

        ' Because Dialogs skips a form it has handled until it hides, the same line entry is
        ' answered again here, this time with 300,000, which is then saved under JFORM '2'.
        Perincian("Sewa toko", 300000)
        App.Click(f.SimpleButton1)
        App.Click(f.cmdSimpan)
        Assert.That(Nilai("SELECT NILAI FROM TKAS WHERE JFORM='2' AND NO_FAKTUR=@p0", f.txtFaktur.Text), [Is].EqualTo(300000), String.Join(" | ", d.Messages))
        ' Y2's balance must fall by exactly the 300,000 paid.
        Assert.That(GetSaldoTipeBayar("Y2"), [Is].EqualTo(dSaldo - 300000))
    End Sub

    ''' <summary>Adds one account line to the ledger voucher whose line entry opens next.</summary>
    Private Sub Akun(Of T As Form)(ByVal sAkun As String, ByVal sKet As String, ByVal dJumlah As Double)
        Tunggu()
        ' Controls.Find searches nested containers by name, so one handler serves each line entry
        ' type (frmKasInput, frmJurnalUmumInput, frmNeracaSaldoInput). Indexing (0) throws when a
        ' name is missing, and Dialogs rethrows that at Dispose.
        d.OnDialog(Of T)(Sub(k)
                             App.TypeInto(k.Controls.Find("txtAccount1", True)(0), sAkun)
                             App.TypeInto(k.Controls.Find("txtKet", True)(0), sKet)
                             Dim j = k.Controls.Find("txtJumlah", True)(0)
                             App.TypeInto(j, dJumlah.ToString())
                             ' The line is submitted with Enter in the amount field before the
                             ' form is closed.
                             App.PressKey(j, Keys.Enter)
                             k.Close()
                         End Sub)
    End Sub

    <Test>
    Public Sub LedgerCashReceiptBooksItsAccountLinesAndPrints()
        Dim f = Menu(Of frmKasMasukGL)("BarButtonItem212")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtRef, "MODAL FN")
        App.TypeInto(f.txtTipeBayar, "Y1")
        ' Enter on the payment type is expected to write the TKASA header with JKAS 'M' and Y1's
        ' AC_KAS as PERKIRAAN before any line is added.
        App.PressKey(f.txtTipeBayar, Keys.Enter)
        Assert.That(Nilai("SELECT PERKIRAAN FROM TKASA WHERE NO_FAKTUR=@p0 AND JKAS='M'", f.txtFaktur.Text), [Is].EqualTo("11010000"), String.Join(" | ", d.Messages))

        Akun(Of frmKasInput)("41010000", "Setoran modal", 1500000)
        ' F1 on the PERKIRAAN cell of the new row opens the line entry that Akun registered.
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        App.Click(f.cmdSimpan)
        Dim b = Baris("SELECT PERKIRAAN,KET,JUMLAH FROM TKASB WHERE NO_FAKTUR=@p0", f.txtFaktur.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' One TKASB line of 1,500,000 on the voucher is expected.
        Assert.That(b.Rows(0)("JUMLAH"), [Is].EqualTo(1500000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' The ledger voucher prints through FPembayaran, with the account and 1,500,000 in the
        ' text.
        Assert.That(Cetakan("FPembayaran"), [Does].Contain(f.txtFaktur.Text).And.Contain("41010000").And.Contain("1,500,000"))
    End Sub

    <Test>
    Public Sub LedgerCashLineEditedOrDeletedTouchesOnlyItsOwnSubLedgerRow()
        Dim f = Menu(Of frmKasMasukGL)("BarButtonItem212")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtTipeBayar, "Y1")
        App.PressKey(f.txtTipeBayar, Keys.Enter)
        ' Two lines on one account with different sub-accounts, as the line entry books them.
        ExecuteSQLParam("INSERT IGNORE INTO MSUBPERKIRAAN (KODE,NAMA) VALUES ('SB1','Bagian satu'),('SB2','Bagian dua')")
        ' The two lines share voucher and account 41010000 and differ only in BAGIAN, SB1 or SB2.
        ' An edit or delete matched on voucher and account alone would change both TSUBPERKIRAAN
        ' rows, which the checks below would show.
        ExecuteSQLParam("INSERT INTO TKASB (NO_FAKTUR,PERKIRAAN,KET,BAGIAN,NAMA_BAGIAN,JUMLAH) VALUES (@p0,'41010000','Satu','SB1','Bagian satu',100000),(@p0,'41010000','Dua','SB2','Bagian dua',200000)", f.txtFaktur.Text)
        ExecuteSQLParam("INSERT INTO TSUBPERKIRAAN (NOBUK,PERKIRAAN,KET_BB,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES (@p0,'41010000','Satu','SB1','Bagian satu','C',0,100000),(@p0,'41010000','Dua','SB2','Bagian dua','C',0,200000)", f.txtFaktur.Text)
        ' The grid is reloaded, so it shows the rows written straight to the tables.
        f.RefreshGrid(f.txtFaktur.Text)
        Tunggu()
        ' This handler only changes the amount to 150,000 and submits with Enter; it leaves
        ' closing the form to the code under test.
        d.OnDialog(Of frmKasInput)(Sub(k)
                                       App.TypeInto(k.txtJumlah, "150000")
                                       App.PressKey(k.txtJumlah, Keys.Enter)
                                   End Sub)
        ' Grid order is not fixed, so the SB1 row's index is looked up each time it is needed.
        ' First throws when no row has BAGIAN SB1.
        Dim baris1 As Func(Of Integer) = Function() Enumerable.Range(0, f.GridView1.RowCount).First(Function(i) f.GridView1.GetRowCellValue(i, "BAGIAN").ToString = "SB1")
        App.PressKey(Sel(f.GridView1, baris1(), "PERKIRAAN"), Keys.F1)
        ' GROUP_CONCAT sorted by SUB_PERKIRAAN gives "SB1=150000,SB2=200000" when only SB1's
        ' 100,000 became 150,000 and SB2's 200,000 is untouched.
        Dim sSub As String = "SELECT GROUP_CONCAT(SUB_PERKIRAAN,'=',DEBET+KREDIT ORDER BY SUB_PERKIRAAN) FROM TSUBPERKIRAAN WHERE NOBUK=@p0"
        Assert.That(Nilai(sSub, f.txtFaktur.Text), [Is].EqualTo("SB1=150000,SB2=200000"), String.Join(" | ", d.Messages))
        f.GridView1.FocusedRowHandle = baris1()
        ' One Yes answers the delete's confirmation box. Afterwards only SB2's row may remain.
        d.Answer(DialogResult.Yes)
        App.PressKey(f.grdGrid, Keys.Delete)
        Assert.That(Nilai(sSub, f.txtFaktur.Text), [Is].EqualTo("SB2=200000"), String.Join(" | ", d.Messages))
        App.Click(f.cmdSimpan)
    End Sub

    <Test>
    Public Sub LedgerCashPaymentBooksItsAccountLines()
        Dim f = Menu(Of frmKasKeluarGL)("BarButtonItem213")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtTipeBayar, "Y1")
        App.PressKey(f.txtTipeBayar, Keys.Enter)
        Akun(Of frmKasInput)("19020100", "Sewa toko", 600000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        App.Click(f.cmdSimpan)
        ' The payment's header is expected to carry JKAS 'K', where the receipt carried 'M', and
        ' its number is expected to begin with "KC-".
        Assert.That(Nilai("SELECT JKAS FROM TKASA WHERE NO_FAKTUR=@p0", f.txtFaktur.Text), [Is].EqualTo("K"), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT SUM(JUMLAH) FROM TKASB WHERE NO_FAKTUR=@p0 AND PERKIRAAN='19020100'", f.txtFaktur.Text), [Is].EqualTo(600000))
        Assert.That(f.txtFaktur.Text, [Does].StartWith("KC-"))
    End Sub

    <Test>
    Public Sub GeneralJournalBalancesDebitAndCreditAndRefusesAHeaderAccount()
        Dim f = Menu(Of frmJurnalUmum)("BarButtonItem193")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtRef, "JURNAL FN")
        App.PressKey(f.dtTgl, Keys.Enter)
        ' 11000000 is a header account (TIPE 0): no journal line may go to it.
        Akun(Of frmJurnalUmumInput)("11000000", "Kas", 500000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        ' Has.Member needs a message whose whole text is exactly this one. No TJURNALUMUMB line
        ' may be written for the voucher.
        Assert.That(d.Messages, Has.Member("Invalid Account Jurnal"))
        Assert.That(Nilai("SELECT COUNT(*) FROM TJURNALUMUMB WHERE VOUCHER=@p0", f.txtVoucher.Text), [Is].EqualTo(0))

        Akun(Of frmJurnalUmumInput)("11010000", "Kas masuk", 500000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        ' Netto follows the running difference: 500,000 after the first line, then 0 once the
        ' 41010000 line of the same amount is added.
        Assert.That(f.txtNetto.Value, [Is].EqualTo(500000))
        Akun(Of frmJurnalUmumInput)("41010000", "Modal", 500000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        Assert.That(f.txtNetto.Value, [Is].EqualTo(0))
        App.Click(f.cmdSimpan)
        ' ORDER BY PERKIRAAN puts 11010000 first, expected as the debit ('D'), and 41010000
        ' second, expected with KREDIT 500,000.
        Dim b = Baris("SELECT DC,DEBET,KREDIT FROM TJURNALUMUMB WHERE VOUCHER=@p0 ORDER BY PERKIRAAN", f.txtVoucher.Text)
        Assert.That(b.Rows.Count, [Is].EqualTo(2), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("DC"), [Is].EqualTo("D"))
        Assert.That(b.Rows(1)("KREDIT"), [Is].EqualTo(500000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FPembayaran"), [Does].Contain(f.txtVoucher.Text).And.Contain("41010000").And.Contain("500,000"))
    End Sub

    <Test>
    Public Sub FixedAssetDepreciationRunsToAZeroBookValue()
        Dim f = Menu(Of frmFixedAsset)("BarButtonItem192")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtKodeAktiva, "FA-FN1")
        App.TypeInto(f.txtKet, "Etalase")
        App.TypeInto(f.txtACCBiaya, "19020100")
        App.TypeInto(f.txtACCAkum, "21020400")
        App.TypeInto(f.txtNilaiPerolehan, "1000000")
        App.TypeInto(f.txtBulan, "12")
        ' Enter in the book value field is expected to write the JFORM '1' header and a 12-row
        ' monthly schedule for FA-FN1.
        App.PressKey(f.txtNilaiBuku, Keys.Enter)

        Assert.That(Nilai("SELECT JFORM FROM TFIXEDULANGA WHERE KODE='FA-FN1'"), [Is].EqualTo("1"), String.Join(" | ", d.Messages))
        Dim b = Baris("SELECT BIAYA,AKUM,NILAI_BUKU FROM TFIXEDULANGB WHERE KODE='FA-FN1' ORDER BY PERIOD")
        Assert.That(b.Rows.Count, [Is].EqualTo(12))
        ' 1,000,000 over 12 months is 83,333.33 a month, checked within 0.01. The 12th row must
        ' reach 1,000,000 accumulated with a book value of exactly 0.
        Assert.That(CDbl(b.Rows(0)("BIAYA")), [Is].EqualTo(83333.33).Within(0.01))
        Assert.That(CDbl(b.Rows(11)("AKUM")), [Is].EqualTo(1000000).Within(0.01))
        Assert.That(CDbl(b.Rows(11)("NILAI_BUKU")), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub RecurringJournalSpreadsItsValueAndRefusesACodeInUse()
        Dim f = Menu(Of frmJurnalBerulang)("BarButtonItem194")
        ' The same code is entered twice, first for 12 months and then for 6. The second save must
        ' be refused and must leave the first schedule: BULAN 12 and twelve rows of 1,200,000 / 12
        ' = 100,000.
        For Each sBulan In {"12", "6"}
            App.Click(f.cmdTambah)
            App.TypeInto(f.txtKodeAktiva, "JB-FN1")
            App.TypeInto(f.txtACC_DB, "19020100")
            App.TypeInto(f.txtACC_CR, "11010000")
            App.TypeInto(f.txtNilaiPerolehan, "1200000")
            App.TypeInto(f.txtBulan, sBulan)
            App.PressKey(f.txtNilaiBuku, Keys.Enter)
            App.Click(f.cmdSimpan)
        Next
        Assert.That(d.LastMessage, [Is].EqualTo("Kode Aktiva sudah ada"))
        Assert.That(Nilai("SELECT BULAN FROM TFIXEDULANGA WHERE KODE='JB-FN1' AND JFORM='2'"), [Is].EqualTo(12))
        Assert.That(Nilai("SELECT COUNT(*) FROM TFIXEDULANGB WHERE KODE='JB-FN1' AND BIAYA=100000"), [Is].EqualTo(12))
    End Sub

    <Test>
    Public Sub RecurringJournalClosedEarlyTrimsOnlyItsOwnSchedule()
        ' A row of another code, two years ahead. Closing JB-FN2 early must trim only JB-FN2's
        ' schedule, so this code must still have one row.
        ExecuteSQLParam("INSERT INTO TFIXEDULANGB (KODE,PERIOD,BIAYA) VALUES ('JB-FN-LAIN',DATE_ADD(NOW(),INTERVAL 2 YEAR),50000)")
        Dim f = Menu(Of frmJurnalBerulang)("BarButtonItem194")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtKodeAktiva, "JB-FN2")
        App.TypeInto(f.txtACC_DB, "19020100")
        App.TypeInto(f.txtACC_CR, "11010000")
        App.TypeInto(f.txtNilaiPerolehan, "1200000")
        App.TypeInto(f.txtBulan, "12")
        App.Click(f.chkTglJual)
        ' The sale date is set two months after the start date. The schedule is then expected to
        ' keep between 1 and 11 of its 12 months, not an exact count.
        f.dtTglJual.DateTime = f.dtDari.DateTime.AddMonths(2)
        App.PressKey(f.txtNilaiBuku, Keys.Enter)
        Assert.That(Nilai("SELECT COUNT(*) FROM TFIXEDULANGB WHERE KODE='JB-FN2'"), [Is].InRange(1, 11), String.Join(" | ", d.Messages))
        Assert.That(Nilai("SELECT COUNT(*) FROM TFIXEDULANGB WHERE KODE='JB-FN-LAIN'"), [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub TrialBalanceOpeningLinesKeepDebitAndCreditEven()
        Dim f = Menu(Of frmNeracaSaldo)("BarButtonItem191")
        ' Netto is read first, since the table may already hold opening lines. The debit line must
        ' raise it by 2,000,000 and the credit line must bring it back.
        Dim dNetto = f.txtNetto.Value
        Akun(Of frmNeracaSaldoInput)("11010000", "Saldo awal kas", 2000000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        Assert.That(f.txtNetto.Value, [Is].EqualTo(dNetto + 2000000), String.Join(" | ", d.Messages))
        Akun(Of frmNeracaSaldoInput)("41010000", "Saldo awal modal", 2000000)
        App.PressKey(Sel(f.GridView1, BarisBaru, "PERKIRAAN"), Keys.F1)
        Assert.That(f.txtNetto.Value, [Is].EqualTo(dNetto))
        ' KET_BB picks this test's row among any other opening lines on 41010000.
        Assert.That(Nilai("SELECT KREDIT FROM TNERACASALDO WHERE PERKIRAAN='41010000' AND KET_BB='Saldo awal modal'"), [Is].EqualTo(2000000))
    End Sub

    <Test>
    Public Sub LedgerPostingBooksTheOpeningPayable()
        ' A sales return priced like no sale line: the cost recount that the posting runs first
        ' takes its cost from the customer's last sale of the item (2 at 60,000 each).
        ExecuteSQLParam("INSERT INTO MBARANG (KLP,KODE,NAMA,TRACKING,SATUAN,AKTIF) VALUES ('FNK','F0001','Charger FN','2','PCS',1)")
        ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,CABANG,SUPP) VALUES ('FN-AW-1',NOW() - INTERVAL 3 DAY,'00','FN1')")
        ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,NILAI_DISC,TOTAL,SISA_T2,INPOS) VALUES ('FN-AW-1','FNK','F0001',2,'Charger FN','FG',10,60000,0,600000,10,'2000020001')")
        ExecuteSQLParam("INSERT INTO TJUALA (NO_FAKTUR,TGL,PELANGGAN) VALUES ('FN-J-1',NOW() - INTERVAL 2 DAY,'FNC')")
        ExecuteSQLParam("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,INPOS) VALUES ('FN-J-1','FNK','F0001',2,'Charger FN','FG',2,100000,200000,'2001020001')")
        ExecuteSQLParam("INSERT INTO TRETURJUALA (NO_FAKTUR,TGL,PELANGGAN) VALUES ('FN-R-1',NOW() - INTERVAL 1 DAY,'FNC')")
        ' The return is priced at 95,000 where the sale line used 100,000, so no sale line matches
        ' its price.
        ExecuteSQLParam("INSERT INTO TRETURJUALB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,INPOS) VALUES ('FN-R-1','FNK','F0001',2,'Charger FN','FG',1,95000,95000,'2002020001')")
        Dim f = Menu(Of frmPostingGL)("BarButtonItem207")
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Posting selesai."))
        ' The recount is expected to set the return line's HPP to 60,000.
        Assert.That(Nilai("SELECT HPP FROM TRETURJUALB WHERE NO_FAKTUR='FN-R-1'"), [Is].EqualTo(60000), String.Join(" | ", d.Messages))
        ' The opening payable from the set-up must be posted as a single 'A1' row under branch
        ' '001' crediting its full 400,000.
        Dim b = Baris("SELECT CABANG,DEBET,KREDIT FROM TNERACATRADING WHERE NOBUK='AP-FN-1' AND ID_TRANSAKSI='A1'")
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("CABANG"), [Is].EqualTo("001"))
        Assert.That(b.Rows(0)("KREDIT"), [Is].EqualTo(400000))
    End Sub

    <Test>
    Public Sub GeneratedPaymentSettlesACashPurchaseAndNeedsAPaymentType()
        ' A purchase with TERM 0 and NETTO 750,000. Generating without a purchase payment type is
        ' refused; once Y1 is given, one payment line must settle the whole 750,000.
        ExecuteSQLParam("INSERT INTO TBELIA (NO_FAKTUR,TGL,SUPP,TERM,NETTO) VALUES ('PI-FN-1',NOW(),'FN1',0,750000)")
        Dim f = Menu(Of frmGenerateKeuangan)("T26")
        App.Click(f.CheckEdit0)
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Tipe Bayar Pembelian tidak boleh kosong"))

        App.TypeInto(f.txtTipeBayar1, "Y1")
        App.Click(f.SimpleButton1)
        Dim b = Baris("SELECT TIPE_BAYAR,SALDO_HUTANG,BAYAR FROM TPEMBAYARANB WHERE NO_FAKTUR='PI-FN-1'")
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("BAYAR"), [Is].EqualTo(750000))
        ' The memo is expected to list the invoice that was settled.
        Assert.That(f.MemoEdit1.Text, [Does].Contain("PI-FN-1"))
    End Sub

    <Test>
    Public Sub GeneratedCreditNoteCoversARefundNotaOfTwoLinesOnce()
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AKTIF) VALUES ('FC1','Pelanggan FN',1)")
        ExecuteSQLParam("INSERT INTO TREFUNDJUALA (NO_NOTA,TGL,PELANGGAN) VALUES ('RJ-FN-1',NOW(),'FC1')")
        ' Two lines of one nota: (20,000 - 18,500) x 1 + (10,000 - 9,000) x 1 = 1,500 + 1,000 =
        ' 2,500, expected as one TNOTAKREDITB row rather than one row per line.
        ExecuteSQLParam("INSERT INTO TREFUNDJUALB (NO_NOTA,QTY,HARGA_LAMA,HARGA) VALUES ('RJ-FN-1',1,20000,18500),('RJ-FN-1',1,10000,9000)")
        Dim f = Menu(Of frmGenerateKeuangan)("T26")
        App.Click(f.CheckEdit6)
        App.TypeInto(f.txtTipeBayar6, "Y1")
        App.Click(f.SimpleButton1)
        Dim b = Baris("SELECT DK FROM TNOTAKREDITB WHERE NO_FAKTUR='RJ-FN-1'")
        Assert.That(b.Rows.Count, [Is].EqualTo(1), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("DK"), [Is].EqualTo(2500))
    End Sub

    <Test>
    Public Sub HeldProfitIsKeptForTheMonth()
        Dim f = Menu(Of frmProsesLRDitahan)("BarButtonItem223")
        App.Click(f.SimpleButton1)
        ' Exactly one held-profit row may exist for the current month and year.
        Assert.That(Nilai("SELECT COUNT(*) FROM TLR_DITAHAN WHERE MONTH(BLN)=MONTH(NOW()) AND YEAR(BLN)=YEAR(NOW())"), [Is].EqualTo(1), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub TransferMovesMoneyBetweenPaymentTypesWithinTheBalance()
        Dim f = Menu(Of frmTransferTipeBayar)("BarButtonItem245")
        Dim dBank = GetSaldoTipeBayar("Y2"), dKas = GetSaldoTipeBayar("Y1")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtTipeBayar_d, "Y2")
        App.TypeInto(f.txtTipeBayar_s, "Y1")
        ' A refused save keeps the entry open, so the amount is corrected in place.
        For Each dNilai In {dBank + 1, 200000}
            App.TypeInto(f.txtNilaiTransfer, dNilai.ToString())
            App.Click(f.cmdSimpan)
        Next
        Assert.That(d.Messages, Has.Some.StartsWith("Saldo Bank FN tidak mencukupi."))
        Assert.That(GetSaldoTipeBayar("Y2"), [Is].EqualTo(dBank - 200000))
        Assert.That(GetSaldoTipeBayar("Y1"), [Is].EqualTo(dKas + 200000))

        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton6)
        ' The transfer print must name Bank FN and show 200,000.
        Assert.That(Cetakan("FTransferKasBank"), [Does].Contain(f.txtFaktur.Text).And.Contain("Bank FN").And.Contain("200,000"))
    End Sub

    <Test>
    Public Sub HistoryOfDeletedPaymentLinesByVoucher()
        ' A deleted payment line recorded under voucher PV-FN-DEL. An unknown voucher gives
        ' "Voucher tidak ditemukan.", while this one must show its single row with NO_FAKTUR
        ' PI-FN-9.
        ExecuteSQLParam("INSERT INTO DELETE_KEUANGAN (USER_NAME,TGL_DELETE,TIPE,VOUCHER,RELASI,NO_FAKTUR,BAYAR) VALUES ('ADMIN',NOW(),'PEMBAYARAN','PV-FN-DEL','FN1','PI-FN-9',125000)")
        Dim f = Menu(Of frmHistorisDeleteKeuangan)("BarButtonItem128")
        f.ImageComboBoxEdit1.SelectedIndex = 1
        App.TypeInto(f.txtSN, "PV-FN-NONE")
        App.PressKey(f.txtSN, Keys.Enter)
        Assert.That(d.LastMessage, [Is].EqualTo("Voucher tidak ditemukan."))
        App.TypeInto(f.txtSN, "PV-FN-DEL")
        App.PressKey(f.txtSN, Keys.Enter)
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(1))
        Assert.That(f.GridView6.GetRowCellValue(0, "NO_FAKTUR"), [Is].EqualTo("PI-FN-9"))
    End Sub

    <Test>
    Public Sub DebtHistoryShowsWhatIsPaidAndWhatIsLeft()
        Dim f = Menu(Of frmHistorisHutangPiutang)("BarButtonItem129")
        App.TypeInto(f.txtSN, "AP-FN-1")
        App.PressKey(f.txtSN, Keys.Enter)
        ' AP-FN-1 from the set-up: 400,000 owed, 150,000 paid, 400,000 - 150,000 = 250,000 left,
        ' so its status is not paid off.
        Assert.That(f.txtNetto.Value, [Is].EqualTo(400000))
        Assert.That(f.txtTotalBayar.Value, [Is].EqualTo(150000))
        Assert.That(f.txtSisa.Value, [Is].EqualTo(250000))
        Assert.That(f.txtStatus.Text, [Is].EqualTo("BELUM LUNAS"))
    End Sub
    ''' <summary>Focuses the layout row of that text and deletes it, answering Yes.</summary>
    Private Sub HapusBaris(ByVal f As frmFormLabaRugi, ByVal sKet As String)
        ' The last matching row gets the focus. With no match the focus is left as it was before
        ' the delete.
        For i = 0 To f.GridView1.RowCount - 1
            If f.GridView1.GetRowCellValue(i, "KET").ToString = sKet Then f.GridView1.FocusedRowHandle = i
        Next
        ' One Yes answers the delete's confirmation box.
        d.Answer(DialogResult.Yes)
        App.Click(f.cmdHapus)
    End Sub

    <Test>
    Public Sub ProfitAndLossLayoutPutsAnAccountAndATotalAfterTheFocusedRow()
        Dim f = Menu(Of frmFormLabaRugi)("BarButtonItem189")
        App.Click(f.cmdTotal)
        ' cmdTotal with no description and no range filled in is expected to be refused with this
        ' text.
        Assert.That(d.LastMessage, [Is].EqualTo("Isi keterangan, dari dan sampai perkiraan total dahulu."))

        ' The first grid row's URUT2, or 0 when the grid is empty, is the base. The account row
        ' and the total are then expected at base + 1 and base + 2.
        Dim iUrut2 = If(f.GridView1.RowCount = 0, 0, CInt(f.GridView1.GetRowCellValue(0, "URUT2")))
        ' cmdPerkiraan opens a frmPrompt, answered by picking account 41010000.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "41010000"))
        App.Click(f.cmdPerkiraan)
        App.TypeInto(f.txtKet, "TOTAL FN")
        App.TypeInto(f.txtDari, "41000000")
        App.TypeInto(f.txtSampai, "41999999")
        App.Click(f.cmdTotal)
        ' The total row is stored under KODE 'TOTAL', and only rows above the base URUT2 are read,
        ' in URUT2 order.
        Dim b = Baris("SELECT KODE,URUT2,DARI FROM MFORMLABARUGI WHERE KODE IN ('41010000','TOTAL') AND URUT2>@p0 ORDER BY URUT2", iUrut2)
        Assert.That(b.Rows.Count, [Is].EqualTo(2), String.Join(" | ", d.Messages))
        Assert.That(b.Rows(0)("URUT2"), [Is].EqualTo(iUrut2 + 1))
        Assert.That(b.Rows(1)("URUT2"), [Is].EqualTo(iUrut2 + 2))

        HapusBaris(f, "TOTAL FN")
        ' The account row is found by its KET, taken from MPERKIRAAN for 41010000.
        HapusBaris(f, CStr(Nilai("SELECT KET FROM MPERKIRAAN WHERE KODE='41010000'")))
        ' Both deletes together must leave no 41010000 or TOTAL row in the layout.
        Assert.That(Nilai("SELECT COUNT(*) FROM MFORMLABARUGI WHERE KODE IN ('41010000','TOTAL')"), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub BalanceSheetLayoutKeepsItsOwnRows()
        Dim f = Menu(Of frmFormNeraca)("BarButtonItem188")
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "11020000"))
        App.Click(f.cmdPerkiraan)
        Assert.That(Nilai("SELECT COUNT(*) FROM MFORMNERACA WHERE KODE='11020000'"), [Is].EqualTo(1), String.Join(" | ", d.Messages))
        ' Adding 11020000 to the balance sheet layout must not add a row to the profit and loss
        ' layout.
        Assert.That(Nilai("SELECT COUNT(*) FROM MFORMLABARUGI WHERE KODE='11020000'"), [Is].EqualTo(0))
        HapusBaris(f, "KAS KECIL-TOKO")
        Assert.That(Nilai("SELECT COUNT(*) FROM MFORMNERACA WHERE KODE='11020000'"), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub LedgerSettingsKeepTheProfitAccountsChosenFromDetailAccounts()
        ' The current profit accounts are kept and written back in the Finally, because this test
        ' saves a new LR_DITAHAN.
        Dim sLama = Baris("SELECT LR_BERJALAN,LR_DITAHAN FROM MSYSTEM").Rows(0)
        Try
            Dim f = Menu(Of frmParSysGL)("BarButtonItem208")
            Dim sAkun As New List(Of String)
            d.OnDialog(Of frmPrompt)(Sub(pr)
                                          ' The handler records every KODE the prompt lists before
                                          ' picking 11980000, so the test can check that header
                                          ' account 11000000 was not offered.
                                          sAkun.AddRange(Enumerable.Range(0, pr.GridView1.RowCount).Select(Function(i) pr.GridView1.GetRowCellValue(i, "KODE").ToString))
                                          PilihPrompt(pr, "KODE", "11980000")
                                      End Sub)
            ' Clicking the edit's first button opens the account prompt.
            f.txtLRDitahan.PerformClick(f.txtLRDitahan.Properties.Buttons(0))
            Assert.That(sAkun, Has.No.Member("11000000"))
            Assert.That(f.txtNamaLRDitahan.Text, [Is].EqualTo("SELISIH KAS"))
            App.Click(f.cmdSimpan)
            Assert.That(d.LastMessage, [Is].EqualTo("Data telah disimpan."))
            Assert.That(Nilai("SELECT LR_DITAHAN FROM MSYSTEM"), [Is].EqualTo("11980000"))
        Finally
            ExecuteSQLParam("UPDATE MSYSTEM SET LR_BERJALAN=@p0,LR_DITAHAN=@p1", sLama("LR_BERJALAN"), sLama("LR_DITAHAN"))
        End Try
    End Sub

    <Test>
    Public Sub LedgerPostingOfABranchWhoseDatabaseCannotBeOpenedKeepsItsRows()
        ' Nothing listens where branch 002's database is set, so it cannot be opened.
        ExecuteSQLParam("UPDATE MSYSTEM SET SERVER2=@p0,PORT2=@p1", "127.0.0.1", "1")
        ' A branch 002 row. Posting for 002 cannot open that branch's database, and the row must
        ' still be there afterwards.
        ExecuteSQLParam("INSERT INTO TNERACATRADING (CABANG,NOBUK,TGL,KREDIT) VALUES (@p0,@p1,NOW(),@p2)", "002", "FN-C2-1", 5000)
        Dim f = Menu(Of frmPostingGL)("BarButtonItem207")
        App.TypeInto(f.txtToko, "002")
        App.Click(f.SimpleButton1)
        Assert.That(Nilai("SELECT COUNT(*) FROM TNERACATRADING WHERE NOBUK=@p0", "FN-C2-1"), [Is].EqualTo(1), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub LedgerPostingCostsASerialSaleLineByAllItsSerials()
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AKTIF) VALUES (@p0,@p1,1)", "FC2", "Pelanggan SN")
        ExecuteSQLParam("INSERT INTO TJUALA (NO_FAKTUR,TGL,PELANGGAN) VALUES (@p0,NOW(),@p1)", "FN-J-SN", "FC2")
        ExecuteSQLParam("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL) VALUES (@p0,@p1,@p2,1,@p3,@p4,2,1500000,3000000)", "FN-J-SN", "FNK", "F0002", "HP FN", "FG")
        ' Two serials are tied to the one sale line through its RECNUM, each with HPP_SN
        ' 1,000,000. UNION ALL keeps both rows.
        ExecuteSQLParam("INSERT INTO TJUALC (RECNUM_BARANG,SN,HPP_SN) SELECT RECNUM,@p1,1000000 FROM TJUALB WHERE NO_FAKTUR=@p0 UNION ALL SELECT RECNUM,@p2,1000000 FROM TJUALB WHERE NO_FAKTUR=@p0", "FN-J-SN", "35FN0000000001", "35FN0000000002")
        Dim f = Menu(Of frmPostingGL)("BarButtonItem207")
        ' The posting runs with CheckEdit1 unchecked.
        f.CheckEdit1.Checked = False
        App.Click(f.SimpleButton1)
        ' The receivable (3,000,000) and the cost of both serials (2 x 1,000,000) are debited.
        Assert.That(Nilai("SELECT SUM(DEBET) FROM TNERACATRADING WHERE NOBUK=@p0", "FN-J-SN"), [Is].EqualTo(5000000), String.Join(" | ", d.Messages))
    End Sub
End Class
