''' <summary>
''' Forms that other forms of the program open. The fixture seeds a warehouse, a customer, a
''' salesman, a phone counted by serial (FO-IMEI-01..02 in opening stock), and a charger counted
''' by quantity (7 bought at 30,000) with a customer of its own.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class FormOpenerTests
    ''' <summary>
    ''' Checks that a sales line entered through frmPenjualanInput reaches the invoice tables with
    ''' its serial, stock, cost and receivable; that window is the one F1 on a new invoice row opens
    ''' while MSYSTEM.TIPE_INPUT_BARANG_JUAL is 1. OneTimeSetUp writes the seed rows, the phone's
    ''' serials and both stock recounts, and only then starts the app. Each test gets a new Dialogs
    ''' in d, and teardown closes the windows before disposing it. LineThroughTheInputForm drives
    ''' the invoice window, registers its dialog answers before the key press that opens them, and
    ''' resets the switch to 0 even when a step fails.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Data()
        ' The phone's serial rows are written after this batch because they copy the RECNUM of its
        ' opening-stock line, and its stock is recounted only after the loop has written them.
        ServiceTests.RunSQL(
            "INSERT INTO MGUDANG(KODE,NAMA,CABANG,TIPE) VALUES('FG','Gudang FO','00','0')",
            "INSERT INTO MSUPPLIER(KODE,NAMA) VALUES('FOP','Pemasok FO')",
            "INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES('FOC','Toko FO','Jl. FO','FOS',0,1,'1')",
            "INSERT INTO MSALESMAN(KODE,NAMA,AKTIF) VALUES('FOS','Fajar',1)",
            "INSERT INTO MKLPBARANG(KODE,NAMA) VALUES('FOK','Ponsel FO')",
            "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,AKTIF) VALUES('FOK','F0001','Phone FO','PF-1','1','UNIT',2500000,1)",
            "INSERT INTO TPERSEDIAANAWALA(NO_FAKTUR,TGL,CABANG,SUPP) VALUES('FOAW-1',NOW() - INTERVAL 2 DAY,'00','FOP')",
            "INSERT INTO TPERSEDIAANAWALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL,SISA_T2,INPOS) VALUES('FOAW-1','FOK','F0001',1,'Phone FO','FG',2,1800000,3600000,2,'2000030001')",
            "INSERT INTO MPELANGGAN(KODE,NAMA,AL1,SALESMAN,TERM,AKTIF,TIPE) VALUES('FOD','Toko FO Dua','Jl. FO','FOS',0,1,'1')",
            "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,AKTIF) VALUES('FOK','F0002','Charger FO','CF-1','2','PCS',45000,1)",
            "INSERT INTO TBELIA(NO_FAKTUR,TGL,SUPP,TERM,NETTO) VALUES('FOBL-1',NOW() - INTERVAL 1 DAY,'FOP',0,210000)",
            "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,HARGA,TOTAL) VALUES('FOBL-1','FOK','F0002','2','Charger FO','FG',7,30000,210000)",
            "CALL sp_HitungStock('00','FOK','F0002')")
        For i As Integer = 1 To 2
            ' INSERT ... SELECT takes the RECNUM of the FOAW-1 line, so each serial row points at
            ' it. For i = 1 this gives serial FO-IMEI-01 and INPOS 2000030001. The fixed "0"
            ' before i keeps the two-digit pattern only while i stays below 10.
            ServiceTests.RunSQL("INSERT INTO TPERSEDIAANAWALC(NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT 'FOAW-1',RECNUM,KLP,KODE,'FO-IMEI-0" & i & "','200003000" & i & "' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='FOAW-1'")
            ModuleProject.UpdateStatusAkhirSN("FO-IMEI-0" & i)
        Next
        ServiceTests.RunSQL("CALL sp_HitungStock('00','FOK','F0001')")
        ' The app starts only after every seed row and recount is in place.
        App.Start()
    End Sub

    <SetUp>
    Public Sub Buka()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        ' The windows close before the Dialogs instance is disposed.
        TutupJendela()
        d.Dispose()
    End Sub

    <Test>
    Public Sub ALineEnteredInTheSalesInputFormLandsOnTheOpenInvoiceWithItsSerial()
        ' The serial dialog is answered with the second of the two seeded serials, so the TJUALC
        ' check below shows that the line takes the typed serial rather than the first one in
        ' stock.
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    App.TypeInto(sn.txtSerial, "FO-IMEI-02")
                                    App.PressKey(sn.txtSerial, Keys.Enter)
                                    App.Click(sn.cmdClose)
                                End Sub)
        Dim f = LineThroughTheInputForm("FOC", "F0001", "1")

        Assert.That(d.Answered.OfType(Of frmPenjualanInput)().Count(), [Is].EqualTo(1), String.Join("|", d.Messages))
        ' HARGA 2500000 equals the HJUAL seeded for F0001; the failure text joins every message
        ' that was shown.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(KODE,'/',GD,'/',QTY,'/',HARGA) FROM TJUALB WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("F0001/FG/1/2500000"), String.Join("|", d.Messages))
        Assert.That(ServiceTests.Scalar("SELECT GROUP_CONCAT(C.SN) FROM TJUALC C INNER JOIN TJUALB B ON C.RECNUM_BARANG=B.RECNUM WHERE B.NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("FO-IMEI-02"))
        Assert.That(f.GridView1.GetRowCellValue(0, "NAMA"), [Is].EqualTo("Phone FO"))
    End Sub

    <Test>
    Public Sub ACountedLineEnteredInTheSalesInputFormTakesItsStockAndCost()
        ' Only this test uses FOD, so that customer's receivable holds this invoice alone.
        Dim f = LineThroughTheInputForm("FOD", "F0002", "2")

        ' Two chargers at HJUAL 45000 give TOTAL 90000, and HPP 60000 is 2 × the purchase price of
        ' 30000.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(QTY,'/',TOTAL,'/',HPP) FROM TJUALB WHERE NO_FAKTUR='" & f.txtFaktur.Text & "'"), [Is].EqualTo("2/90000/60000"), String.Join("|", d.Messages))
        ' The purchase line of 7 keeps SISA_T2 5 (7 − 2), and the FG warehouse's stock is also 5.
        Assert.That(ServiceTests.Scalar("SELECT CONCAT(B.SISA_T2,'/',G.STOCK) FROM TBELIB B INNER JOIN MGUDANGDETIL G ON B.KLP=G.KLP AND B.KODE=G.KODE AND B.GD=G.GD WHERE B.NO_FAKTUR='FOBL-1'"), [Is].EqualTo("5/5"))
        Assert.That(ServiceTests.Scalar("SELECT SALDO_PIUTANG FROM MPELANGGAN WHERE KODE='FOD'"), [Is].EqualTo("90000"))
    End Sub

    ''' <summary>
    ''' With Parameter System's "Tipe Input Barang Penjualan" at "Tipe Form", opens a new sales
    ''' invoice for the customer from the menu (T5) and enters a line of the item from warehouse FG
    ''' through frmPenjualanInput, which the new row's F1 opens; returns the invoice's form.
    ''' </summary>
    Private Function LineThroughTheInputForm(ByVal sPelanggan As String, ByVal sKode As String, ByVal sQty As String) As frmPenjualan2
        ' The switch is 1 only while this helper runs; Finally puts it back to 0 so that later
        ' tests see the default input type.
        ServiceTests.RunSQL("UPDATE MSYSTEM SET TIPE_INPUT_BARANG_JUAL=1")
        Try
            Dim f = Menu(Of frmPenjualan2)("T5")
            App.Click(f.cmdTambah)
            App.TypeInto(f.txtPelanggan, sPelanggan)
            App.PressKey(f.txtPelanggan, Keys.Enter)
            App.TypeInto(f.txtSalesman, "FOS")
            App.PressKey(f.txtSalesman, Keys.Enter)
            ' Both answers are registered before the F1 press below, because that press opens the
            ' input window modally and returns only after it closes. The item prompt is then
            ' opened from inside the input window by its own F1.
            d.OnDialog(Of frmPromptBarang)(Sub(p) Pilih(p.GridView1, "KODE", sKode, p.cmdOK))
            d.OnDialog(Of frmPenjualanInput)(Sub(i)
                                                 App.PressKey(i.txtNamaBarang, Keys.F1)
                                                 App.TypeInto(i.txtGD_d, "FG")
                                                 App.TypeInto(i.txtQty, sQty)
                                                 ' Price level index 0 is chosen, which gives the
                                                 ' HJUAL price that the first test checks.
                                                 i.cboLevelHarga.SelectedIndex = 0
                                                 App.PressKey(i.cboLevelHarga, Keys.Enter)
                                                 App.Click(i.cmdKeluar)
                                             End Sub)
            ' F1 in the new row's NAMA cell opens frmPenjualanInput; the handlers run inside it,
            ' and cmdKeluar closes it before the form is returned.
            App.PressKey(Sel(f.GridView1, BarisBaru, "NAMA"), Keys.F1)
            Return f
        Finally
            ServiceTests.RunSQL("UPDATE MSYSTEM SET TIPE_INPUT_BARANG_JUAL=0")
        End Try
    End Function
End Class
