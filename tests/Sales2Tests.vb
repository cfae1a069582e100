' Drives the sales forms as a user would. Each test opens a form from the menu with Menu(Of T),
' types and clicks through App, and answers the dialogs the form opens through handlers registered
' on d before the action that opens them. Results are read back with ServiceTests.Scalar, mostly
' the document's rows and the per-serial STATUS_SN record, and printed forms are read through
' Cetakan. The one-time seed is shared, and several tests change its serials' status or TC01's
' points and returns for the tests that follow. A new Dialogs is made before each test and
' disposed after the open windows are closed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' The rest of the sales part: refunds and their requests, trade-ins, serial swaps, point
''' redemption, customer note offsets, the tools that change a transaction's customer, salesman or
''' netto, the IMEI list of sales and the POS recap, run from the main window's menu. The fixture
''' seeds a warehouse, two customers, two salesmen, a phone counted by serial (T-IMEI-01..06 at
''' cost 1,500,000) and a charger (20 at cost 30,000), a sale (TJ-1) of T-IMEI-01..03 and two
''' chargers to TC01, and a service return (TR2-1) of T-RET-01 from TC01.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class Sales2Tests
    ''' <summary>
    ''' This is the dialog helper for the current test. OnDialog registers the answer for a dialog
    ''' form of a type, and Messages and LastMessage hold the message texts the forms showed.
    ''' Several assertions pass Messages as their failure text so that a mismatch shows what the
    ''' form said.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub SeedStock()
        App.Start()
        ' TJ-1's POIN of 40 and 10 give TC01 the 50 points the redemption test expects. Its
        ' charger price of 50,000 is the last price the refund tests read as HARGA_LAMA. Line rows
        ' get their RECNUM from the database, which is why serial rows, TR2-1's included, are
        ' inserted by SELECT from their line table.
        ServiceTests.RunSQL(
            "INSERT INTO MGUDANG(KODE,NAMA,CABANG) VALUES('TG1','Gudang Tukar','00')",
            "INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES('TC01','Toko Lima','Jl. Lima','TS1',30,1,'1'),('TC02','Toko Enam','Jl. Enam','TS1',0,1,'1')",
            "INSERT INTO MSALESMAN(KODE,NAMA,AKTIF) VALUES('TS1','Adi',1),('TS2','Bayu',1)",
            "INSERT INTO MSUPPLIER(KODE,NAMA) VALUES('TSP','Pemasok Tukar')",
            "INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('TK','Kas Tukar','1')",
            "INSERT INTO MKLPBARANG(KODE,NAMA) VALUES('TLS','Ponsel Tukar')",
            "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,AKTIF) VALUES('TLS','T0001','Phone T','PT-1','1','UNIT',2000000,1),('TLS','T0002','Charger T','CT-1','2','PCS',50000,1)",
            "INSERT INTO TPERSEDIAANAWALA(NO_FAKTUR,TGL,CABANG,SUPP) VALUES('TAW-1',NOW() - INTERVAL 3 DAY,'00','TSP')",
            "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('TAW-1','TLS','T0001',1,'Phone T','TG1',6,1500000,9000000,6,'2000020001'),('TAW-1','TLS','T0002',2,'Charger T','TG1',20,30000,600000,20,'2000020002')",
            "INSERT INTO TJUALA(NO_FAKTUR,TGL,TGL2,JTGL,TERM,PELANGGAN,SALESMAN,NETTO,JFORM,CABANG) VALUES('TJ-1',NOW() - INTERVAL 1 DAY,NOW(),NOW() + INTERVAL 30 DAY,30,'TC01','TS1',4100000,'1','00')",
            "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,POIN) VALUES('TJ-1','TLS','T0001',1,'Phone T','TG1',3,'UNIT',2000000,6000000,40),('TJ-1','TLS','T0002',2,'Charger T','TG1',2,'PCS',50000,100000,10)",
            "INSERT INTO TRETURJUAL2A(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,CABANG) VALUES('TR2-1',NOW() - INTERVAL 1 DAY,'TC01','TS1','00')",
            "INSERT INTO TRETURJUAL2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA) VALUES('TR2-1','TLS','T0001',1,'Phone T','TG1',1,'UNIT',1800000)",
            "INSERT INTO TRETURJUAL2C(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,KIRIM_SUPPLIER,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'T-RET-01','Mati total','N','2002020001' FROM TRETURJUAL2B WHERE NO_FAKTUR='TR2-1'")
        ' Serial names and INPOS values are built from i; for example, i = 4 gives T-IMEI-04. Only
        ' i ≤ 3 also goes into TJ-1's serial table, so T-IMEI-04 to 06 stay unsold.
        For i As Integer = 1 To 6
            ServiceTests.RunSQL("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'TAW-1',RECNUM,KLP,KODE,'T-IMEI-0" & i & "','200002000" & i & "' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='TAW-1' AND KODE='T0001'")
            If i <= 3 Then ServiceTests.RunSQL("INSERT INTO TJUALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'T-IMEI-0" & i & "','200102000" & i & "' FROM TJUALB WHERE NO_FAKTUR='TJ-1' AND KODE='T0001'")
            ' This runs for each serial once its rows exist. Later STATUS_SN checks name TJ-1 or
            ' TAW-1 as a serial's document.
            ModuleProject.UpdateStatusAkhirSN("T-IMEI-0" & i)
        Next
        ModuleProject.UpdateStatusAkhirSN("T-RET-01")
        ' Stock is counted for branch '00' after every stock row is in, and the trade-in test
        ' reads the charger's stock through GetStock.
        ServiceTests.RunSQL("CALL sp_HitungStock('00','TLS','T0001')", "CALL sp_HitungStock('00','TLS','T0002')")
    End Sub

    <SetUp>
    Public Sub Buka()
        Dim x = FolderCetak
        ' A new Dialogs for each test keeps one test's handlers and messages from reaching the
        ' next.
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        TutupJendela()
        d.Dispose()
    End Sub

    ''' <summary>Sets a form's date range (dtTgl_d, dtTgl_s) to the day given and the one after.</summary>
    Private Shared Sub Range(ByVal f As Form, ByVal dt As Date)
        ' Controls.Find searches nested containers too, and a form without the control throws on
        ' the (0) index. For example, New Date(2020, 5, 1) sets 1 May to 2 May 2020.
        DirectCast(f.Controls.Find("dtTgl_d", True)(0), DateEdit).DateTime = dt
        DirectCast(f.Controls.Find("dtTgl_s", True)(0), DateEdit).DateTime = dt.AddDays(1)
    End Sub

    ''' <summary>
    ''' A line as the user adds it: the item picked from the prompt that F1 opens in the new row's name cell,
    ''' its new price and quantity typed, the row left.
    ''' </summary>
    Private Sub Barang(ByVal view As GridView, ByVal sKode As String, ByVal dHarga As Double, ByVal iQty As Integer, Optional ByVal sGudang As String = "")
        ' The handler is registered before F1 so it is waiting when the prompt opens. It selects
        ' the row whose KODE matches and confirms.
        d.OnDialog(Of frmPromptBarang)(Sub(p) Pilih(p.GridView1, "KODE", sKode, p.cmdOK))
        ' After the pick, the focused row is the row just added, which the following lines address
        ' through FocusedRowHandle.
        App.PressKey(Sel(view, BarisBaru, "NAMA"), Keys.F1)
        ' Without a warehouse, the line keeps what the form gives it.
        If sGudang <> "" Then
            Sel(view, view.FocusedRowHandle, "GD").EditValue = sGudang
            view.CloseEditor()
        End If
        ' Each cell is committed with CloseEditor before the next is set, with price first and
        ' quantity last.
        Sel(view, view.FocusedRowHandle, "HARGA").EditValue = dHarga
        view.CloseEditor()
        Sel(view, view.FocusedRowHandle, "QTY").EditValue = iQty
        view.CloseEditor()
        ' Posting the row runs the form's row handling, which tests read before any save, such as
        ' txtNetto, txtTotalMasuk or a serial's STATUS_SN price.
        view.UpdateCurrentRow()
    End Sub

    ' ---- tools over posted sales ------------------------------------------------------------------

    <Test>
    Public Sub ChangingTheSalesmanMovesTheCustomersSalesOfThePeriod()
        ' TJ-RS1 (10 May 2020) lies inside the period set below and TJ-RS2 (10 July 2020) outside
        ' it. Both belong to TC02 and salesman TS1.
        ServiceTests.RunSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,JFORM,CABANG) VALUES('TJ-RS1','2020-05-10','TC02','TS1','1','00'),('TJ-RS2','2020-07-10','TC02','TS1','1','00')")
        Dim f = Menu(Of frmRubahSalesTransaksi)("BarButtonItem181")
        Range(f, New Date(2020, 5, 1))
        App.TypeInto(f.txtSalesman, "TS2")
        ' The first run has no customer, so it is refused with the message checked next.
        App.Click(f.SimpleButton1)
        Assert.That(d.Messages(0), [Is].EqualTo("Pilih pelanggan dahulu.."))
        App.TypeInto(f.txtPelanggan_d, "TC02")
        ' The end date widens the period to 31 May, still before TJ-RS2.
        f.dtTgl_s.DateTime = New Date(2020, 5, 31)
        f.CheckEdit1.Checked = True
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai"))
        ' Ordered by number, TS2,TS1 means only the May sale moved.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(SALESMAN ORDER BY NO_FAKTUR) FROM TJUALA WHERE NO_FAKTUR LIKE 'TJ-RS%'"), [Is].EqualTo("TS2,TS1"))
    End Sub

    <Test>
    Public Sub ChangingTheCustomerMovesTheSalesOfThePeriodToAKnownCustomer()
        ' TJ-RP1 is dated 10 April 2020, inside the 10 to 11 April range set below.
        ServiceTests.RunSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,JFORM,CABANG) VALUES('TJ-RP1','2020-04-10','TC02','TS1','1','00')")
        Dim f = Menu(Of frmRubahPelangganTransaksi)("BarButtonItem199")
        Range(f, New Date(2020, 4, 10))
        App.TypeInto(f.txtPelanggan, "TC02")
        ' XX9 is not a seeded customer code, so the run is refused with the message checked next.
        App.TypeInto(f.txtPelanggan_d, "XX9")
        f.CheckEdit1.Checked = True
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Salah kode di rubah ke pelanggan.."))
        App.TypeInto(f.txtPelanggan_d, "TC01")
        App.Click(f.SimpleButton1)
        ' With TC01, a seeded customer, the sale moves.
        Assert.That(ServiceTests.Scalar("SELECT PELANGGAN FROM TJUALA WHERE NO_FAKTUR='TJ-RP1'"), [Is].EqualTo("TC01"))
    End Sub

    <Test>
    Public Sub RefreshingNettoSumsTheLinesLessDiscountPlusCharges()
        ' TJ-RN1 starts with NETTO 0, DISC 10,000, ONGKOS 5,000, NILAI_PPN 2,000 and LAIN2 1,000,
        ' and one line of 2 × 50,000 = 100,000.
        ServiceTests.RunSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,JFORM,CABANG,DISC,ONGKOS,NILAI_PPN,LAIN2,NETTO) VALUES('TJ-RN1','2020-06-10','TC02','TS1','1','00',10000,5000,2000,1000,0)",
                            "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES('TJ-RN1','TLS','T0009',2,'Kabel T','TG1',2,'PCS',50000,100000)")
        Dim f = Menu(Of frmRefreshNettoPenjualan)("BarButtonItem248")
        Range(f, New Date(2020, 6, 10))
        f.chkAutoload.Checked = False
        App.Click(f.SimpleButton1)
        ' 100,000 − 10,000 + 5,000 + 2,000 + 1,000 = 98,000. The memo text is the failure message,
        ' so its log shows on a mismatch.
        Assert.That(ServiceTests.Scalar("SELECT NETTO FROM TJUALA WHERE NO_FAKTUR='TJ-RN1'"), [Is].EqualTo("98000"), f.MemoEdit1.Text)
        ' The memo logs each document with its discount and new netto, followed by a closing line.
        Assert.That(f.MemoEdit1.Text, [Does].Contain("TJ-RN1 | Disc : 10,000, Netto : 98,000 - OK").And.Contain("PROSES COMPLETED"))
    End Sub

    <Test>
    Public Sub ImeiListOfSalesShowsEachSoldSerialOfTheCustomer()
        Dim f = Menu(Of frmDaftarImeiJualGrid)("BarButtonItem237")
        ' The range runs from two days ago to one day ago. TJ-1 was dated one day before the seed
        ' ran, so it lies inside.
        Range(f, Now.AddDays(-2))
        App.TypeInto(f.txtPelanggan_d, "TC01")
        App.Click(f.SimpleButton1)
        ' This builds one SN/customer/salesman string per grid row. The grid shows names, not the
        ' codes TC01 and TS1.
        Dim sSN = Enumerable.Range(0, f.GridView6.RowCount).Select(Function(i) f.GridView6.GetRowCellValue(i, "SN").ToString & "/" & f.GridView6.GetRowCellValue(i, "PELANGGAN").ToString & "/" & f.GridView6.GetRowCellValue(i, "SALESMAN").ToString)
        ' EquivalentTo ignores order, and the set must be exactly the three serials sold on TJ-1,
        ' with none of the three still in stock.
        Assert.That(sSN, [Is].EquivalentTo({"T-IMEI-01/Toko Lima/Adi", "T-IMEI-02/Toko Lima/Adi", "T-IMEI-03/Toko Lima/Adi"}))
    End Sub

    <Test>
    Public Sub PosRecapListsTheTillsInvoicesOfTheCashierAndStatus()
        ' TPOS-1 and TPOS-2 belong to cashier KASIR9 on 3 August 2020, and TPOS-2 has status VOID.
        ' TPOS-3 belongs to another cashier the next morning.
        ServiceTests.RunSQL("INSERT INTO TPOSA(INV,TGL,KASIR,PELANGGAN,STATUS,TOTAL_QTY,TOTAL_HARGA,TOTAL_BAYAR,TOTAL_KEMBALI) VALUES" &
                            "('TPOS-1','2020-08-03 10:00','KASIR9','TC01','BAYAR',2,150000,200000,50000),('TPOS-2','2020-08-03 11:00','KASIR9','TC01','VOID',1,75000,0,0),('TPOS-3','2020-08-04 09:00','KASIR8','TC02','BAYAR',1,90000,90000,0)")
        Dim f = Menu(Of frmLapRekapPOS)("L21")
        Range(f, New Date(2020, 8, 3))
        App.TypeInto(f.txtKasir, "KASIR9")
        ' As the checks below show, status index 2 keeps the BAYAR invoice and drops the VOID one.
        f.cboStatus.SelectedIndex = 2
        Dim s = Reports.Preview(f.SimpleButton1)
        ' The date prints day first with the time, so 2020-08-03 10:00 becomes 03/08/2020 10:00.
        ' The line holds the total, paid and change amounts.
        Assert.That(Reports.LineOf(s, "TPOS-1"), [Does].Contain("03/08/2020 10:00").And.Contain("150,000").And.Contain("200,000").And.Contain("50,000"))
        Assert.That(s, [Does].Not.Contain("TPOS-2").And.Not.Contain("TPOS-3"))
        ' Grand Total is 150,000, the TOTAL_HARGA of the one invoice left.
        Assert.That(Reports.LineOf(s, "Grand Total"), [Does].EndWith("150,000"))
    End Sub

    ' ---- serial swap on a sale (frmTukarSNJual) -----------------------------------------------------

    <Test>
    Public Sub SwappingASoldSerialTakesTheOldOneBackAndSellsTheNewOne()
        Dim f = Menu(Of frmTukarSNJual)("T6")
        App.Click(f.cmdTambah)
        ' The new swap number is kept for the database checks.
        Dim sFaktur = f.txtFaktur.Text
        ' Typing the old serial looks up its sale and fills TJ-1 and TC01 from the seed.
        App.TypeInto(f.txtSNLama, "T-IMEI-01")
        Assert.That(f.txtNoFaktur.Text & "/" & f.txtPelangganDummy.Text, [Is].EqualTo("TJ-1/TC01"))
        App.TypeInto(f.txtGD2, "TG1")
        ' T-IMEI-02 is already sold on TJ-1, so saving opens frmMsgStatusSN. The handler keeps its
        ' text and closes it.
        App.TypeInto(f.txtSNPengganti, "T-IMEI-02")
        Dim sStatus = ""
        d.OnDialog(Of frmMsgStatusSN)(Sub(m)
                                          sStatus = m.lblInfo.Text
                                          App.Click(m.SimpleButton1)
                                      End Sub)
        App.Click(f.cmdSimpan)
        Assert.That(sStatus, [Does].Contain("T-IMEI-02").And.Contain("PENJUALAN").And.Contain("TJ-1"), "a serial already sold is no replacement: its status is shown")
        ' T-IMEI-04 is still in opening stock, so the second save goes through at the typed price
        ' of 2,100,000.
        App.TypeInto(f.txtSNPengganti, "T-IMEI-04")
        f.txtHarga2.Value = 2100000
        App.Click(f.cmdSimpan)

        ' The stored swap ties the old serial, its sale and customer to the new serial, its
        ' warehouse and its price.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(SN_LAMA,'/',FAKTUR_BELI,'/',PELANGGAN,'/',SN2,'/',GD2,'/',HARGA2) FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("T-IMEI-01/TJ-1/TC01/T-IMEI-04/TG1/2100000"), String.Join("|", d.Messages))
        ' Both serials' STATUS_SN rows take the codes the swap writes, read here as MK followed by
        ' JFORM.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(SN,':',MK,JFORM) ORDER BY SN) FROM STATUS_SN WHERE SN IN ('T-IMEI-01','T-IMEI-04')"), [Is].EqualTo("T-IMEI-01:M6,T-IMEI-04:KE"))
        App.Click(f.cmdCetak)
        ' These clicks print the swap, and the FTukarSNJual output must hold its number and the
        ' new serial.
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FTukarSNJual"), [Does].Contain(sFaktur).And.Contain("T-IMEI-04"))
    End Sub

    <Test>
    Public Sub DeletingASwapWaitsForItsLockThenPutsBothSerialsBackAndLogsThem()
        Dim f = Menu(Of frmTukarSNJual)("T6")
        App.Click(f.cmdTambah)
        Dim sFaktur = f.txtFaktur.Text
        App.TypeInto(f.txtSNLama, "T-IMEI-02")
        App.TypeInto(f.txtGD2, "TG1")
        App.TypeInto(f.txtSNPengganti, "T-IMEI-05")
        ' The saved swap gives the same status codes as the test above, now for T-IMEI-02 and
        ' T-IMEI-05.
        App.Click(f.cmdSimpan)
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(SN,':',MK,JFORM) ORDER BY SN) FROM STATUS_SN WHERE SN IN ('T-IMEI-02','T-IMEI-05')"), [Is].EqualTo("T-IMEI-02:M6,T-IMEI-05:KE"))
        f.Close()

        ' A fresh form is opened, and the swap is loaded through the prompt row matching
        ' NO_FAKTUR.
        f = Menu(Of frmTukarSNJual)("T6")
        d.OnDialog(Of frmPrompt)(Sub(p) PilihPrompt(p, "NO_FAKTUR", sFaktur))
        App.Click(f.cmdTabel)
        ' The lock is set in the database after loading, so the form finds it only when deleting.
        ServiceTests.RunSQL("UPDATE TTUKARSNJUAL SET LOCKED='Y' WHERE NO_FAKTUR='" & sFaktur & "'")
        ' The authorisation dialog is answered with SimpleButton1. The row count stays 1, so that
        ' answer does not allow the delete.
        d.OnDialog(Of frmAuthorized)(Sub(a) App.Click(a.SimpleButton1))
        App.Click(f.cmdHapus)
        Assert.That(ServiceTests.Scalar("SELECT COUNT(*) FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1"), "a locked swap stays without an authorisation")
        ServiceTests.RunSQL("UPDATE TTUKARSNJUAL SET LOCKED='' WHERE NO_FAKTUR='" & sFaktur & "'")
        App.Click(f.cmdHapus)
        Assert.That(ServiceTests.Scalar("SELECT COUNT(*) FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("0"))
        ' Each serial returns to its earlier document: T-IMEI-02 to sale TJ-1 and T-IMEI-05 to
        ' opening stock TAW-1.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(SN,':',MK,JFORM,':',BUKTI) ORDER BY SN) FROM STATUS_SN WHERE SN IN ('T-IMEI-02','T-IMEI-05')"), [Is].EqualTo("T-IMEI-02:KC:TJ-1,T-IMEI-05:M1:TAW-1"))
        ' DELETE_SN keeps both serials under the swap's number.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(SN ORDER BY SN) FROM DELETE_SN WHERE BUKTI='" & sFaktur & "'"), [Is].EqualTo("T-IMEI-02,T-IMEI-05"))
    End Sub

    ' ---- refunds and their requests (frmPengajuanRefundJual, frmRefundPenjualan) -----------------

    <Test>
    Public Sub RefundRequestAsksForTheDropFromTheLastSalesPrice()
        Dim f = Menu(Of frmPengajuanRefundJual)("T19")
        App.Click(f.cmdTambah)
        Dim sNota = f.txtNota.Text
        ' Saving with no customer is refused with the message checked next.
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Pelanggan tidak boleh kosong."))
        App.TypeInto(f.txtPelanggan, "TC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        ' The line adds two chargers at a new price of 45,000.
        Barang(f.GridView1, "T0002", 45000, 2)
        App.Click(f.cmdSimpan)

        ' HARGA_LAMA is TC01's last charger price, 50,000 from TJ-1, and TOTAL = (50,000 − 45,000)
        ' × 2 = 10,000.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(PELANGGAN,'/',B.KODE,'x',QTY,'@',HARGA_LAMA,'-',HARGA,'=',TOTAL) FROM TPENGAJUANREFUNDJUALA A INNER JOIN TPENGAJUANREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & sNota & "'"),
                    [Is].EqualTo("TC01/T0002x2@50000-45000=10000"))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' The printed request must show the drop as 10,000.
        App.Click(f.SimpleButton5)
        Assert.That(Cetakan("FPengajuanRefundJual"), [Does].Contain(sNota).And.Contain("Charger T").And.Contain("10,000"))
    End Sub

    <Test>
    Public Sub RefundGivesTheCustomerTheDropFromTheLastSalesPrice()
        Dim f = Menu(Of frmRefundPenjualan)("T10")
        App.Click(f.cmdTambah)
        Dim sNota = f.txtNota.Text
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Pelanggan tidak boleh kosong."))
        App.TypeInto(f.txtPelanggan, "TC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        ' (50,000 − 40,000) × 2 = 20,000 is the drop the customer gets.
        Barang(f.GridView1, "T0002", 40000, 2)
        App.Click(f.cmdSimpan)

        Assert.That(ServiceTests.Scalar("SELECT CONCAT(PELANGGAN,'/',B.KODE,'x',QTY,'@',HARGA_LAMA,'-',HARGA,'=',TOTAL) FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & sNota & "'"),
                    [Is].EqualTo("TC01/T0002x2@50000-40000=20000"), String.Join("|", d.Messages))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(Cetakan("FRefundPenjualan"), [Does].Contain(sNota).And.Contain("Charger T").And.Contain("20,000"))
    End Sub

    <Test>
    Public Sub RefundOfAPhoneTakesOnlyAnImeiSoldToTheCustomerAndRepricesIt()
        Dim f = Menu(Of frmRefundPenjualan)("T10")
        App.Click(f.cmdTambah)
        Dim sNota = f.txtNota.Text
        App.TypeInto(f.txtPelanggan, "TC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        ' The serial dialog opens when the phone line is added below. T-IMEI-06 is in stock and
        ' never sold, while T-IMEI-03 was sold to TC01 on TJ-1.
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    For Each s As String In {"T-IMEI-06", "T-IMEI-03"}
                                        App.TypeInto(sn.txtSerial, s)
                                        App.PressKey(sn.txtSerial, Keys.Enter)
                                    Next
                                    App.Click(sn.cmdClose)
                                End Sub)
        Barang(f.GridView1, "T0001", 1900000, 1)
        App.Click(f.cmdSimpan)

        ' Only the serial sold to the customer is kept, and the other is refused with a message
        ' naming the customer.
        Assert.That(d.Messages, [Has].Member("Serial Number bukan dari Pelanggan Toko Lima"), "an IMEI in stock was never sold to the customer")
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(C.SN) FROM TREFUNDJUALC C WHERE C.NO_NOTA='" & sNota & "'"), [Is].EqualTo("T-IMEI-03"))
        ' For one unit, 2,000,000 − 1,900,000 = 100,000.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(QTY,'@',HARGA_LAMA,'-',HARGA,'=',TOTAL) FROM TREFUNDJUALB WHERE NO_NOTA='" & sNota & "'"), [Is].EqualTo("1@2000000-1900000=100000"))
        ' The refunded serial's STATUS_SN now points at the refund with the new price.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(MK,JFORM,'/',BUKTI,'/',HARGA) FROM STATUS_SN WHERE SN='T-IMEI-03'"), [Is].EqualTo("KH/" & sNota & "/1900000"))
    End Sub

    ' ---- trade-in (frmTukarTambah) -------------------------------------------------------------------

    <Test>
    Public Sub TradeInTakesGoodsInAndOutAndTheCustomerPaysTheDifference()
        ' The charger's stock in TG1 before the trade-in is kept for the net change checked at the
        ' end.
        Dim dStock = ModuleProject.GetStock("TLS", "T0002", "TG1")
        Dim f = Menu(Of frmTukarTambah)("BarButtonItem146")
        App.Click(f.cmdTambah)
        Dim sFaktur = f.txtFaktur.Text
        ' A header with no supplier is refused first.
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Supplier tidak boleh kosong."))
        App.TypeInto(f.txtSupp, "TSP")
        App.TypeInto(f.txtPelanggan, "TC02")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        ' One charger comes in at 20,000 on the first grid.
        Barang(f.GridView1, "T0002", 20000, 1, "TG1")
        ' The second grid sits on the second tab page, which is selected before lines go into it.
        f.XtraTabControl1.SelectedTabPage = f.XtraTabPage2
        ' Two chargers go out at 50,000, so 2 × 50,000 = 100,000.
        Barang(f.GridView2, "T0002", 50000, 2, "TG1")
        ' Netto = 20,000 in − 100,000 out = −80,000, so the customer owes 80,000.
        Assert.That(f.txtNetto.Value, [Is].EqualTo(-80000))
        App.TypeInto(f.txtTerima, "TK")
        ' 90,000 exceeds the 80,000 owed and is refused.
        f.txtNilaiTerima.Value = 90000
        App.Click(f.cmdSimpan)
        Assert.That(d.LastMessage, [Is].EqualTo("Nilai Terima tidak boleh lebih besar dari Netto"))
        f.txtNilaiTerima.Value = 80000
        App.Click(f.cmdSimpan)

        ' The stored totals are 20,000 in and 100,000 out, with netto −80,000 and 80,000 received
        ' through TK.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(PELANGGAN,'/',TOTAL_MASUK,'/',TOTAL_KELUAR,'/',NETTO,'/',TERIMA,'/',NILAI_TERIMA) FROM TTUKARTAMBAHA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("TC02/20000/100000/-80000/TK/80000"))
        ' The descending TIPE_BARANG order puts the line that came in before the line that went
        ' out.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(TIPE_BARANG,QTY,'x',HARGA) ORDER BY TIPE_BARANG DESC) FROM TTUKARTAMBAHB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("M1x20000,K2x50000"))
        ' One charger in and two out leave the stock one lower.
        Assert.That(ModuleProject.GetStock("TLS", "T0002", "TG1"), [Is].EqualTo(dStock - 1))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        App.Click(f.SimpleButton5)
        Assert.That(Cetakan("FTukarTambah"), [Does].Contain(sFaktur).And.Contain("Charger T"))
    End Sub

    <Test>
    Public Sub TradeInOfPhonesTakesTheCustomersImeiInAndAnImeiFromStockOut()
        Dim f = Menu(Of frmTukarTambah)("BarButtonItem146")
        App.Click(f.cmdTambah)
        Dim sFaktur = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "TSP")
        App.TypeInto(f.txtPelanggan, "TC01")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        ' Each line gets its own serial handler, registered before that line's item is added.
        For Each sSN As String In {"T-TT-01", "T-IMEI-06"}
            d.OnDialog(Of frmNewSN)(Sub(sn)
                                        App.TypeInto(sn.txtSerial, sSN)
                                        App.PressKey(sn.txtSerial, Keys.Enter)
                                        App.Click(sn.cmdClose)
                                    End Sub)
            If sSN = "T-IMEI-06" Then f.XtraTabControl1.SelectedTabPage = f.XtraTabPage2
            ' T-TT-01, which is not seeded, comes in at 1,200,000 on the first grid, and T-IMEI-06
            ' goes out of stock at 2,000,000 on the second.
            Barang(If(sSN = "T-TT-01", f.GridView1, f.GridView2), "T0001", If(sSN = "T-TT-01", 1200000, 2000000), 1, "TG1")
        Next
        App.TypeInto(f.txtTerima, "TK")
        ' 2,000,000 − 1,200,000 = 800,000 is the difference the customer pays.
        f.txtNilaiTerima.Value = 800000
        App.Click(f.cmdSimpan)

        Assert.That(ServiceTests.Scalar("SELECT CONCAT(TOTAL_MASUK,'/',TOTAL_KELUAR,'/',NILAI_TERIMA) FROM TTUKARTAMBAHA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1200000/2000000/800000"), String.Join("|", d.Messages))
        ' Both serials point at this trade-in, each with the code for its direction.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(SN,':',MK,JFORM,':',BUKTI) ORDER BY SN) FROM STATUS_SN WHERE SN IN ('T-TT-01','T-IMEI-06')"), [Is].EqualTo("T-IMEI-06:KG:" & sFaktur & ",T-TT-01:M8:" & sFaktur))
    End Sub

    ' ---- point redemption (frmPengambilanPoin) ----------------------------------------------------

    <Test>
    Public Sub RedeemingPointsTakesNoMoreThanTheCustomerEarned()
        Dim f = Menu(Of frmPengambilanPoin)("BarButtonItem148")
        App.Click(f.cmdTambah)
        Dim sFaktur = f.txtFaktur.Text
        ' The header is saved first, and it stays stored, as the count after the delete attempt
        ' shows.
        App.Click(f.cmdSimpan)
        Dim iTry = 0
        d.OnDialog(Of frmPengambilanPoinInput)(Sub(p)
                                                   App.TypeInto(p.txtPelanggan, "TC01")
                                                   ' 50 is the sum of POIN 40 and 10 from TJ-1's two
                                                   ' lines.
                                                   Assert.That(p.txtTotalPoin.Value, [Is].EqualTo(50), "the points of the customer's sales")
                                                   ' 60 exceeds the 50 available and is refused with
                                                   ' the message checked after the dialog.
                                                   p.txtAmbilPoin.Value = 60
                                                   App.Click(p.cmdSimpan)
                                                   ' The customer is typed again before the accepted 30
                                                   ' points.
                                                   App.TypeInto(p.txtPelanggan, "TC01")
                                                   p.txtAmbilPoin.Value = 30
                                                   App.Click(p.cmdSimpan)
                                                   App.Click(p.cmdKeluar)
                                               End Sub)
        ' The cell button of NPELANGGAN on the new row opens the input dialog the handler answers.
        ServiceTests.ClickCellButton(f.grdGrid, BarisBaru, "NPELANGGAN")
        Assert.That(d.Messages, [Has].Member("Ambil Poin tidak boleh lebih besar dari Sisa Total Poin."))
        App.Click(f.cmdSimpan)

        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(PELANGGAN,'/',NPELANGGAN,'/',POIN)) FROM TAMBILPOINB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("TC01/Toko Lima/30"))
        ' 50 − 30 leaves TC01 with 20 points.
        Assert.That(ModuleProject.GetPoinPelanggan("TC01"), [Is].EqualTo(20))
        App.Click(f.cmdHapus)
        ' Deleting a voucher that still has a line is refused, and its header stays.
        Assert.That(d.LastMessage, [Is].EqualTo("Hapus Detil poin dahulu."), "a voucher with lines is not deleted")
        Assert.That(ServiceTests.Scalar("SELECT COUNT(*) FROM TAMBILPOINA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1"))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FAmbilPoin"), [Does].Contain(sFaktur).And.Contain("Toko Lima"))
    End Sub

    ' ---- customer note offset (frmPotongNota2Pelanggan) -------------------------------------------

    <Test>
    Public Sub NoteOffsetSettlesAServiceReturnOfTheCustomer()
        Dim f = Menu(Of frmPotongNota2Pelanggan)("BarButtonItem156")
        App.Click(f.cmdTambah)
        Dim sFaktur = f.txtFaktur.Text
        App.TypeInto(f.txtPelanggan, "TC01")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        d.OnDialog(Of frmPotongNota2PelangganInput)(Sub(p)
                                                        ' The prompt handler is registered inside the input
                                                        ' dialog's handler, so it is waiting when the serial
                                                        ' button opens the prompt.
                                                        d.OnDialog(Of frmPrompt)(Sub(x) PilihPrompt(x, "SN", "T-RET-01"))
                                                        p.txtSNLama.PerformClick(p.txtSNLama.Properties.Buttons(0))
                                                        ' Picking T-RET-01 fills in its return TR2-1 and the
                                                        ' damage text seeded for it.
                                                        Assert.That(p.txtNoFaktur.Text & "/" & p.memoKerusakan.Text, [Is].EqualTo("TR2-1/Mati total"))
                                                        p.txtHarga.Value = 1700000
                                                        App.Click(p.SimpleButton1)
                                                        App.Click(p.SimpleButton2)
                                                    End Sub)
        ServiceTests.ClickCellButton(f.grdGrid, BarisBaru, "SN")
        App.Click(f.cmdSimpan)

        Assert.That(ServiceTests.Scalar("SELECT CONCAT(PELANGGAN,'/',TOTAL) FROM TPOTONGNOTA2A WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("TC01/1700000"))
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(SN,'/',NO_RETUR,'/',NILAI_RETUR) FROM TPOTONGNOTA2B WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("T-RET-01/TR2-1/1700000"))
        ' IMEI_GANTI repeats the returned serial T-RET-01, and BUKTI_GANTI holds this offset's
        ' number.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(IMEI_GANTI,'/',BUKTI_GANTI) FROM TRETURJUAL2C WHERE SN='T-RET-01'"), [Is].EqualTo("T-RET-01/" & sFaktur))
        ' The serial's STATUS_SN now points at the offset.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(MK,'/',JFORM,'/',BUKTI) FROM STATUS_SN WHERE SN='T-RET-01'"), [Is].EqualTo("M/N2/" & sFaktur))
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        Assert.That(Cetakan("FPotongNota2"), [Does].Contain(sFaktur).And.Contain("Toko Lima").And.Contain("T-RET-01").And.Contain("1,700,000"))
    End Sub

    <Test>
    Public Sub APointVoucherAddedAfterAnEditTakesItsBranch()
        ' bAdaToko is turned on for this test and restored in the Finally block, even when an
        ' assertion fails.
        Dim bToko As Boolean = bAdaToko
        bAdaToko = True
        Try
            Dim f = Menu(Of frmPengambilanPoin)("BarButtonItem148")
            App.Click(f.cmdTambah)
            Dim sFaktur = f.txtFaktur.Text
            App.TypeInto(f.txtToko, "00")
            App.Click(f.cmdSimpan)
            App.Click(f.cmdSimpan)
            ' The voucher is reloaded through the prompt, edited and saved before a new one is
            ' added.
            d.OnDialog(Of frmPrompt)(Sub(x) PilihPrompt(x, "BUKTI", sFaktur))
            App.Click(f.cmdTabel)
            App.Click(f.cmdUbah)
            App.Click(f.cmdSimpan)
            App.Click(f.cmdTambah)
            sFaktur = f.txtFaktur.Text
            App.TypeInto(f.txtToko, "00")
            App.Click(f.cmdSimpan)
            ' The voucher added after the edit must store the branch typed for it, 00.
            Assert.That(ServiceTests.Scalar("SELECT CABANG FROM TAMBILPOINA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("00"), String.Join("|", d.Messages))
        Finally
            bAdaToko = bToko
        End Try
    End Sub

    <Test>
    Public Sub NoteOffsetTakesTheTypedSerialAmongTheCustomersReturns()
        ' Two more returns go to TC01, with the serial built from the number's last character; for
        ' example, TR2-3 gives T-RET-03 with damage text 'Rusak TR2-3'.
        ServiceTests.RunSQL(
            "INSERT INTO TRETURJUAL2A(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,CABANG) VALUES('TR2-2',NOW() - INTERVAL 1 DAY,'TC01','TS1','00'),('TR2-3',NOW() - INTERVAL 1 DAY,'TC01','TS1','00')",
            "INSERT INTO TRETURJUAL2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA) VALUES('TR2-2','TLS','T0001',1,'Phone T','TG1',1,'UNIT',1800000),('TR2-3','TLS','T0001',1,'Phone T','TG1',1,'UNIT',1800000)",
            "INSERT INTO TRETURJUAL2C(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,KIRIM_SUPPLIER) SELECT NO_FAKTUR,RECNUM,KLP,KODE,CONCAT('T-RET-0',RIGHT(NO_FAKTUR,1)),CONCAT('Rusak ',NO_FAKTUR),'N' FROM TRETURJUAL2B WHERE NO_FAKTUR IN ('TR2-2','TR2-3')")
        Dim f = Menu(Of frmPotongNota2Pelanggan)("BarButtonItem156")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, "TC01")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        Dim sIsi As String = ""
        d.OnDialog(Of frmPotongNota2PelangganInput)(Sub(p)
                                                        ' The serial is typed rather than picked, and it
                                                        ' must find TR2-3 among TC01's returns.
                                                        App.TypeInto(p.txtSNLama, "T-RET-03")
                                                        ' The fields are read before SimpleButton2 closes
                                                        ' the dialog.
                                                        sIsi = p.txtNoFaktur.Text & "/" & p.memoKerusakan.Text
                                                        App.Click(p.SimpleButton2)
                                                    End Sub)
        ServiceTests.ClickCellButton(f.grdGrid, BarisBaru, "SN")
        App.Click(f.cmdSimpan)
        Assert.That(sIsi, [Is].EqualTo("TR2-3/Rusak TR2-3"), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub NoteOffsetPrintsANoteOfAUserWithAShortName()
        ' PN2-AB is stored with the two-letter user name AB.
        ServiceTests.RunSQL(
            "INSERT INTO TPOTONGNOTA2A(NO_FAKTUR,TGL,PELANGGAN,CABANG,USER_NAME,TGL_INPUT) VALUES('PN2-AB',NOW(),'TC01','00','AB',NOW())",
            "INSERT INTO TPOTONGNOTA2B(NO_FAKTUR,SN,NAMA,NO_RETUR,NILAI_RETUR) VALUES('PN2-AB','T-RET-09','Phone T','TR2-9',400000)")
        Dim f = Menu(Of frmPotongNota2Pelanggan)("BarButtonItem156")
        d.OnDialog(Of frmPrompt)(Sub(x) PilihPrompt(x, "BUKTI", "PN2-AB"))
        App.Click(f.cmdTabel)
        App.Click(f.cmdCetak)
        App.Click(f.SimpleButton2)
        ' The print must hold the document number and AB/ADM.
        Assert.That(Cetakan("FPotongNota2"), [Does].Contain("PN2-AB").And.Contain("AB/ADM"), String.Join(" | ", d.Messages))
    End Sub

    <Test>
    Public Sub TradeInTotalFollowsTheSerialsScannedForALine()
        Dim f = Menu(Of frmTukarTambah)("BarButtonItem146")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "TSP")
        App.TypeInto(f.txtPelanggan, "TC02")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        ' Two serials are scanned for a line typed with quantity 1.
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    For Each sSN As String In {"T-TT-21", "T-TT-22"}
                                        App.TypeInto(sn.txtSerial, sSN)
                                        App.PressKey(sn.txtSerial, Keys.Enter)
                                    Next
                                    App.Click(sn.cmdClose)
                                End Sub)
        Barang(f.GridView1, "T0001", 1200000, 1, "TG1")

        ' 2 serials × 1,200,000 = 2,400,000, so the incoming total follows the serials, not the
        ' typed quantity.
        Assert.That(f.txtTotalMasuk.Value, [Is].EqualTo(2400000), String.Join("|", d.Messages))
    End Sub

    <Test>
    Public Sub NewTradeInAfterOneWithAReceiptSavesItsHeader()
        ' TT-TERIMA carries a receipt, with TERIMA TK and NILAI_TERIMA 50,000.
        ServiceTests.RunSQL("INSERT INTO TTUKARTAMBAHA(NO_FAKTUR,TGL,CABANG,SUPP,PELANGGAN,SALESMAN,TOTAL_KELUAR,NETTO,TERIMA,NILAI_TERIMA) VALUES('TT-TERIMA',NOW(),'00','TSP','TC02','TS1',50000,-50000,'TK',50000)")
        Dim f = Menu(Of frmTukarTambah)("BarButtonItem146")
        d.OnDialog(Of frmPrompt)(Sub(x) PilihPrompt(x, "BUKTI", "TT-TERIMA"))
        App.Click(f.cmdTabel)
        ' Loading it puts 50,000 in txtNilaiTerima.
        Assert.That(f.txtNilaiTerima.Value, [Is].EqualTo(50000))
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "TSP")
        App.TypeInto(f.txtPelanggan, "TC02")
        App.TypeInto(f.txtSalesman, "TS1")
        ' A header with no lines is saved.
        App.Click(f.cmdSimpan)

        Assert.That(d.LastMessage, [Is].EqualTo("Header berhasil disimpan."))
        ' IFNULL turns a NULL TERIMA into empty text. 0//0 means the new header took nothing out
        ' and kept none of the loaded receipt.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(TOTAL_KELUAR,'/',IFNULL(TERIMA,''),'/',NILAI_TERIMA) FROM TTUKARTAMBAHA WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("0//0"))
    End Sub

    <Test>
    Public Sub RepricingTheFirstOfTwoTradedInPhonesRepricesItsOwnSerial()
        Dim f = Menu(Of frmTukarTambah)("BarButtonItem146")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtSupp, "TSP")
        App.TypeInto(f.txtPelanggan, "TC02")
        App.TypeInto(f.txtSalesman, "TS1")
        App.PressKey(f.txtSalesman, Keys.Enter)
        For Each sSN As String In {"T-TT-31", "T-TT-32"}
            d.OnDialog(Of frmNewSN)(Sub(sn)
                                        App.TypeInto(sn.txtSerial, sSN)
                                        App.PressKey(sn.txtSerial, Keys.Enter)
                                        App.Click(sn.cmdClose)
                                    End Sub)
            ' This adds two lines, each with its own serial and both at 1,200,000.
            Barang(f.GridView1, "T0001", 1200000, 1, "TG1")
        Next
        ' Only the first row is repriced, to 1,100,000, while the second row was the last one
        ' added.
        Sel(f.GridView1, 0, "HARGA").EditValue = 1100000
        f.GridView1.CloseEditor()
        f.GridView1.UpdateCurrentRow()

        ' Without a save, STATUS_SN already holds the new price for T-TT-31 alone, and T-TT-32
        ' keeps 1,200,000.
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(CONCAT(SN,':',HARGA) ORDER BY SN) FROM STATUS_SN WHERE SN IN ('T-TT-31','T-TT-32')"), [Is].EqualTo("T-TT-31:1100000,T-TT-32:1200000"), String.Join("|", d.Messages))
    End Sub
    <Test>
    Public Sub RepricingARefundsPhoneLineAboveAnotherLineRepricesItsImei()
        ' TJ-7 sells T-IMEI-07 to TC01, and the serial is also added to opening stock TAW-1 so it
        ' has an incoming record.
        ServiceTests.RunSQL("INSERT INTO TJUALA(NO_FAKTUR,TGL,PELANGGAN,SALESMAN,JFORM,CABANG) VALUES('TJ-7',NOW() - INTERVAL 5 DAY,'TC01','TS1','1','00')",
                            "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES('TJ-7','TLS','T0001',1,'Phone T','TG1',1,'UNIT',2000000,2000000)",
                            "INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'TAW-1',RECNUM,KLP,KODE,'T-IMEI-07','2000020007' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='TAW-1' AND KODE='T0001'",
                            "INSERT INTO TJUALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'T-IMEI-07','2001020007' FROM TJUALB WHERE NO_FAKTUR='TJ-7'")
        ModuleProject.UpdateStatusAkhirSN("T-IMEI-07")
        Dim f = Menu(Of frmRefundPenjualan)("T10")
        App.Click(f.cmdTambah)
        App.TypeInto(f.txtPelanggan, "TC01")
        App.PressKey(f.txtPelanggan, Keys.Enter)
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    App.TypeInto(sn.txtSerial, "T-IMEI-07")
                                    App.PressKey(sn.txtSerial, Keys.Enter)
                                    App.Click(sn.cmdClose)
                                End Sub)
        ' The phone line comes first and the charger second, so the phone row sits above the row
        ' added last.
        Barang(f.GridView1, "T0001", 1900000, 1)
        Barang(f.GridView1, "T0002", 40000, 1)
        ' Row 0 is the phone line, repriced to 1,800,000.
        Sel(f.GridView1, 0, "HARGA").EditValue = 1800000
        f.GridView1.CloseEditor()
        f.GridView1.UpdateCurrentRow()

        ' The STATUS_SN row of T-IMEI-07 carries the new price without a save.
        Assert.That(ServiceTests.Scalar("SELECT HARGA FROM STATUS_SN WHERE SN='T-IMEI-07'"), [Is].EqualTo("1800000"), String.Join("|", d.Messages))
    End Sub
End Class
