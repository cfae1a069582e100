''' <summary>
''' The jobs that the main window's menu opens beside the others: the upload to a second server and
''' the effective-balance monitor, worked as their users work them (the program started as the
''' report tests start it).
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class MenuOpenerTests
    Inherits ReportsFixture

    ''' <summary>
    ''' Runs once before the tests and adds the master rows that the invoices below refer to:
    ''' supplier, customer and salesman MO1, item group MO1 with item 00001, and warehouse MOG.
    ''' INSERT IGNORE leaves a row that already exists as it is, so a second run does not fail on a
    ''' duplicate key.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Data()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,AL2,TELP,FAX,AKTIF,TERM,HUTANG) VALUES ('MO1','Supplier MO','','','','',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AL2,TELP,FAX,AKTIF) VALUES ('MO1','Pelanggan MO','','','','',1)")
        ExecuteSQLParam("INSERT IGNORE INTO MSALESMAN (KODE,NAMA,AL1,AL2,TELP) VALUES ('MO1','Sales MO','','','')")
        ExecuteSQLParam("INSERT IGNORE INTO MKLPBARANG (KODE,INISIAL,NAMA,SATUAN,TRACKING) VALUES ('MO1','MO','Aksesoris MO','PCS','2')")
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,AKTIF) VALUES ('MO1','00001','Casing MO','','2','PCS',1)")
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('MOG','00','Gudang MO')")
    End Sub

    <Test>
    Public Sub UploadCopiesAPurchaseAndASaleToTheServerDatabase()
        ' The upload goes to a second database on the same server. Its name is the test database's
        ' name plus "_sink", so the same host, port, user and password reach it.
        Dim sServer As String = TestSetup.DbName & "_sink"
        TestSetup.CreateDatabase(sServer)
        ' Points the upload settings at that database. The UPDATE has no WHERE clause, so every
        ' MSYSTEM row gets these settings.
        ExecuteSQLParam("UPDATE MSYSTEM SET SINK_SERVER=@p0,SINK_PORT=@p1,SINK_USER=@p2,SINK_PASSWORD=@p3,SINK_DATABASE=@p4",
                        TestSetup.DbHost, TestSetup.DbPort, TestSetup.DbUser, TestSetup.DbPassword, sServer)
        ' A purchase header and its one line. The line's TOTAL of 3 × 50,000 = 150,000 matches the
        ' header's NETTO, and the target check below reads this TOTAL back.
        ExecuteSQLParam("INSERT INTO TBELIA (NO_FAKTUR,TGL,TGL2,JTGL,TGL_INPUT,SUPP,NETTO,USER_NAME) VALUES ('MO-B1',NOW(),NOW(),NOW(),NOW(),'MO1',150000,'ADMIN')")
        ExecuteSQLParam("INSERT INTO TBELIB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES ('MO-B1','MO1','00001',2,'Casing MO','MOG',3,'PCS',50000,150000)")
        ' A sale of one piece at 80,000, built the same way as the purchase.
        ExecuteSQLParam("INSERT INTO TJUALA (NO_FAKTUR,JFORM,TGL,TGL2,JTGL,TGL_INPUT,PELANGGAN,SALESMAN,NETTO,USER_NAME) VALUES ('MO-J1','1',NOW(),NOW(),NOW(),NOW(),'MO1','MO1',80000,'ADMIN')")
        ExecuteSQLParam("INSERT INTO TJUALB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES ('MO-J1','MO1','00001',2,'Casing MO','MOG',1,'PCS',80000,80000)")

        ' Menu starts the program first if the main window is not open yet.
        Dim f = Menu(Of frmSinkronisasi)("BarButtonItem77")
        ' The two check boxes and SimpleButton3 run before the grid is read. The count of 2 that
        ' follows covers exactly the purchase and the sale inserted above.
        App.Click(f.CheckEdit1)
        App.Click(f.CheckEdit2)
        App.Click(f.SimpleButton3)
        Assert.That(f.GridView1.RowCount, [Is].EqualTo(2), "the purchase and the sale not yet uploaded")
        ' SimpleButton1 runs the upload itself.
        App.Click(f.SimpleButton1)

        ' Joins every LSINKRON row (invoice, status and error, where a null error shows as empty)
        ' with the messages the program showed. The text serves only as the failure message of the
        ' next two assertions.
        Dim sLog = String.Join(" | ", Baris("SELECT CONCAT(NO_FAKTUR,' ',STATUS,' ',IFNULL(ERROR,'')) FROM LSINKRON").Rows.Cast(Of DataRow).Select(Function(r) r(0))) & " | " & String.Join(" | ", d.Messages)
        ' Once uploaded, each source invoice holds the number it got on the target in SINK_FAKTUR.
        ' The purchase's number starts with "PI-" and the sale's with "SI-".
        Dim sBeli = CStr(Nilai("SELECT SINK_FAKTUR FROM TBELIA WHERE NO_FAKTUR='MO-B1'"))
        Dim sJual = CStr(Nilai("SELECT SINK_FAKTUR FROM TJUALA WHERE NO_FAKTUR='MO-J1'"))
        Assert.That(sBeli, [Does].StartWith("PI-"), sLog)
        Assert.That(sJual, [Does].StartWith("SI-"), sLog)
        ' Header and line are joined in the target by the new number, and the header's SINK_FAKTUR
        ' must hold the source number, so the link is checked in both directions. A database name
        ' cannot be a parameter, so it goes into the text in backticks.
        Assert.That(Nilai("SELECT B.TOTAL FROM `" & sServer & "`.TBELIA A INNER JOIN `" & sServer & "`.TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@p0 AND A.SINK_FAKTUR='MO-B1'", sBeli), [Is].EqualTo(150000))
        Assert.That(Nilai("SELECT B.TOTAL FROM `" & sServer & "`.TJUALA A INNER JOIN `" & sServer & "`.TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@p0 AND A.SINK_FAKTUR='MO-J1'", sJual), [Is].EqualTo(80000))
        Assert.That(f.GridView1.RowCount, [Is].EqualTo(0), "uploaded invoices leave the list")
    End Sub

    <Test>
    Public Sub MonitorListsTheAccountAndF9RecountsItsEffectiveBalance()
        ' Account 11990000 gets an opening balance of 1,000,000 debit and a journal of 250,000
        ' debit.
        ExecuteSQLParam("INSERT IGNORE INTO MPERKIRAAN (KODE,KET,TIPE,I_LEVEL,KEUANGAN,SALDO_NORMAL) VALUES ('11990000','Bank MO','1','4','0','0')")
        ExecuteSQLParam("INSERT INTO TNERACASALDO (TGL,NOBUK,REF,PERKIRAAN,DEBET,KREDIT) VALUES (NOW(),'SA-MO','','11990000',1000000,0)")
        ExecuteSQLParam("INSERT INTO TJURNALUMUMA (VOUCHER,TGL) VALUES ('JU-MO',NOW())")
        ExecuteSQLParam("INSERT INTO TJURNALUMUMB (VOUCHER,PERKIRAAN,DEBET,KREDIT) VALUES ('JU-MO','11990000',250000,0)")

        Dim f = Menu(Of frmMonitorSaldoEfektif)("BarButtonItem78")
        ' The handler must be registered before the click that opens the account prompt. It picks
        ' the prompt row whose KODE is 11990000.
        d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "11990000"))
        ' BarisBaru focuses the grid's new-item row. The PERKIRAAN editor is a ButtonEdit, and
        ' clicking its first button opens the prompt.
        Dim ed = DirectCast(Sel(f.GridView6, BarisBaru, "PERKIRAAN"), DevExpress.XtraEditors.ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        ' The picked account is stored in MONITOR_SALDO together with its name straight away.
        Assert.That(Nilai("SELECT CONCAT(PERKIRAAN,'/',KET) FROM MONITOR_SALDO"), [Is].EqualTo("11990000/Bank MO"), String.Join(" | ", d.Messages))
        ' A limit of 200,000 is typed into row 0, and UpdateCurrentRow commits the edit.
        App.TypeInto(Sel(f.GridView6, 0, "PLAFON"), "200000")
        f.GridView6.UpdateCurrentRow()
        Assert.That(f.GridView6.GetRowCellValue(0, "PERKIRAAN"), [Is].EqualTo("11990000"))
        ' F9 is sent to the DataGridView inside the grid control, the same control that Sel uses
        ' to start edits.
        App.PressKey(f.grdGrid.Controls.OfType(Of DataGridView)().First(), Keys.F9)
        Assert.That(f.GroupControl1.Visible, [Is].True, "F9 shows the choice of count")
        ' SimpleButton2 is the real-time count (SALDO REALTIME).
        App.Click(f.SimpleButton2)
        ' No message may appear. The expected balance is 1,000,000 + 250,000 − 200,000 =
        ' 1,050,000.
        Assert.That(d.Messages, [Is].Empty)
        ' The opening balance and this year's journal, less the limit.
        Assert.That(f.GridView6.GetRowCellValue(0, "SALDO"), [Is].EqualTo(1050000))
    End Sub

    <Test>
    Public Sub TheMonitorCreditsATradeInsPaymentToThePaymentTypesCashAccount()
        ExecuteSQLParam("INSERT IGNORE INTO MPERKIRAAN (KODE,KET,TIPE,I_LEVEL,KEUANGAN,SALDO_NORMAL) VALUES ('11980000','Kas terima MO','1','4','0','0'),('11970000','Kas bayar MO','1','4','0','0')")
        ' Payment type MB has 11970000 as its cash account (AC_KAS). The trade-in below pays
        ' 300,000 with MB.
        ExecuteSQLParam("INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE,AC_KAS) VALUES ('MT','Terima MO','1','11980000'),('MB','Bayar MO','1','11970000')")
        ExecuteSQLParam("INSERT INTO TTUKARTAMBAHA (NO_FAKTUR,TGL,TERIMA,BAYAR,NILAI_BAYAR) VALUES ('TT-MO',NOW(),'MT','MB',300000)")
        Dim f = Menu(Of frmMonitorSaldoEfektif)("BarButtonItem78")
        ' This row is written straight into the table after the window opened, so RefreshGrid is
        ' needed before the grid shows it.
        ExecuteSQLParam("INSERT INTO MONITOR_SALDO (PERKIRAAN,KET) VALUES ('11970000','Kas bayar MO')")
        f.RefreshGrid()
        ' Finds the row by its account because other tests in this fixture add rows to the same
        ' table. First throws if no row matches.
        f.GridView6.FocusedRowHandle = Enumerable.Range(0, f.GridView6.RowCount).First(Function(i) f.GridView6.GetRowCellValue(i, "PERKIRAAN").ToString = "11970000")
        App.PressKey(f.grdGrid.Controls.OfType(Of DataGridView)().First(), Keys.F9)
        App.Click(f.SimpleButton2)
        ' There is no opening balance and no limit, so the payment alone gives a credit: SALDO =
        ' −300,000.
        Assert.That(Nilai("SELECT SALDO FROM MONITOR_SALDO WHERE PERKIRAAN='11970000'"), [Is].EqualTo(-300000), String.Join(" | ", d.Messages))
    End Sub
    <Test>
    Public Sub MonitorStoresAFractionalBalanceUnderACommaCulture()
        ExecuteSQLParam("INSERT IGNORE INTO MPERKIRAAN (KODE,KET,TIPE,I_LEVEL,KEUANGAN,SALDO_NORMAL) VALUES ('11960000','Bank koma MO','1','4','0','0')")
        ExecuteSQLParam("INSERT INTO TNERACASALDO (TGL,NOBUK,REF,PERKIRAAN,DEBET,KREDIT) VALUES (NOW(),'SA-MO2','','11960000',1000000,0)")
        Dim f = Menu(Of frmMonitorSaldoEfektif)("BarButtonItem78")
        ' A limit with a fraction: 100,000.5 against the opening balance of 1,000,000.
        ExecuteSQLParam("INSERT INTO MONITOR_SALDO (PERKIRAAN,KET,PLAFON) VALUES ('11960000','Bank koma MO',100000.5)")
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        ' id-ID writes decimals with a comma. The Finally block puts the original culture back, so
        ' later tests do not run under it.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            ' SALDO REALTIME, then POSTING TERAKHIR: both store the balance less the limit.
            For Each btn In {f.SimpleButton2, f.SimpleButton1}
                ' SALDO is reset before each button so that the second button's result cannot be
                ' left over from the first.
                ExecuteSQLParam("UPDATE MONITOR_SALDO SET SALDO=0 WHERE PERKIRAAN='11960000'")
                f.RefreshGrid()
                f.GridView6.FocusedRowHandle = Enumerable.Range(0, f.GridView6.RowCount).First(Function(i) f.GridView6.GetRowCellValue(i, "PERKIRAAN").ToString = "11960000")
                App.PressKey(f.grdGrid.Controls.OfType(Of DataGridView)().First(), Keys.F9)
                App.Click(btn)
                ' 1,000,000 − 100,000.5 = 899,999.5 for both buttons.
                Assert.That(Nilai("SELECT SALDO FROM MONITOR_SALDO WHERE PERKIRAAN='11960000'"), [Is].EqualTo(899999.5), btn.Name & " " & String.Join(" | ", d.Messages))
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
    End Sub
    <Test>
    Public Sub UploadKeepsTheFractionOfAnAmountUnderACommaCulture()
        Dim sServer As String = TestSetup.DbName & "_sink"
        TestSetup.CreateDatabase(sServer)
        ExecuteSQLParam("UPDATE MSYSTEM SET SINK_SERVER=@p0,SINK_PORT=@p1,SINK_USER=@p2,SINK_PASSWORD=@p3,SINK_DATABASE=@p4",
                        TestSetup.DbHost, TestSetup.DbPort, TestSetup.DbUser, TestSetup.DbPassword, sServer)
        ' Amounts with a fraction: 3 × 50,000.5 = 150,001.5.
        ExecuteSQLParam("INSERT INTO TBELIA (NO_FAKTUR,TGL,TGL2,JTGL,TGL_INPUT,SUPP,NETTO,USER_NAME) VALUES ('MO-B2',NOW(),NOW(),NOW(),NOW(),'MO1',150001.5,'ADMIN')")
        ExecuteSQLParam("INSERT INTO TBELIB (NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA,TOTAL) VALUES ('MO-B2','MO1','00001',2,'Casing MO','MOG',3,'PCS',50000.5,150001.5)")
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            ' The upload window is opened inside the culture switch, so the whole upload runs
            ' under id-ID.
            Dim f = Menu(Of frmSinkronisasi)("BarButtonItem77")
            App.Click(f.CheckEdit1)
            App.Click(f.CheckEdit2)
            App.Click(f.SimpleButton3)
            App.Click(f.SimpleButton1)
            Dim sBeli = CStr(Nilai("SELECT SINK_FAKTUR FROM TBELIA WHERE NO_FAKTUR='MO-B2'"))
            ' MySQL's CONCAT writes decimals with a dot whatever the client culture is, so the
            ' expected text uses dots.
            Assert.That(Nilai("SELECT CONCAT(A.NETTO,'|',B.HARGA,'|',B.TOTAL) FROM `" & sServer & "`.TBELIA A INNER JOIN `" & sServer & "`.TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@p0", sBeli), [Is].EqualTo("150001.5|50000.5|150001.5"), String.Join(" | ", d.Messages))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
    End Sub
End Class
