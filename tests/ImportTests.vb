' Checks each Excel import window end to end. A test writes an .xls workbook with NPOI into the
' temp folder and answers the file dialog that the window's browse button opens. It then runs the
' import and reads back the rows the import wrote and the message it showed. Buku builds the
' workbook, and PilihFile queues the dialog answer through MasterTests.JawabFileDialog before
' clicking. Each test gets its own Dialogs in d, disposed after TearDown closes the windows. Two
' tests also check that a workbook without a sheet named Sheet1 is refused, with the sheet named
' in the message.
Imports DevExpress.XtraEditors
Imports NPOI.HSSF.UserModel

''' <summary>
''' The Excel imports, each from its own window as the user opens it, on an .xls workbook that the
''' test writes: the rows of its Sheet1 land in the tables that the window's code writes.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class ImportTests
    Private d As Dialogs

    <SetUp>
    Public Sub Buka()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        TutupJendela()
        d.Dispose()
    End Sub

    ''' <summary>Writes a workbook with one sheet of these rows (the header first) into the temporary folder; a Nothing leaves its cell empty.</summary>
    Private Shared Function Buku(ByVal sSheet As String, ByVal ParamArray rows As Object()()) As String
        ' Row r of the sheet is rows(r). A String becomes a text cell, any other non-Nothing value
        ' goes through CDbl into a numeric cell, and Nothing creates no cell. For example,
        ' {8990002, "CASING IMPOR", Nothing} gives a number, a text and no third cell.
        Dim wb As New HSSFWorkbook()
        Dim sh = wb.CreateSheet(sSheet)
        For r = 0 To rows.Length - 1
            Dim row = sh.CreateRow(r)
            For c = 0 To rows(r).Length - 1
                If TypeOf rows(r)(c) Is String Then
                    row.CreateCell(c).SetCellValue(CStr(rows(r)(c)))
                ElseIf rows(r)(c) IsNot Nothing Then
                    row.CreateCell(c).SetCellValue(CDbl(rows(r)(c)))
                End If
            Next
        Next
        ' A GUID in "N" form (32 hex digits) gives each workbook its own file name in the temp
        ' folder.
        Dim sFile = IO.Path.Combine(IO.Path.GetTempPath(), "impor-" & Guid.NewGuid().ToString("N") & ".xls")
        Using fs As New IO.FileStream(sFile, IO.FileMode.Create)
            wb.Write(fs)
        End Using
        Return sFile
    End Function

    ''' <summary>Picks the workbook in the file dialog that the field's button opens.</summary>
    Private Shared Sub PilihFile(ByVal ed As ButtonEdit, ByVal sFile As String)
        ' The answer is queued before the click because the dialog is modal and the click returns
        ' only after it closes; DoEvents lets the field take the chosen path before the check.
        MasterTests.JawabFileDialog(sFile)
        ed.PerformClick(ed.Properties.Buttons(0))
        Application.DoEvents()
        Assert.That(ed.Text, [Is].EqualTo(sFile), "the file dialog's pick")
    End Sub

    <Test>
    Public Sub UploadBarangMemasukkanBarangKeKelompokYangDipilih()
        ' The first data row has JENIS "SN" and a text barcode; the second has a numeric barcode
        ' cell and no JENIS.
        Dim sFile = Buku("Sheet1", {"BARCODE", "NAMA", "JENIS"}, {"8990001", "HP IMPOR A1", "SN"}, {8990002, "CASING IMPOR", Nothing})
        Dim fb = Menu(Of frMBARANG)("M4")
        App.Click(fb.SimpleButton6)
        Dim f = App.WaitFor(Function() App.FindForm(Of frmUploadDataBarang)(), "the upload window")
        PilihFile(f.txtBarang, sFile)
        ' The group and unit for serial items (IM1, UNT) and for the others (IM2, PCS) are typed
        ' straight into their fields.
        f.txtKlp.Text = "IM1" : f.txtStn.Text = "UNT"
        f.txtKlp2.Text = "IM2" : f.txtStn2.Text = "PCS"
        App.Click(f.SimpleButton1)
        ' The serial row goes to IM1 with TRACKING 1 and the other to IM2 with TRACKING 2, each as
        ' 00001 in its own group. The numeric cell 8990002 comes back as the same barcode text.
        Assert.That(Nilai("SELECT CONCAT(KLP,'|',KODE,'|',TRACKING,'|',SATUAN,'|',BARCODE) FROM MBARANG WHERE NAMA='HP IMPOR A1'"), [Is].EqualTo("IM1|00001|1|UNT|8990001"), f.MemoEdit1.Text)
        Assert.That(Nilai("SELECT CONCAT(KLP,'|',KODE,'|',TRACKING,'|',SATUAN,'|',BARCODE) FROM MBARANG WHERE NAMA='CASING IMPOR'"), [Is].EqualTo("IM2|00001|2|PCS|8990002"))
    End Sub

    <Test>
    Public Sub PerkiraanDiimporDariExcelDanDitolakTanpaSheet1()
        Dim f = Menu(Of frMPERKIRAAN)("BarButtonItem187")
        ' The first level-1 account by code becomes the parent of the imported level-2 account.
        Dim sInduk = CStr(Nilai("SELECT KODE FROM MPERKIRAAN WHERE I_LEVEL='1' ORDER BY KODE LIMIT 1"))
        App.Click(f.cmdTambah)
        ' This workbook's only sheet is named Akun, so the refusal message names 'Sheet1$'.
        PilihFile(f.txtUpload, Buku("Akun", {"KODE"}, {"19999701"}))
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Does].Contain("'Sheet1$'"), "a workbook without Sheet1 is refused")

        ' LEVEL1 is the parent and LEVEL2 the account's own code; L3 to L6 are left as empty
        ' cells.
        PilihFile(f.txtUpload, Buku("Sheet1", {"KODE", "KET", "TIPE", "LEVEL", "KEUANGAN", "SALDO", "SUB", "L1", "L2", "L3", "L4", "L5", "L6"},
                                    {"19999701", "KAS IMPOR", 2, 2, 1, "D", "T", sInduk, "19999701", Nothing, Nothing, Nothing, Nothing}))
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Upload selesai"))
        ' The expected row shows how the window maps the cells: TIPE 2 is stored as 1, KEUANGAN 1
        ' as 0, SALDO D as 0 and SUB T as 1.
        Assert.That(Nilai("SELECT CONCAT(KET,'|',TIPE,'|',I_LEVEL,'|',KEUANGAN,'|',SALDO_NORMAL,'|',SUB_PERKIRAAN,'|',LEVEL1,'|',LEVEL2) FROM MPERKIRAAN WHERE KODE='19999701'"),
                    [Is].EqualTo("KAS IMPOR|1|2|0|0|1|" & sInduk & "|19999701"))
    End Sub

    <Test>
    Public Sub TransferDataMemasukkanGudangDariExcel()
        Dim f = Menu(Of frmTransferData)("BarButtonItem38")
        ' AL2 is an empty cell. CABANG is not in the sheet, yet the row is expected with 00.
        PilihFile(f.txtGudang, Buku("Sheet1", {"KODE", "NAMA", "AL1", "AL2", "TELP"}, {"GI1", "GUDANG IMPOR", "JL. IMPOR 1", Nothing, "0211"}))
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Transfer Data Berhasil."))
        Assert.That(Nilai("SELECT CONCAT(CABANG,'|',NAMA,'|',AL1,'|',TELP) FROM MGUDANG WHERE KODE='GI1'"), [Is].EqualTo("00|GUDANG IMPOR|JL. IMPOR 1|0211"))
    End Sub

    <Test>
    Public Sub TransferDataSiscomMemasukkanSerialKePersediaanAwal()
        ' The warehouse and the opening-stock header exist before the window runs; the import adds
        ' lines and serials under PA-IMPOR1.
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('GI2','00','Gudang Siscom')")
        ExecuteSQLParam("INSERT INTO TPERSEDIAANAWALA (NO_FAKTUR,TGL,SUPP,CABANG) VALUES ('PA-IMPOR1',NOW(),'','00')")
        Dim f = Menu(Of frmTransferDataSiscom)("BarButtonItem218")
        f.ButtonEdit1.Text = "PA-IMPOR1"
        f.txtGD_d.Text = "GI2"
        f.ImageComboBoxEdit1.SelectedIndex = 0
        PilihFile(f.ButtonEdit2, Buku("Sheet1", {"KLP", "NAMA", "SN", "HARGA"}, {"IM3", "HP SISCOM", "35IM0000000001", 1500000}, {"IM3", "HP SISCOM", "35IM0000000002", 1500000}))
        App.Click(f.SimpleButton1)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Selesai.."))
        ' The two serial rows at 1500000 become one line with QTY 2 and TOTAL 3000000 in warehouse
        ' GI2.
        Assert.That(Nilai("SELECT CONCAT(B.KLP,'|',B.GD,'|',B.QTY,'|',B.TOTAL) FROM TPERSEDIAANAWALB B WHERE B.NO_FAKTUR='PA-IMPOR1'"), [Is].EqualTo("IM3|GI2|2|3000000"))
        ' Each imported serial is expected to get a STATUS_SN row for this document and warehouse.
        Assert.That(Nilai("SELECT COUNT(*) FROM STATUS_SN WHERE BUKTI='PA-IMPOR1' AND GD='GI2' AND SN LIKE '35IM%'"), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub SerialPembelianDiimporDariExcel()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AKTIF,TERM,HUTANG) VALUES ('IMS','Supplier Impor',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,HBELI,AKTIF) VALUES ('IMH','00001','Ponsel Impor','','1','UNIT',1000000,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('IMG','00','Gudang Impor')")
        ' Both MSYSTEM warehouse fields point at IMG for the purchase line that BarisBeli makes.
        ExecuteSQLParam("UPDATE MSYSTEM SET GD1='IMG',GD2='IMG'")
        Dim sFile = Buku("Sheet1", {"SN"}, {"35IM0000000011"}, {"35IM0000000012"}, {"35IM'000000013"})
        ' Inside the serial dialog, F6 comes before the workbook is picked and cmdUpload loads it.
        Dim p = BarisBeli(d, "IMS", "IMH", Sub(sn)
                                               App.PressKey(sn.txtSerial, Keys.F6)
                                               PilihFile(sn.txtUpload, sFile)
                                               App.Click(sn.cmdUpload)
                                           End Sub)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Completed."), String.Join(" | ", d.Messages))
        ' The quoted serial is stored as written, and ordering by SN puts it first, as the
        ' expected list shows.
        Assert.That(Nilai("SELECT GROUP_CONCAT(SN ORDER BY SN) FROM TBELIC WHERE NO_FAKTUR=@p0 AND KLP='IMH'", p.txtFaktur.Text), [Is].EqualTo("35IM'000000013,35IM0000000011,35IM0000000012"), "a serial with a quote too")
    End Sub

    <Test>
    Public Sub ReindexImeiBerjalanAtasSerialDariExcel()
        Dim f = Menu(Of frmReIndexImei)("BarButtonItem132")
        App.Click(f.SimpleButton4)
        PilihFile(f.txtUpload, Buku("Sheet1", {"IMEI"}, {"35IM0000000021"}, {"35IM0000000022"}))
        App.Click(f.SimpleButton5)
        Assert.That(d.LastMessage, [Is].EqualTo("Proses Completed."))
        ' Both IMEIs land in LREINDEX_IMEI, and the result grid shows two rows.
        Assert.That(Nilai("SELECT GROUP_CONCAT(SN ORDER BY SN) FROM LREINDEX_IMEI"), [Is].EqualTo("35IM0000000021,35IM0000000022"))
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub TransferDataGoesOnPastASheetThatItCannotRead()
        Dim f = Menu(Of frmTransferData)("BarButtonItem38")
        ' The item-group workbook has no Sheet1, while the unit workbook has one.
        PilihFile(f.txtKlpBarang, Buku("Kelompok", {"KODE"}, {"KI1"}))
        PilihFile(f.txtSatuan, Buku("Sheet1", {"KODE", "NAMA"}, {"SI1", "SATUAN IMPOR"}))
        App.Click(f.SimpleButton1)
        ' The refusal for the group sheet is among the messages, yet the last message is the
        ' success one and the unit row is written, so one unreadable sheet does not stop the
        ' transfer.
        Assert.That(String.Join(" | ", d.Messages), [Does].Contain("'Sheet1$'"), "the item groups' sheet is refused")
        Assert.That(d.LastMessage, [Is].EqualTo("Transfer Data Berhasil."))
        Assert.That(Nilai("SELECT NAMA FROM MSATUAN WHERE KODE='SI1'"), [Is].EqualTo("SATUAN IMPOR"))
    End Sub
End Class
