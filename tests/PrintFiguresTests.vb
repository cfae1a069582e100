' Checks the figures printed on ledger cards and on payment and receipt slips. It opens each
' report or form from its menu item, previews or prints it, and compares the end of a printed line
' with the expected amount. The receipt test adds two lines through Baris and removes the rows it
' saved in a Finally block.
Imports QuaviFen

''' <summary>
''' The figures that cards and slips print, run from their menu items over the rows of
''' tests/ReportsData.sql (March 2019).
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PrintFiguresTests
    Inherits ReportsFixture

    <Test>
    Public Sub CardsOverALaterPeriodStartWithTheEarlierBalance()
        Dim p = Reports.Open(Of frmLapKartuPiutang)("BarButtonItem34")
        App.TypeInto(p.txtPelanggan, "RP1")
        p.dtTgl_d.DateTime = New Date(2019, 3, 15)
        Dim s = Reports.Preview(p.SimpleButton1)
        ' The balance line AWAL must end with 2,425,000, carried in from before the chosen start
        ' date.
        Assert.That(Reports.LineOf(s, "AWAL"), [Does].EndWith("2,425,000"), "the opening invoice and the two sales before 15 March")
        Assert.That(Reports.LineOf(s, "25/03/2019 RJ-001"), [Does].EndWith("1,900,000"), "the balance runs on from the opening one")
        Dim h = Reports.Open(Of frmLapKartuHutang)("BarButtonItem26")
        App.TypeInto(h.txtSupp, "RS1")
        h.dtTgl_d.DateTime = New Date(2019, 4, 1)
        h.dtTgl_s.DateTime = New Date(2019, 4, 30)
        ' The card's period starts after the data, so AWAL must end with 2,590,000, the balance
        ' the earlier rows add up to.
        Assert.That(Reports.LineOf(Reports.Preview(h.SimpleButton1), "AWAL"), [Does].EndWith("2,590,000"), "where March ends: the payment of the two-line RB-001 counts once")
    End Sub

    <Test>
    Public Sub PaymentSlipPrintedSpellsItsTotal()
        Dim sFolder As String = FolderCetak
        Dim f = Menu(Of frmPembayaran)("T12")
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "BUKTI", "RPB-001"))
        App.Click(f.cmdTabel)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Dim s As String = Cetakan("FPembayaran")
        Assert.That(Reports.LineOf(s, "Total"), [Does].EndWith("1,000,000"))
        ' The spelled-out line must contain TERBILANG of the same 1,000,000 that the total shows.
        Assert.That(Reports.LineOf(s, "Terbilang"), [Does].Contain(CELLULAR.TERBILANG(1000000).Trim()))
    End Sub

    <Test>
    Public Sub ReceiptWithADownPaymentLinePrintsBothLines()
        Dim sFolder As String = FolderCetak
        Dim f = Menu(Of frmPenerimaan)("T15")
        App.Click(f.cmdTambah)
        ' Read before the first Simpan, so the Finally block can delete this voucher's rows even
        ' when an assertion fails.
        Dim sVoucher As String = f.txtVoucher.Text
        App.Click(f.cmdSimpan)
        Try
            ' The down payment picked from its prompt (F1): the program's own numbers are longer than the field takes.
            Baris(f, "RJ-001", Sub(pd)
                                   d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", "RUJ-001"))
                                   App.PressKey(pd.txtFakturUM, Keys.F1)
                               End Sub, "100000")
            ' The second line is paid by typing payment type RK rather than using a down payment.
            Baris(f, "RJ-K01", Sub(pd) App.TypeInto(pd.txtTipeBayar, "RK"), "50000")
            App.Click(f.cmdSimpan)
            App.Click(f.cmdCetak)
            App.Click(f.SimpleButton2)
            Dim s As String = Cetakan("FPenerimaan")
            Assert.That(s, [Does].Contain("RJ-001").And.Contain("RJ-K01"))
            ' 100,000 plus 50,000 from the two lines gives 150,000.
            Assert.That(Reports.LineOf(s, "Total"), [Does].EndWith("150,000"))
        Finally
            ' Lines are deleted before their header.
            CELLULAR.ExecuteSQL("DELETE FROM TPENERIMAANB WHERE VOUCHER='" & sVoucher & "'")
            CELLULAR.ExecuteSQL("DELETE FROM TPENERIMAANA WHERE VOUCHER='" & sVoucher & "'")
        End Try
    End Sub

    ''' <summary>A receipt line as the user adds it: the invoice picked, how it is paid, the amount, saved.</summary>
    Private Sub Baris(ByVal f As frmPenerimaan, ByVal sFaktur As String, ByVal bayarDengan As Action(Of frmPenerimaanDetil), ByVal sBayar As String)
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "NO_FAKTUR", sFaktur))
        d.OnDialog(Of frmPenerimaanDetil)(Sub(pd)
                                              App.TypeInto(pd.txtPelanggan, "RP1")
                                              App.PressKey(pd.txtFaktur, Keys.F1)
                                              bayarDengan(pd)
                                              App.TypeInto(pd.txtBayar, sBayar)
                                              App.Click(pd.cmdSimpan)
                                              If pd.Visible Then App.Click(pd.cmdKeluar)
                                          End Sub)
        f.GridView1.FocusedRowHandle = BarisBaru
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NAMA")
        f.GridView1.FocusedColumn = f.GridView1.Columns.ColumnByFieldName("NO_FAKTUR")
        Tunggu()
        ' A fresh Dialogs is used for the next line.
        d.Dispose()
        d = New Dialogs()
    End Sub
End Class
