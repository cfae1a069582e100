' Exercises the finance report forms by opening each one through a named menu item with
' Reports.Open, setting any filter controls it needs, then pressing its run button through
' Reports.Preview and checking the returned text. Most checks use Reports.LineOf to find the
' single line that holds a document or account number. The documents the tests read but never
' insert (RB-001, RJ-001, RPB-001, RPN-001 and others) must already be in the database, so a test
' that adds rows with CELLULAR.ExecuteSQL removes them again, usually in a Finally, to keep the
' shared data the same for later tests. Tests that change process-wide state
' (ModulGlobal.bMenuLogistik, bAdaToko, MSYSTEM.LR_BERJALAN or the thread culture) save the old
' value first and put it back afterwards. The fixture runs in a single-threaded apartment and
' never in parallel, because the tests drive forms and share those flags and rows.
Imports QuaviFen

''' <summary>The payables, receivables, cash and ledger reports, each run from its menu item over March 2019.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ReportsFinanceTests
    Inherits ReportsFixture

    ''' <summary>
    ''' RB-001 is a 3,100,000 purchase with 1,000,000 paid, so its line must show the total, the
    ''' payment and the 3,100,000 − 1,000,000 = 2,100,000 still owed.
    ''' </summary>
    <Test>
    Public Sub PayablesReportGivesEachInvoicesBalance()
        Dim f = Reports.Open(Of frmLapHutangDagang)("BarButtonItem24")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RB-001"), [Does].Contain("3,100,000").And.Contain("1,000,000").And.Contain("2,100,000"))
        ' Compares the invoice line's length with the line holding "Hal ". A column that widens
        ' the row past that line's width fails here even when every figure is right.
        Assert.That(Reports.LineOf(s, "RB-001").Length, [Is].AtMost(Reports.LineOf(s, "Hal ").Length), "the line fits the page")
    End Sub

    ''' <summary>
    ''' Adds invoice RB-009 for 200,000 and a voucher paying all of it on 7 March, then runs the
    ''' report twice. The first run keeps the form's default choice; the second switches to the
    ''' choice that lists settled invoices. RB-001, which still owes 2,100,000, must appear only in
    ''' the first run, and RB-009 only in the second.
    ''' </summary>
    <Test>
    Public Sub PayablesReportKeepsOpenOrSettledInvoicesAsChosen()
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA (NO_FAKTUR,CABANG,TGL,TGL2,TERM,JTGL,SUPP,REF,NETTO,USER_NAME) VALUES ('RB-009','00','2019-03-06','2019-03-06',0,'2019-03-06','RS1','SJ-79',200000,'ADMIN')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANA (VOUCHER,CABANG,TGL,TIPE_BAYAR,REF,USER_NAME) VALUES ('RPB-009','00','2019-03-07','RK','BY-9','ADMIN')")
        ' BAYAR equals the invoice's NETTO of 200,000, which leaves nothing owing on RB-009 and
        ' makes it a settled invoice.
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANB (RECNUM,VOUCHER,NO_FAKTUR,SUPP,TGL,TIPE_BAYAR,BAYAR,TOTAL,SALDO) VALUES (9009,'RPB-009','RB-009','RS1','2019-03-07','RK',200000,200000,200000)")
        Try
            Dim f = Reports.Open(Of frmLapHutangDagang)("BarButtonItem24")
            ' Checks the default before relying on it: index 2, which the message names as
            ' outstanding, is what keeps settled RB-009 out of the first run.
            Assert.That(f.cboBatasan.SelectedIndex, [Is].EqualTo(2), "Out Standing")
            Dim s = Reports.Preview(f.SimpleButton1)
            Assert.That(s, [Does].Contain("RB-001").And.Not.Contain("RB-009"))
            Dim g = Reports.Open(Of frmLapHutangDagang)("BarButtonItem24")
            ' Index 4 is the choice that shows settled invoices: RB-009 appears with its 200,000,
            ' and open RB-001 drops out.
            g.cboBatasan.SelectedIndex = 4
            s = Reports.Preview(g.SimpleButton1)
            Assert.That(Reports.LineOf(s, "RB-009"), [Does].Contain("200,000"))
            Assert.That(s, [Does].Not.Contain("RB-001"))
        Finally
            ' Deletes run child first: the voucher lines, then the voucher header, then the
            ' invoice.
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANB WHERE VOUCHER='RPB-009'")
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANA WHERE VOUCHER='RPB-009'")
            CELLULAR.ExecuteSQL("DELETE FROM TBELIA WHERE NO_FAKTUR='RB-009'")
        End Try
    End Sub

    ''' <summary>
    ''' RJ-001 is a 2,050,000 sale with 500,000 received, leaving 2,050,000 − 500,000 = 1,550,000.
    ''' The first receivables form must show all three figures; the second form, opened from
    ''' BarButtonItem224, is checked only for the invoice total.
    ''' </summary>
    <Test>
    Public Sub ReceivablesReportsGiveEachInvoicesBalance()
        Dim f = Reports.Open(Of frmLapPiutangDagang)("BarButtonItem32")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RJ-001"), [Does].Contain("2,050,000").And.Contain("500,000").And.Contain("1,550,000"))
        Dim g = Reports.Open(Of frmLapPiutangDagang2)("BarButtonItem224")
        Assert.That(Reports.LineOf(Reports.Preview(g.SimpleButton1), "RJ-001"), [Does].Contain("2,050,000"))
    End Sub

    ''' <summary>
    ''' With chkKecuali ticked, the salesman typed is left out instead of selected. RJ-001 belongs
    ''' to another salesman (as the message says), so excluding RS2 must keep its line and its
    ''' 1,550,000 balance.
    ''' </summary>
    <Test>
    Public Sub ReceivablesReportExceptingASalesmanKeepsTheOthers()
        ' The flag is process-wide. It is saved here and restored in Finally so the False set for
        ' this test cannot reach later tests.
        Dim bOld As Boolean = ModulGlobal.bMenuLogistik
        ModulGlobal.bMenuLogistik = False ' a shop without the logistics menu filters on the salesman
        Try
            Dim f = Reports.Open(Of frmLapPiutangDagang)("BarButtonItem32")
            App.TypeInto(f.txtSalesman, "RS2")
            f.chkKecuali.Checked = True
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RJ-001"), [Does].Contain("1,550,000"), "RJ-001 is RSL's")
        Finally
            ModulGlobal.bMenuLogistik = bOld
        End Try
    End Sub

    ''' <summary>
    ''' Adds RJ-009, a 100,000 sale by salesman RS2, then runs the second receivables form excluding
    ''' RS2. The test fails if RJ-001 vanishes (everything was dropped) and also if RJ-009 stays
    ''' (the exclusion did nothing).
    ''' </summary>
    <Test>
    Public Sub ReceivablesReportLeavesOutTheExcludedSalesmanAlone()
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA (NO_FAKTUR,CABANG,TGL,JTGL,PELANGGAN,SALESMAN,REF,ONGKOS,NETTO,USER_NAME) VALUES ('RJ-009','00','2019-03-11','2019-03-11','RP1','RS2','PO-8',0,100000,'ADMIN')")
        Try
            Dim g = Reports.Open(Of frmLapPiutangDagang2)("BarButtonItem224")
            App.TypeInto(g.txtSalesman, "RS2")
            g.chkKecuali.Checked = True
            Dim s = Reports.Preview(g.SimpleButton1)
            Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("2,050,000"), "RSL's sale stays")
            Assert.That(s, [Does].Not.Contain("RJ-009"))
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TJUALA WHERE NO_FAKTUR='RJ-009'")
        End Try
    End Sub

    ''' <summary>
    ''' The recaps print one line per party, so each line is found by the party code (supplier RS1,
    ''' customer RP1) and must carry the party's name.
    ''' </summary>
    <Test>
    Public Sub PayablesAndReceivablesRecapsTotalEachParty()
        Dim h = Reports.Open(Of frmLapRekapHutangDagang)("BarButtonItem25")
        Assert.That(Reports.LineOf(Reports.Preview(h.SimpleButton1), "RS1"), [Does].Contain("CV SUMBER REPORT"))
        Dim p = Reports.Open(Of frmLapRekapPiutangDagang)("BarButtonItem33")
        Assert.That(Reports.LineOf(Reports.Preview(p.SimpleButton1), "RP1"), [Does].Contain("TOKO REPORT JAYA"))
    End Sub

    ''' <summary>
    ''' The detail report prints each payment under its invoice. Voucher RPB-001's line must hold
    ''' the 1,000,000 paid on RB-001.
    ''' </summary>
    <Test>
    Public Sub PayablesDetailListsThePaymentsOfEachInvoice()
        Dim f = Reports.Open(Of frmLapHutangDagangDetil)("BarButtonItem69")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RPB-001"), [Does].Contain("1,000,000"))
    End Sub

    ''' <summary>
    ''' Typing "SJ-7" keeps references from that value onward. RB-001's reference SJ-77 compares
    ''' after "SJ-7", so RB-001 and its 2,100,000 balance must stay in the report.
    ''' </summary>
    <Test>
    Public Sub PayablesReportKeepsTheReferencesFromTheOneTyped()
        Dim f = Reports.Open(Of frmLapHutangDagang)("BarButtonItem24")
        App.TypeInto(f.txtRef, "SJ-7")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RB-001"), [Does].Contain("2,100,000"), "RB-001 is SJ-77")
    End Sub

    ''' <summary>
    ''' RB-008 is bought on 6 March and paid on 7 May. Run for April with cboBatasan index 1, the
    ''' report must still carry RB-008, since nothing was paid on it by 30 April, and must not list
    ''' voucher RPB-008, which falls after the period.
    ''' </summary>
    <Test>
    Public Sub PayablesDetailOpeningBalanceKeepsAnInvoicePaidAfterThePeriod()
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA (NO_FAKTUR,CABANG,TGL,TGL2,TERM,JTGL,SUPP,REF,NETTO,USER_NAME) VALUES ('RB-008','00','2019-03-06','2019-03-06',0,'2019-03-06','RS1','SJ-78',200000,'ADMIN')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANA (VOUCHER,CABANG,TGL,TIPE_BAYAR,REF,USER_NAME) VALUES ('RPB-008','00','2019-05-07','RK','BY-8','ADMIN')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANB (RECNUM,VOUCHER,NO_FAKTUR,SUPP,TGL,TIPE_BAYAR,BAYAR,TOTAL,SALDO) VALUES (9008,'RPB-008','RB-008','RS1','2019-05-07','RK',200000,200000,200000)")
        Try
            Dim f = Reports.Open(Of frmLapHutangDagangDetil)("BarButtonItem69")
            ' The index is set before the dates. The period then covers only April, with March's
            ' invoice and May's payment on either side of it.
            f.cboBatasan.SelectedIndex = 1
            f.dtTgl_d.DateTime = New Date(2019, 4, 1)
            f.dtTgl_s.DateTime = New Date(2019, 4, 30)
            Dim s = Reports.Preview(f.SimpleButton1)
            Assert.That(s, [Does].Contain("RB-008").And.Not.Contain("RPB-008"), "still open on 30 April; paid on 7 May")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANB WHERE VOUCHER='RPB-008'")
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANA WHERE VOUCHER='RPB-008'")
            CELLULAR.ExecuteSQL("DELETE FROM TBELIA WHERE NO_FAKTUR='RB-008'")
        End Try
    End Sub

    ''' <summary>
    ''' Receipt RPN-001 is listed under its invoice with the 500,000 received on RJ-001.
    ''' </summary>
    <Test>
    Public Sub ReceivablesDetailListsTheReceiptsOfEachInvoice()
        Dim f = Reports.Open(Of frmLapPiutangDagangDetil)("BarButtonItem72")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RPN-001"), [Does].Contain("500,000"))
    End Sub

    ''' <summary>
    ''' Checks two filters. First, customer RP2 typed into txtSupp_d must hide both RJ-001 and
    ''' refund RFJ-001, which belong to RP1. Second, an invoice range from RJ-001 to RJ-001 on the
    ''' recap must leave RP1's line with the 2,050,000 total and, at its end, the 1,550,000 balance
    ''' of that one invoice.
    ''' </summary>
    <Test>
    Public Sub ReceivablesReportsKeepOnlyTheChosenCustomerAndInvoices()
        Dim f = Reports.Open(Of frmLapPiutangDagangDetil)("BarButtonItem72")
        App.TypeInto(f.txtSupp_d, "RP2")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Not.Contain("RJ-001").And.Not.Contain("RFJ-001"), "the sale and the refund note are RP1's")
        Dim r = Reports.Open(Of frmLapRekapPiutangDagang)("BarButtonItem33")
        App.TypeInto(r.txtFaktur_d, "RJ-001")
        App.TypeInto(r.txtFaktur_s, "RJ-001")
        Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "RP1"), [Does].Contain("2,050,000").And.EndWith("1,550,000"), "RJ-001 alone")
    End Sub

    ''' <summary>
    ''' The payment report's line for invoice RB-001 must name voucher RPB-001 and the 1,000,000
    ''' paid.
    ''' </summary>
    <Test>
    Public Sub PaymentReportListsThePaymentsOfThePeriod()
        Dim f = Reports.Open(Of frmLapPembayaran)("BarButtonItem30")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RB-001"), [Does].Contain("RPB-001").And.Contain("1,000,000"))
    End Sub

    ''' <summary>
    ''' The receipt report's line for invoice RJ-001 must name voucher RPN-001 and the 500,000
    ''' received.
    ''' </summary>
    <Test>
    Public Sub ReceiptReportListsTheReceiptsOfThePeriod()
        Dim f = Reports.Open(Of frmLapPenerimaan)("BarButtonItem36")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RJ-001"), [Does].Contain("RPN-001").And.Contain("500,000"))
    End Sub

    ''' <summary>
    ''' Runs the report once per branch code. The expected result is the Boolean sToko = "00":
    ''' RPN-001 must appear for branch 00 and be absent for 01. The message carries the branch so a
    ''' failure shows which run broke.
    ''' </summary>
    <Test>
    Public Sub ReceiptReportKeepsToTheChosenBranch()
        For Each sToko As String In {"00", "01"}
            Dim f = Reports.Open(Of frmLapPenerimaan)("BarButtonItem36")
            f.txtToko.Text = sToko
            Assert.That(Reports.Preview(f.SimpleButton1).Contains("RPN-001"), [Is].EqualTo(sToko = "00"), "branch " & sToko)
        Next
    End Sub

    ''' <summary>
    ''' Each note is found by the refund number it belongs to. Debit note RND-001 sits on refund
    ''' RFB-001's line and credit note RNK-001 on RFJ-001's, each for 100,000.
    ''' </summary>
    <Test>
    Public Sub DebitAndCreditNoteReportsListTheNotes()
        Dim d = Reports.Open(Of frmLapNotaDebet)("BarButtonItem31")
        Assert.That(Reports.LineOf(Reports.Preview(d.SimpleButton1), "RFB-001"), [Does].Contain("RND-001").And.Contain("100,000"))
        Dim k = Reports.Open(Of frmLapNotaKredit)("BarButtonItem37")
        Assert.That(Reports.LineOf(Reports.Preview(k.SimpleButton1), "RFJ-001"), [Does].Contain("RNK-001").And.Contain("100,000"))
    End Sub

    ''' <summary>
    ''' The opening payable RHA-001 of 500,000 must show supplier name CV SUMBER REPORT, and the
    ''' opening receivable RPA-001 of 300,000 must show customer name TOKO REPORT JAYA.
    ''' </summary>
    <Test>
    Public Sub OpeningPayableAndReceivableReportsListTheOpeningInvoices()
        Dim h = Reports.Open(Of frmLapHutangAwal)("BarButtonItem219")
        Assert.That(Reports.LineOf(Reports.Preview(h.SimpleButton1), "RHA-001"), [Does].Contain("CV SUMBER REPORT").And.Contain("500,000"))
        Dim p = Reports.Open(Of frmLapPiutangAwal)("BarButtonItem220")
        Assert.That(Reports.LineOf(Reports.Preview(p.SimpleButton1), "RPA-001"), [Does].Contain("TOKO REPORT JAYA").And.Contain("300,000"))
    End Sub

    ''' <summary>
    ''' Each card needs its party typed first; without one it refuses to run, as the test at 221
    ''' checks. RS1's card must hold both invoice RB-001 and payment RPB-001, and RP1's card both
    ''' sale RJ-001 and receipt RPN-001.
    ''' </summary>
    <Test>
    Public Sub PayableAndReceivableCardsRunTheBalanceOfAParty()
        Dim h = Reports.Open(Of frmLapKartuHutang)("BarButtonItem26")
        App.TypeInto(h.txtSupp, "RS1")
        Dim s = Reports.Preview(h.SimpleButton1)
        Assert.That(s, [Does].Contain("RB-001").And.Contain("RPB-001"))
        Dim p = Reports.Open(Of frmLapKartuPiutang)("BarButtonItem34")
        App.TypeInto(p.txtPelanggan, "RP1")
        Assert.That(Reports.Preview(p.SimpleButton1), [Does].Contain("RJ-001").And.Contain("RPN-001"))
    End Sub

    ''' <summary>
    ''' Sets bAdaToko True for the loop and restores it in Finally. For each branch, both cards are
    ''' rebuilt from scratch: branch 00 must show the documents and branch 01 must not.
    ''' </summary>
    <Test>
    Public Sub PayableAndReceivableCardsKeepToTheChosenBranch()
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            For Each sToko As String In {"00", "01"}
                Dim h = Reports.Open(Of frmLapKartuHutang)("BarButtonItem26")
                App.TypeInto(h.txtSupp, "RS1")
                h.txtToko.Text = sToko
                Assert.That(Reports.Preview(h.SimpleButton1).Contains("RB-001"), [Is].EqualTo(sToko = "00"), "payable card, branch " & sToko)
                Dim p = Reports.Open(Of frmLapKartuPiutang)("BarButtonItem34")
                App.TypeInto(p.txtPelanggan, "RP1")
                p.txtToko.Text = sToko
                Assert.That(Reports.Preview(p.SimpleButton1).Contains("RPN-001"), [Is].EqualTo(sToko = "00"), "branch " & sToko)
            Next
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    ''' <summary>
    ''' Adds an opening payable of 1000.5 and runs the supplier card under the id-ID culture, whose
    ''' decimal separator is a comma. The card must still list both that row and RB-001.
    ''' </summary>
    <Test>
    Public Sub PayableCardKeepsAFractionalAmountUnderADecimalCommaCulture()
        CELLULAR.ExecuteSQL("INSERT INTO THUTANGDAGANGAWAL (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,REF,SALDO,USER_NAME,ICETAK) VALUES ('RHA-F01','00','2019-03-03','2019-04-02','RS1','',1000.5,'ADMIN',0)")
        ' The old culture is kept so Finally can put it back. Finally runs before the assertion,
        ' so a failing assertion cannot leave id-ID on the thread or the extra row in the table.
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Dim s As String
        Try
            Dim h = Reports.Open(Of frmLapKartuHutang)("BarButtonItem26")
            App.TypeInto(h.txtSupp, "RS1")
            s = Reports.Preview(h.SimpleButton1)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
            CELLULAR.ExecuteSQL("DELETE FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR='RHA-F01'")
        End Try
        Assert.That(s, [Does].Contain("RHA-F01").And.Contain("RB-001"))
    End Sub

    ''' <summary>
    ''' Runs each form with its subject missing. It must show a message instead of a preview: no
    ''' supplier on the payable card, no customer on the receivable card, and an empty LR_BERJALAN
    ''' for the balance report.
    ''' </summary>
    <Test>
    Public Sub CardsAndTrialBalanceRefuseToRunWithoutTheirSubject()
        Dim h = Reports.Open(Of frmLapKartuHutang)("BarButtonItem26")
        App.Click(h.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Cari Supplier dahulu."))
        Dim p = Reports.Open(Of frmLapKartuPiutang)("BarButtonItem34")
        App.Click(p.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Cari Pelanggan dahulu."))
        ' Saves the current LR_BERJALAN as text so Finally can write it back after it is blanked.
        Dim sOld As String = CELLULAR.GetFieldValue("MSYSTEM", "", "LR_BERJALAN").ToString()
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET LR_BERJALAN=''")
        Try
            Dim n = Reports.Open(Of frmLapGLNeracaSaldo)("BarButtonItem206")
            App.Click(n.SimpleButton1)
            Assert.That(d.LastMessage, [Is].EqualTo("Tentukan dahulu perkiraan untuk Laba rugi berjalan di Parameter system"))
        Finally
            CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET LR_BERJALAN='" & sOld & "'")
        End Try
        ' Checked after all three clicks: none of the refusals may have left a frmReportRibbon
        ' preview open.
        Assert.That(App.FindForm(Of frmReportRibbon)(), [Is].Null, "no preview")
    End Sub

    ''' <summary>
    ''' Ages the open invoices as of 15 May, with chkNoFaktur ticked before each report's lines are
    ''' searched by invoice number. RB-001's 2,100,000 sits 42 days past due. The Grand Total's
    ''' 2,600,000 is RB-001's 2,100,000 plus RHA-001's 500,000 in the 31 to 60 day column, and the
    ''' line ends with 2,610,000.
    ''' </summary>
    <Test>
    Public Sub AgeingReportsSpreadTheOpenInvoicesOverTheirAge()
        Dim h = Reports.Open(Of frmLapUmurHutang)("BarButtonItem27")
        h.dtTgl.DateTime = New Date(2019, 5, 15)
        h.chkNoFaktur.Checked = True
        Dim s = Reports.Preview(h.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RB-001"), [Does].Contain("2,100,000"), "42 days past due, less what was paid")
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].Contain("2,600,000").And.EndWith("2,610,000"), "31 - 60 days: RB-001 and RHA-001")
        Dim p = Reports.Open(Of frmLapUmurPiutang)("BarButtonItem35")
        p.dtTgl.DateTime = New Date(2019, 5, 15)
        p.chkNoFaktur.Checked = True
        Assert.That(Reports.LineOf(Reports.Preview(p.SimpleButton1), "RJ-001"), [Does].Contain("1,550,000"))
    End Sub

    ''' <summary>
    ''' This form runs from SimpleButton2, not SimpleButton1. With cboBatasan at index 2, it must
    ''' list the open invoice RB-001.
    ''' </summary>
    <Test>
    Public Sub DueDateReportListsTheOpenInvoices()
        Dim f = Reports.Open(Of frmLapJatuhTempo)("L12")
        f.cboBatasan.SelectedIndex = 2
        Assert.That(Reports.Preview(f.SimpleButton2), [Does].Contain("RB-001"))
    End Sub

    ''' <summary>
    ''' The daily cash report puts payments and receipts on labelled lines: the 1,000,000 paid on
    ''' payables and the 500,000 received on receivables.
    ''' </summary>
    <Test>
    Public Sub DailyCashReportTotalsTheCashOfThePeriod()
        Dim f = Reports.Open(Of frmLapKasHarian)("BarButtonItem93")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "Pembayaran hutang"), [Does].Contain("1,000,000"))
        Assert.That(Reports.LineOf(s, "Penerimaan piutang"), [Does].Contain("500,000"))
    End Sub

    <Test>
    Public Sub CashInAndOutReportsListTheCashDocuments()
        Dim m = Reports.Open(Of frmLapKasMasuk)("L16A")
        Assert.That(Reports.LineOf(Reports.Preview(m.SimpleButton1), "SEWA ETALASE"), [Does].Contain("200,000"))
        Dim k = Reports.Open(Of frmLapKasKeluar)("L16B")
        Assert.That(Reports.LineOf(Reports.Preview(k.SimpleButton1), "LISTRIK"), [Does].Contain("50,000"))
    End Sub

    ''' <summary>
    ''' The cash movement report must carry both the supplier payment voucher and the customer
    ''' receipt voucher.
    ''' </summary>
    <Test>
    Public Sub CashMovementReportRunsTheBalanceOfEachPaymentType()
        Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Contain("RPB-001").And.Contain("RPN-001"))
    End Sub

    ''' <summary>
    ''' Same branch pattern as the cards: with bAdaToko on, branch 00 must show RPB-001 and branch
    ''' 01 must not.
    ''' </summary>
    <Test>
    Public Sub CashMovementReportKeepsToTheChosenBranch()
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            For Each sToko As String In {"00", "01"}
                Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
                f.txtToko.Text = sToko
                Assert.That(Reports.Preview(f.SimpleButton1).Contains("RPB-001"), [Is].EqualTo(sToko = "00"), "branch " & sToko)
            Next
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    ''' <summary>
    ''' Adds payment type RR and two cash documents: 300,000 in on 10 February, before the period,
    ''' and 50,000 out on 6 March. In the recap (cboTipe index 1) RR's row must read opening
    ''' 300,000, in 0, out 50,000 and closing 300,000 + 0 − 50,000 = 250,000.
    ''' </summary>
    <Test>
    Public Sub CashMovementRecapPrintsOpeningAndClosingBalancesFromItsData()
        CELLULAR.ExecuteSQL("INSERT INTO MTIPEBAYAR (KODE,CABANG,NAMA,TIPE) VALUES ('RR','00','KAS REKAP','1')")
        ' One statement inserts both rows. JFORM '1' marks the money in and '2' the money out,
        ' matching the in and out columns the assertion expects.
        CELLULAR.ExecuteSQL("INSERT INTO TKAS (NO_FAKTUR,CABANG,JFORM,TGL,TIPE_BAYAR,NILAI) VALUES ('RRM-1','00','1','2019-02-10','RR',300000),('RRK-1','00','2','2019-03-06','RR',50000)")
        CELLULAR.ExecuteSQL("INSERT INTO TKASDETIL (NO_FAKTUR,JFORM,PERINCIAN,NILAI,TGL_INPUT) VALUES ('RRM-1','1','MODAL',300000,'2019-02-10'),('RRK-1','2','BENSIN',50000,'2019-03-06')")
        Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
        App.TypeInto(f.txtTipeBayar_d, "RR")
        ' The lookup key "RR " ends in a space so it matches the type's row and not a line holding
        ' document RRM-1 or RRK-1. In the pattern, " +" allows any column spacing and "$" pins the
        ' closing balance to the end of the line.
        f.cboTipe.SelectedIndex = 1
        ' Opening, in, out, closing: the opening row is no money in.
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RR "), [Does].Match(" 300,000 +0 +50,000 +250,000$"))
    End Sub

    ''' <summary>
    ''' Adds voucher RPB-007 paying 200,000 with a 20,000 discount through new type RD. The recap
    ''' must count 200,000 − 20,000 = 180,000 going out, giving opening 0, in 0 and closing 0 −
    ''' 180,000 = -180,000. In the pattern, " +-" is spaces followed by a literal minus sign.
    ''' </summary>
    <Test>
    Public Sub CashMovementRecapTakesTheDiscountOffAPayment()
        CELLULAR.ExecuteSQL("INSERT INTO MTIPEBAYAR (KODE,CABANG,NAMA,TIPE) VALUES ('RD','00','KAS DISKON','1')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANA (VOUCHER,CABANG,TGL,TIPE_BAYAR,REF,USER_NAME) VALUES ('RPB-007','00','2019-03-08','RD','BY-7','ADMIN')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANB (RECNUM,VOUCHER,NO_FAKTUR,SUPP,NAMA,TGL,TIPE_BAYAR,BAYAR,TOTAL,SALDO,DISC,BIAYA,KET) VALUES (9007,'RPB-007','RB-007','RS1','CV SUMBER REPORT','2019-03-08','RD',200000,200000,200000,20000,0,'')")
        Try
            Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
            App.TypeInto(f.txtTipeBayar_d, "RD")
            f.cboTipe.SelectedIndex = 1
            ' Opening, in, out, closing: 200,000 paid less 20,000 discount.
            Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RD "), [Does].Match(" 0 +0 +180,000 +-180,000$"))
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANB WHERE VOUCHER='RPB-007'")
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANA WHERE VOUCHER='RPB-007'")
            CELLULAR.ExecuteSQL("DELETE FROM MTIPEBAYAR WHERE KODE='RD'")
        End Try
    End Sub

    ''' <summary>
    ''' The balance report prints account codes with a dot. KAS BESAR's line must end with the
    ''' -2,475,000 left after the credits from fixed asset RFA-001 and recurring entry RFU-001.
    ''' </summary>
    <Test>
    Public Sub TrialBalanceCreditsTheCreditAccountOfARecurringEntry()
        Dim n = Reports.Open(Of frmLapNeracaPercobaan)("BarButtonItem195")
        Assert.That(Reports.LineOf(Reports.Preview(n.SimpleButton1), "1101.0000"), [Does].EndWith("-2,475,000"), "RFA-001 and RFU-001 credit KAS BESAR")
    End Sub

    ''' <summary>
    ''' Adds a 400,000 debit dated 31 March to sub-account S01 of account 82010000. With
    ''' cboSubPerkiraan at index 0 the account's line must name S01 and end with 400,000. The row is
    ''' removed by its document number RJU-001.
    ''' </summary>
    <Test>
    Public Sub TrialBalanceListsTheSubAccountsOfThePeriod()
        CELLULAR.ExecuteSQL("INSERT INTO TSUBPERKIRAAN (CABANG,NCABANG,TGL,NOBUK,PERKIRAAN,NPERKIRAAN,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT) VALUES ('00','','2019-03-31','RJU-001','82010000','BIAYA GAJI','S01','GAJI TOKO','D',400000,0)")
        Try
            Dim n = Reports.Open(Of frmLapNeracaPercobaan)("BarButtonItem195")
            n.cboSubPerkiraan.SelectedIndex = 0
            Assert.That(Reports.LineOf(Reports.Preview(n.SimpleButton1), "82010000"), [Does].Contain("S01").And.EndWith("400,000"))
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TSUBPERKIRAAN WHERE NOBUK='RJU-001'")
        End Try
    End Sub

    <Test>
    Public Sub ListsPrintTheProgramsDocumentNumbersWhole()
        ' GetAutoNumber's numbers: 17 characters with a two-letter prefix, 18 for the till's.
        CELLULAR.ExecuteSQL("INSERT INTO TKAS (NO_FAKTUR,CABANG,JFORM,TGL,TIPE_BAYAR,NILAI) VALUES ('KD-2019/03-000001','00','1','2019-03-12','RK',70000)")
        ' The detail row uses the same 17-character number as its header in TKAS.
        CELLULAR.ExecuteSQL("INSERT INTO TKASDETIL (NO_FAKTUR,JFORM,PERINCIAN,NILAI,TGL_INPUT) VALUES ('KD-2019/03-000001','1','SETORAN',70000,'2019-03-12')")
        CELLULAR.ExecuteSQL("INSERT INTO TPOSA (INV,TGL,KASIR,STATUS,TOTAL_QTY,TOTAL_HARGA,TOTAL_BAYAR) VALUES ('POS-2019/03-000001','2019-03-12 10:00','ADMIN','BAYAR',1,40000,40000)")
        Try
            ' The cash movement report must print the 17-character cash number whole, and the POS
            ' recap the 18-character till number.
            Dim f = Reports.Open(Of frmLapMutasiKas)("L17A")
            Assert.That(Reports.Preview(f.SimpleButton1), [Does].Contain("KD-2019/03-000001"))
            Dim r = Reports.Open(Of frmLapRekapPOS)("L21")
            ' The trailing space in the key makes the lookup match only where the full number
            ' ends, so a number cut short in its column is not found.
            Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "POS-2019/03-000001 "), [Does].Contain("40,000"))
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TKASDETIL WHERE NO_FAKTUR='KD-2019/03-000001'")
            CELLULAR.ExecuteSQL("DELETE FROM TKAS WHERE NO_FAKTUR='KD-2019/03-000001'")
            CELLULAR.ExecuteSQL("DELETE FROM TPOSA WHERE INV='POS-2019/03-000001'")
        End Try
    End Sub

    <Test>
    Public Sub BankMovementReportListsTheBankReceipts()
        ' No menu item opens this report (see the part's notes); it opens as the menu opens the others.
        Dim f = Global.QuaviFen.My.MyProject.Forms.frmLapMutasiBank
        f.MdiParent = App.FindForm(Of frmUtama)()
        f.Show()
        ' Sets the period from Reports.Dari and Reports.Sampai, which the other tests do not set
        ' by hand.
        f.dtTgl_d.DateTime = Reports.Dari : f.dtTgl_s.DateTime = Reports.Sampai
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(s, [Does].Contain("MUTASI BANK"))
        ' The key starts with the date, so the match is receipt RPN-001's dated row with its
        ' 500,000. Payment RPB-001 must be absent, since the message says it was paid in cash.
        Assert.That(Reports.LineOf(s, "25/03/2019 RPN-001"), [Does].Contain("500,000"))
        Assert.That(s, [Does].Not.Contain("RPB-001"), "paid in cash")
    End Sub

    ''' <summary>
    ''' The transaction report totals each document: purchase RB-001 at 3,100,000 and sale RJ-001 at
    ''' 2,050,000.
    ''' </summary>
    <Test>
    Public Sub TransactionReportTotalsEachKindOfDocument()
        Dim f = Reports.Open(Of frmLapTransaksi)("BarButtonItem94")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RB-001"), [Does].Contain("3,100,000"))
        Assert.That(Reports.LineOf(s, "RJ-001"), [Does].Contain("2,050,000"))
    End Sub

    ''' <summary>
    ''' The purchase down payment RUB-001 is 250,000 and the sales down payment RUJ-001 is 150,000.
    ''' The giro report must also list RUB-001.
    ''' </summary>
    <Test>
    Public Sub DownPaymentReportsListTheDownPayments()
        Dim b = Reports.Open(Of frmLapUMukaBeli)("BarButtonItem110")
        Assert.That(Reports.LineOf(Reports.Preview(b.SimpleButton1), "RUB-001"), [Does].Contain("250,000"))
        Dim j = Reports.Open(Of frmLapUMukaJual)("BarButtonItem111")
        Assert.That(Reports.LineOf(Reports.Preview(j.SimpleButton1), "RUJ-001"), [Does].Contain("150,000"))
        Dim g = Reports.Open(Of frmLapGiro)("BarButtonItem124")
        Assert.That(Reports.Preview(g.SimpleButton1), [Does].Contain("RUB-001"))
    End Sub

    ''' <summary>
    ''' The supplier cut RRS-01 carries 300,000 and the customer cut RRP-01 200,000. Each recap's
    ''' Grand Total line must contain the same figure.
    ''' </summary>
    <Test>
    Public Sub NoteCutReportsListTheCutsOfSupplierAndCustomer()
        Dim s1 = Reports.Open(Of frmLapPotongNota2Supp)("BarButtonItem171")
        Assert.That(Reports.LineOf(Reports.Preview(s1.SimpleButton1), "RRS-01"), [Does].Contain("300,000"))
        Dim p1 = Reports.Open(Of frmLapPotongNota2Pelanggan)("BarButtonItem177")
        Assert.That(Reports.LineOf(Reports.Preview(p1.SimpleButton1), "RRP-01"), [Does].Contain("200,000"))
        Dim rs = Reports.Open(Of frmLapRekapPotongNota2Supp)("BarButtonItem202")
        Assert.That(Reports.LineOf(Reports.Preview(rs.SimpleButton1), "Grand Total"), [Does].Contain("300,000"))
        Dim rp = Reports.Open(Of frmLapRekapPotongNota2Pelanggan)("BarButtonItem201")
        Assert.That(Reports.LineOf(Reports.Preview(rp.SimpleButton1), "Grand Total"), [Does].Contain("200,000"))
    End Sub

    ''' <summary>
    ''' The balance left on supplier cut RPS-001 is 300,000, and on customer cut RPP-001 it is
    ''' 200,000.
    ''' </summary>
    <Test>
    Public Sub NoteCutBalanceReportsListWhatIsLeftOfEachCut()
        Dim s1 = Reports.Open(Of frmLapSaldoPotongNotaSupplier)("BarButtonItem179")
        Assert.That(Reports.LineOf(Reports.Preview(s1.SimpleButton1), "RPS-001"), [Does].Contain("300,000"))
        Dim p1 = Reports.Open(Of frmLapSaldoPotongNotaPelanggan)("BarButtonItem180")
        Assert.That(Reports.LineOf(Reports.Preview(p1.SimpleButton1), "RPP-001"), [Does].Contain("200,000"))
    End Sub

    ''' <summary>
    ''' The supplier service cut RSS-001 is 1,350,000. The customer cut RSP-001 is 2,000,000 and
    ''' must carry the customer's name.
    ''' </summary>
    <Test>
    Public Sub ServiceNoteCutReportsListTheServiceCuts()
        Dim s1 = Reports.Open(Of frmLapPotongNotaSupplier)("BarButtonItem150")
        Assert.That(Reports.LineOf(Reports.Preview(s1.SimpleButton1), "RSS-001"), [Does].Contain("1,350,000"))
        Dim p1 = Reports.Open(Of frmLapPotongNotaPelanggan)("BarButtonItem149")
        Assert.That(Reports.LineOf(Reports.Preview(p1.SimpleButton1), "RSP-001"), [Does].Contain("TOKO REPORT JAYA").And.Contain("2,000,000"))
    End Sub

    ''' <summary>
    ''' Each points report must at least name its party: customer TOKO REPORT JAYA and supplier CV
    ''' SUMBER REPORT.
    ''' </summary>
    <Test>
    Public Sub PointReportsCountThePointsOfEachParty()
        Dim p = Reports.Open(Of frmLapPoinPelanggan)("BarButtonItem143")
        Assert.That(Reports.Preview(p.SimpleButton1), [Does].Contain("TOKO REPORT JAYA"))
        Dim s1 = Reports.Open(Of frmLapPoinSupplier)("BarButtonItem141")
        Assert.That(Reports.Preview(s1.SimpleButton1), [Does].Contain("CV SUMBER REPORT"))
    End Sub

    ''' <summary>
    ''' The opening stock recap's Grand Total must contain 1,100,000.
    ''' </summary>
    <Test>
    Public Sub OpeningStockRecapTotalsTheOpeningStock()
        Dim f = Reports.Open(Of frmLapRekapAwal)("BarButtonItem140")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "Grand Total"), [Does].Contain("1,100,000"))
    End Sub

    ''' <summary>
    ''' Journal RJU-001 is dated 31/03/2019, and its salary line on account 82010000 carries
    ''' 400,000.
    ''' </summary>
    <Test>
    Public Sub GeneralJournalReportListsTheJournals()
        Dim f = Reports.Open(Of frmLapJurnalUmum)("BarButtonItem214")
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "RJU-001"), [Does].Contain("31/03/2019"))
        Assert.That(Reports.LineOf(s, "82010000"), [Does].Contain("BIAYA GAJI").And.Contain("400,000"))
    End Sub

    ''' <summary>
    ''' Points RS1's opening payable and item group RAC's return receipt at their own accounts, and
    ''' adds a 100,000 return receipt dated 20 February, before the period. The ledger then opens
    ''' 6701.0000 with a 100,000 debit and shows RHA-001's 500,000 as a debit. Cash voucher RKG-001
    ''' lowers the balance by 75,000, and RJU-001's line ends with -2,475,000, the same figure the
    ''' balance report gives KAS BESAR in the test at 330.
    ''' </summary>
    <Test>
    Public Sub LedgerReportsRunTheBalanceOfEachAccount()
        CELLULAR.ExecuteSQL("UPDATE MSUPPLIER SET AC_HUTANGAWAL='41010000' WHERE KODE='RS1'")
        CELLULAR.ExecuteSQL("UPDATE MKLPBARANG SET AC_TERIMARETUR='67010000' WHERE KODE='RAC'")
        CELLULAR.ExecuteSQL("INSERT INTO TTERIMARETUR2A (NO_FAKTUR,TGL,JTGL,SUPP,REF,NETTO) VALUES ('RTR-009','2019-02-20','2019-02-20','RS1','',100000)")
        CELLULAR.ExecuteSQL("INSERT INTO TTERIMARETUR2B (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('RTR-009','RAC','R0001','CASING A10','R1',1,100000,100000,2)")
        Dim f = Reports.Open(Of frmLapBukuBesar)("BarButtonItem196")
        Dim s = Reports.Preview(f.SimpleButton1)
        ' The changes are undone right after the preview is taken and before any assertion, so a
        ' failed check cannot leave the accounts set or the receipt in place.
        CELLULAR.ExecuteSQL("UPDATE MSUPPLIER SET AC_HUTANGAWAL='' WHERE KODE='RS1'")
        CELLULAR.ExecuteSQL("UPDATE MKLPBARANG SET AC_TERIMARETUR='' WHERE KODE='RAC'")
        ' The DELETE A,B ... INNER JOIN form removes header and line together in one MySQL
        ' statement. It deletes only headers that have at least one line.
        CELLULAR.ExecuteSQL("DELETE A,B FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='RTR-009'")
        Assert.That(Reports.LineOf(s, "02/03/2019 RHA-001"), [Does].EndWith(" 500,000"), "the opening payable's own side is a debit")
        Assert.That(Reports.LineOf(s, "6701.0000"), [Does].EndWith(" 100,000"), "a service-return receipt before the period opens its cost account as a debit")
        Assert.That(Reports.LineOf(s, "15/03/2019 RKG-001"), [Does].Contain("KAS KELUAR - ONGKIR CASING").And.EndWith("-75,000"))
        Assert.That(Reports.LineOf(s, "31/03/2019 RJU-001"), [Does].EndWith("-2,475,000"), "the balance runs down the account")
        Dim n = Reports.Open(Of frmLapNeracaPercobaan)("BarButtonItem195")
        ' The balance report is read after the cleanup, so its 400,000 for BIAYA GAJI comes from
        ' journal RJU-001 alone.
        Assert.That(Reports.LineOf(Reports.Preview(n.SimpleButton1), "8201.0000"), [Does].Contain("BIAYA GAJI").And.EndWith("400,000"))
    End Sub

    ''' <summary>
    ''' With cboTgl at index 1, the cash ledger's line for account 81010000 must carry ONGKIR CASING
    ''' and 75,000, the same amount cash voucher RKG-001 shows in the ledger.
    ''' </summary>
    <Test>
    Public Sub CashLedgerReportListsTheCashVouchers()
        Dim f = Reports.Open(Of frmLapKasGL)("BarButtonItem217")
        f.cboTgl.SelectedIndex = 1
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "81010000"), [Does].Contain("ONGKIR CASING").And.Contain("75,000"))
    End Sub

    ''' <summary>
    ''' Fixed asset RFA-001 is LAPTOP KASIR at 12,000,000, and recurring journal RFU-001 is SEWA
    ''' RUKO.
    ''' </summary>
    <Test>
    Public Sub FixedAssetAndRecurringJournalReportsListTheirSchedules()
        Dim a = Reports.Open(Of frmLapAktivaTetap)("BarButtonItem215")
        Assert.That(Reports.LineOf(Reports.Preview(a.SimpleButton1), "RFA-001"), [Does].Contain("LAPTOP KASIR").And.Contain("12,000,000"))
        Dim j = Reports.Open(Of frmLapJurnalBerulang)("BarButtonItem216")
        Assert.That(Reports.LineOf(Reports.Preview(j.SimpleButton1), "RFU-001"), [Does].Contain("SEWA RUKO"))
    End Sub

    ''' <summary>
    ''' Runs the profit and loss and the balance report for month index 2, then both again for the
    ''' whole year through RadioGroup1 index 1. The profit and loss must carry PEMBELIAN at
    ''' 3,100,000 and BIAYA GAJI at 400,000.
    ''' </summary>
    <Test>
    Public Sub LedgerProfitAndLossAndBalanceSheetFollowTheirFormats()
        Dim f = Reports.Open(Of frmLapGLLabaRugi)("BarButtonItem205")
        f.cboBulan.SelectedIndex = 2
        ' Selects 2019 by looking up its item and taking that item's index, rather than assuming
        ' where 2019 sits in the year list.
        f.cboTahun.SelectedIndex = f.cboTahun.Properties.Items.IndexOf(f.cboTahun.Properties.Items.GetItem(2019))
        Dim s = Reports.Preview(f.SimpleButton1)
        Assert.That(Reports.LineOf(s, "61000000"), [Does].Contain("PEMBELIAN").And.Contain("3,100,000"))
        Assert.That(Reports.LineOf(s, "82010000"), [Does].Contain("BIAYA GAJI").And.Contain("400,000"))
        Dim n = Reports.Open(Of frmLapGLNeracaSaldo)("BarButtonItem206")
        n.cboBulan.SelectedIndex = 2
        n.cboTahun.SelectedIndex = n.cboTahun.Properties.Items.IndexOf(n.cboTahun.Properties.Items.GetItem(2019))
        Assert.That(Reports.Preview(n.SimpleButton1), [Does].Contain("KAS BESAR"))
        Dim y = Reports.Open(Of frmLapGLNeracaSaldo)("BarButtonItem206")
        y.RadioGroup1.SelectedIndex = 1
        y.cboTahun.SelectedIndex = y.cboTahun.Properties.Items.IndexOf(y.cboTahun.Properties.Items.GetItem(2019))
        ' The yearly balance run must print its header "Tahun : 2019" and still list KAS BESAR.
        Assert.That(Reports.Preview(y.SimpleButton1), [Does].Contain("Tahun : 2019").And.Contain("KAS BESAR"), "the year's detail")
        ' Adds cash voucher RKG-009 paying 50,000 to salary account 82010000 on 16 March. It is
        ' deleted as soon as the yearly profit and loss has been taken.
        CELLULAR.ExecuteSQL("INSERT INTO TKASA (NO_FAKTUR,CABANG,JKAS,TGL,REF,TIPE_BAYAR,PERKIRAAN,USER_NAME,ICETAK) VALUES ('RKG-009','00','K','2019-03-16','KG-9','RK','11010000','ADMIN',0)")
        CELLULAR.ExecuteSQL("INSERT INTO TKASB (RECNUM,NO_FAKTUR,PERKIRAAN,KET,BAGIAN,NAMA_BAGIAN,JUMLAH) VALUES (9009,'RKG-009','82010000','LEMBUR','','',50000)")
        Dim g = Reports.Open(Of frmLapGLLabaRugi)("BarButtonItem205")
        g.RadioGroup1.SelectedIndex = 1
        g.cboTahun.SelectedIndex = g.cboTahun.Properties.Items.IndexOf(g.cboTahun.Properties.Items.GetItem(2019))
        s = Reports.Preview(g.SimpleButton1)
        CELLULAR.ExecuteSQL("DELETE A,B FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='RKG-009'")
        ' The yearly report works in thousands: the 400,000 journal plus the 50,000 voucher gives
        ' 450,000, which prints as 450. The leading space keeps a larger figure ending in 450 from
        ' passing.
        Assert.That(Reports.LineOf(s, "82010000"), [Does].EndWith(" 450"), "the year's detail takes salaries paid by journal and by cash voucher, in thousands")
    End Sub

    ''' <summary>
    ''' Builds a supplier, RS9, whose payable account is 21010000. It receives a 1,150,000 service
    ''' return costed to 67010000, and a 50,000 cash voucher is paid against the payable. Both
    ''' accounts are added to MFORMNERACA, SALDO_NORMAL '1' for the payable and '0' for the cost
    ''' account.
    ''' </summary>
    <Test>
    Public Sub YearlyTrialBalanceCreditsThePayableOfAServiceReturnReceipt()
        CELLULAR.ExecuteSQL("INSERT INTO MSUPPLIER (KODE,CABANG,NAMA,AC_HUTANG) VALUES ('RS9','00','CV RETUR REPORT','21010000')")
        CELLULAR.ExecuteSQL("UPDATE MKLPBARANG SET AC_TERIMARETUR='67010000' WHERE KODE='RHP'")
        CELLULAR.ExecuteSQL("INSERT INTO TTERIMARETUR2A (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,REF,NETTO) VALUES ('RTR-001','00','2019-03-10','2019-03-10','RS9','',1150000)")
        CELLULAR.ExecuteSQL("INSERT INTO TTERIMARETUR2B (NO_FAKTUR,KLP,KODE,QTY,HARGA,TOTAL) VALUES ('RTR-001','RHP','RH001',1,1150000,1150000)")
        CELLULAR.ExecuteSQL("INSERT INTO MFORMNERACA (KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,SALDO_NORMAL,URUT1,URUT2,TOTAL_GROUP) VALUES ('21010000','HUTANG RETUR','1','2','20000000','21010000','1',2,1,'N'),('67010000','TERIMA RETUR SERVICE','1','2','60000000','67010000','0',3,1,'N')")
        CELLULAR.ExecuteSQL("INSERT INTO TKASA (NO_FAKTUR,CABANG,JKAS,TGL,REF,TIPE_BAYAR,PERKIRAAN,USER_NAME,ICETAK) VALUES ('RKG-008','00','K','2019-03-16','KG-8','RK','11010000','ADMIN',0)")
        ' The voucher debits the payable, so the yearly figure is −1,150,000 + 50,000 =
        ' −1,100,000, which prints as -1,100 in thousands.
        CELLULAR.ExecuteSQL("INSERT INTO TKASB (RECNUM,NO_FAKTUR,PERKIRAAN,KET,BAGIAN,NAMA_BAGIAN,JUMLAH) VALUES (9008,'RKG-008','21010000','BAYAR RETUR','','',50000)")
        Try
            Dim y = Reports.Open(Of frmLapGLNeracaSaldo)("BarButtonItem206")
            y.RadioGroup1.SelectedIndex = 1
            y.cboTahun.SelectedIndex = y.cboTahun.Properties.Items.IndexOf(y.cboTahun.Properties.Items.GetItem(2019))
            Dim s = Reports.Preview(y.SimpleButton1)
            Assert.That(Reports.LineOf(s, "21010000"), [Does].Contain("-1,100"), "the payable is credited and the cash paid out on it debited, in thousands")
            ' The cost account must print 1,150 as a debit. The second check rules out a credit
            ' shown as -1,150, which "Contain" alone would accept.
            Assert.That(Reports.LineOf(s, "67010000"), [Does].Contain("1,150").And.Not.Contain("-1,150"), "the return-receipt cost is debited")
        Finally
            ' The Finally undoes every step in reverse: the voucher, the format rows, the receipt
            ' lines and header, the group account, then the supplier.
            CELLULAR.ExecuteSQL("DELETE A,B FROM TKASA A INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='RKG-008'")
            CELLULAR.ExecuteSQL("DELETE FROM MFORMNERACA WHERE KODE IN ('21010000','67010000')")
            CELLULAR.ExecuteSQL("DELETE FROM TTERIMARETUR2B WHERE NO_FAKTUR='RTR-001'")
            CELLULAR.ExecuteSQL("DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='RTR-001'")
            CELLULAR.ExecuteSQL("UPDATE MKLPBARANG SET AC_TERIMARETUR='' WHERE KODE='RHP'")
            CELLULAR.ExecuteSQL("DELETE FROM MSUPPLIER WHERE KODE='RS9'")
        End Try
    End Sub

    ''' <summary>
    ''' Sale RJ-001's line must carry its 2,050,000 total and a profit of 540,000.
    ''' </summary>
    <Test>
    Public Sub TransactionProfitReportGivesTheProfitOfEachSale()
        Dim f = Reports.Open(Of frmLapTRLabaRugi)("BarButtonItem203")
        Assert.That(Reports.LineOf(Reports.Preview(f.SimpleButton1), "RJ-001"), [Does].Contain("2,050,000").And.Contain("540,000"))
    End Sub

    ''' <summary>
    ''' Adds three more lines to voucher RPB-001: 100,000 on RB-001, and 100,000 then 50,000 on
    ''' RHA-001. RB-001 must show 3,100,000 − 1,000,000 − 100,000 = 2,000,000 and RHA-001 500,000 −
    ''' 100,000 − 50,000 = 350,000. The two lines on one invoice check that each payment line is
    ''' taken off once.
    ''' </summary>
    <Test>
    Public Sub AgeingReportCountsAnInvoicePaidInPartsOnce()
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANB (RECNUM,VOUCHER,NO_FAKTUR,SUPP,TGL,TIPE_BAYAR,BAYAR,TOTAL,SALDO) VALUES (9051,'RPB-001','RB-001','RS1','2019-03-20','RK',100000,3100000,2100000),(9052,'RPB-001','RHA-001','RS1','2019-03-20','RK',100000,500000,500000),(9053,'RPB-001','RHA-001','RS1','2019-03-20','RK',50000,500000,400000)")
        Try
            Dim h = Reports.Open(Of frmLapUmurHutang)("BarButtonItem27")
            h.dtTgl.DateTime = New Date(2019, 5, 15)
            h.chkNoFaktur.Checked = True
            Dim s = Reports.Preview(h.SimpleButton1)
            Assert.That(Reports.LineOf(s, "RB-001"), [Does].Contain("2,000,000"), "3,100,000 less 1,000,000 and 100,000")
            Assert.That(Reports.LineOf(s, "RHA-001"), [Does].Contain("350,000"), "500,000 less 100,000 and 50,000")
        Finally
            ' The added lines are removed by RECNUM. The voucher is shared with existing payments,
            ' so deleting by voucher would remove those too.
            CELLULAR.ExecuteSQL("DELETE FROM TPEMBAYARANB WHERE RECNUM IN (9051,9052,9053)")
        End Try
    End Sub

    ''' <summary>
    ''' Adds service return RST-001 with a negative NETTO of -70,000. The recap must treat it as a
    ''' 70,000 debit note: RS1's paid-and-returned figure becomes 1,000,000 + 10,000 + 70,000 =
    ''' 1,080,000. The balance becomes 2,820,000, which is 2,890,000 less 70,000.
    ''' </summary>
    <Test>
    Public Sub PayablesRecapTakesANegativeServiceReturnAsADebitNote()
        CELLULAR.ExecuteSQL("INSERT INTO TTERIMARETUR2A (NO_FAKTUR,CABANG,TGL,JTGL,SUPP,REF,NETTO,USER_NAME) VALUES ('RST-001','00','2019-03-12','2019-03-12','RS1','ST-9',-70000,'ADMIN')")
        Try
            Dim h = Reports.Open(Of frmLapRekapHutangDagang)("BarButtonItem25")
            Assert.That(Reports.LineOf(Reports.Preview(h.SimpleButton1), "RS1"), [Does].Contain("1,080,000").And.Contain("2,820,000"), "paid 1,000,000, returned 10,000 and 70,000")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='RST-001'")
        End Try
    End Sub

    ''' <summary>
    ''' Adds refund RFB-002 of 50,000 on RB-001, dated 1 March, the first day of the period. RS1's
    ''' line must end with 2,890,000 − 50,000 = 2,840,000. Counting the refund twice would give
    ''' 2,790,000.
    ''' </summary>
    <Test>
    Public Sub PayablesRecapCountsARefundOfTheStartDayOnce()
        CELLULAR.ExecuteSQL("INSERT INTO TREFUNDBELIA (NO_NOTA,CABANG,TGL,SUPP,REF,USER_NAME) VALUES ('RFB-002','00','2019-03-01','RS1','RF-2','ADMIN')")
        ' TOTAL holds the refund amount, the 10,000 − 5,000 price cut on one unit.
        CELLULAR.ExecuteSQL("INSERT INTO TREFUNDBELIB (RECNUM,NO_NOTA,FAKTUR,KLP,KODE,GD,QTY,HARGA_LAMA,HARGA,TOTAL) VALUES (9052,'RFB-002','RB-001','RAC','R0001','R1',1,10000,5000,50000)")
        Try
            Dim h = Reports.Open(Of frmLapRekapHutangDagang)("BarButtonItem25")
            Assert.That(Reports.LineOf(Reports.Preview(h.SimpleButton1), "RS1"), [Does].EndWith(" 2,840,000"), "2,890,000 less the refund of 50,000")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TREFUNDBELIB WHERE NO_NOTA='RFB-002'")
            CELLULAR.ExecuteSQL("DELETE FROM TREFUNDBELIA WHERE NO_NOTA='RFB-002'")
        End Try
    End Sub

    ''' <summary>
    ''' The recap version of the salesman exclusion. The invoice range holds it to RJ-001, whose
    ''' 2,050,000 total and 1,550,000 balance must both survive excluding RS2.
    ''' </summary>
    <Test>
    Public Sub ReceivablesRecapExceptingASalesmanKeepsTheOthers()
        Dim bOld As Boolean = ModulGlobal.bMenuLogistik
        ModulGlobal.bMenuLogistik = False ' a shop without the logistics menu filters on the salesman
        Try
            Dim r = Reports.Open(Of frmLapRekapPiutangDagang)("BarButtonItem33")
            App.TypeInto(r.txtSalesman, "RS2")
            r.chkKecuali.Checked = True
            App.TypeInto(r.txtFaktur_d, "RJ-001")
            App.TypeInto(r.txtFaktur_s, "RJ-001")
            Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "RP1"), [Does].Contain("2,050,000").And.EndWith("1,550,000"), "RJ-001 is RSL's")
        Finally
            ModulGlobal.bMenuLogistik = bOld
        End Try
    End Sub

    ''' <summary>
    ''' Adds a 40,000 refund to RP1 on RJ-001, dated 20 March, then runs the recap for April with
    ''' the range holding only RFJ-009. RP1's line must end with -40,000, carried in from before the
    ''' period as still unsettled.
    ''' </summary>
    <Test>
    Public Sub ReceivablesRecapOpensWithTheRefundsBeforeItsStart()
        CELLULAR.ExecuteSQL("INSERT INTO TREFUNDJUALA (NO_NOTA,CABANG,TGL,PELANGGAN,NO_FAKTUR,REF,KET,USER_NAME,ICETAK) VALUES ('RFJ-009','00','2019-03-20','RP1','RJ-001','RF-9','','ADMIN',0)")
        CELLULAR.ExecuteSQL("INSERT INTO TREFUNDJUALB (RECNUM,NO_NOTA,FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,TRACKING,INPOS) VALUES (9009,'RFJ-009','RJ-001','RHP','R0001','SAMSUNG A10','R1',1,'UNIT',2000000,1960000,40000,1,'20190320000001')")
        Try
            Dim r = Reports.Open(Of frmLapRekapPiutangDagang)("BarButtonItem33")
            r.dtTgl_d.DateTime = New Date(2019, 4, 1)
            r.dtTgl_s.DateTime = New Date(2019, 4, 30)
            ' The dates are set before the limit choice and the range. Index 1 is the choice under
            ' which the refund still appears.
            r.cboBatasan.SelectedIndex = 1
            App.TypeInto(r.txtFaktur_d, "RFJ-009")
            App.TypeInto(r.txtFaktur_s, "RFJ-009")
            Assert.That(Reports.LineOf(Reports.Preview(r.SimpleButton1), "RP1"), [Does].EndWith("-40,000"), "refunded on 20 March and not yet settled")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TREFUNDJUALB WHERE NO_NOTA='RFJ-009'")
            CELLULAR.ExecuteSQL("DELETE FROM TREFUNDJUALA WHERE NO_NOTA='RFJ-009'")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a second receipt of 300,000 on RJ-001, dated 26 March. Aged as of 15 May, RJ-001 must
    ''' show 2,050,000 − 500,000 − 300,000 = 1,250,000, so every receipt on the invoice counts, not
    ''' only the first.
    ''' </summary>
    <Test>
    Public Sub AgeingReportTakesAllTheReceiptsOfAnInvoice()
        CELLULAR.ExecuteSQL("INSERT INTO TPENERIMAANA (VOUCHER,CABANG,TGL,TIPE_BAYAR,REF,KET,USER_NAME,ICETAK) VALUES ('RPN-009','00','2019-03-26','RB','TR-9','','ADMIN',0)")
        CELLULAR.ExecuteSQL("INSERT INTO TPENERIMAANB (RECNUM,VOUCHER,NO_FAKTUR,PELANGGAN,NAMA,TGL,TGL_INPUT,TIPE_BAYAR,BAYAR,TOTAL,SALDO,DISC,BIAYA,KET) VALUES (9009,'RPN-009','RJ-001','RP1','TOKO REPORT JAYA','2019-03-26','2019-03-26','RB',300000,1550000,1550000,0,0,'')")
        Try
            Dim p = Reports.Open(Of frmLapUmurPiutang)("BarButtonItem35")
            p.dtTgl.DateTime = New Date(2019, 5, 15)
            p.chkNoFaktur.Checked = True
            Assert.That(Reports.LineOf(Reports.Preview(p.SimpleButton1), "RJ-001"), [Does].Contain("1,250,000"), "2,050,000 less 500,000 and 300,000")
        Finally
            CELLULAR.ExecuteSQL("DELETE FROM TPENERIMAANB WHERE VOUCHER='RPN-009'")
            CELLULAR.ExecuteSQL("DELETE FROM TPENERIMAANA WHERE VOUCHER='RPN-009'")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a warehouse transfer priced at 10000.5 on 2 April and runs the transaction report for
    ''' that one day under id-ID. The transfer's line must be present.
    ''' </summary>
    <Test>
    Public Sub TransactionReportKeepsAFractionalAmountUnderADecimalCommaCulture()
        CELLULAR.ExecuteSQL("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,CABANG,TGL,DR_GD,KE_GD) VALUES ('RT-F01','00','2019-04-02','R1','R2')")
        CELLULAR.ExecuteSQL("INSERT INTO TTRANSFERGUDANGB (NO_NOTA,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL) VALUES ('RT-F01','RAC','R0001','CASING A10','R1',1,10000.5,10000.5)")
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Dim s As String
        Try
            Dim f = Reports.Open(Of frmLapTransaksi)("BarButtonItem94")
            ' A one-day period, 2 April, holds the report to the transfer just added.
            f.dtTgl_d.DateTime = New Date(2019, 4, 2) : f.dtTgl_s.DateTime = New Date(2019, 4, 2)
            s = Reports.Preview(f.SimpleButton1)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
            CELLULAR.ExecuteSQL("DELETE FROM TTRANSFERGUDANGB WHERE NO_NOTA='RT-F01'")
            CELLULAR.ExecuteSQL("DELETE FROM TTRANSFERGUDANGA WHERE NO_NOTA='RT-F01'")
        End Try
        ' Like the payable card test, the culture and rows are restored before this check. The
        ' check requires only that RT-F01's line exists.
        Assert.That(Reports.LineOf(s, "RT-F01"), [Is].Not.Empty)
    End Sub
End Class
