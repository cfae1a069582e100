' An NUnit fixture that runs the administration forms through the real program and checks their
' effect in the database. Master rows for a supplier, three warehouses and two items are seeded
' once. Before each test a fresh Dialogs is made and the program is started and logged in, so
' every test begins at the main window. Each test opens its form by a bar item name of frmUtama,
' drives it with App's typing and clicks, and then reads the saved columns back through Value.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports QuaviFen

''' <summary>
''' The administration part's jobs as a user runs them from the main window's menu: system
''' parameters, transaction locks and history, the repair tools, the line edit of a document
''' and the wiping of data.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class AdminTests
    ''' <summary>The row handle of a grid's new item row.</summary>
    Private Const NewRow As Integer = -2147483647
    ''' <summary>
    ''' Answers the message boxes and dialogs of one test; its LastMessage is the text that the
    ''' tests compare.
    ''' </summary>
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub MasterData()
        ' INSERT IGNORE leaves rows already seeded by an earlier run in place, so the fixture can
        ' run again against the same database.
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AKTIF) VALUES ('AD1','Supplier Admin',1)")
        ' The doubled quote is the SQL escape, so the third warehouse's code is A'3, the code
        ' typed in the apostrophe test.
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA,TIPE) VALUES ('A1','00','Gudang Admin','0'),('A2','00','Gudang Admin Dua','0'),('A''3','00','Gudang Admin Tiga','1')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,AKTIF) VALUES ('AD','K1','Kabel K1','','2','PCS',1),('AD','H1','Handset H1','','1','PCS',1)")
    End Sub

    <SetUp>
    Public Sub StartProgram()
        ' Made before App.Start, which builds its own Dialogs only when Dialogs.Current is
        ' Nothing.
        d = New Dialogs()
        App.Start()
    End Sub

    <TearDown>
    Public Sub CloseDialogs()
        d.Dispose()
    End Sub

    Private Shared Function Value(ByVal sTable As String, ByVal sWhere As String, ByVal sField As String) As String
        ' Runs the expression in sField over the matching rows; the tests pass CONCAT of several
        ' columns to compare them in one string.
        Return CELLULAR.GetFieldValue(sTable, sWhere, sField, "").ToString
    End Function

    ''' <summary>A transfer note of today between the two warehouses.</summary>
    Private Shared Sub TransferOfToday(ByVal sNota As String)
        ' NOW() dates the note today, so the lock and history tests find it within the current
        ' period.
        CELLULAR.ExecuteSQL("INSERT INTO TTRANSFERGUDANGA (NO_NOTA,REF,TGL,DR_GD,KE_GD,USER_NAME,TGL_INPUT) VALUES ('" & sNota & "','',NOW(),'A1','A2','ADMIN',NOW())")
    End Sub

    <Test>
    Public Sub SystemParametersAreSavedForTheCompanyAndItsHeadOffice()
        Dim f As frmParameterSystem = DirectCast(App.OpenFromMenu("BarButtonItem6"), frmParameterSystem)
        ' The form opens read only; cmdUbah enables saving, and a save turns it off again.
        Assert.That(f.cmdSimpan.Enabled, [Is].False, "read only until Ubah")
        App.Click(f.cmdUbah)
        App.TypeInto(f.txtNama, "TOKO UJI")
        App.TypeInto(f.txtKota, "BANDUNG")
        App.Click(f.cmdSimpan)
        Assert.That(Value("MSYSTEM", "", "CONCAT(NAMA_PERUSAHAAN,'/',KOTA)"), [Is].EqualTo("TOKO UJI/BANDUNG"))
        ' The save also renames head office branch 00 after the company.
        Assert.That(Value("MCABANG", "KODE='00'", "NAMA"), [Is].EqualTo("TOKO UJI"))
        Assert.That(f.cmdSimpan.Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub SystemParametersKeepAnApostropheInTheCompanyTextsAndCodes()
        Dim f As frmParameterSystem = DirectCast(App.OpenFromMenu("BarButtonItem6"), frmParameterSystem)
        App.Click(f.cmdUbah)
        App.TypeInto(f.txtNama, "TOKO JAYA'S")
        App.TypeInto(f.txtAL1, "JL. D'ANGELO 5")
        App.TypeInto(f.txtFakturFooter, "Terima kasih, Bu O'Neil")
        ' The field sits on another backstage tab; TypeInto fails on a control that cannot take
        ' the focus, so that tab must be selected first.
        f.BackstageViewControl1.SelectedTab = f.BackstageViewTabItem5
        App.TypeInto(f.txtGDSelesai, "A'3")
        App.Click(f.cmdSimpan)
        Assert.That(Value("MSYSTEM", "", "CONCAT(NAMA_PERUSAHAAN,'/',ALAMAT_PERUSAHAAN,'/',FOOTER,'/',GD_SELESAI)"), [Is].EqualTo("TOKO JAYA'S/JL. D'ANGELO 5/Terima kasih, Bu O'Neil/A'3"))
        Assert.That(Value("MCABANG", "KODE='00'", "CONCAT(NAMA,'/',AL1)"), [Is].EqualTo("TOKO JAYA'S/JL. D'ANGELO 5"))
    End Sub

    <Test>
    Public Sub LockingTransfersListsEachNoteOnceAndUnlockingRemovesThem()
        TransferOfToday("TX-LOCK-1")
        Dim f As frmLockTransaksi = DirectCast(App.OpenFromMenu("BarButtonItem67"), frmLockTransaksi)
        App.Click(f.CheckEdit4)
        App.Click(f.SimpleButton1)
        ' A second lock over the same period must not add a second row for the note: the count
        ' below stays 1.
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Lock Success"))
        Assert.That(Value("MLOCKTRANSAKSI", "BUKTI='TX-LOCK-1'", "CONCAT(COUNT(*),'/',MAX(JTRANS),'/',MAX(NAMA))"), [Is].EqualTo("1/5/TRANSFER GUDANG"))
        ' SimpleButton3 unlocks, which removes the note's lock row.
        App.Click(f.SimpleButton3)
        Assert.That(Value("MLOCKTRANSAKSI", "BUKTI='TX-LOCK-1'", "COUNT(*)"), [Is].EqualTo("0"))
    End Sub

    <Test>
    Public Sub TransactionHistoryListsTheDocumentsOfThePeriodAndPrintsThem()
        TransferOfToday("TX-HIST-1")
        Dim f As frmHistorisTransaksi = DirectCast(App.OpenFromMenu("BarButtonItem101"), frmHistorisTransaksi)
        ' Index 15 of the type list shows the rows whose TIPE is 15, which the loop asserts for
        ' every row.
        f.cboTipe.SelectedIndex = 15
        App.Click(f.SimpleButton1)
        Dim iRow As Integer = -1
        For i As Integer = 0 To f.GridView6.RowCount - 1
            If CStr(f.GridView6.GetRowCellValue(i, "NO_FAKTUR")) = "TX-HIST-1" Then iRow = i
            Assert.That(f.GridView6.GetRowCellValue(i, "TIPE"), [Is].EqualTo("15"), "only transfers")
        Next
        Assert.That(iRow, [Is].GreaterThanOrEqualTo(0))
        App.Click(f.SimpleButton2)
        ' The preview may show only after more messages are pumped, so it is waited for.
        Dim p As frmReportRibbon = App.WaitFor(Function() App.FindForm(Of frmReportRibbon)(), "the report preview")
        StringAssert.Contains("TX-HIST-1", p.PrintControl1.Text)
        StringAssert.Contains("Transfer Gudang", p.PrintControl1.Text)
    End Sub

    <Test>
    Public Sub LineEditRecountsTheLinesDiscountAndTotal()
        Dim f As frmPersediaanAwal = DirectCast(App.OpenFromMenu("T1"), frmPersediaanAwal)
        App.Click(f.cmdTambah)
        Dim sFaktur As String = f.txtFaktur.Text
        App.TypeInto(f.txtSupp, "AD1")
        App.PressKey(f.txtSupp, Keys.Enter)
        ' The line goes in directly as 4 × 100 = 400 with no discount; RefreshGrid then loads it
        ' into the grid.
        CELLULAR.ExecuteSQL("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,DISC,NILAI_DISC,TOTAL,TRACKING) VALUES ('" & sFaktur & "','AD','K1','Kabel K1','A1',4,100,0,0,400,2)")
        f.RefreshGrid(sFaktur)
        ' Registered before the click: the edit dialog is modal, so the typing is posted with
        ' BeginInvoke to run once the dialog's own message loop runs.
        d.OnDialog(Of frmEditTransaksi)(Sub(e) e.BeginInvoke(Sub()
                                                                 App.TypeInto(e.txtHarga, "150")
                                                                 App.TypeInto(e.txtDisc, "10")
                                                                 App.PressKey(e.txtDisc, Keys.Enter)
                                                             End Sub))
        Dim ed As ButtonEdit = DirectCast(EditCell(f.GridView1, 0, f.GridColumn4), ButtonEdit)
        ' The cell editor's first button opens frmEditTransaksi.
        ed.PerformClick(ed.Properties.Buttons(0))
        ' Quantity 4 at the new price 150 gives 600; a 10 percent discount takes 60, so the total
        ' is 540.
        Assert.That(Value("TPERSEDIAANAWALB", "NO_FAKTUR='" & sFaktur & "'", "CONCAT(HARGA,'/',NILAI_DISC,'/',TOTAL)"), [Is].EqualTo("150/60/540"))
    End Sub

    ''' <summary>Opens the cell's editor as a click in the cell does and returns it.</summary>
    Private Shared Function EditCell(ByVal view As GridView, ByVal iRow As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn) As BaseEdit
        view.FocusedRowHandle = iRow
        view.FocusedColumn = column
        ' Editing is begun through the DataGridView that the grid control hosts; First throws when
        ' there is none.
        view.GridControl.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Return view.ActiveEditor
    End Function

    <Test>
    Public Sub RepairToolRebuildsTheCostOfSerialsWithoutOne()
        CELLULAR.ExecuteSQL("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,SUPP) VALUES ('PB-REP-1',NOW(),'AD1')")
        CELLULAR.ExecuteSQL("INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('PB-REP-1','AD','H1','Handset H1','A1',1,700,700,1)")
        CELLULAR.ExecuteSQL("INSERT INTO TPERSEDIAANAWALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) SELECT NO_FAKTUR,RECNUM,KLP,KODE,'IMEIREP00001','IMEIREP00001' FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='PB-REP-1'")
        ' The serial's status starts with HARGA 0, while its purchase line costs 700.
        CELLULAR.ExecuteSQL("INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,BUKTI,TGL,GD,HARGA) VALUES ('IMEIREP00001','AD','H1','M','IMEIREP00001','1','PB-REP-1',NOW(),'A1',0)")
        Dim f As frmMenuAdmin = DirectCast(App.OpenFromMenu("BarButtonItem105"), frmMenuAdmin)
        ' The third option of the repair tool is the one that rebuilds serial costs from their
        ' purchase lines.
        f.RadioGroup1.SelectedIndex = 2
        App.Click(f.SimpleButton5)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai."))
        Assert.That(Value("STATUS_SN", "SN='IMEIREP00001'", "HARGA"), [Is].EqualTo("700"))
    End Sub

    <Test>
    Public Sub SerialPositionToolGivesASoldSerialItsNextPosition()
        ' The position table holds URUT 4 for this serial; the sold line's INPOS is empty, and the
        ' tool is expected to write 5.
        CELLULAR.ExecuteSQL("INSERT INTO INPOS (BATAS,URUT) VALUES ('IMEIPOS00001','4')")
        CELLULAR.ExecuteSQL("INSERT INTO TJUALC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SI-POS-1',0,'AD','H1','IMEIPOS00001','')")
        Dim f As frmMenuAdministrator = DirectCast(App.OpenFromMenu("BarButtonItem198"), frmMenuAdministrator)
        f.BackstageViewControl1.SelectedTab = f.BackstageViewTabItem1
        ' The tool works on the serials that this query returns.
        f.TextEdit1.Text = "SELECT SN FROM TJUALC WHERE SN='IMEIPOS00001'"
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses selesai."))
        Assert.That(Value("TJUALC", "SN='IMEIPOS00001'", "INPOS"), [Is].EqualTo("5"))
    End Sub

    <Test>
    Public Sub DeletingTradingDataEmptiesTheTransactionsAndKeepsTheMasters()
        TransferOfToday("TX-DEL-1")
        Dim f As frmHapusData = DirectCast(App.OpenFromMenu("BarButtonItem7"), frmHapusData)
        ' CheckEdit34 selects the trading data for deletion.
        f.CheckEdit34.Checked = True
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Completed"))
        ' The whole transfer table is emptied, not just this test's note.
        Assert.That(Value("TTRANSFERGUDANGA", "", "COUNT(*)"), [Is].EqualTo("0"))
        ' The warehouse master seeded once for the fixture survives the wipe.
        Assert.That(Value("MGUDANG", "KODE='A1'", "NAMA"), [Is].EqualTo("Gudang Admin"))
    End Sub
End Class
