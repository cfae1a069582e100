' Drives the service and warranty-return forms the way a user does: each form is opened from its
' menu item, fields are filled with App.TypeInto, buttons are clicked, and each modal input form
' is answered by a handler that is registered on a Dialogs scope before the click that opens it.
' Results are read back from the database through Scalar, and from printed output through
' LastPrint. The helpers build on one another: Repair runs TakeIn and GiveBack runs Repair, so a
' single call leaves an intake, a work order and a return behind. ServiceReportTests reuses these
' helpers. Each test works on its own serial numbers and deletes its fixed document numbers first,
' so rows from earlier runs do not collide.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports QuaviFen

''' <summary>
''' The service and warranty-return jobs, driven from the main window's menu as a user runs them:
''' intake, repair work, sending out and receiving back, hand-back to the customer, rejects, swaps,
''' warranty returns received and replaced.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ServiceTests
    ''' <summary>
    ''' Row handle that the helpers pass for the line an input form has just added, as against
    ''' existing lines, which are addressed by index such as 0.
    ''' </summary>
    Friend Const NewRow As Integer = -2147483647

    ''' <summary>The masters the jobs read: a technician, a service warehouse, a customer, a supplier, a serial-tracked item.</summary>
    <OneTimeSetUp>
    Public Sub Masters()
        ' ServiceReportTests calls CreateMasters as well, so it must tolerate rows that already
        ' exist.
        CreateMasters()
    End Sub

    ''' <summary>
    ''' Can be run any number of times: the masters use INSERT IGNORE, and the opening-stock line is
    ''' inserted only when no line for SV-AWAL exists yet. SV001 is the serial-tracked device and
    ''' SP001 is the spare part, stocked 20 units in warehouse V2 at 150,000 (20 × 150,000 =
    ''' 3,000,000). That 150,000 is the part cost the recount and profit tests expect. The stock
    ''' procedure is called last, after the opening lines it follows.
    ''' </summary>
    Friend Shared Sub CreateMasters()
        RunSQL(
            "INSERT IGNORE INTO MKARYAWAN (KODE,NAMA) VALUES ('V1','Teknisi Satu')",
            "INSERT IGNORE INTO MGUDANG (KODE,NAMA,TIPE) VALUES ('V1','Gudang Service','1'),('V2','Gudang Jual','0')",
            "INSERT IGNORE INTO MPELANGGAN (KODE,NAMA,AL1,AL2,TELP,FAX) VALUES ('VP1','Pelanggan Service','Jl. Pelanggan 2','','0811','')",
            "INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AL1,TELP) VALUES ('V1','Service Center','Jl. Servis 1','0219')",
            "INSERT IGNORE INTO MSALESMAN (KODE,NAMA) VALUES ('V1','Sales Service')",
            "INSERT IGNORE INTO MTIPEBAYAR (KODE,NAMA,TIPE) VALUES ('V1','Tunai Service','0')",
            "INSERT IGNORE INTO MKLPBARANG (KODE,NAMA,TRACKING) VALUES ('SV1','HP Service','1')",
            "INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN) VALUES ('SV1','SV001','HP Service A','','1','UNIT'),('SV1','SP001','LCD A','','2','PCS')",
            "INSERT IGNORE INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL) VALUES ('SV-AWAL',NOW())",
            "INSERT INTO TPERSEDIAANAWALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SISA_T2,HARGA,TOTAL,TRACKING) SELECT 'SV-AWAL','SV1','SP001','LCD A','V2',20,20,150000,3000000,2 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM TPERSEDIAANAWALB WHERE NO_FAKTUR='SV-AWAL')",
            "CALL sp_HitungStock('','SV1','SP001')")
    End Sub

    ''' <summary>Runs the statements of a test's data; a statement that fails (ExecuteSQL shows its error) fails the test.</summary>
    Friend Shared Sub RunSQL(ByVal ParamArray sSQL As String())
        ' Every statement runs even if an earlier one fails, because the check on collected
        ' messages comes only after the loop; any error message then fails the test.
        Using d As New Dialogs()
            For Each s As String In sSQL
                CELLULAR.ExecuteSQL(s)
            Next
            Assert.That(d.Messages, [Is].Empty)
        End Using
    End Sub

    <SetUp>
    Public Sub MainWindow()
        ' Restarts the main window before each test if a previous test left it closed, since every
        ' helper opens forms from its menu.
        If App.FindForm(Of frmUtama)() Is Nothing Then App.Start()
    End Sub

    ''' <summary>A serial sold to the customer, as STATUS_SN holds it after a sale.</summary>
    Friend Shared Sub SoldSerial(ByVal sSN As String)
        ' Deletes first so that reruns with the same serial leave a single status row. INPOS is
        ' the current time to the second plus the suffix 0001; Swap uses 0002 for its stock unit.
        ' The serial is recorded with MK 'K' for customer VP1 from warehouse V2 at 1,500,000, the
        ' state that intake accepts.
        CELLULAR.ExecuteSQL("DELETE FROM STATUS_SN WHERE SN='" & sSN & "'")
        CELLULAR.ExecuteSQL("INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,RELASI,GD,HARGA,TGL) VALUES ('" & sSN & "','SV1','SV001','K','" &
                            Now.ToString("yyyyMMddHHmmss") & "0001','J1','VP1','V2',1500000,NOW())")
    End Sub

    ''' <summary>Opens the editor of one grid cell as a click on it does.</summary>
    Friend Shared Function CellEditor(ByVal grid As GridControl, ByVal iRow As Integer, ByVal sField As String) As BaseEdit
        ' Focusing the row and column first makes the edit start on that cell, so the editor
        ' returned is the one for sField.
        Dim view As GridView = CType(grid.MainView, GridView)
        view.FocusedRowHandle = iRow
        ' Looks the column up by field name first, and falls back to the column's Name for unbound
        ' columns such as GridColumn21. If neither matches, First throws and the test fails there.
        view.FocusedColumn = If(view.Columns(sField), view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).First(Function(c) c.Name = sField))
        grid.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        ' Returns whatever editor is active after the edit starts, which may be Nothing if no edit
        ' began.
        Return view.ActiveEditor
    End Function

    ''' <summary>
    ''' Clicks the first button of a cell's editor, the way the ellipsis in the grid opens an input
    ''' or prompt form. The cast throws if that cell's editor is not a ButtonEdit.
    ''' </summary>
    Friend Shared Sub ClickCellButton(ByVal grid As GridControl, ByVal iRow As Integer, ByVal sField As String)
        Dim ed As ButtonEdit = CType(CellEditor(grid, iRow, sField), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
    End Sub

    ''' <summary>The text of the last document printed (the stand-in prints to text files).</summary>
    Friend Shared Function LastPrint() As String
        ' The folder comes from QUAVIFEN_PRINT_DIR if set, otherwise from a Print folder next to
        ' the executable.
        Dim sDir As String = Environment.GetEnvironmentVariable("QUAVIFEN_PRINT_DIR")
        If String.IsNullOrEmpty(sDir) Then sDir = Path.Combine(Application.StartupPath, "Print")
        ' Returns "" rather than throwing when nothing has been printed, so the Contain assertions
        ' fail with their own message.
        If Not Directory.Exists(sDir) Then Return ""
        ' Takes the newest .txt by last write time. A print that wrote no file therefore leaves
        ' the previous document's text, so each check must follow its own print.
        Dim f As FileInfo = New DirectoryInfo(sDir).GetFiles("*.txt").OrderBy(Function(x) x.LastWriteTimeUtc).LastOrDefault()
        Return If(f Is Nothing, "", File.ReadAllText(f.FullName))
    End Function

    ''' <summary>Opens a report from its menu item, lets the test set its filters, previews it and returns the preview's text.</summary>
    Friend Shared Function Preview(ByVal sItem As String, Optional ByVal setup As Action(Of Form) = Nothing) As String
        ' Messages shown while the report runs are collected in this scope and put into the
        ' assertion text if no report window opens.
        Using d As New Dialogs()
            Dim f As Form = App.OpenFromMenu(sItem)
            If setup IsNot Nothing Then setup(f)
            ' The report forms are only known here as Form, so their SimpleButton1 is fetched by
            ' reflection, including non-public members, and clicked to run the report.
            CType(f.GetType().GetProperty("SimpleButton1", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(f), Button).PerformClick()
            Dim r As frmReportRibbon = Application.OpenForms.OfType(Of frmReportRibbon)().LastOrDefault()
            Assert.That(r, [Is].Not.Null, String.Join("|", d.Messages))
            ' The text is read before the windows close, and both windows close so that the next
            ' Preview finds only its own report window.
            Dim sText As String = r.PrintControl1.Text
            r.Close()
            f.Close()
            Return sText
        End Using
    End Function

    Friend Shared Function Scalar(ByVal sSQL As String) As String
        ' Returns the first column of the first row as text, and "" when there are no rows. A NULL
        ' also comes back as "", because DBNull converts to an empty string.
        Dim ds As DataSet = CELLULAR.GetDataSet("T", sSQL)
        Return If(ds.Tables(0).Rows.Count = 0, "", ds.Tables(0).Rows(0)(0).ToString())
    End Function

    ''' <summary>Service intake of one sold serial for the customer VP1 (menu TS1); returns frmService left open on the order.</summary>
    Friend Shared Function TakeIn(ByVal d As Dialogs, ByVal sSN As String, Optional ByVal dBiaya As Decimal = 0) As frmService
        ' The serial must be a sold one before the intake form sees it.
        SoldSerial(sSN)
        Dim f As frmService = CType(App.OpenFromMenu("TS1"), frmService)
        ' The header is filled and saved before any line is added; the intake test expects the
        ' header-saved message from this first save.
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtUser, "V1")
        App.TypeInto(f.txtKeGD, "V1")
        f.cmdSimpan.PerformClick()
        ' Registered before the grid click below, because that click opens frmServiceInput modally
        ' and the handler must be in place to fill it.
        d.OnDialog(Of frmServiceInput)(
            Sub(i)
                App.TypeInto(i.txtSN, sSN)
                App.TypeInto(i.txtPelanggan, "VP1")
                App.TypeInto(i.txtKerusakan1, "LCD MATI")
                ' The cost is set through Value as a Decimal, not typed, so a fractional amount
                ' reaches the form unchanged whatever the culture's decimal separator.
                i.txtBiaya.Value = dBiaya
                i.cmdSimpan.PerformClick()
                i.cmdKeluar.PerformClick()
            End Sub)
        ' Clicking the SN cell of the new line opens the input form that the handler above fills;
        ' the second save then stores the line.
        ClickCellButton(f.grdGrid, NewRow, "SN")
        f.cmdSimpan.PerformClick()
        Return f
    End Function

    <Test>
    Public Sub IntakeTakesADeviceIntoService()
        Using d As New Dialogs()
            Dim f As frmService = TakeIn(d, "SVSN0001")
            Dim sOrder As String = f.txtNoOrder.Text
            ' S1 as the last step, with the order as its document and VP1 as its relation, is the
            ' status an intake leaves for the serial.
            Assert.That(d.Messages, Has.Member("Header berhasil disimpan."))
            Assert.That(Scalar("SELECT CONCAT(PELANGGAN,'|',KERUSAKAN1,'|',KODE) FROM TSERVICEB WHERE NO_ORDER='" & sOrder & "'"), [Is].EqualTo("VP1|LCD MATI|SV001"))
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',BUKTI,'|',RELASI) FROM STATUS_SERVICE WHERE SN='SVSN0001'"), [Is].EqualTo("S1|" & sOrder & "|VP1"))
            ' Printing is two clicks: cmdCetak opens the print choice and SimpleButton2 confirms
            ' it. ICETAK then reads 1 after this single print.
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("SVSN0001").And.Contain("LCD MATI"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT ICETAK FROM TSERVICEA WHERE NO_ORDER='" & sOrder & "'"), [Is].EqualTo("1"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Takes a serial in and works on it with one LCD A from warehouse V2 at 250,000 (menu TS2); returns frmPengerjaanService left open on the work order.</summary>
    Friend Shared Function Repair(ByVal d As Dialogs, ByVal sSN As String) As frmPengerjaanService
        ' Work needs a serial already in service, so the intake is made and closed first.
        TakeIn(d, sSN).Close()
        Dim f As frmPengerjaanService = CType(App.OpenFromMenu("TS2"), frmPengerjaanService)
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtSN, sSN)
        App.TypeInto(f.txtTeknisi, "V1")
        ' Enter in txtKet ends the header entry before the part line is added.
        App.PressKey(f.txtKet, Keys.Enter)
        d.OnDialog(Of frmPengerjaanServiceInput)(
            Sub(i)
                ' Registers the item-prompt handler and clicks from inside this handler, because
                ' the prompt opens over the open input form.
                PickPart(d, i.txtSparePart)
                App.TypeInto(i.txtGD, "V2")
                App.TypeInto(i.txtQty, "1")
                App.TypeInto(i.txtHarga, "250000")
                i.cmdSimpan.PerformClick()
                i.cmdKeluar.PerformClick()
            End Sub)
        ' The new line's NAMA cell is the one that opens the work input form.
        ClickCellButton(f.grdGrid, NewRow, "NAMA")
        f.cmdSimpan.PerformClick()
        Return f
    End Function

    ''' <summary>Picks the spare part LCD A in the item prompt that the button of ed opens.</summary>
    Friend Shared Sub PickPart(ByVal d As Dialogs, ByVal ed As ButtonEdit)
        ' Must be registered before the button click that follows, since the prompt opens modally.
        ' Typing and then pressing Enter runs the search, and OK takes the found row.
        d.OnDialog(Of frmPromptBarang)(
            Sub(p)
                App.TypeInto(p.txtCari, "LCD A")
                App.PressKey(p.txtCari, Keys.Enter)
                p.cmdOK.PerformClick()
            End Sub)
        ed.PerformClick(ed.Properties.Buttons(0))
    End Sub

    <Test>
    Public Sub RepairWorkUsesASparePart()
        Using d As New Dialogs()
            Dim f As frmPengerjaanService = Repair(d, "SVSN0002")
            Dim sKerja As String = f.txtNoKerja.Text
            ' The work order copies the fault from the intake and gets the service warehouse V1
            ' besides the technician.
            Assert.That(Scalar("SELECT CONCAT(SN,'|',TEKNISI,'|',GD_SERVICE,'|',KERUSAKAN1) FROM TKERJASERVICEA WHERE NO_KERJA='" & sKerja & "'"), [Is].EqualTo("SVSN0002|V1|V1|LCD MATI"), String.Join("|", d.Messages))
            ' One part at 250,000 gives a line total of 1 × 250,000 = 250,000, taken from
            ' warehouse V2.
            Assert.That(Scalar("SELECT CONCAT(KODE,'|',GD,'|',QTY,'|',TOTAL) FROM TKERJASERVICEB WHERE NO_KERJA='" & sKerja & "'"), [Is].EqualTo("SP001|V2|1|250000"), String.Join("|", d.Messages))
            ' Save is disabled once the work order has been stored.
            Assert.That(f.cmdSimpan.Enabled, [Is].False, String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT JFORM FROM STATUS_SERVICE WHERE SN='SVSN0002'"), [Is].EqualTo("S2A"))
            f.Close()
        End Using
    End Sub
    ''' <summary>Sends a serial taken in to the external service centre V1 (menu TS3); returns frmKirimService left open on the note.</summary>
    Friend Shared Function SendOut(ByVal d As Dialogs, ByVal sSN As String) As frmKirimService
        ' Only a serial that has been taken in can be sent out.
        TakeIn(d, sSN).Close()
        Dim f As frmKirimService = CType(App.OpenFromMenu("TS3"), frmKirimService)
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtUser, "V1")
        App.TypeInto(f.txtKepada, "V1")
        d.OnDialog(Of frmKirimServiceInput)(
            Sub(i)
                App.TypeInto(i.txtSN, sSN)
                i.cmdSimpan.PerformClick()
                i.cmdKeluar.PerformClick()
            End Sub)
        ' The SN cell of the new line opens the send-out input form.
        ClickCellButton(f.grdGrid, NewRow, "SN")
        f.cmdSimpan.PerformClick()
        Return f
    End Function

    <Test>
    Public Sub SendingOutHandsTheDeviceToTheServiceCentre()
        Using d As New Dialogs()
            Dim f As frmKirimService = SendOut(d, "SVSN0003")
            Dim sNota As String = f.txtNoNota.Text
            ' PEMILIK carries over the customer VP1 from the intake, while the note's supplier is
            ' the service centre V1.
            Assert.That(Scalar("SELECT CONCAT(A.SUPP,'|',B.SN,'|',B.PEMILIK) FROM TKIRIMSERVICEA A INNER JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & sNota & "'"), [Is].EqualTo("V1|SVSN0003|VP1"), String.Join("|", d.Messages))
            ' After sending out, the status is S3 at location 2, with the service centre recorded
            ' as SUPP_EXTERNAL.
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',LOKASI,'|',SUPP_EXTERNAL) FROM STATUS_SERVICE WHERE SN='SVSN0003'"), [Is].EqualTo("S3|2|V1"))
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("SVSN0003").And.Contain("Service Center").And.Contain("Pelanggan Service"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub

    ''' <summary>Receives a serial sent out back from the service centre V1 at a cost of 75,000 (menu TS6); returns the document number.</summary>
    Friend Shared Function Receive(ByVal d As Dialogs, ByVal sSN As String) As String
        ' Does not send the serial out itself: the caller must have run SendOut for the same
        ' serial, as ServiceReportTests and ReceivingBackFromTheServiceCentre do.
        Dim f As frmKembaliService = CType(App.OpenFromMenu("TS6"), frmKembaliService)
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtSupp, "V1")
        App.TypeInto(f.txtTeknisi, "V1")
        d.OnDialog(Of frmKembaliServiceInput)(
            Sub(i)
                App.TypeInto(i.txtSN, sSN)
                App.TypeInto(i.txtBiaya, "75000")
                i.cmdSimpan.PerformClick()
                i.cmdKeluar.PerformClick()
            End Sub)
        ClickCellButton(f.grdGrid, NewRow, "SN")
        f.cmdSimpan.PerformClick()
        ' The number is read before the form closes, since only the number is returned.
        Dim sFaktur As String = f.txtFaktur.Text
        f.Close()
        Return sFaktur
    End Function

    <Test>
    Public Sub ReceivingBackFromTheServiceCentre()
        Using d As New Dialogs()
            SendOut(d, "SVSN0004").Close()
            Dim sFaktur As String = Receive(d, "SVSN0004")
            ' The 75,000 typed as the cost is stored on the line, and the device is marked as not
            ' owned by the shop (N).
            Assert.That(Scalar("SELECT CONCAT(A.SUPP,'|',B.SN,'|',B.BIAYA,'|',B.MILIK_SENDIRI) FROM TKEMBALISERVICEA A INNER JOIN TKEMBALISERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("V1|SVSN0004|75000|N"), String.Join("|", d.Messages))
            ' Receiving back moves the status to S6 at location 3, with MK 'M'.
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',LOKASI,'|',MK) FROM STATUS_SERVICE WHERE SN='SVSN0004'"), [Is].EqualTo("S6|3|M"))
        End Using
    End Sub
    ''' <summary>Takes a serial in, repairs it with one LCD A and returns it to the customer VP1 (menu TS7), saved unless bSave is False; returns frmPengembalianService left open on the return.</summary>
    Friend Shared Function GiveBack(ByVal d As Dialogs, ByVal sSN As String, Optional ByVal bSave As Boolean = True) As frmPengembalianService
        ' The return chains Repair, which chains TakeIn, so one call leaves three documents for
        ' the serial, with one LCD A taken from V2.
        Repair(d, sSN).Close()
        Dim f As frmPengembalianService = CType(App.OpenFromMenu("TS7"), frmPengembalianService)
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtPelanggan, "VP1")
        App.TypeInto(f.txtUser, "V1")
        d.OnDialog(Of frmPengembalianServiceInput)(
            Sub(i)
                App.TypeInto(i.txtSN, sSN)
                i.cmdSimpan.PerformClick()
                i.cmdKeluar.PerformClick()
            End Sub)
        ClickCellButton(f.grdGrid, NewRow, "SN")
        ' With bSave False the return is left unsaved, so a test can change its spare parts before
        ' the first save.
        If bSave Then f.cmdSimpan.PerformClick()
        Return f
    End Function

    <Test>
    Public Sub ReturningTheRepairedDeviceChargesItsSpareParts()
        Using d As New Dialogs()
            ' The stock is read before GiveBack, which itself runs the repair that uses the part.
            ' IFNULL makes a missing row count as 0.
            Dim dStock As Double = CDbl(Scalar("SELECT IFNULL(SUM(STOCK),0) FROM MGUDANGDETIL WHERE KLP='SV1' AND KODE='SP001' AND GD='V2'"))
            Dim f As frmPengembalianService = GiveBack(d, "SVSN0005")
            Dim sFaktur As String = f.txtFaktur.Text
            ' With no other charge, the device line's HARGA and the return's NETTO both equal the
            ' part's 250,000.
            Assert.That(Scalar("SELECT CONCAT(A.PELANGGAN,'|',B.SN,'|',B.HARGA,'|',A.NETTO) FROM TPENGEMBALIANSERVICEA A INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("VP1|SVSN0005|250000|250000"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT CONCAT(KODE,'|',QTY,'|',TOTAL) FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SP001|1|250000"))
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',MK) FROM STATUS_SERVICE WHERE SN='SVSN0005'"), [Is].EqualTo("S7|K"))
            ' The second SUM has no IFNULL, so a missing row here would fail the conversion rather
            ' than read as 0.
            Assert.That(CDbl(Scalar("SELECT SUM(STOCK) FROM MGUDANGDETIL WHERE KLP='SV1' AND KODE='SP001' AND GD='V2'")), [Is].EqualTo(dStock - 1), "the spare part leaves the warehouse with the device")
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("SVSN0005").And.Contain("LCD A").And.Contain("250,000"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub RejectingAReturnedDevicePaysBackPartOfItsPrice()
        Using d As New Dialogs()
            GiveBack(d, "SVSN0006").Close()
            ' The device must already have been handed back; the reject form then takes its price
            ' from that return.
            Dim f As frmRejectService = CType(App.OpenFromMenu("TS8"), frmRejectService)
            f.cmdTambah.PerformClick()
            Dim sNo As String = f.txtNoOrder.Text
            App.TypeInto(f.txtSN, "SVSN0006")
            ' 250,000 is filled from the hand-back as soon as the serial is typed, before any
            ' amount is entered.
            Assert.That(f.txtHarga.Value, [Is].EqualTo(250000D))
            App.TypeInto(f.txtTeknisi, "V1")
            App.TypeInto(f.txtKembali, "100000")
            App.TypeInto(f.txtTipeBayar, "V1")
            App.TypeInto(f.txtAlasan1, "MASIH RUSAK")
            f.cmdSimpan.PerformClick()
            ' KEMBALI stores the 100,000 paid back, alongside the full price of 250,000.
            Assert.That(Scalar("SELECT CONCAT(SN,'|',HARGA,'|',KEMBALI,'|',TIPE_BAYAR) FROM TREJECTSERVICE WHERE NO_ORDER='" & sNo & "'"), [Is].EqualTo("SVSN0006|250000|100000|V1"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT JFORM FROM STATUS_SERVICE WHERE SN='SVSN0006'"), [Is].EqualTo("S8"))
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("BUKTI REJECT SERVICE").And.Contain("SVSN0006").And.Contain("100,000"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    ''' <summary>Takes a serial in and swaps it for the stock unit sStock of warehouse V2 (menu TS5); returns frmSwapStockService left open on the swap.</summary>
    Friend Shared Function Swap(ByVal d As Dialogs, ByVal sSN As String, ByVal sStock As String) As frmSwapStockService
        TakeIn(d, sSN).Close()
        ' The stock unit is rewritten each call with MK 'M' and JFORM 'B1' in warehouse V2 at
        ' 1,400,000, so it is available to be swapped out.
        CELLULAR.ExecuteSQL("DELETE FROM STATUS_SN WHERE SN='" & sStock & "'")
        CELLULAR.ExecuteSQL("INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,GD,HARGA,TGL) VALUES ('" & sStock & "','SV1','SV001','M','" & Now.ToString("yyyyMMddHHmmss") & "0002','B1','V2',1400000,NOW())")
        Dim f As frmSwapStockService = CType(App.OpenFromMenu("TS5"), frmSwapStockService)
        f.cmdTambah.PerformClick()
        App.TypeInto(f.txtSN, sSN)
        App.TypeInto(f.txtGD, "V2")
        App.TypeInto(f.txtSNTukar, sStock)
        ' The stored HPP is the plus value less the minus value: 1,400,000 − 100,000 = 1,300,000,
        ' as SwappingAServicedDeviceForAStockUnit checks.
        App.TypeInto(f.txtNilaiHppPlus, "1400000")
        App.TypeInto(f.txtNilaiHppMin, "100000")
        f.cmdSimpan.PerformClick()
        Return f
    End Function

    <Test>
    Public Sub SwappingAServicedDeviceForAStockUnit()
        Using d As New Dialogs()
            Dim f As frmSwapStockService = Swap(d, "SVSN0007", "SVST0001")
            Dim sFaktur As String = f.txtFaktur.Text
            Assert.That(f.txtPelanggan.Text, [Is].EqualTo("VP1"), "the customer comes from the intake")
            Assert.That(f.txtGD2.Text, [Is].EqualTo("V2"))
            ' TERIMA holds the customer from the intake, and both warehouses are V2.
            Assert.That(Scalar("SELECT CONCAT(SN,'|',SN2,'|',TERIMA,'|',GD,'|',GD2,'|',HPP) FROM TSWAPSTOCKSERVICE WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SVSN0007|SVST0001|VP1|V2|V2|1300000"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT JFORM FROM STATUS_SERVICE WHERE SN='SVSN0007'"), [Is].EqualTo("S5"))
            ' The serviced device ends at S5 and the stock unit that replaces it at S5B.
            Assert.That(Scalar("SELECT JFORM FROM STATUS_SERVICE WHERE SN='SVST0001'"), [Is].EqualTo("S5B"))
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("SWAP STOCK SERVICE").And.Contain("SVST0001").And.Contain("Pelanggan Service"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub AnEditedSwapThatFailsItsCheckStaysLockedAndUnprinted()
        Using d As New Dialogs()
            Dim f As frmSwapStockService = Swap(d, "SVSN0014", "SVST0002")
            Dim sFaktur As String = f.txtFaktur.Text
            ' Gives the swap a customer code that matches no customer, so that reopening and
            ' saving it must fail its customer check.
            RunSQL("UPDATE TSWAPSTOCKSERVICE SET TERIMA='VPX' WHERE NO_FAKTUR='" & sFaktur & "'")
            ' Registered before cmdTabel, which opens the document prompt; the handler picks the
            ' swap by its number.
            d.OnDialog(Of frmPrompt)(Sub(p) PilihPrompt(p, "NO_FAKTUR", sFaktur))
            f.cmdTabel.PerformClick()
            ' Starting the edit takes a lock on the document; a failed save must leave exactly
            ' that one lock row and keep printing disabled.
            f.cmdUbah.PerformClick()
            f.cmdSimpan.PerformClick()
            Assert.That(d.LastMessage, [Is].EqualTo("Salah pengisian di kolom Pelanggan."))
            Assert.That(Scalar("SELECT COUNT(*) FROM LOCKED WHERE BUKTI='" & sFaktur & "'"), [Is].EqualTo("1"), "the edit keeps its lock")
            Assert.That(f.cmdCetak.Enabled, [Is].False)
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub CuttingTheSaleNoteOfAServicedDevice()
        Using d As New Dialogs()
            ' A cut note needs a serial in service; the customer is filled from the intake.
            TakeIn(d, "SVSN0008").Close()
            Dim f As frmPotongNotaService = CType(App.OpenFromMenu("TS4"), frmPotongNotaService)
            f.cmdTambah.PerformClick()
            Dim sFaktur As String = f.txtFaktur.Text
            App.TypeInto(f.txtSN, "SVSN0008")
            Assert.That(f.txtPelanggan.Text, [Is].EqualTo("VP1"), "the customer comes from the intake")
            App.TypeInto(f.txtGD, "V2")
            ' 1,200,000 is stored as NILAI_SR and printed with thousands separators as 1,200,000.
            App.TypeInto(f.txtNilaiSR, "1200000")
            f.cmdSimpan.PerformClick()
            Assert.That(Scalar("SELECT CONCAT(SN,'|',PELANGGAN,'|',GD,'|',NILAI_SR) FROM TPOTONGNOTASERVICE WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("SVSN0008|VP1|V2|1200000"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT JFORM FROM STATUS_SERVICE WHERE SN='SVSN0008'"), [Is].EqualTo("S4"))
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("SVSN0008").And.Contain("1,200,000").And.Contain("Pelanggan Service"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ServiceStatusShowsTheLastStepOfADevice()
        Using d As New Dialogs()
            Dim fIn As frmService = TakeIn(d, "SVSN0009")
            Dim sOrder As String = fIn.txtNoOrder.Text
            fIn.Close()
            Dim sInfo As String = ""
            ' Both handlers are registered before the menu click. frmStatusService opens from the
            ' menu; the serial typed with Enter then brings up frmMessageService, whose label is
            ' captured before it closes.
            d.OnDialog(Of frmMessageService)(
                Sub(m)
                    sInfo = m.lblInfo.Text
                    m.SimpleButton1.PerformClick()
                End Sub)
            d.OnDialog(Of frmStatusService)(
                Sub(st)
                    App.TypeInto(st.txtSN, "SVSN0009")
                    App.PressKey(st.txtSN, Keys.Enter)
                    st.SimpleButton2.PerformClick()
                End Sub)
            App.OpenFromMenu("BarButtonItem112")
            ' sInfo is filled inside the handler and checked only after the menu call returns; it
            ' names the step and the intake's order number.
            Assert.That(sInfo, [Does].Contain("SVSN0009").And.Contain("SERVICE MASUK").And.Contain(sOrder), String.Join("|", d.Messages))
        End Using
    End Sub

    <Test>
    Public Sub ReindexingRebuildsTheStatusOfADevice()
        Using d As New Dialogs()
            Dim fIn As frmService = TakeIn(d, "SVSN0010")
            Dim sOrder As String = fIn.txtNoOrder.Text
            fIn.Close()
            ' Breaks the status on purpose, to S7 with a made-up document, so that the reindex
            ' must rebuild S1 and the order from the intake.
            CELLULAR.ExecuteSQL("UPDATE STATUS_SERVICE SET JFORM='S7',BUKTI='X' WHERE SN='SVSN0010'")
            Dim f As frmReIndexImeiService = CType(App.OpenFromMenu("BarButtonItem133"), frmReIndexImeiService)
            App.TypeInto(f.txtSN, "SVSN0010")
            f.SimpleButton3.PerformClick()
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',BUKTI) FROM STATUS_SERVICE WHERE SN='SVSN0010'"), [Is].EqualTo("S1|" & sOrder), String.Join("|", d.Messages))
            Assert.That(f.GridView6.GetRowCellValue(0, "SN"), [Is].EqualTo("SVSN0010"))
            f.Close()
            Dim fSN As frmProsesReindexImeiService = CType(App.OpenFromMenu("BarButtonItem246"), frmProsesReindexImeiService)
            App.TypeInto(fSN.txtSN, "SVSN0010")
            fSN.SimpleButton3.PerformClick()
            ' Scalar reads only the first row of LREINDEX_IMEI, so the check relies on this
            ' serial's row being that first row.
            Assert.That(Scalar("SELECT CONCAT(SN,'|',KET) FROM LREINDEX_IMEI"), [Is].EqualTo("SVSN0010|OK"), String.Join("|", d.Messages))
            fSN.Close()
        End Using
    End Sub

    <Test>
    Public Sub ReindexingLinksEachCreditNoteLineToItsOwnReturn()
        Using d As New Dialogs()
            ' Two credit notes for one IMEI, valued 100 and 200 with refs R and S, against two
            ' purchase returns of the same IMEI.
            CELLULAR.ExecuteSQL("INSERT INTO TPOTONGNOTA1A (NO_FAKTUR,TGL,REF) VALUES ('PN-RIX',NOW(),'R'),('PN-RIX2',NOW(),'S')")
            CELLULAR.ExecuteSQL("INSERT INTO TRETURBELI2A (NO_FAKTUR,TGL,REF) VALUES ('RB-RIX1',NOW(),'R1'),('RB-RIX2',NOW(),'R2')")
            CELLULAR.ExecuteSQL("INSERT INTO TRETURBELI2C (NO_FAKTUR,SN,INPOS,KLP,KODE) VALUES ('RB-RIX1','IMEIRIX01','IMEIRIX01A','ST','P1'),('RB-RIX2','IMEIRIX01','IMEIRIX01C','ST','P1')")
            CELLULAR.ExecuteSQL("INSERT INTO TPOTONGNOTA1B (NO_FAKTUR,SN,INPOS,NILAI_RETUR) VALUES ('PN-RIX','IMEIRIX01','IMEIRIX01B',100),('PN-RIX2','IMEIRIX01','IMEIRIX01D',200)")
            Dim fSN As frmProsesReindexImeiService = CType(App.OpenFromMenu("BarButtonItem246"), frmProsesReindexImeiService)
            App.TypeInto(fSN.txtSN, "IMEIRIX01")
            fSN.SimpleButton3.PerformClick()
            fSN.Close()
            ' In RECNUM order, the first note line must link to RB-RIX1 and the second to RB-RIX2,
            ' not both to the same return.
            Assert.That(Scalar("SELECT GROUP_CONCAT(NO_RETUR ORDER BY RECNUM) FROM TPOTONGNOTA1B WHERE SN='IMEIRIX01'"), [Is].EqualTo("RB-RIX1,RB-RIX2"), String.Join("|", d.Messages))
            ' Each return line gets back the note number, value and ref of its own note: PN-RIX
            ' 100 R, then PN-RIX2 200 S.
            Assert.That(Scalar("SELECT GROUP_CONCAT(CONCAT(BUKTI_TERIMA,' ',HARGA_TERIMA,' ',REF_TERIMA) ORDER BY RECNUM) FROM TRETURBELI2C WHERE SN='IMEIRIX01'"), [Is].EqualTo("PN-RIX 100 R,PN-RIX2 200 S"))
        End Using
    End Sub

    <Test>
    Public Sub ReindexingKeepsADeviceWhoseFaultHasAnApostrophe()
        Using d As New Dialogs()
            TakeIn(d, "SVSN0013").Close()
            ' The doubled apostrophe is the SQL escape, so the stored fault reads LCD can't light;
            ' the reindex must carry that text into STATUS_SERVICE.
            CELLULAR.ExecuteSQL("UPDATE TSERVICEB SET KERUSAKAN1='LCD can''t light' WHERE SN='SVSN0013'")
            Dim f As frmReIndexImeiService = CType(App.OpenFromMenu("BarButtonItem133"), frmReIndexImeiService)
            App.TypeInto(f.txtSN, "SVSN0013")
            f.SimpleButton3.PerformClick()
            Assert.That(Scalar("SELECT CONCAT(JFORM,'|',KERUSAKAN1) FROM STATUS_SERVICE WHERE SN='SVSN0013'"), [Is].EqualTo("S1|LCD can't light"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub RecountingTheCostOfReturnedSpareParts()
        Using d As New Dialogs()
            Dim fBack As frmPengembalianService = GiveBack(d, "SVSN0011")
            Dim sFaktur As String = fBack.txtFaktur.Text
            fBack.Close()
            ' The work-order part cost is 150,000, the opening stock price from CreateMasters.
            Assert.That(Scalar("SELECT B.HPP FROM TKERJASERVICEA A INNER JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA WHERE A.SN='SVSN0011'"), [Is].EqualTo("150000"), "the part's cost from the opening stock")
            ' Clears the return's part cost so the recount has something to restore.
            CELLULAR.ExecuteSQL("UPDATE TPENGEMBALIANSERVICEC SET HPP=0 WHERE NO_FAKTUR='" & sFaktur & "'")
            Dim f As frmHitungUlangHPPService = CType(App.OpenFromMenu("BarButtonItem136"), frmHitungUlangHPPService)
            f.SimpleButton1.PerformClick()
            Assert.That(d.LastMessage, [Is].EqualTo("Proses Selesai..."))
            ' The recount takes the cost back from the device's work order, giving 150,000 again.
            Assert.That(CDbl(Scalar("SELECT HPP FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & sFaktur & "'")), [Is].EqualTo(150000), "the cost of the part on the device's work order")
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub RejectReportListsTheRejectsOfThePeriod()
        ' Deletes earlier runs' rows first. One reject is dated now and one two months back, so
        ' the report's default period must keep the first and drop the second.
        RunSQL("DELETE FROM TREJECTSERVICE WHERE NO_ORDER LIKE 'SVRJ%'",
               "INSERT INTO TREJECTSERVICE (NO_ORDER,TGL,SN,TEKNISI,HARGA,KEMBALI,TIPE_BAYAR,ALASAN1) VALUES ('SVRJ1',NOW(),'SVSN0090','V1',300000,50000,'V1','DALAM'),('SVRJ2',DATE_SUB(NOW(),INTERVAL 2 MONTH),'SVSN0091','V1',999000,0,'V1','LUAR')")
        Dim sText As String = Preview("BarButtonItem154")
        Assert.That(sText, [Does].Contain("SVSN0090").And.Contain("Teknisi Satu"))
        Assert.That(sText, [Does].Not.Contain("SVSN0091"), "outside the period")
    End Sub
    ''' <summary>Shows a document in a form by its navigation buttons, as a user steps to it.</summary>
    Friend Shared Sub StepTo(ByVal txtNo As Control, ByVal cmdNext As Button, ByVal sNo As String)
        ' Compares before clicking, so a form that already opens on the document needs no click.
        ' The document must be reachable within 50 steps, or the test fails.
        For n As Integer = 1 To 50
            If txtNo.Text = sNo Then Return
            cmdNext.PerformClick()
        Next
        Assert.Fail(sNo & " not reached by navigation")
    End Sub

    <Test>
    Public Sub ReceivedWarrantyReturnPrintsWithItsSerials()
        ' The receipt is inserted directly with one serial line, whose RECNUM 47101 ties the
        ' serial row to its item row.
        RunSQL(
            "DELETE FROM TTERIMARETURA WHERE NO_FAKTUR='SVTR-0A'", "DELETE FROM TTERIMARETURB WHERE NO_FAKTUR='SVTR-0A'", "DELETE FROM TTERIMARETURC WHERE NO_FAKTUR='SVTR-0A'",
            "INSERT INTO TTERIMARETURA (NO_FAKTUR,TGL,TGL2,JTGL,SUPP,REF,NETTO,USER_NAME) VALUES ('SVTR-0A',NOW(),NOW(),NOW(),'V1','RT-1',1400000,'ADMIN')",
            "INSERT INTO TTERIMARETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47101,'SVTR-0A','SV1','SV001','HP Service A','V2',1,'UNIT',1400000,1400000,1)",
            "INSERT INTO TTERIMARETURC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVTR-0A',47101,'SV1','SV001','SVRT0001','1')")
        Using d As New Dialogs()
            Dim f As frmTerimaRetur = CType(App.OpenFromMenu("T21"), frmTerimaRetur)
            StepTo(f.txtFaktur, f.cmdNext, "SVTR-0A")
            ' Editing and saving unchanged must leave the receipt printable.
            f.cmdUbah.PerformClick()
            f.cmdSimpan.PerformClick()
            Assert.That(f.cmdCetak.Enabled, [Is].True, String.Join("|", d.Messages))
            ' Prints twice with the same first two clicks; the last button picks the output, first
            ' the receipt, then its serial listing.
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            f.SimpleButton5.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("TERIMA RETUR PEMBELIAN").And.Contain("SVRT0001").And.Contain("Service Center"), String.Join("|", d.Messages))
            f.cmdCetak.PerformClick()
            f.SimpleButton2.PerformClick()
            f.SimpleButton4.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("DAFTAR SERIAL NUMBER TERIMA RETUR").And.Contain("SVRT0001"), "the listing follows the receipt")
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub WarrantyReplacementPrintsItsReceipt()
        ' The header is stored with an empty salesman and a NETTO of 0, while its line totals
        ' 1,450,000.
        RunSQL(
            "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-0A'", "DELETE FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-0A'", "DELETE FROM TGANTIRETURC WHERE NO_FAKTUR='SVGR-0A'",
            "INSERT INTO TGANTIRETURA (NO_FAKTUR,TGL,TGL2,JTGL,PELANGGAN,SALESMAN,REF,NETTO,USER_NAME) VALUES ('SVGR-0A',NOW(),NOW(),NOW(),'VP1','','GR-1',0,'ADMIN')",
            "INSERT INTO TGANTIRETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47101,'SVGR-0A','SV1','SV001','HP Service A','V2',1,'UNIT',1450000,1450000,1)",
            "INSERT INTO TGANTIRETURC (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,INPOS) VALUES ('SVGR-0A',47101,'SV1','SV001','SVRG0001','1')")
        Using d As New Dialogs()
            Dim f As frmGantiRetur = CType(App.OpenFromMenu("T22"), frmGantiRetur)
            StepTo(f.txtFaktur, f.cmdNext, "SVGR-0A")
            Assert.That(f.txtNamaPelanggan.Text, [Is].EqualTo("Pelanggan Service"))
            f.cmdUbah.PerformClick()
            f.cmdSimpan.PerformClick()
            ' The first save is refused for the missing salesman; the second save, with V1, stores
            ' the salesman and a NETTO recomputed from the line, which is 1,450,000.
            Assert.That(d.LastMessage, [Is].EqualTo("Salesman tidak boleh kosong."), "a replacement needs its salesman")
            App.TypeInto(f.txtSalesman, "V1")
            f.cmdSimpan.PerformClick()
            Assert.That(f.cmdCetak.Enabled, [Is].True, String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT CONCAT(SALESMAN,'|',NETTO) FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-0A'"), [Is].EqualTo("V1|1450000"))
            f.cmdCetak.PerformClick()
            f.SimpleButton9.PerformClick()
            f.SimpleButton2.PerformClick()
            f.SimpleButton5.PerformClick()
            Assert.That(LastPrint(), [Does].Contain("GANTI RETUR").And.Contain("SVRG0001").And.Contain("1,450,000"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub EditedReplacementLinesAreCheckedAndBooked()
        ' Three lines: one serial unit at 1,450,000, and two lines of part SP009, which has no
        ' stock rows in any warehouse.
        RunSQL(
            "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-0B'", "DELETE FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-0B'", "DELETE FROM TGANTIRETURC WHERE NO_FAKTUR='SVGR-0B'",
            "INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN) VALUES ('SV1','SP009','Baterai A','','2','PCS')",
            "INSERT INTO TGANTIRETURA (NO_FAKTUR,TGL,TGL2,JTGL,PELANGGAN,SALESMAN,REF,NETTO,USER_NAME) VALUES ('SVGR-0B',NOW(),NOW(),NOW(),'VP1','V1','GR-2',1510000,'ADMIN')",
            "INSERT INTO TGANTIRETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47111,'SVGR-0B','SV1','SV001','HP Service A','V2',1,'UNIT',1450000,1450000,1)," &
            "(47112,'SVGR-0B','SV1','SP009','Baterai A','V2',5,'PCS',10000,50000,2),(47113,'SVGR-0B','SV1','SP009','Baterai A','V2',1,'PCS',10000,10000,2)")
        ' Refreshes the customer's balance first, so the baseline read next is current before the
        ' edit changes it.
        ModuleProject.UpdateBatasKreditPelanggan("VP1")
        Dim dSaldo As Double = CDbl(Scalar("SELECT SALDO_PIUTANG FROM MPELANGGAN WHERE KODE='VP1'"))
        Using d As New Dialogs()
            Dim f As frmGantiRetur = CType(App.OpenFromMenu("T22"), frmGantiRetur)
            StepTo(f.txtFaktur, f.cmdNext, "SVGR-0B")
            f.cmdUbah.PerformClick()
            f.GridView1.FocusedRowHandle = 0
            ' Raising the serial line from 1,450,000 to 1,550,000 must add the difference of
            ' 100,000 to the customer's balance once the row is committed.
            f.GridView1.SetRowCellValue(0, "HARGA", 1550000)
            f.GridView1.UpdateCurrentRow()
            Assert.That(CDbl(Scalar("SELECT SALDO_PIUTANG FROM MPELANGGAN WHERE KODE='VP1'")), [Is].EqualTo(dSaldo + 100000), "a serial line's new price reaches the customer's balance: " & String.Join("|", d.Messages))
            f.GridView1.FocusedRowHandle = 2
            ' Adding a unit to the SP009 line is refused for lack of stock, and the change is
            ' cancelled.
            f.GridView1.SetRowCellValue(2, "QTY", 2)
            f.GridView1.UpdateCurrentRow()
            Assert.That(d.LastMessage, [Does].StartWith("Persedian tidak mencukupi."), "the added unit is not in stock")
            f.GridView1.CancelUpdateCurrentRow()
            ' A change to an unknown warehouse is committed and then cancelled as well.
            f.GridView1.SetRowCellValue(2, "GD", "ZZ")
            f.GridView1.UpdateCurrentRow()
            f.GridView1.CancelUpdateCurrentRow()
            ' The stored lines must be unchanged afterwards: quantities 1, 5 and 1, all in V2.
            Assert.That(Scalar("SELECT GROUP_CONCAT(CONCAT(QTY,GD) ORDER BY RECNUM) FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-0B'"), [Is].EqualTo("1V2,5V2,1V2"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ReplacementDiscountShowsItsPercent()
        RunSQL(
            "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-0C'", "DELETE FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-0C'",
            "INSERT INTO TGANTIRETURA (NO_FAKTUR,TGL,TGL2,JTGL,PELANGGAN,SALESMAN,REF,DISC,NETTO,USER_NAME) VALUES ('SVGR-0C',NOW(),NOW(),NOW(),'VP1','V1','GR-3',145000,1305000,'ADMIN')",
            "INSERT INTO TGANTIRETURB (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,TRACKING) VALUES (47121,'SVGR-0C','SV1','SV001','HP Service A','V2',1,'UNIT',1450000,1450000,1)")
        Using d As New Dialogs()
            Dim f As frmGantiRetur = CType(App.OpenFromMenu("T22"), frmGantiRetur)
            StepTo(f.txtFaktur, f.cmdNext, "SVGR-0C")
            ' The percent is derived from the stored amount: 145,000 / 1,450,000 × 100 = 10.
            Assert.That(CDbl(f.txtDisc.Value) & "|" & CDbl(f.txtDiscPersen.Value), [Is].EqualTo("145000|10"))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub NewStockLineOfAReplacementGetsItsCost()
        RunSQL(
            "DELETE FROM TGANTIRETURA WHERE NO_FAKTUR='SVGR-0D'", "DELETE FROM TRETURJUALA WHERE NO_FAKTUR='SVRJ-0D'", "DELETE FROM TRETURJUALB WHERE NO_FAKTUR='SVRJ-0D'",
            "INSERT INTO TRETURJUALA (NO_FAKTUR,TGL,PELANGGAN,REF) VALUES ('SVRJ-0D',NOW(),'VP1','RJ-2')",
            "INSERT INTO TRETURJUALB (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,SATUAN,HARGA,TOTAL,HPP,TRACKING) VALUES ('SVRJ-0D','SV1','SP001','LCD A','V2',1,'PCS',200000,200000,150000,'2')",
            "INSERT INTO TGANTIRETURA (NO_FAKTUR,TGL,TGL2,JTGL,PELANGGAN,SALESMAN,REF,NETTO,USER_NAME) VALUES ('SVGR-0D',NOW(),NOW(),NOW(),'VP1','V1','GR-4',0,'ADMIN')",
            "UPDATE MSYSTEM SET GD3='V2'")
        Try
            Using d As New Dialogs()
                Dim f As frmGantiRetur = CType(App.OpenFromMenu("T22"), frmGantiRetur)
                StepTo(f.txtFaktur, f.cmdNext, "SVGR-0D")
                f.cmdUbah.PerformClick()
                ' Registered before the grid click on the new line, which opens the item prompt;
                ' the handler picks SP001.
                d.OnDialog(Of frmPrompt)(Sub(pr) PilihPrompt(pr, "KODE", "SP001"))
                ClickCellButton(f.grdGrid, NewRow, "NAMA")
                f.GridView1.UpdateCurrentRow()
                ' The new line must be stored with quantity 1 and a cost of 150,000, the HPP that
                ' SP001 carries in the rows set up.
                Assert.That(Scalar("SELECT CONCAT(KODE,'|',QTY,'|',IFNULL(HPP,0)) FROM TGANTIRETURB WHERE NO_FAKTUR='SVGR-0D'"), [Is].EqualTo("SP001|1|150000"), String.Join("|", d.Messages))
                f.Close()
            End Using
        Finally
            RunSQL("UPDATE MSYSTEM SET GD3=''")
        End Try
    End Sub

    <Test>
    Public Sub ServiceUnitComesBackFromTheSupplier()
        RunSQL(
            "DELETE FROM TRETURBELI2A WHERE NO_FAKTUR='SVRB-0A'", "DELETE FROM TRETURBELI2B WHERE NO_FAKTUR='SVRB-0A'", "DELETE FROM TRETURBELI2C WHERE NO_FAKTUR='SVRB-0A'", "DELETE FROM STATUS_SN WHERE SN='SVRB0001'",
            "INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,RELASI,GD,HARGA,TGL) VALUES ('SVRB0001','SV1','SV001','K','20260101000000001','R2','V1','V2',1400000,NOW())",
            "INSERT INTO TRETURBELI2A (NO_FAKTUR,TGL,SUPP,REF) VALUES ('SVRB-0A',NOW(),'V1','RB-1')",
            "INSERT INTO TRETURBELI2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES (47102,'SVRB-0A','SV1','SV001','HP Service A','V2',1,1400000,1400000,1)",
            "INSERT INTO TRETURBELI2C (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN) VALUES ('SVRB-0A',47102,'SV1','SV001','SVRB0001','MATI TOTAL')")
        Using d As New Dialogs()
            Dim f As frmTerimaRetur2 = CType(App.OpenFromMenu("BarButtonItem160"), frmTerimaRetur2)
            f.cmdTambah.PerformClick()
            App.TypeInto(f.txtSupp, "V1")
            d.OnDialog(Of frmTerimaRetur2Input)(
                Sub(i)
                    ' The first click, with the fields still empty, must be refused with the
                    ' empty-returned-serial message that is checked later.
                    i.SimpleButton1.PerformClick()
                    App.TypeInto(i.txtSNLama, "SVRB0001")
                    App.TypeInto(i.txtGD2, "V2")
                    App.TypeInto(i.txtSNPengganti, "SVRB0001")
                    i.SimpleButton1.PerformClick()
                    i.SimpleButton2.PerformClick()
                End Sub)
            ' Opens the spare-part list for the new line. Its handlers are nested: the list form's
            ' handler registers the part-input handler before clicking into its own grid.
            ClickCellButton(f.grdGrid, NewRow, "GridColumn2")
            d.OnDialog(Of frmTerimaRetur2InputSP)(
                Sub(sp)
                    d.OnDialog(Of frmTerimaRetur2InputSP2)(
                        Sub(i)
                            PickPart(d, i.txtSparePart)
                            App.TypeInto(i.txtGD, "V2")
                            ' 9999 exceeds the stock in V2 and is refused; 2 is then accepted,
                            ' giving 2 × 50,000 = 100,000.
                            App.TypeInto(i.txtQty, "9999")
                            App.TypeInto(i.txtHarga, "50000")
                            i.cmdSimpan.PerformClick()
                            Assert.That(d.LastMessage, [Does].StartWith("Persedian tidak mencukupi."), "no more parts than the warehouse holds")
                            App.TypeInto(i.txtQty, "2")
                            i.cmdSimpan.PerformClick()
                            i.cmdKeluar.PerformClick()
                        End Sub)
                    ClickCellButton(sp.GridControl1, NewRow, "GridColumn14")
                    sp.SimpleButton2.PerformClick()
                End Sub)
            ' The same line's part cell is clicked again before saving.
            ClickCellButton(f.grdGrid, 0, "GridColumn21")
            f.cmdSimpan.PerformClick()
            Dim sFaktur As String = f.txtFaktur.Text
            Assert.That(d.Messages, Has.Member("Imei Retur tidak boleh kosong."), "a line needs its returned serial")
            ' The line must link to return SVRB-0A, with TOTAL_SP of 100,000, and the header NETTO
            ' equal to that total.
            Assert.That(Scalar("SELECT CONCAT(A.SUPP,'|',B.SN_RETUR,'|',B.SN,'|',B.GD,'|',B.NO_RETUR,'|',B.TOTAL_SP,'|',A.NETTO) FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("V1|SVRB0001|SVRB0001|V2|SVRB-0A|100000|100000"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT CONCAT(BUKTI_TERIMA,'|',IMEI_TERIMA) FROM TRETURBELI2C WHERE NO_FAKTUR='SVRB-0A'"), [Is].EqualTo(sFaktur & "|SVRB0001"), "the return to the supplier is answered")
            ' The replacement unit comes back into stock in V2, with the receipt as its document.
            Assert.That(Scalar("SELECT CONCAT(MK,'|',JFORM,'|',GD,'|',BUKTI) FROM STATUS_SN WHERE SN='SVRB0001'"), [Is].EqualTo("M|K2|V2|" & sFaktur), "the unit is back in stock")
            ' Deleting is refused while lines exist, and the header row stays.
            f.cmdHapus.PerformClick()
            Assert.That(d.LastMessage, [Is].EqualTo("Hapus Barang dahulu."), "a document with lines is not deleted")
            Assert.That(Scalar("SELECT COUNT(*) FROM TTERIMARETUR2A WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1"))
            f.Close()
        End Using
    End Sub

    <Test>
    Public Sub CustomersServiceReturnIsReplacedFromStock()
        RunSQL(
            "DELETE FROM TRETURJUAL2A WHERE NO_FAKTUR='SVGS-0A'", "DELETE FROM TRETURJUAL2B WHERE NO_FAKTUR='SVGS-0A'", "DELETE FROM TRETURJUAL2C WHERE NO_FAKTUR='SVGS-0A'", "DELETE FROM STATUS_SN WHERE SN LIKE 'SVGS000%'",
            "INSERT INTO STATUS_SN (SN,KLP,KODE,MK,INPOS,JFORM,RELASI,GD,HARGA,TGL) VALUES ('SVGS0001','SV1','SV001','M','20260101000000002','R1','VP1','V2',1500000,NOW()),('SVGS0002','SV1','SV001','M','20260101000000003','1','','V2',1400000,NOW()),('SVGS0009','SV1','SV001','K','20260101000000004','J1','VP1','V2',1500000,NOW())",
            "INSERT INTO TRETURJUAL2A (NO_FAKTUR,TGL,PELANGGAN,REF) VALUES ('SVGS-0A',NOW(),'VP1','RJ-1')",
            "INSERT INTO TRETURJUAL2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES (47103,'SVGS-0A','SV1','SV001','HP Service A','V2',1,1500000,1500000,1)",
            "INSERT INTO TRETURJUAL2C (NO_FAKTUR,RECNUM_BARANG,KLP,KODE,SN,KERUSAKAN,KIRIM_SUPPLIER) VALUES ('SVGS-0A',47103,'SV1','SV001','SVGS0001','LCD PECAH','N')")
        Using d As New Dialogs()
            Dim f As frmGantiRetur2 = CType(App.OpenFromMenu("BarButtonItem162"), frmGantiRetur2)
            f.cmdTambah.PerformClick()
            App.TypeInto(f.txtPelanggan, "VP1")
            App.TypeInto(f.txtSalesman, "V1")
            d.OnDialog(Of frmGantiRetur2Input)(
                Sub(i)
                    App.TypeInto(i.txtSNLama, "SVGS0001")
                    App.TypeInto(i.txtSNPengganti, "SVGS0009")
                    Dim sStatus As String = ""
                    d.OnDialog(Of frmMsgStatusSN)(
                        Sub(m)
                            sStatus = m.lblInfo.Text
                            m.SimpleButton1.PerformClick()
                        End Sub)
                    ' Offering the sold unit shows its status form instead of adding a line, so no
                    ' replacement line exists yet for SVGS0001.
                    i.SimpleButton1.PerformClick()
                    Assert.That(sStatus, [Does].Contain("SVGS0009"), "a sold unit is no replacement: its status is shown")
                    Assert.That(CInt(Scalar("SELECT COUNT(*) FROM TGANTIRETUR2B WHERE SN_RETUR='SVGS0001'")), [Is].EqualTo(0))
                    App.TypeInto(i.txtSNPengganti, "SVGS0002")
                    i.SimpleButton1.PerformClick()
                    i.SimpleButton2.PerformClick()
                End Sub)
            ClickCellButton(f.grdGrid, NewRow, "GridColumn1")
            ' The stock is read after the line is added but before the part is entered, so the
            ' drop counts only the part.
            Dim dStock As Double = ModuleProject.GetStock("SV1", "SP001", "V2")
            d.OnDialog(Of frmGantiRetur2InputSP)(
                Sub(sp)
                    d.OnDialog(Of frmGantiRetur2InputSP2)(
                        Sub(i)
                            PickPart(d, i.txtSparePart)
                            App.TypeInto(i.txtGD, "V2")
                            App.TypeInto(i.txtQty, "1")
                            App.TypeInto(i.txtHarga, "100000")
                            i.cmdSimpan.PerformClick()
                            i.cmdKeluar.PerformClick()
                        End Sub)
                    ClickCellButton(sp.GridControl1, NewRow, "GridColumn14")
                    sp.SimpleButton2.PerformClick()
                End Sub)
            ClickCellButton(f.grdGrid, 0, "GridColumn12")
            f.cmdSimpan.PerformClick()
            Dim sFaktur As String = f.txtFaktur.Text
            ' One part at 100,000 makes both TOTAL_SP and TOTAL 100,000, and the line links to
            ' return SVGS-0A.
            Assert.That(Scalar("SELECT CONCAT(A.PELANGGAN,'|',B.SN_RETUR,'|',B.SN,'|',B.NO_RETUR,'|',B.TOTAL_SP,'|',B.TOTAL) FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("VP1|SVGS0001|SVGS0002|SVGS-0A|100000|100000"), String.Join("|", d.Messages))
            Assert.That(ModuleProject.GetStock("SV1", "SP001", "V2"), [Is].EqualTo(dStock - 1), "the spare part leaves its warehouse")
            Assert.That(Scalar("SELECT CONCAT(BUKTI_GANTI,'|',IMEI_GANTI) FROM TRETURJUAL2C WHERE NO_FAKTUR='SVGS-0A'"), [Is].EqualTo(sFaktur & "|SVGS0002"))
            ' GROUP_CONCAT ordered by SN gives the returned unit first: it stays in with L1, while
            ' the replacement goes out with L2.
            Assert.That(Scalar("SELECT GROUP_CONCAT(SN,':',MK,':',JFORM ORDER BY SN) FROM STATUS_SN WHERE SN IN ('SVGS0001','SVGS0002')"), [Is].EqualTo("SVGS0001:M:L1,SVGS0002:K:L2"), "the returned unit stays, the replacement goes out")
            f.cmdCetak.PerformClick()
            f.SimpleButton13.PerformClick()
            f.SimpleButton2.PerformClick()
            Assert.That(LastPrint(), [Does].Contain(sFaktur).And.Contain("SVGS0001").And.Contain("SVGS0002").And.Contain("LCD PECAH").And.Contain("LCD A"), String.Join("|", d.Messages))
            ' No message may mention SQL during the print.
            Assert.That(d.Messages, Has.None.Contains("SQL"), "the print checks the lock of its own document")
            f.cmdHapus.PerformClick()
            Assert.That(d.LastMessage, [Is].EqualTo("Hapus Barang dahulu."), "a document with lines is not deleted")
            Assert.That(Scalar("SELECT COUNT(*) FROM TGANTIRETUR2A WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("1"))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub NewPricesOfAReplacementKeepItsSpareParts()
        RunSQL(
            "DELETE FROM TGANTIRETUR2A WHERE NO_FAKTUR='SVGS-0B'", "DELETE FROM TGANTIRETUR2B WHERE NO_FAKTUR='SVGS-0B'",
            "INSERT INTO TGANTIRETUR2A (NO_FAKTUR,TGL,TGL2,JTGL,PELANGGAN,SALESMAN,REF,NETTO,USER_NAME) VALUES ('SVGS-0B',NOW(),NOW(),NOW(),'VP1','V1','GS-2',100000,'ADMIN')",
            "INSERT INTO TGANTIRETUR2B (RECNUM,NO_FAKTUR,SN_RETUR,KLP_RETUR,KODE_RETUR,NAMA_RETUR,GD_RETUR,HARGA_RETUR,SN,KLP,KODE,NAMA,GD,HARGA,SELISIH,TOTAL_SP,TOTAL) VALUES " &
            "(47121,'SVGS-0B','SVGS0011','SV1','SV001','HP Service A','V2',0,'SVGS0012','SV1','SV001','HP Service A','V2',0,0,100000,100000)")
        Using d As New Dialogs()
            Dim f As frmGantiRetur2 = CType(App.OpenFromMenu("BarButtonItem162"), frmGantiRetur2)
            StepTo(f.txtFaktur, f.cmdNext, "SVGS-0B")
            f.cmdUbah.PerformClick()
            ClickCellButton(f.grdGrid, 0, "GridColumn1")
            Dim i As frmGantiRetur2Input = App.FindForm(Of frmGantiRetur2Input)()
            ' SimpleButton3 opens the price fields; setting a replacement price of 50,000 and
            ' confirming must add to the parts, not replace them: 50,000 + 100,000 = 150,000, with
            ' NETTO following.
            i.SimpleButton3.PerformClick()
            App.TypeInto(i.txtHarga2, "50000")
            i.SimpleButton1.PerformClick()
            f.cmdSimpan.PerformClick()
            Assert.That(Scalar("SELECT CONCAT(B.TOTAL,'|',A.NETTO) FROM TGANTIRETUR2A A INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR='SVGS-0B'"), [Is].EqualTo("150000|150000"), "the line's spare parts stay in its total: " & String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub SparePartsOfAReturnedDevice()
        Using d As New Dialogs()
            ' Left unsaved so that a part can be added before the first save.
            Dim f As frmPengembalianService = GiveBack(d, "SVSN0012", False)
            d.OnDialog(Of frmSparePart)(
                Sub(sp)
                    ' Row 0 is the part that was loaded from the work order; trying to delete it
                    ' must be refused with the autoload message.
                    ClickCellButton(sp.GridControl1, 0, "GridColumn20")
                    d.OnDialog(Of frmSparePartInput)(
                        Sub(i)
                            PickPart(d, i.txtSparePart)
                            App.TypeInto(i.txtGD, "V2")
                            App.TypeInto(i.txtQty, "1")
                            App.TypeInto(i.txtHarga, "100000")
                            i.cmdSimpan.PerformClick()
                            i.cmdKeluar.PerformClick()
                        End Sub)
                    ClickCellButton(sp.GridControl1, NewRow, "NAMA")
                    sp.SimpleButton2.PerformClick()
                End Sub)
            ' Clicking this cell opens frmSparePart, whose handler above runs the delete attempt
            ' and adds a second part at 100,000.
            ClickCellButton(f.grdGrid, 0, "GridColumn11")
            Assert.That(d.Messages, Has.Member("Spare part hasil autoload pengerjaan service tidak bisa dihapus"), "the part of the work order stays")
            Dim sFaktur As String = f.txtFaktur.Text
            ' Both parts are in the table before the save: the work-order LCD at 250,000 and the
            ' added one at 100,000, so the device is priced 250,000 + 100,000 = 350,000.
            Assert.That(Scalar("SELECT COUNT(*) FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("2"), String.Join("|", d.Messages))
            Assert.That(Scalar("SELECT HARGA FROM TPENGEMBALIANSERVICEB WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("350000"), "the device's price is its parts")
            f.cmdSimpan.PerformClick()
            Assert.That(Scalar("SELECT NETTO FROM TPENGEMBALIANSERVICEA WHERE NO_FAKTUR='" & sFaktur & "'"), [Is].EqualTo("350000"))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ValueAndSparePartsOfAMoneyReplacement()
        RunSQL(
            "DELETE FROM TGANTIUANGA WHERE NO_FAKTUR='SVGU-0A'", "DELETE FROM TGANTIUANGB WHERE NO_FAKTUR='SVGU-0A'", "DELETE FROM TGANTIUANGC WHERE NO_FAKTUR='SVGU-0A'",
            "INSERT INTO TGANTIUANGA (NO_FAKTUR,TGL,PELANGGAN,REF,NETTO,USER_NAME) VALUES ('SVGU-0A',NOW(),'VP1','GU-1',900000,'ADMIN')",
            "INSERT INTO TGANTIUANGB (RECNUM,NO_FAKTUR,KLP,KODE,SN,NAMA,GD,QTY,NO_RETUR,NILAI_RETUR,TOTAL_SP,TOTAL,TRACKING) VALUES (47101,'SVGU-0A','SV1','SV001','SVRG0002','HP Service A','V2',1,'SVRJ2-01',900000,0,900000,1)")
        Using d As New Dialogs()
            Dim f As frmGantiUangPelanggan = CType(App.OpenFromMenu("BarButtonItem164"), frmGantiUangPelanggan)
            StepTo(f.txtFaktur, f.cmdNext, "SVGU-0A")
            f.cmdUbah.PerformClick()
            d.OnDialog(Of frmEditHargaReturService)(
                Sub(h)
                    ' Lowers the return value from 900,000 to 850,000 through the price form that
                    ' the GridColumn9 click opens.
                    App.TypeInto(h.txtHarga1, "850000")
                    h.SimpleButton1.PerformClick()
                End Sub)
            ClickCellButton(f.grdGrid, 0, "GridColumn9")
            Assert.That(Scalar("SELECT NILAI_RETUR FROM TGANTIUANGB WHERE RECNUM=47101"), [Is].EqualTo("850000"), String.Join("|", d.Messages))
            d.OnDialog(Of frmInputSparePart)(
                Sub(sp)
                    d.OnDialog(Of frmInputSparePart2)(
                        Sub(i)
                            PickPart(d, i.txtSparePart)
                            App.TypeInto(i.txtQty, "1")
                            App.TypeInto(i.txtHarga, "100000")
                            i.cmdSimpan.PerformClick()
                            i.cmdKeluar.PerformClick()
                        End Sub)
                    ClickCellButton(sp.GridControl1, NewRow, "NAMA")
                    sp.SimpleButton2.PerformClick()
                End Sub)
            ClickCellButton(f.grdGrid, 0, "GridColumn12")
            ' The line total is the new value plus the parts: 850,000 + 100,000 = 950,000.
            Assert.That(Scalar("SELECT CONCAT(TOTAL_SP,'|',TOTAL) FROM TGANTIUANGB WHERE RECNUM=47101"), [Is].EqualTo("100000|950000"), "the value less nothing plus the spare part: " & String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ACutNoteThatFailsItsChecksStaysUnsavedAndUnprinted()
        Using d As New Dialogs()
            Dim f As frmPotongNotaService = CType(App.OpenFromMenu("TS4"), frmPotongNotaService)
            f.cmdTambah.PerformClick()
            ' Saving a new note with no serial is refused, so there is nothing to print.
            f.cmdSimpan.PerformClick()
            Assert.That(d.Messages, Has.Member("IMEI tidak boleh kosong."))
            Assert.That(f.cmdCetak.Enabled, [Is].False, "nothing was saved to print")
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ServiceReceiptKeepsAFractionalTotalUnderADecimalCommaCulture()
        ' The header NETTO is stored as 0, while its single line totals 100,000.5.
        RunSQL(
            "DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='SVT2-0F'", "DELETE FROM TTERIMARETUR2B WHERE NO_FAKTUR='SVT2-0F'",
            "INSERT INTO TTERIMARETUR2A (NO_FAKTUR,TGL,TGL2,JTGL,TERM,SUPP,REF,NETTO) VALUES ('SVT2-0F',NOW(),NOW(),NOW(),0,'V1','T2-F',0)",
            "INSERT INTO TTERIMARETUR2B (NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL,TRACKING) VALUES ('SVT2-0F','SV1','SV001','HP Service A','V2',1,100000.5,100000.5,1)")
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        ' id-ID writes decimals with a comma, so the form must keep the fraction when it converts
        ' the amount.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            Using d As New Dialogs()
                Dim f As frmTerimaRetur2 = CType(App.OpenFromMenu("BarButtonItem160"), frmTerimaRetur2)
                StepTo(f.txtFaktur, f.cmdNext, "SVT2-0F")
                f.Close()
            End Using
        Finally
            ' The culture is restored before the check, so Scalar and later tests run under the
            ' original culture.
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
        ' Only opening and stepping to the receipt takes place, yet NETTO must equal the line's
        ' 100,000.5.
        Assert.That(Scalar("SELECT CONCAT(NETTO) FROM TTERIMARETUR2A WHERE NO_FAKTUR='SVT2-0F'"), [Is].EqualTo("100000.5"), "the receipt's NETTO follows its lines")
    End Sub
    <Test>
    Public Sub ASparePartDeletedFromAServiceReceiptLeavesTheLineTotalWithoutIt()
        RunSQL(
            "DELETE FROM TTERIMARETUR2A WHERE NO_FAKTUR='SVT2-0D'", "DELETE FROM TTERIMARETUR2B WHERE NO_FAKTUR='SVT2-0D'", "DELETE FROM TTERIMARETUR2C WHERE NO_FAKTUR='SVT2-0D'",
            "INSERT INTO TTERIMARETUR2A (NO_FAKTUR,TGL,TGL2,JTGL,TERM,SUPP,REF,NETTO) VALUES ('SVT2-0D',NOW(),NOW(),NOW(),0,'V1','T2-D',550000)",
            "INSERT INTO TTERIMARETUR2B (RECNUM,NO_FAKTUR,KLP,KODE,NAMA,GD,QTY,HARGA,HARGA_RETUR,TOTAL_SP,TOTAL,TRACKING) VALUES (47104,'SVT2-0D','SV1','SV001','HP Service A','V2',1,500000,0,50000,550000,1)",
            "INSERT INTO TTERIMARETUR2C (NO_FAKTUR,RECNUM_SN,KLP,KODE,NAMA,GD,QTY,HARGA,TOTAL) VALUES ('SVT2-0D',47104,'SV1','SP001','LCD A','V2',1,50000,50000)")
        Using d As New Dialogs()
            Dim f As frmTerimaRetur2 = CType(App.OpenFromMenu("BarButtonItem160"), frmTerimaRetur2)
            StepTo(f.txtFaktur, f.cmdNext, "SVT2-0D")
            f.cmdUbah.PerformClick()
            d.OnDialog(Of frmTerimaRetur2InputSP)(
                Sub(sp)
                    ' Deletes the only part, then Escape closes the parts form.
                    ClickCellButton(sp.GridControl1, 0, "GridColumn20")
                    App.PressKey(sp.GridControl1, Keys.Escape)
                End Sub)
            ClickCellButton(f.grdGrid, 0, "GridColumn21")
            ' Without the part, TOTAL_SP is 0 and TOTAL is 550,000 − 50,000 = 500,000.
            Assert.That(Scalar("SELECT CONCAT(TOTAL_SP,'|',TOTAL) FROM TTERIMARETUR2B WHERE RECNUM=47104"), [Is].EqualTo("0|500000"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
    <Test>
    Public Sub ARejectAddedAfterAnEditTakesItsBranch()
        Using d As New Dialogs()
            GiveBack(d, "SVSN0092").Close()
            GiveBack(d, "SVSN0093").Close()
            ' bAdaToko is a shared flag. It is set for this test only and put back in Finally, so
            ' other tests see the value they started with.
            Dim bToko As Boolean = bAdaToko
            bAdaToko = True
            Try
                Dim f As frmRejectService = CType(App.OpenFromMenu("TS8"), frmRejectService)
                f.cmdTambah.PerformClick()
                Dim sNo As String = f.txtNoOrder.Text
                App.TypeInto(f.txtToko, "00")
                App.TypeInto(f.txtSN, "SVSN0092")
                App.TypeInto(f.txtTeknisi, "V1")
                App.TypeInto(f.txtTipeBayar, "V1")
                f.cmdSimpan.PerformClick()
                ' Registered before cmdTabel, so the document prompt picks the reject just saved;
                ' it is then edited and saved again.
                d.OnDialog(Of frmPrompt)(Sub(p) PilihPrompt(p, "NO_FAKTUR", sNo))
                f.cmdTabel.PerformClick()
                f.cmdUbah.PerformClick()
                f.cmdSimpan.PerformClick()

                f.cmdTambah.PerformClick()
                App.TypeInto(f.txtToko, "00")
                App.TypeInto(f.txtSN, "SVSN0093")
                App.TypeInto(f.txtTeknisi, "V1")
                App.TypeInto(f.txtTipeBayar, "V1")
                f.cmdSimpan.PerformClick()
                ' A reject added after that edit must still take branch 00 from txtToko.
                Assert.That(Scalar("SELECT CABANG FROM TREJECTSERVICE WHERE SN='SVSN0093'"), [Is].EqualTo("00"), String.Join("|", d.Messages))
                f.Close()
            Finally
                bAdaToko = bToko
            End Try
        End Using
    End Sub
    <Test>
    Public Sub IntakeWithAFractionalCostIsSavedUnderACommaCulture()
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            Using d As New Dialogs()
                ' 1500.5 is passed as a Decimal and set through Value, so the comma culture
                ' affects only how the form converts it.
                TakeIn(d, "SVSN0054", 1500.5D).Close()
                ' Both the intake line and the serial's status must hold 1500.5 exactly.
                Assert.That(Scalar("SELECT CONCAT(CAST(A.BIAYA AS CHAR),'|',CAST(B.BIAYA AS CHAR)) FROM TSERVICEB A, STATUS_SERVICE B WHERE A.SN='SVSN0054' AND B.SN=A.SN"), [Is].EqualTo("1500.5|1500.5"), String.Join("|", d.Messages))
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
    End Sub

    <Test>
    Public Sub AnIntakeLineWithoutASaleDateOpensWhole()
        Using d As New Dialogs()
            Dim f As frmService = TakeIn(d, "SVSN0055")
            ' Clears the sale date so that reopening the line must cope with a NULL date.
            CELLULAR.ExecuteSQL("UPDATE TSERVICEB SET TGL_JUAL=NULL WHERE SN='SVSN0055'")
            Dim sKerusakan As String = ""
            d.OnDialog(Of frmServiceInput)(
                Sub(i)
                    sKerusakan = i.txtKerusakan1.Text
                    i.cmdKeluar.PerformClick()
                End Sub)
            ' Registered before this edit, so the line's input form opens on the click below and
            ' its fault text is captured; it must still read LCD MATI.
            f.cmdUbah.PerformClick()
            ClickCellButton(f.grdGrid, 0, "SN")
            Assert.That(sKerusakan, [Is].EqualTo("LCD MATI"), String.Join("|", d.Messages))
            f.Close()
        End Using
    End Sub
End Class
