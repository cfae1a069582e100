' Drives the master-data windows end to end under NUnit. Tests seed rows through CELLULAR SQL,
' open a window from the main menu through App, click and type as a user, and then check table
' rows, the messages recorded by dlg and the report preview's text. Modal windows are answered by
' one pattern: a Windows Forms timer is started before the blocking click, polls the open forms
' every 50 ms and answers the prompt, input box or file dialog once it shows. Cari, CariUbahHapus
' and CariLaluHapus build on each other to run the shared find, rename and delete round on any
' master form, finding its buttons by name. SetUp gives each test a new Dialogs, and TearDown
' disposes every window but frmUtama and resets the user level. The fixture turns three MSYSTEM
' switches on before start, and afterwards turns them off and deletes the items of groups 901 to
' 988.
Imports QuaviFen

''' <summary>
''' The master-data jobs (items, groups, units, warehouses, branches, customers, suppliers,
''' salesmen, employees, payment types, accounts, users and levels ...), each opened from the main
''' window's menu and driven as a user does: Tambah, the fields, Simpan, the prompts, Hapus, Cetak.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class MasterTests

    ''' <summary>
    ''' Created anew in BukaSesi and disposed in TutupSesi, so the messages it records (LastMessage,
    ''' Messages) and the answers or handlers queued through Answer and OnDialog belong to one test
    ''' only. Asserts read LastMessage right after the click that should have shown a message.
    ''' </summary>
    Private dlg As Dialogs

    ''' <summary>
    ''' Runs once before the first test; every test opens its windows through the main window that
    ''' App.Start brings up here.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub Mulai()
        ' The barcode, shipping-service and customer-per-user items show when their MSYSTEM
        ' switches (AD9, AD12, AD13) are on.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET AD9='1',AD12='1',AD13='1'")
        ' Start comes after the UPDATE so the main window is built with the three switches already
        ' on; starting first would leave those menu items out.
        App.Start()
    End Sub

    ''' <summary>
    ''' Runs once after the last test, also when tests failed, so the fixtures that follow find the
    ''' switches off and none of these groups' items.
    ''' </summary>
    <OneTimeTearDown>
    Public Sub Selesai()
        ' The switches go back to the start rows' values, so later fixtures see a new install.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET AD9='0',AD12='0',AD13='0'")
        ' So do the items: those of the groups 901 to 988 that these tests made go, so that a later
        ' fixture's item prompt lists its own items only.
        CELLULAR.ExecuteSQL("DELETE FROM MBARANG WHERE KLP BETWEEN '901' AND '988'")
    End Sub

    ''' <summary>
    ''' Runs before each test.
    ''' </summary>
    <SetUp>
    Public Sub BukaSesi()
        ' A fresh recorder per test keeps an unanswered queued answer or an old LastMessage from
        ' one test from satisfying an assert in the next.
        dlg = New Dialogs()
    End Sub

    ''' <summary>
    ''' Runs after each test even when an assert failed midway, so a test that stops with windows
    ''' open or with another user level still leaves the next test only the main window and the
    ''' ADMIN level.
    ''' </summary>
    <TearDown>
    Public Sub TutupSesi()
        ' LevelBaruHanyaBolehYangDicentangDanDitolakHapusSelamaDipakai switches to KASIR itself;
        ' resetting here keeps a failure between its switch and its own reset from stripping later
        ' tests of their rights.
        ModulGlobal.iLevelUser = "ADMIN"
        ' ToList copies OpenForms first, because disposing a form removes it from the live
        ' collection and would break the loop; frmUtama stays open so the next Menu call has a
        ' menu to click.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not TypeOf f Is frmUtama AndAlso Not f.IsDisposed Then f.Dispose()
        Next
        ' Disposed with the test so its handlers and answers end with it.
        dlg.Dispose()
    End Sub

    ''' <summary>Clicks the main window's menu item and returns the form that it opened.</summary>
    Private Shared Function Menu(Of T As Form)(ByVal sItem As String) As T
        ' DirectCast throws InvalidCastException when the menu item opens a form of another type,
        ' failing the test at once; MasterDitolakHapusSelamaDipakai asks for the base Form because
        ' it drives several form types the same way.
        Return DirectCast(App.OpenFromMenu(sItem), T)
    End Function

    ''' <summary>
    ''' Types the answer into the next input box (Interaction.InputBox) and presses its OK button.
    ''' </summary>
    Private Shared Sub JawabInputBox(ByVal sJawab As String)
        ' Tick runs on the UI thread through the message loop, and the input box's modal loop
        ' keeps pumping messages, so a timer started before the click that shows the box fires
        ' while that click blocks. JawabInputBox therefore has to be called before that click.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The box is taken to be the visible modal form holding a TextBox;
                               ' until it shows, each tick finds nothing, returns and polls again
                               ' 50 ms later.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso x.Controls.OfType(Of TextBox).Any())
                               If f Is Nothing Then Return
                               ' Stopping before answering keeps a following tick from answering
                               ' the same box a second time.
                               t.Stop()
                               Dim ctls = f.Controls.Cast(Of Control).ToList()
                               ' The first TextBox takes the answer; OK is matched by its text
                               ' with the access-key ampersand removed and upper-cased, so "&OK"
                               ' and "Ok" both match.
                               ctls.OfType(Of TextBox).First().Text = sJawab
                               ' BeginInvoke posts the click, so it runs after this Tick handler
                               ' has returned and the box closes from its own message queue.
                               f.BeginInvoke(New Action(AddressOf ctls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "").ToUpper() = "OK").PerformClick))
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Nilai(ByVal sTable As String, ByVal sWhere As String, ByVal sField As String) As String
        ' Returns the field as text, so asserts compare strings such as "180000" or "1". sField
        ' may be an SQL expression (CONCAT, DATE, MAX, GROUP_CONCAT, +0), and sWhere may carry
        ' ORDER BY and LIMIT, e.g. "I_LEVEL='1' ORDER BY KODE LIMIT 1".
        Return CELLULAR.GetFieldValue(sTable, sWhere, sField, "").ToString()
    End Function

    Private Shared Function Ada(ByVal sTable As String, ByVal sWhere As String) As Boolean
        ' The asserts use this as the check that a row matching sWhere is there, mostly after a
        ' Hapus that should or should not delete.
        Return CELLULAR.bValidFieldValue(sTable, sWhere)
    End Function

    ''' <summary>The text of the report preview that the last Cetak opened.</summary>
    Private Function Laporan() As String
        ' DoEvents runs the pending messages, so a preview that Cetak opened is shown and listed
        ' in OpenForms before the lookup.
        Application.DoEvents()
        ' LastOrDefault takes the newest preview when an older one is still open. When none
        ' opened, the failure text carries the last dialog message, which shows the refusal that
        ' stopped the print.
        Dim frm = Application.OpenForms.OfType(Of frmReportRibbon).LastOrDefault()
        Assert.That(frm, [Is].Not.Null, "no preview: " & dlg.LastMessage)
        ' The tests search this text with Contain and Match, so values appear formatted as
        ' printed, e.g. "55,000".
        Return frm.PrintControl1.Text
    End Function

    ''' <summary>
    ''' Opens the prompt as the user does (a click on Tabel, F1 in a field, a field's button) and, once
    ''' the prompt's Load has listed its rows, takes the row whose column holds the value (OK), or
    ''' cancels when no row does.
    ''' </summary>
    Private Sub Cari(ByVal buka As Action, ByVal sKolom As String, ByVal sNilai As String)
        ' Same polling as JawabInputBox: the timer starts before buka, which opens the modal
        ' prompt and blocks until the prompt closes, and each 50 ms tick looks for the prompt.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim p = App.FindForm(Of frmPrompt)()
                               ' The prompt counts as ready once its cboCari has items. Looking
                               ' earlier could find an empty grid and cancel a row that was about
                               ' to be listed.
                               If p Is Nothing OrElse p.cboCari.Properties.Items.Count = 0 Then Return
                               t.Stop()
                               Dim gv = p.GridView1
                               ' DefaultIfEmpty(-1) turns "no row" into -1 rather than the
                               ' exception First would throw, so a missing value cancels the
                               ' prompt and the test reaches its own assert. With rows holding "A"
                               ' and "B" and sNilai "B", iBaris is 1.
                               Dim iBaris = Enumerable.Range(0, gv.RowCount).Where(Function(r) gv.GetRowCellValue(r, sKolom).ToString() = sNilai).DefaultIfEmpty(-1).First()
                               If iBaris < 0 Then
                                   App.Click(p.SimpleButton2)
                               Else
                                   ' Focusing the row before OK (SimpleButton1) is what makes the
                                   ' prompt hand that row back to the form.
                                   gv.FocusedRowHandle = iBaris
                                   App.Click(p.SimpleButton1)
                               End If
                           End Sub
        t.Start()
        buka()
        ' The timer is disposed only after buka returns, that is after the prompt closed, so it
        ' stops together with the search.
        t.Dispose()
    End Sub

    ''' <summary>
    ''' A saved record's round in its master form: Tabel finds it through the prompt (the row whose
    ''' prompt column holds the code) and shows it, Ubah and Simpan rename it, Hapus (answered Yes)
    ''' deletes it.
    ''' </summary>
    Private Sub CariUbahHapus(ByVal f As Form, ByVal txtNama As Control, ByVal sTabel As String, ByVal sKunci As String, ByVal sKolomNama As String,
                              ByVal sKolomPrompt As String, ByVal sKode As String, ByVal sNamaBaru As String)
        ' Buttons are found by name as instance properties, public or not, because f is typed only
        ' as Form here. A name the form type lacks makes GetProperty return Nothing, and the call
        ' fails with an exception.
        Dim tombol = Function(sTombol As String) DirectCast(f.GetType().GetProperty(sTombol, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f), Control)
        ' Builds the key filter used for every read below; sKunci "KODE" with sKode "G1" gives
        ' KODE='G1'.
        Dim sWhere As String = sKunci & "='" & sKode & "'"
        ' The name is read from the table before the search, so the assert after it proves that
        ' the prompt's choice loaded this very record into the form (the shown text is trimmed
        ' before comparing).
        Dim sNama As String = Nilai(sTabel, sWhere, sKolomNama)
        Cari(Sub() App.Click(tombol("cmdTabel")), sKolomPrompt, sKode)
        Assert.That(txtNama.Text.Trim(), [Is].EqualTo(sNama), "the prompt's record is shown")
        ' Ubah has to come before the edit. For customers and suppliers the callers register
        ' Otorisasi first, because Ubah on those forms asks for authorisation.
        App.Click(tombol("cmdUbah"))
        txtNama.Text = sNamaBaru
        App.Click(tombol("cmdSimpan"))
        ' Read back from the table, so the rename is proven saved and not only shown on the form.
        Assert.That(Nilai(sTabel, sWhere, sKolomNama), [Is].EqualTo(sNamaBaru))
        ' The delete goes through a second prompt search, so the record is loaded again from the
        ' table before Hapus.
        CariLaluHapus(f, sKolomPrompt, sKode)
        ' dlg.LastMessage is the failure text, so a refused delete shows its reason.
        Assert.That(Ada(sTabel, sWhere), [Is].False, dlg.LastMessage)
    End Sub

    ''' <summary>Finds the record through the form's Tabel prompt and presses Hapus, answered Yes.</summary>
    Private Sub CariLaluHapus(ByVal f As Form, ByVal sKolomPrompt As String, ByVal sKode As String)
        ' Same lookup by property name as in CariUbahHapus, because callers may pass a form typed
        ' only as Form.
        Dim tombol = Function(sTombol As String) DirectCast(f.GetType().GetProperty(sTombol, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(f), Control)
        Cari(Sub() App.Click(tombol("cmdTabel")), sKolomPrompt, sKode)
        ' The Yes is queued before Hapus because the confirmation is modal and would otherwise
        ' block the click.
        dlg.Answer(DialogResult.Yes)
        App.Click(tombol("cmdHapus"))
    End Sub

    <Test>
    Public Sub SatuanDitambahDitolakTanpaKodeDiubahDanDihapus()
        ' The first Simpan, with an empty code, must stop with the message. The code is then
        ' filled and the same entry saved, showing that a refused save keeps the typed name on the
        ' form.
        Dim f = Menu(Of frMSATUAN)("M2")
        f.cmdTambah.PerformClick()
        f.txtKode.Text = ""
        f.txtNama.Text = "PIECES"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Kode tidak boleh kosong."))
        f.txtKode.Text = "PCS"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MSATUAN", "KODE='PCS'", "NAMA"), [Is].EqualTo("PIECES"))
        ' Tambah is enabled again after a save, ready for another unit.
        Assert.That(f.cmdTambah.Enabled, [Is].True)
        CariUbahHapus(f, f.txtNama, "MSATUAN", "KODE", "NAMA", "KODE", "PCS", "PIECE")
    End Sub

    <Test>
    Public Sub GudangDitambahDicetakDiubahDanDihapus()
        ' Warehouse round: add, print, then the shared find, rename and delete, with KODE as both
        ' key and prompt column.
        Dim f = Menu(Of frMGUDANG)("M1")
        f.cmdTambah.PerformClick()
        f.txtKode.Text = "G1"
        f.txtNama.Text = "GUDANG SATU"
        f.txtAL1.Text = "JL. MERDEKA 1"
        ' The first Tipe entry is enough to save; its text is not relied on.
        f.cboTipe.SelectedIndex = 0
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MGUDANG", "KODE='G1'", "NAMA"), [Is].EqualTo("GUDANG SATU"))
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("GUDANG SATU"))
        CariUbahHapus(f, f.txtNama, "MGUDANG", "KODE", "NAMA", "KODE", "G1", "GUDANG UTAMA")
    End Sub
    <Test>
    Public Sub KelompokBarangDitambahDenganInisialBertitikDicetakDiubahDanDihapus()
        Dim f = Menu(Of frMKLPBARANG)("M3")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        ' The proposed code must be the largest group code plus one, padded to three digits:
        ' MAX(KODE) "903" gives CInt("0903") + 1 = 904, shown as "904". The "0" prefix makes a max
        ' with no value read as 0, so the first code would be "001".
        Assert.That(sKode, [Is].EqualTo((CInt("0" & Nilai("MKLPBARANG", "", "MAX(KODE)")) + 1).ToString("000")), "the next group code")
        f.txtInisial.Text = "HP"
        f.txtNama.Text = "HANDPHONE"
        f.txtTracking.SelectedIndex = 0
        f.cmdSimpan.PerformClick()
        ' The initial is saved with a trailing dot (HP becomes HP.), TRACKING comes out 1 from the
        ' combo's first entry, and SUB_INDEX is 2. CONCAT joins them with | so one assert checks
        ' all three.
        Assert.That(Nilai("MKLPBARANG", "KODE='" & sKode & "'", "CONCAT(INISIAL,'|',TRACKING,'|',SUB_INDEX)"), [Is].EqualTo("HP.|1|2"))
        f.cmdTambah.PerformClick()
        ' HP. must be refused as already present, because the group saved above keeps its initial
        ' as HP.
        f.txtInisial.Text = "HP."
        f.txtNama.Text = "LAIN"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Inisial sudah ada."))
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("HANDPHONE"))
        ' Group prompts list the code in the KODE2 column, hence KODE2 for the prompt while the
        ' table key is KODE.
        CariUbahHapus(f, f.txtNama, "MKLPBARANG", "KODE", "NAMA", "KODE2", sKode, "PONSEL")
    End Sub

    <Test>
    Public Sub KelompokSupplierDanPelangganDitambahDicetakDiubahDanDihapus()
        ' Supplier groups and customer groups follow the same steps in one test, each in its own
        ' window; the first window is still open when the second opens.
        Dim fs = Menu(Of frMKLPSUPPLIER)("M6")
        fs.cmdTambah.PerformClick()
        Dim sKode As String = fs.txtKode.Text
        fs.txtInisial.Text = "DIST"
        fs.txtNama.Text = "DISTRIBUTOR"
        fs.cmdSimpan.PerformClick()
        Assert.That(Nilai("MKLPSUPPLIER", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("DISTRIBUTOR"))
        fs.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("DISTRIBUTOR"))
        ' The supplier group's proposed code, read after Tambah, is the key of its round.
        CariUbahHapus(fs, fs.txtNama, "MKLPSUPPLIER", "KODE", "NAMA", "KODE2", sKode, "DISTRIBUTOR RESMI")

        Dim fp = Menu(Of frMKLPPELANGGAN)("M9")
        fp.cmdTambah.PerformClick()
        ' sKode is reused for the customer group's proposed code.
        sKode = fp.txtKode.Text
        fp.txtInisial.Text = "RET"
        fp.txtNama.Text = "RETAIL"
        fp.cmdSimpan.PerformClick()
        Assert.That(Nilai("MKLPPELANGGAN", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("RETAIL"))
        fp.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("RETAIL"))
        ' The customer group round also uses KODE2 as its prompt column.
        CariUbahHapus(fp, fp.txtNama, "MKLPPELANGGAN", "KODE", "NAMA", "KODE2", sKode, "ECERAN")
    End Sub

    <Test>
    Public Sub SalesmanDitambahDiubahDanDihapus()
        Dim f = Menu(Of frMSALESMAN)("M8")
        f.cmdTambah.PerformClick()
        ' The salesman code is taken as proposed rather than typed.
        Dim sKode As String = f.txtKode.Text
        f.txtNama.Text = "BUDI"
        f.txtAL1.Text = "JL. MAWAR"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MSALESMAN", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("BUDI"))
        ' No field sets AKTIF, so the expected 1 is what a new salesman gets by itself.
        Assert.That(Nilai("MSALESMAN", "KODE='" & sKode & "'", "AKTIF"), [Is].EqualTo("1"))
        CariUbahHapus(f, f.txtNama, "MSALESMAN", "KODE", "NAMA", "KODE", sKode, "BUDI SANTOSO")
    End Sub

    <Test>
    Public Sub TipeBayarDitambahDiubahDanDihapus()
        ' Payment types take their proposed code; only the name is typed.
        Dim f = Menu(Of frMTIPEBAYAR)("M11")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        f.txtNama.Text = "TUNAI"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MTIPEBAYAR", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("TUNAI"))
        CariUbahHapus(f, f.txtNama, "MTIPEBAYAR", "KODE", "NAMA", "KODE", sKode, "TUNAI TOKO")
    End Sub

    <Test>
    Public Sub KaryawanDitambahDariMasterLaluDiubahDanDihapusDariPenjualan()
        ' The employee window is both in the master menu (M15) and in the sales group (BarButtonItem82).
        CELLULAR.ExecuteSQL("INSERT INTO MKARYAWAN(KODE,NAMA,TGL_MASUK) VALUES('999','BUDI LAMA',CURDATE()),('1000','CITRA LAMA',CURDATE())")
        ' Both seeded codes set the order Tambah has to follow. Compared as text, "999" is the
        ' largest and adding one would give "1000", which is taken; compared as numbers the max is
        ' 1000, so the proposal must be 1001.
        Dim f = Menu(Of frMKARYAWAN)("M15")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        Assert.That(sKode, [Is].EqualTo("1001"), "the next code after 999 and 1000")
        f.txtNama.Text = "ANDI TEKNISI"
        f.txtTelp.Text = "0811"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MKARYAWAN", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("ANDI TEKNISI"))
        ' DATE() drops the time from the entry date, which must be today's date, set without any
        ' field being filled.
        Assert.That(Nilai("MKARYAWAN", "KODE='" & sKode & "'", "DATE(TGL_MASUK)"), [Is].EqualTo(Date.Today.ToString()))
        ' The window opened from the master menu is closed and the same form type opened from the
        ' sales menu. It runs the round for the code just made and for the seeded 999, so both
        ' entries lead to a working window.
        f.Close()
        f = Menu(Of frMKARYAWAN)("BarButtonItem82")
        CariUbahHapus(f, f.txtNama, "MKARYAWAN", "KODE", "NAMA", "KODE", sKode, "ANDI KASIR")
        CariUbahHapus(f, f.txtNama, "MKARYAWAN", "KODE", "NAMA", "KODE", "999", "BUDI BARU")
    End Sub

    <Test>
    Public Sub CabangDitambahDicetakDiubahDanDihapus()
        ' Branches are a menu item of a multi-branch install only.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MULTI_CABANG='1'")
        ' App.Start again so the main window is rebuilt with the multi-branch switch on; without
        ' it the branch menu item would be missing.
        App.Start()
        ' Try/Finally so the switch is put back even if an assert below fails.
        Try
            Dim f = Menu(Of frmCabang)("BarButtonItem126")
            f.cmdTambah.PerformClick()
            Dim sKode As String = f.txtKode.Text
            f.txtNama.Text = "TOKO PUSAT"
            f.txtAL1.Text = "JL. RAYA 9"
            f.cmdSimpan.PerformClick()
            Assert.That(Nilai("MCABANG", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("TOKO PUSAT"))
            f.cmdCetak.PerformClick()
            Assert.That(Laporan(), [Does].Contain("TOKO PUSAT"))
            CariUbahHapus(f, f.txtNama, "MCABANG", "KODE", "NAMA", "KODE", sKode, "TOKO PUSAT BARU")
        Finally
            ' Finally turns the switch off and restarts, so later tests get the menu of a
            ' single-branch install.
            CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MULTI_CABANG='0'")
            App.Start()
        End Try
    End Sub

    <Test>
    Public Sub JasaKirimDitambahDiubahDanDihapus()
        ' The shipping-service item is in the menu because Mulai turned its switch on.
        Dim f = Menu(Of frmMJasaKirim)("BarButtonItem238")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        f.txtNama.Text = "JNE"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MJASAKIRIM", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("JNE"))
        CariUbahHapus(f, f.txtNama, "MJASAKIRIM", "KODE", "NAMA", "KODE", sKode, "JNE EXPRESS")
    End Sub

    <Test>
    Public Sub SubPerkiraanDitambahDiubahDanDihapus()
        ' Sub-accounts follow the same steps as payment types.
        Dim f = Menu(Of frMSUBPERKIRAAN)("BarButtonItem210")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        f.txtNama.Text = "PROYEK A"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MSUBPERKIRAAN", "KODE='" & sKode & "'", "NAMA"), [Is].EqualTo("PROYEK A"))
        CariUbahHapus(f, f.txtNama, "MSUBPERKIRAAN", "KODE", "NAMA", "KODE", sKode, "PROYEK B")
    End Sub
    ''' <summary>Answers the authorisation that Ubah asks for with the admin's password.</summary>
    Private Sub Otorisasi()
        ' OnDialog queues the handler before the Ubah that opens frmAuthorized, so Otorisasi has
        ' to be called before that Ubah. The handler types the admin password and presses
        ' SimpleButton2.
        dlg.OnDialog(Of frmAuthorized)(Sub(a)
                                           a.txtPassword.Text = "admin"
                                           a.SimpleButton2.PerformClick()
                                       End Sub)
    End Sub

    <Test>
    Public Sub PelangganDitambahDitolakTanpaKelompokDicetakDiubahDanDihapus()
        ' INSERT IGNORE leaves an existing P01 in place, so the several tests that seed it run in
        ' any order.
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPPELANGGAN(KODE,INISIAL,NAMA,SUB_INDEX) VALUES('P01','UMUM.','UMUM',2)")
        CELLULAR.ExecuteSQL("INSERT INTO MSALESMAN(KODE,NAMA) VALUES('SL9','SALES LAPANGAN')")
        Dim f = Menu(Of frMPELANGGAN)("M10")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        ' A new customer code must be exactly five digits.
        Assert.That(sKode, [Does].Match("^[0-9]{5}$"))
        f.txtNama.Text = "TOKO MAJU"
        f.txtAL1.Text = "JL. PASAR 5"
        ' Name, address and limit are filled but no group, so the first Simpan must stop on the
        ' empty group.
        f.txtKreditLimit.Value = 1000000
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Kelompok tidak boleh kosong."))
        ' An unknown group code gets a different message than an empty one.
        f.txtKlp.Text = "XXX"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Salah pengisian di kolom Kelompok."))
        ' F1 in the group field opens the prompt; choosing P01 fills the group's name beside the
        ' code.
        Cari(Sub() App.PressKey(f.txtKlp, Keys.F1), "KODE2", "P01")
        Assert.That(f.txtNamaKlp.Text, [Is].EqualTo("UMUM"))
        ' The salesman is picked the same way, through F1 in its field.
        Cari(Sub() App.PressKey(f.txtSalesman, Keys.F1), "KODE", "SL9")
        f.cmdSimpan.PerformClick()
        ' PIUTANG, TIPE and AKTIF must come out 1 without fields of their own, and BATAS_KREDIT
        ' must equal the limit typed, 1000000, as there is no receivable yet.
        Assert.That(Nilai("MPELANGGAN", "KODE='" & sKode & "'", "CONCAT(NAMA,'|',PIUTANG,'|',TIPE,'|',AKTIF,'|',BATAS_KREDIT,'|',SALESMAN)"), [Is].EqualTo("TOKO MAJU|1|1|1|1000000|SL9"))
        ' An enabled Ubah shows the saved customer is still on the form rather than a blank one.
        Assert.That(f.cmdUbah.Enabled, [Is].True, "the saved customer stays on the form")
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("TOKO MAJU"))
        ' Needed here because the Ubah inside CariUbahHapus asks for authorisation.
        Otorisasi()
        CariUbahHapus(f, f.txtNama, "MPELANGGAN", "KODE", "NAMA", "KODE", sKode, "TOKO MAJU JAYA")
    End Sub

    <Test>
    Public Sub PiutangPelangganMengurangiBatasKreditDanMenolakHapus()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPPELANGGAN(KODE,INISIAL,NAMA,SUB_INDEX) VALUES('P01','UMUM.','UMUM',2)")
        ' The customer gets a limit of 1,000,000, and one opening receivable of 300,000 on branch
        ' '00' is seeded against it.
        CELLULAR.ExecuteSQL("INSERT INTO MPELANGGAN(KODE,NAMA,KLP,KREDIT_LIMIT,BATAS_KREDIT,TERM,DISC,PIUTANG,AKTIF) VALUES('C900','CV BERHUTANG','P01',1000000,1000000,0,0,1,1)")
        CELLULAR.ExecuteSQL("INSERT INTO TPIUTANGDAGANGAWAL(NO_FAKTUR,PELANGGAN,TGL,JTGL,SALDO,CABANG) VALUES('PA-001','C900',CURDATE(),CURDATE(),300000,'00')")
        Dim f = Menu(Of frMPELANGGAN)("M10")
        ' Next is pressed until C900 shows. The assert inside ends the loop with a failure when a
        ' Next leaves the code unchanged, instead of looping forever.
        f.cmdNext.PerformClick()
        While f.txtKode.Text <> "C900"
            Dim sSebelum As String = f.txtKode.Text
            f.cmdNext.PerformClick()
            Assert.That(f.txtKode.Text, [Is].Not.EqualTo(sSebelum), "Next reaches every customer")
        End While
        Otorisasi()
        f.cmdUbah.PerformClick()
        ' Messages holds every message of the test, so the authorisation's success can be checked
        ' after later messages came.
        Assert.That(dlg.Messages, [Does].Contain("Otorisasi berhasil."))
        ' The refresh reads the receivable: balance 300,000 and remaining limit 1,000,000 −
        ' 300,000 = 700,000.
        f.cmdRefreshPiutang.PerformClick()
        Assert.That(f.txtSaldoPiutang.Value, [Is].EqualTo(300000D))
        Assert.That(f.txtBatasKredit.Value, [Is].EqualTo(700000D))
        ' The grid's first row must be the seeded opening invoice.
        Assert.That(DirectCast(f.GridControl2.DataSource, DataTable).Rows(0)("NO_FAKTUR"), [Is].EqualTo("PA-001"))
        ' The Yes is queued, but Hapus must still refuse because the customer has a receivable,
        ' and the row stays.
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi."))
        Assert.That(Ada("MPELANGGAN", "KODE='C900'"), [Is].True)
    End Sub

    <Test>
    Public Sub SupplierDitambahDicetakDiubahDanDihapus()
        ' INSERT IGNORE keeps an existing S01 group.
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPSUPPLIER(KODE,INISIAL,NAMA,SUB_INDEX) VALUES('S01','LOKAL.','LOKAL',2)")
        Dim f = Menu(Of frMSUPPLIER)("M7")
        f.cmdTambah.PerformClick()
        Dim sKode As String = f.txtKode.Text
        f.txtNama.Text = "PT SUMBER SELULER"
        ' The group is chosen through F1; group prompts show the code under KODE2.
        Cari(Sub() App.PressKey(f.txtKlp, Keys.F1), "KODE2", "S01")
        f.txtTerms.Value = 30
        f.cmdSimpan.PerformClick()
        ' HUTANG must come out 1 with no field for it, TERM 30 as typed and KLP S01 from the
        ' prompt.
        Assert.That(Nilai("MSUPPLIER", "KODE='" & sKode & "'", "CONCAT(NAMA,'|',HUTANG,'|',TERM,'|',KLP)"), [Is].EqualTo("PT SUMBER SELULER|1|30|S01"))
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("PT SUMBER SELULER"))
        Otorisasi()
        CariUbahHapus(f, f.txtNama, "MSUPPLIER", "KODE", "NAMA", "KODE", sKode, "PT SUMBER SELULER JAYA")
    End Sub

    <Test>
    Public Sub HutangSupplierMengurangiBatasKredit()
        ' Limit 5,000,000, with an opening payable of 1,250,000 seeded on branch '00'.
        CELLULAR.ExecuteSQL("INSERT INTO MSUPPLIER(KODE,NAMA,KLP,KREDIT_LIMIT,BATAS_KREDIT,TERM,DISC,HUTANG,AKTIF) VALUES('S900','PT PIUTANG KAMI','S01',5000000,5000000,0,0,1,1)")
        CELLULAR.ExecuteSQL("INSERT INTO THUTANGDAGANGAWAL(NO_FAKTUR,SUPP,TGL,JTGL,SALDO,CABANG) VALUES('HA-001','S900',CURDATE(),CURDATE(),1250000,'00')")
        Dim f = Menu(Of frMSUPPLIER)("M7")
        ' Unlike the customer test, Next is pressed before the first check, so the loop moves off
        ' whatever record the window opens with. The assert stops it the same way when Next no
        ' longer moves.
        Do
            Dim sSebelum As String = f.txtKode.Text
            f.cmdNext.PerformClick()
            Assert.That(f.txtKode.Text, [Is].Not.EqualTo(sSebelum), "Next reaches every supplier")
        Loop Until f.txtKode.Text = "S900"
        Otorisasi()
        f.cmdUbah.PerformClick()
        f.cmdRefreshHutang.PerformClick()
        ' 5,000,000 limit less the 1,250,000 payable leaves 3,750,000.
        Assert.That(f.txtSaldoHutang.Value, [Is].EqualTo(1250000D))
        Assert.That(f.txtBatasKredit.Value, [Is].EqualTo(3750000D))
        ' Delete must be refused because the supplier has a payable.
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa hapus karena supplier sudah digunakan di transaksi."))
    End Sub
    <Test>
    Public Sub BarangDitambahDariKelompoknyaDitolakPNKembarDanDicetak()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSATUAN(KODE,NAMA) VALUES('UNT','UNIT')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('901','HP.901.','HANDPHONE B','UNT',2,'1')")
        Dim f = Menu(Of frMBARANG)("M4")
        f.cmdTambah.PerformClick()
        ' Choosing the group fills the rest: the next item code in group 901, its unit UNT and its
        ' serial tracking (group TRACKING '1' shown at combo index 0).
        Cari(Sub() App.PressKey(f.txtKlp, Keys.F1), "KODE2", "901")
        Assert.That(f.txtKode.Text, [Is].EqualTo("00001"), "the group's next item code")
        Assert.That(f.txtStn.Text, [Is].EqualTo("UNT"), "the unit comes from the group")
        Assert.That(f.txtTracking.SelectedIndex, [Is].EqualTo(0), "serial tracking comes from the group")
        f.txtNama.Text = "NOKIA 3310"
        f.txtPN.Text = "PN-3310"
        f.txtHJual.Value = 450000
        f.cmdSimpan.PerformClick()
        ' The barcode joins the group and item codes: "901" & "00001" = "90100001". HJUAL is
        ' 450000 as typed, and AKTIF comes out 1 on its own.
        Assert.That(Nilai("MBARANG", "KLP='901' AND KODE='00001'", "CONCAT(NAMA,'|',PN,'|',TRACKING,'|',SATUAN,'|',BARCODE,'|',HJUAL,'|',AKTIF)"),
                    [Is].EqualTo("NOKIA 3310|PN-3310|1|UNT|90100001|450000|1"))
        f.cmdTambah.PerformClick()
        f.txtNama.Text = "NOKIA KEMBAR"
        ' A second item with the same P/N must be refused, and the count of rows with that P/N
        ' stays 1.
        f.txtPN.Text = "PN-3310"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("PN sudah ada."))
        Assert.That(CELLULAR.GetFieldCount("MBARANG", "PN='PN-3310'", "KODE"), [Is].EqualTo(1))

        ' A stock row of 7 in warehouse G9 is written straight to the table, so the report has
        ' stock to print.
        CELLULAR.ExecuteSQL("INSERT INTO MGUDANGDETIL(GD,KLP,KODE,STOCK) VALUES('G9','901','00001',7)")
        f.cmdCetak.PerformClick()
        ' cboDetil at index 1 gives the report over all items ("Semua Barang"), where the item's
        ' line must end in its stock of 7.
        f.cboDetil.SelectedIndex = 1
        f.cboQtyNol.SelectedIndex = 0
        f.SimpleButton1.PerformClick()
        Dim sLaporan As String = Laporan()
        Assert.That(sLaporan, [Does].Contain("NOKIA 3310").And.Contain("Semua Barang"))
        Assert.That(sLaporan, [Does].Match("NOKIA 3310.* 7\r?\n"), "the item's stock over all warehouses")
        ' The first preview is closed so that Laporan's LastOrDefault reads the second print.
        Application.OpenForms.OfType(Of frmReportRibbon).Last().Close()
        f.cmdCetak.PerformClick()
        ' cboDetil at index 0 gives the per-warehouse detail, where G9's line ends in 7.
        f.cboDetil.SelectedIndex = 0
        f.SimpleButton1.PerformClick()
        Assert.That(Laporan(), [Does].Contain("DETIL PER GUDANG").And.Match("G9 .* 7\r?\n"), "the stock of each warehouse")
    End Sub
    <Test>
    Public Sub KelompokHargaTurunSepuluhPersenDariHargaJualDiubahDiGridDanDihapus()
        ' The item sells at 200000; every price below derives from it.
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('902','00001','CHARGER','PN-CHG','2','UNT',200000,'BC-CHG')")
        Dim f = Menu(Of frMKLPHARGA)("M5")
        f.cmdTambah.PerformClick()
        f.txtKode.Text = "H1"
        f.txtNama.Text = "GROSIR"
        ' Checked box, Tipe at index 1 and Berdasarkan at index 0 lower the price by a percentage,
        ' as the expected value shows: 200000 less 10% is 180000.
        f.CheckEdit1.Checked = True
        f.cboTipe.SelectedIndex = 1
        f.cboBerdasarkan.SelectedIndex = 0
        ' Enter in Nilai with no value must stop with the message and save nothing.
        App.PressKey(f.txtNilai, Keys.Enter)
        Assert.That(dlg.LastMessage, [Is].EqualTo("Nilai tidak boleh kosong"))
        f.txtNilai.Value = 10
        App.PressKey(f.txtNilai, Keys.Enter)
        ' The new group row copies the item's barcode.
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H1' AND KLP='902' AND KODE='00001'", "CONCAT(NAMA_HARGA,'|',STD_JUAL,'|',BARCODE)"), [Is].EqualTo("GROSIR|180000|BC-CHG"))
        f.txtNilai.Value = 0
        ' With Nilai at 0, SimpleButton1 answered Yes must leave the H1 row in place.
        dlg.Answer(DialogResult.Yes)
        f.SimpleButton1.PerformClick()
        Assert.That(Ada("MKLPHARGA", "KODE_HARGA='H1' AND KLP='902' AND KODE='00001'"), [Is].True, "a reset refused for its value keeps the group")
        ' A second item is seeded already priced at 50000 in another price group, H0.
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('915','00002','KABEL','PN-KBL','2','UNT',50000,'BC-KBL')")
        CELLULAR.ExecuteSQL("INSERT INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE,NAMA,STD_JUAL,BARCODE) VALUES('H0','LAIN','915','00002','KABEL',50000,'BC-KBL')")
        f.txtNilai.Value = 10
        dlg.Answer(DialogResult.Yes)
        ' SimpleButton2 with 10% adds it to H1: 50000 less 10% = 45000, with its barcode copied.
        f.SimpleButton2.PerformClick()
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H1' AND KLP='915' AND KODE='00002'", "CONCAT(STD_JUAL,'|',BARCODE)"), [Is].EqualTo("45000|BC-KBL"), "an item of another price group is added")
        Dim gv = f.GridView6
        ' Rows are matched on KODE and KLP together because code 00001 appears in more than one
        ' group.
        gv.FocusedRowHandle = Enumerable.Range(0, gv.RowCount).First(Function(r) gv.GetRowCellValue(r, "KODE").ToString() = "00001" AndAlso gv.GetRowCellValue(r, "KLP").ToString() = "902")
        gv.SetRowCellValue(gv.FocusedRowHandle, "STD_JUAL", 175000)
        ' UpdateCurrentRow posts the cell edit, which writes it to MKLPHARGA at once.
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H1' AND KLP='902' AND KODE='00001'", "STD_JUAL"), [Is].EqualTo("175000"))
        f.txtNama.Text = "GROSIR BESAR"
        ' Renaming and saving changes NAMA_HARGA on the group's rows.
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H1' AND KODE='00001'", "NAMA_HARGA"), [Is].EqualTo("GROSIR BESAR"))
        CariUbahHapus(f, f.txtNama, "MKLPHARGA", "KODE_HARGA", "NAMA_HARGA", "KODE_HARGA", "H1", "GROSIR KECIL")
    End Sub
    <Test>
    Public Sub KelompokHargaBaruDisimpanDenganTombolSimpan()
        ' Simpan alone, with no direction, basis or value set, must fill the new group with the
        ' item at its sell price, 30000.
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('918','00001','CASING','PN-CS','2','UNT',30000,'BC-CS')")
        Dim f = Menu(Of frMKLPHARGA)("M5")
        f.cmdTambah.PerformClick()
        f.txtKode.Text = "H7"
        f.txtNama.Text = "HARGA H7"
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H7' AND KLP='918' AND KODE='00001'", "CONCAT(NAMA_HARGA,'|',STD_JUAL)"), [Is].EqualTo("HARGA H7|30000"))
    End Sub
    <Test>
    Public Sub KelompokHargaNaikPersenNaikAtauTurunNominalAtauSamaDenganHargaJual()
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('912','00001','TONGSIS','PN-TS','2','UNT',20000,'BC-TS')")
        Dim f = Menu(Of frMKLPHARGA)("M5")
        ' Each case sets direction and basis against the item's 20000: H2 +10% = 22000, H3 +500 =
        ' 20500, H4 −500 = 19500, and H5, unchecked, keeps 20000. Tipe 0 raises and 1 lowers;
        ' Berdasarkan 0 is a percentage and 1 an amount.
        For Each c In {New With {.Kode = "H2", .Cek = True, .Tipe = 0, .Dasar = 0, .Nilai = 10D, .Harga = "22000"},
                       New With {.Kode = "H3", .Cek = True, .Tipe = 0, .Dasar = 1, .Nilai = 500D, .Harga = "20500"},
                       New With {.Kode = "H4", .Cek = True, .Tipe = 1, .Dasar = 1, .Nilai = 500D, .Harga = "19500"},
                       New With {.Kode = "H5", .Cek = False, .Tipe = 0, .Dasar = 0, .Nilai = 0D, .Harga = "20000"}}
            f.cmdTambah.PerformClick()
            f.txtKode.Text = c.Kode
            f.txtNama.Text = "HARGA " & c.Kode
            f.CheckEdit1.Checked = c.Cek
            f.cboTipe.SelectedIndex = c.Tipe
            f.cboBerdasarkan.SelectedIndex = c.Dasar
            f.txtNilai.Value = c.Nilai
            ' Enter in Nilai saves the group with its computed prices.
            App.PressKey(f.txtNilai, Keys.Enter)
            Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='" & c.Kode & "' AND KLP='912' AND KODE='00001'", "STD_JUAL"), [Is].EqualTo(c.Harga), c.Kode)
            App.PressKey(f.txtNama, Keys.Escape)
        Next
        ' A fractional amount on a machine whose culture writes a decimal comma.
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        ' id-ID writes 500.5 as "500,5"; the stored price must still be 20000 + 500.5 = 20500.5,
        ' written with a dot.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            f.cmdTambah.PerformClick()
            f.txtKode.Text = "H6"
            f.txtNama.Text = "HARGA H6"
            f.CheckEdit1.Checked = True
            f.cboTipe.SelectedIndex = 0
            f.cboBerdasarkan.SelectedIndex = 1
            f.txtNilai.Value = 500.5D
            App.PressKey(f.txtNilai, Keys.Enter)
        Finally
            ' The culture is restored in Finally before the assert, so a failing step does not
            ' leave later tests in id-ID.
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
        Assert.That(Nilai("MKLPHARGA", "KODE_HARGA='H6' AND KLP='912' AND KODE='00001'", "STD_JUAL"), [Is].EqualTo("20500.5"))
    End Sub

    <Test>
    Public Sub PerkiraanLevelDuaMenjadikanIndukHeaderDicetakDiubahDanDihapus()
        ' The parent is the first level-1 account by code.
        Dim sInduk As String = Nilai("MPERKIRAAN", "I_LEVEL='1' ORDER BY KODE LIMIT 1", "KODE")
        Dim f = Menu(Of frMPERKIRAAN)("BarButtonItem187")
        f.cmdTambah.PerformClick()
        f.txtKode.Text = "19999901"
        f.txtKet.Text = "KAS PROYEK UJI"
        f.cboLevel.SelectedIndex = 1
        ' A parent that is not a level-1 account must be refused.
        f.txtLevel1.Text = "XXXXXXXX"
        f.cboKeuangan.SelectedIndex = 0
        f.cboSaldoNormal.SelectedIndex = 0
        f.cboSubPerkiraan.SelectedIndex = 1
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Invalid Account Jurnal Level 1"))
        f.txtLevel1.Text = sInduk
        f.cmdSimpan.PerformClick()
        ' Expected TIPE 1, I_LEVEL 2 (combo index 1), LEVEL1 the parent and LEVEL2 the account's
        ' own code.
        Assert.That(Nilai("MPERKIRAAN", "KODE='19999901'", "CONCAT(KET,'|',TIPE,'|',I_LEVEL,'|',LEVEL1,'|',LEVEL2)"), [Is].EqualTo("KAS PROYEK UJI|1|2|" & sInduk & "|19999901"))
        ' Saving a level-2 child must switch its parent's TIPE to 0.
        Assert.That(Nilai("MPERKIRAAN", "KODE='" & sInduk & "'", "TIPE"), [Is].EqualTo("0"), "the parent becomes a header")
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("19999901").And.Contain("KAS PROYEK UJI"))
        ' Accounts keep their name in KET, so txtKet is the field renamed by the round.
        CariUbahHapus(f, f.txtKet, "MPERKIRAAN", "KODE", "KET", "KODE", "19999901", "KAS PROYEK B")
    End Sub
    <Test>
    Public Sub LevelBaruHanyaBolehYangDicentangDanDitolakHapusSelamaDipakai()
        Dim f = Menu(Of frmLevel)("ULevel")
        ' Queued before Tambah because Tambah asks for the new level's name through the input box
        ' and blocks until it is answered.
        JawabInputBox("KASIR")
        f.cmdTambah.PerformClick()
        ' The new level must get 122 rows, none granting add, edit, delete or print.
        Assert.That(CELLULAR.GetFieldCount("MLEVEL", "LVL='KASIR'", "NAMA"), [Is].EqualTo(122), "a row for each menu, master, transaction, report and utility")
        Assert.That(CELLULAR.GetFieldCount("MLEVEL", "LVL='KASIR' AND (TAMBAH=1 OR EDIT=1 OR HAPUS=1 OR CETAK=1)", "NAMA"), [Is].EqualTo(0))
        Dim gv = f.GridView1
        ' The new level is focused so that GridView4 lists its rows.
        gv.FocusedRowHandle = Enumerable.Range(0, gv.RowCount).First(Function(r) gv.GetRowCellValue(r, "LVL").ToString() = "KASIR")
        Dim gm = f.GridView4
        gm.FocusedRowHandle = Enumerable.Range(0, gm.RowCount).First(Function(r) gm.GetRowCellValue(r, "NAMA").ToString() = "M2")
        ' Granting add for M2 alone is saved at once by UpdateCurrentRow; TAMBAH+0 reads the flag
        ' as a number.
        gm.SetRowCellValue(gm.FocusedRowHandle, "TAMBAH", True)
        gm.UpdateCurrentRow()
        Assert.That(Nilai("MLEVEL", "LVL='KASIR' AND NAMA='M2'", "TAMBAH+0"), [Is].EqualTo("1"))

        ' Acting as KASIR: adding units (M2) is allowed, while adding warehouses (M1) is refused
        ' with the message and Simpan stays disabled.
        ModulGlobal.iLevelUser = "KASIR"
        Dim fs = Menu(Of frMSATUAN)("M2")
        fs.cmdTambah.PerformClick()
        Assert.That(fs.cmdSimpan.Enabled, [Is].True, "units may be added")
        Dim fg = Menu(Of frMGUDANG)("M1")
        fg.cmdTambah.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Level untuk User anda tidak mempunyai hak untuk menambah data."))
        Assert.That(fg.cmdSimpan.Enabled, [Is].False, "warehouses may not")
        ' Back to ADMIN before the level is deleted; TutupSesi resets it as well if an assert
        ' above fails.
        ModulGlobal.iLevelUser = "ADMIN"

        ' A login using KASIR must block the delete; removing that login lets the second delete
        ' through.
        CELLULAR.ExecuteSQL("INSERT INTO MLOGIN(UID,NAMA,PASS,LVL) VALUES('KSR','KASIR PAKAI','x','KASIR')")
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Level masih dipakai di master user"))
        CELLULAR.ExecuteSQL("DELETE FROM MLOGIN WHERE UID='KSR'")
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        Assert.That(Ada("MLEVEL", "LVL='KASIR'"), [Is].False)
    End Sub

    <Test>
    Public Sub UserDitambahDitolakTanpaLevelDicetakDiubahDanDihapus()
        Dim f = Menu(Of frmMUser)("UUser")
        f.cmdTambah.PerformClick()
        ' "KS" has two characters, below the minimum of three.
        f.txtUserID.Text = "KS"
        f.txtNama.Text = "KASIR SATU"
        f.PasswordTextBox.Text = "rahasia"
        f.txtLevel.Text = "ADMIN"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("User ID tidak boleh di bawah 3 digit"))
        f.txtUserID.Text = "KASIR1"
        ' A level code that is not in the master is refused.
        f.txtLevel.Text = "TIDAKADA"
        f.cmdSimpan.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Salah pengisian di kolom kode level"))
        f.txtLevel.Text = "ADMIN"
        f.cmdSimpan.PerformClick()
        ' TIPE_USER comes out 1 with no field set for it, and no branch is stored.
        Assert.That(Nilai("MLOGIN", "UID='KASIR1'", "CONCAT(NAMA,'|',PASS,'|',LVL,'|',TIPE_USER,'|',CABANG)"), [Is].EqualTo("KASIR SATU|rahasia|ADMIN|1|"))
        f.cmdCetak.PerformClick()
        Assert.That(Laporan(), [Does].Contain("KASIR1").And.Contain("KASIR SATU"))
        ' The round finds users by UID in the prompt.
        CariUbahHapus(f, f.txtNama, "MLOGIN", "UID", "NAMA", "UID", "KASIR1", "KASIR PERTAMA")
    End Sub
    <Test>
    Public Sub GudangUserSemuaGudangMenggantikanYangLainDanTipeBayarnyaDisembunyikan()
        CELLULAR.ExecuteSQL("INSERT INTO MLOGIN(UID,NAMA,PASS,LVL,POPUP_HP,HARGA_HISTORIS_SN,TIPE_USER) VALUES('GDUSER','USER GUDANG','x','ADMIN',0,0,0)")
        CELLULAR.ExecuteSQL("INSERT INTO MGUDANG(KODE,NAMA,TIPE) VALUES('GW1','GUDANG USER','0')")
        CELLULAR.ExecuteSQL("INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('TBU','KAS USER','1')")
        ' The list of a user's warehouses is open while MSYSTEM.MLOGIN_GD is 0.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MLOGIN_GD=0")
        Dim f = Menu(Of frmMUser)("UUser")
        ' Turned on again right after the window opened, so only the window's opening saw it at 0.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MLOGIN_GD=1")
        Cari(Sub() App.Click(f.cmdTabel), "UID", "GDUSER")
        f.cmdUbah.PerformClick()
        ' The first backstage tab holds the user's warehouses.
        f.BackstageViewTabItem1.Selected = True
        Cari(Sub() App.PressKey(f.txtGD, Keys.F1), "KODE", "GW1")
        ' SimpleButton3 adds the warehouse chosen in txtGD.
        f.SimpleButton3.PerformClick()
        Assert.That(Nilai("MLOGIN_GD", "UID='GDUSER'", "GROUP_CONCAT(GD)"), [Is].EqualTo("GW1"))
        ' Adding SG must replace GW1, leaving a single row named "#SEMUA GUDANG#".
        Cari(Sub() App.PressKey(f.txtGD, Keys.F1), "KODE", "SG")
        f.SimpleButton3.PerformClick()
        Assert.That(Nilai("MLOGIN_GD", "UID='GDUSER'", "GROUP_CONCAT(CONCAT(GD,'|',NAMA))"), [Is].EqualTo("SG|#SEMUA GUDANG#"), "all warehouses replace the others")
        ' Adding a single warehouse after SG must be refused.
        Cari(Sub() App.PressKey(f.txtGD, Keys.F1), "KODE", "GW1")
        f.SimpleButton3.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa simpan, karena sudah ada #SEMUA GUDANG#."))
        f.BackstageViewTabItem2.Selected = True
        ' The payment-type field's first button opens its prompt; SimpleButton1 adds the chosen
        ' type.
        Cari(Sub() f.txtTipeBayar.PerformClick(f.txtTipeBayar.Properties.Buttons(0)), "KODE", "TBU")
        f.SimpleButton1.PerformClick()
        Assert.That(Nilai("MLOGIN_TIPEBAYAR", "UID='GDUSER'", "CONCAT(KODE,'|',NAMA)"), [Is].EqualTo("TBU|KAS USER"))
    End Sub

    <Test>
    Public Sub BarcodeBarangDicentangDanDicetakSebanyakQtyCetak()
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('903','00001','CASING','PN-CAS','2','UNT',25000,'BC-CAS')")
        Dim f = Menu(Of FormMBarcode)("M13")
        ' Typing the group and item codes fills the item name.
        f.txtKlpBarang.Text = "903"
        f.txtKodeBarang.Text = "00001"
        Assert.That(f.txtNamaBarang.Text, [Is].EqualTo("CASING"))
        ' SimpleButton3 marks the item (CENTANG); +0 reads the flag as a number, and the grid must
        ' hold only that item.
        f.SimpleButton3.PerformClick()
        Assert.That(Nilai("MBARANG", "KLP='903' AND KODE='00001'", "CENTANG+0"), [Is].EqualTo("1"))
        Dim gv = f.GridView1
        Assert.That(gv.RowCount, [Is].EqualTo(1), "only the chosen item")
        gv.FocusedRowHandle = 0
        ' The copy count typed in the grid is saved at once.
        gv.SetRowCellValue(0, "QTY_CETAK", 3)
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MBARANG", "KLP='903' AND KODE='00001'", "QTY_CETAK"), [Is].EqualTo("3"))
        Dim bPopUp As Boolean = False
        ' The print dialog is answered by closing it, and bPopUp records that it opened.
        dlg.OnDialog(Of FormPopUpCetakBarcode)(Sub(p)
                                                   bPopUp = True
                                                   p.Close()
                                               End Sub)
        f.SimpleButton1.PerformClick()
        Assert.That(bPopUp, [Is].True, "the barcode print dialog opens")
        ' LBARCODE gets one row per copy: QTY_CETAK 3 gives 3 labels at the price 25000.
        Assert.That(CELLULAR.GetFieldCount("LBARCODE", "BARCODE='BC-CAS' AND HARGA=25000", "NAMA"), [Is].EqualTo(3), "one label for each copy")
    End Sub

    <Test>
    Public Sub BarcodeBerurutanDibuatDariPrefiksDanDicetak()
        Dim f = Menu(Of FormMBarcode2)("BarButtonItem233")
        f.txtPrefiks.Text = "VC"
        ' Digit choice at index 2 pads the numbers to three places: 8 to 10 give VC008, VC009 and
        ' VC010.
        f.cboDigit.SelectedIndex = 2
        f.txtDari.Value = 8
        f.txtSampai.Value = 10
        f.txtHarga.Value = 10000
        ' Without an item name the numbers are refused and none are made.
        f.SimpleButton3.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Nama Barang tidak boleh kosong."))
        f.txtNama.Text = "VOUCHER"
        f.SimpleButton3.PerformClick()
        Assert.That(CELLULAR.GetDataSet("MBARCODE2", "SELECT BARCODE FROM MBARCODE2 WHERE NAMA='VOUCHER' ORDER BY BARCODE").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()),
                    [Is].EqualTo({"VC008", "VC009", "VC010"}))
        ' The print dialog is closed as soon as it shows.
        dlg.OnDialog(Of FormPopUpCetakBarcode)(Sub(p) p.Close())
        f.SimpleButton1.PerformClick()
        ' One label for each of the three numbers.
        Assert.That(CELLULAR.GetFieldCount("LBARCODE", "BARCODE LIKE 'VC0%' AND HARGA=10000", "NAMA"), [Is].EqualTo(3))
    End Sub
    ''' <summary>
    ''' Clicks the button of the focused row's cell that shows the repository item, as the user
    ''' does: the cell takes the focus, its editor opens and its button is pressed.
    ''' </summary>
    Private Shared Sub KlikTombolSel(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal rep As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
        ' The column is found by its repository item rather than by name; First throws if no
        ' column uses rep.
        gv.FocusedColumn = gv.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).First(Function(c) c.ColumnEdit Is rep)
        ' BeginEdit through the DataGridView among the grid control's children opens the cell's
        ' editor, and DoEvents lets it be created before ActiveEditor is read.
        gv.GridControl.Controls.OfType(Of DataGridView).First().BeginEdit(True)
        Application.DoEvents()
        Dim be = DirectCast(gv.ActiveEditor, DevExpress.XtraEditors.ButtonEdit)
        ' The editor's first button is pressed, and DoEvents then runs the messages the click
        ' posted before returning to the test.
        be.PerformClick(be.Properties.Buttons(0))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Types the path into the next file dialog's name box and presses its Save or Open button.
    ''' </summary>
    Friend Shared Sub JawabFileDialog(ByVal sPath As String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The file dialog is found as a visible form whose type name
                               ' contains "CommonDialog"; until then each tick returns and polls
                               ' again.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().FullName.Contains("CommonDialog"))
                               If f Is Nothing Then Return
                               t.Stop()
                               ' Semua flattens the nested controls, because the name box and
                               ' buttons may sit below other controls.
                               Dim ctls = Semua(f).ToList()
                               ' The name box is the editable combo; a DropDownList combo cannot
                               ' take typed text.
                               ctls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = sPath
                               ' The button is matched by its text without the ampersand,
                               ' upper-cased, so the same helper answers save and open dialogs.
                               Dim b = ctls.OfType(Of Button).First(Function(x) {"SAVE", "OPEN"}.Contains(x.Text.Replace("&", "").ToUpper()))
                               f.BeginInvoke(New Action(AddressOf b.PerformClick))
                           End Sub
        t.Start()
    End Sub

    Private Shared Function Semua(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth first: each child is followed by its own descendants. A form with panel P holding
        ' button B yields P, then B; a control without children yields nothing.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Semua(x)))
    End Function

    ''' <summary>Clicks the focused row's cell that shows the repository item.</summary>
    Private Shared Sub KlikSel(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal rep As DevExpress.XtraEditors.Repository.RepositoryItem)
        ' Like KlikTombolSel, the column is found by its repository item and the editor opened.
        gv.FocusedColumn = gv.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).First(Function(c) c.ColumnEdit Is rep)
        gv.GridControl.Controls.OfType(Of DataGridView).First().BeginEdit(True)
        Application.DoEvents()
        ' The editor itself is clicked instead of one of its buttons.
        App.Click(gv.ActiveEditor)
    End Sub

    ''' <summary>Focuses the grid row whose column holds the value.</summary>
    Private Shared Function Baris(ByVal gv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal sKolom As String, ByVal sNilai As String) As Integer
        ' First throws when no row holds the value, failing the test. The handle is returned so
        ' that callers can pass it straight to SetRowCellValue.
        gv.FocusedRowHandle = Enumerable.Range(0, gv.RowCount).First(Function(r) gv.GetRowCellValue(r, sKolom).ToString() = sNilai)
        Return gv.FocusedRowHandle
    End Function

    <Test>
    Public Sub HargaBarangDiubahDiGridDanDaftarHargaKelompoknyaDicetak()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('904','AKS.904.','AKSESORIS','UNT',2,'2')")
        ' A second item in another group is seeded so that the report's filter is checked as well.
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('904','00001','HEADSET','PN-HS','2','UNT',50000,'BC-HS'),('902','00002','KABEL DATA','PN-KD','2','UNT',15000,'BC-KD')")
        Dim f = Menu(Of frmProsesBarang)("L7")
        f.txtKlpBarang.Text = "904"
        ' SimpleButton1 loads the items of the typed group.
        f.SimpleButton1.PerformClick()
        Dim gv = f.GridView6
        Assert.That(gv.RowCount, [Is].EqualTo(1), "the group's items only")
        ' The new price is saved as soon as the row is posted.
        gv.SetRowCellValue(Baris(gv, "KODE", "00001"), "HJUAL", 55000)
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MBARANG", "KLP='904' AND KODE='00001'", "HJUAL"), [Is].EqualTo("55000"))
        f.SimpleButton2.PerformClick()
        Dim sLaporan As String = Laporan()
        ' The report names the group in its header and prints the price with a thousands
        ' separator: 55,000.
        Assert.That(sLaporan, [Does].Contain("Kel. Barang : AKSESORIS").And.Contain("HEADSET").And.Contain("55,000"))
        Assert.That(sLaporan, [Does].Not.Contain("KABEL DATA"), "another group's item")
    End Sub

    <Test>
    Public Sub DaftarHargaKelompokMemuatKelompokSeawalanYangDitampilkanGrid()
        ' 922's initial AKS.921.1. begins with 921's AKS.921., so both groups count as one family.
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('921','AKS.921.','AKSESORIS','UNT',2,'2'),('922','AKS.921.1.','AKSESORIS MOBIL','UNT',2,'2')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('921','00001','CHARGER HP','PN-CHH','2','UNT',40000,'BC-CHH'),('922','00001','HOLDER MOBIL','PN-HM','2','UNT',30000,'BC-HM')")
        Dim f = Menu(Of frmProsesBarang)("L7")
        f.txtKlpBarang.Text = "921"
        f.SimpleButton1.PerformClick()
        ' Loading 921 must also list 922's item, because 922's initial starts with 921's.
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(2), "the group and the one whose initial begins with its own")
        f.SimpleButton2.PerformClick()
        Assert.That(Laporan(), [Does].Contain("CHARGER HP").And.Contain("HOLDER MOBIL"), "the items that the grid shows")
    End Sub

    <Test>
    Public Sub DaftarHargaDariSatuPNMemuatBarangPNItu()
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('923','00001','SPEAKER MINI','PN-923SP','2','UNT',60000,'BC-923SP')")
        Dim f = Menu(Of frmProsesBarang)("L7")
        f.txtPN_d.Text = "PN-923SP"
        f.SimpleButton1.PerformClick()
        ' Only the start P/N is given, so the range is that one P/N.
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(1), "an empty end P/N ends the range at the start")
        f.SimpleButton2.PerformClick()
        Assert.That(Laporan(), [Does].Contain("SPEAKER MINI"))
    End Sub

    <Test>
    Public Sub PelangganDiubahDanDihapusDariDaftarnya()
        ' Both customer names contain SINAR, and C802 has a sale.
        CELLULAR.ExecuteSQL("INSERT INTO MPELANGGAN(KODE,NAMA,KLP,TELP) VALUES('C801','UD SINAR JAYA','P01','111'),('C802','UD SINAR TERANG','P01','222')")
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA(NO_FAKTUR,PELANGGAN,TGL,NETTO) VALUES('FJ-C802','C802',CURDATE(),1000)")
        Dim f = Menu(Of frmProsesPelanggan)("L19")
        ' Setting the search text filters the grid with no button pressed.
        f.txtCari.Text = "SINAR"
        Dim gv = f.GridView6
        Assert.That(gv.RowCount, [Is].EqualTo(2), "the customers whose name holds the search")
        ' The phone edit is saved when the row is posted.
        gv.SetRowCellValue(Baris(gv, "KODE", "C801"), "TELP", "0811-999")
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MPELANGGAN", "KODE='C801'", "TELP"), [Is].EqualTo("0811-999"))
        Baris(gv, "KODE", "C802")
        dlg.Answer(DialogResult.Yes)
        ' Yes is queued before the row's delete button is pressed, and the sale still blocks the
        ' delete.
        KlikTombolSel(gv, f.repDelete)
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi."))
        Baris(gv, "KODE", "C801")
        dlg.Answer(DialogResult.Yes)
        KlikTombolSel(gv, f.repDelete)
        Assert.That(Ada("MPELANGGAN", "KODE='C801'"), [Is].False)
        ' The grid is refreshed down to the one customer left.
        Assert.That(gv.RowCount, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub SupplierDiubahDanDihapusDariDaftarnya()
        ' Same steps as for customers; a purchase blocks S802.
        CELLULAR.ExecuteSQL("INSERT INTO MSUPPLIER(KODE,NAMA,KLP,TELP) VALUES('S801','CV GADGET ABADI','S01','333'),('S802','CV GADGET BARU','S01','444')")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA(NO_FAKTUR,SUPP,TGL,NETTO) VALUES('FB-S802','S802',CURDATE(),1000)")
        Dim f = Menu(Of frmProsesSupplier)("BarButtonItem103")
        f.txtCari.Text = "GADGET"
        Dim gv = f.GridView6
        Assert.That(gv.RowCount, [Is].EqualTo(2))
        ' The term edit is saved when the row is posted.
        gv.SetRowCellValue(Baris(gv, "KODE", "S801"), "TERM", 45)
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MSUPPLIER", "KODE='S801'", "TERM"), [Is].EqualTo("45"))
        Baris(gv, "KODE", "S802")
        dlg.Answer(DialogResult.Yes)
        KlikTombolSel(gv, f.repDelete)
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa hapus karena supplier sudah digunakan di transaksi."))
        Baris(gv, "KODE", "S801")
        dlg.Answer(DialogResult.Yes)
        KlikTombolSel(gv, f.repDelete)
        Assert.That(Ada("MSUPPLIER", "KODE='S801'"), [Is].False)
    End Sub
    <Test>
    Public Sub BarcodeKosongDiisiKelompokDanKodeBarang()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('907','AKS.907.','TEMPERED GLASS','UNT',2,'2')")
        ' 00001 has no barcode and 00002 has one.
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BARCODE) VALUES('907','00001','TG SAMSUNG','PN-TG1','2','UNT',''),('907','00002','TG OPPO','PN-TG2','2','UNT','8991234')")
        ' Queued before Menu opens the window: it picks index 0, group 907, ticks CheckEdit1 and
        ' runs SimpleButton2.
        dlg.OnDialog(Of frmProsesBarcodeMasterBarang)(Sub(f)
                                                          f.ImageComboBoxEdit1.SelectedIndex = 0
                                                          f.txtKelBrg.Text = "907"
                                                          f.CheckEdit1.Checked = True
                                                          f.SimpleButton2.PerformClick()
                                                      End Sub)
        Menu(Of frmProsesBarcodeMasterBarang)("BarButtonItem157")
        Assert.That(dlg.LastMessage, [Is].EqualTo("Proses selesai."))
        ' The empty barcode is filled from group and code: 907 & 00001 = 90700001.
        Assert.That(Nilai("MBARANG", "KLP='907' AND KODE='00001'", "BARCODE"), [Is].EqualTo("90700001"))
        Assert.That(Nilai("MBARANG", "KLP='907' AND KODE='00002'", "BARCODE"), [Is].EqualTo("8991234"), "a barcode already set stays")
    End Sub

    <Test>
    Public Sub GantiKelompokMemindahkanBarangBesertaStockDanTransaksinya()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('905','HP.905.','HP LAMA','UNT',2,'2'),('906','HP.906.','HP BARU','UNT',2,'2')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN) VALUES('905','00001','POWERBANK','PN-PB','2','UNT'),('906','00001','ADAPTOR','PN-AD','2','UNT')")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA(NO_FAKTUR,SUPP,TGL,NETTO) VALUES('FB-PB','S01',CURDATE(),400000)")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,NAMA,GD,TRACKING,QTY,HARGA) VALUES('FB-PB','905','00001','POWERBANK','G9','2',4,100000)")
        ' The stored procedure is called for '00' and the item, so G9 holds a stock row of 4
        ' before the move.
        CELLULAR.ExecuteSQL("CALL sp_HitungStock('00','905','00001')")
        dlg.OnDialog(Of frmGantiKlpBarang)(Sub(f)
                                               f.SimpleButton2.PerformClick()
                                               ' SimpleButton2 before an item is chosen must be
                                               ' refused.
                                               Assert.That(dlg.LastMessage, [Is].EqualTo("Cari barang yang ingin diganti kelompoknya dahulu"))
                                               f.txtKlpBarang.Text = "905"
                                               f.txtKodeBarang.Text = "00001"
                                               Assert.That(f.txtNamaBarang.Text, [Is].EqualTo("POWERBANK"))
                                               ' 999 is not a group in the master, so the move is
                                               ' refused.
                                               f.txtKlpGanti.Text = "999"
                                               f.SimpleButton2.PerformClick()
                                               Assert.That(dlg.LastMessage, [Is].EqualTo("Cari Kelompok ganti dahulu"), "a group that is not in the master")
                                               f.txtKlpGanti.Text = "906"
                                               ' 00001 in group 906 is taken, so the next free code
                                               ' proposed is 00002.
                                               Assert.That(f.txtKodeGanti.Text, [Is].EqualTo("00002"), "the next free code in the new group")
                                               f.SimpleButton2.PerformClick()
                                               ' Closing the window lets the Menu call return to
                                               ' the asserts.
                                               f.Close()
                                           End Sub)
        Menu(Of frmGantiKlpBarang)("BarButtonItem184")
        Assert.That(dlg.LastMessage, [Is].EqualTo("Kelompok Barang berhasil diganti."))
        Assert.That(Ada("MBARANG", "KLP='905' AND KODE='00001'"), [Is].False)
        Assert.That(Nilai("MBARANG", "KLP='906' AND KODE='00002'", "NAMA"), [Is].EqualTo("POWERBANK"))
        ' The stock moves with the item: G9 holds 4 under 906/00002, and no row is left under the
        ' old code.
        Assert.That(Nilai("MGUDANGDETIL", "KLP='906' AND KODE='00002' AND GD='G9'", "STOCK"), [Is].EqualTo("4"), "the stock is counted again under the new code")
        Assert.That(Ada("MGUDANGDETIL", "KLP='905' AND KODE='00001'"), [Is].False)
        ' The purchase line follows as well: 906 & 00002 = "90600002".
        Assert.That(Nilai("TBELIB", "NO_FAKTUR='FB-PB'", "CONCAT(KLP,KODE)"), [Is].EqualTo("90600002"))
    End Sub
    <Test>
    Public Sub NilaiBonusKelompokBarangDiisiDiGrid()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('908','VC.908.','VOUCHER PULSA','UNT',2,'2')")
        Dim f = Menu(Of frmNilaiBonusKelBarang)("BarButtonItem137")
        Dim gv = f.GridView6
        ' The bonus is saved when the row is posted.
        gv.SetRowCellValue(Baris(gv, "KODE", "908"), "NILAI_BONUS", 2500)
        gv.UpdateCurrentRow()
        Assert.That(Nilai("MKLPBARANG", "KODE='908'", "CONCAT(NILAI_BONUS,'|',NAMA)"), [Is].EqualTo("2500|VOUCHER PULSA"), "the bonus is saved and the group keeps its own name")
    End Sub

    <Test>
    Public Sub DataBarangKelompokDieksporKeExcel()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('909','SP.909.','SPAREPART','UNT',2,'2')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('909','00001','LCD A10','PN-LCD','2','UNT',350000,'BC-LCD')")
        Dim f = Menu(Of frmDataMasterBarangkeExcel)("BarButtonItem226")
        f.txtKlpBarang.Text = "909"
        f.SimpleButton1.PerformClick()
        Assert.That(f.GridView6.RowCount, [Is].EqualTo(1))
        ' A Guid in the name makes each run's file unique in the temp folder.
        Dim sFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "barang-" & Guid.NewGuid().ToString("N") & ".xls")
        ' Queued before the export button, which blocks on the save dialog.
        JawabFileDialog(sFile)
        f.SimpleButton3.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Berhasil Export ke Excel..."))
        Using fs As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(fs).GetSheetAt(0)
            ' NPOI's HSSFWorkbook reads the .xls, and each row's cells are joined with "|".
            ' LastRowNum is a zero-based index, so adding one gives the row count.
            Dim baris = Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(r) String.Join("|", sheet.GetRow(r).Cells.Select(Function(c) c.ToString()))).ToList()
            Assert.That(baris, Has.Some.Contains("LCD A10").And.Some.Contains("BC-LCD"))
        End Using
        ' The file is removed once read.
        IO.File.Delete(sFile)
    End Sub

    <Test>
    Public Sub UploadBarangMenolakTanpaFileDanKelompok()
        Dim fb = Menu(Of frMBARANG)("M4")
        ' SimpleButton6 on the item form opens the upload window, and WaitFor polls until it
        ' appears.
        fb.SimpleButton6.PerformClick()
        Dim f = App.WaitFor(Function() App.FindForm(Of frmUploadDataBarang)(), "the upload window")
        f.SimpleButton1.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Pilih Path Excel dahulu.."))
        ' With a path but no group, the second check must stop the upload.
        f.txtBarang.Text = "/tmp/barang.xls"
        f.SimpleButton1.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Pilih Kelompok Barang Dengan SN dahulu.."))
    End Sub

    <Test>
    Public Sub TabelTransaksiMengumpulkanPembelianDanPenjualanBulanIniDanDicetak()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MPELANGGAN(KODE,NAMA,KLP) VALUES('C700','PT PELANGGAN TABEL','P01')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSUPPLIER(KODE,NAMA,KLP) VALUES('S700','PT PEMASOK TABEL','S01')")
        ' One sale of 150000 and one purchase of 90000, both dated today on branch '00'.
        CELLULAR.ExecuteSQL("INSERT INTO TJUALA(NO_FAKTUR,PELANGGAN,TGL,JTGL,NETTO,CABANG) VALUES('FJ-T700',  'C700',CURDATE(),CURDATE(),150000,'00')")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA(NO_FAKTUR,SUPP,TGL,JTGL,NETTO,CABANG) VALUES('FB-T700','S700',CURDATE(),CURDATE(),90000,'00')")
        Dim f = Menu(Of frmTabelTransaksi)("BarButtonItem68")
        ' SimpleButton1 fills the grid with the month's transactions.
        f.SimpleButton1.PerformClick()
        Dim dt = DirectCast(f.grdGrid.DataSource, DataTable)
        ' A sale row names the customer in RELASI; a purchase row is tagged PEMBELIAN in TIPE.
        Assert.That(dt.Select("BUKTI='FJ-T700'")(0)("RELASI"), [Is].EqualTo("PT PELANGGAN TABEL"))
        Assert.That(dt.Select("BUKTI='FB-T700'")(0)("TIPE"), [Is].EqualTo("PEMBELIAN"))
        f.SimpleButton2.PerformClick()
        Dim sLaporan As String = Laporan()
        ' The printed list carries the sale, the supplier's name and the amount with a thousands
        ' separator.
        Assert.That(sLaporan, [Does].Contain("FJ-T700").And.Contain("PT PEMASOK TABEL").And.Contain("PENJUALAN").And.Contain("150,000"))
    End Sub

    <Test>
    Public Sub PelangganDipilihkanUntukUserDanDilepas()
        CELLULAR.ExecuteSQL("INSERT INTO MLOGIN(UID,NAMA,PASS,LVL) VALUES('SALES1','SALES SATU','x','ADMIN')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPPELANGGAN(KODE,INISIAL,NAMA,SUB_INDEX) VALUES('P01','UMUM.','UMUM',2)")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MPELANGGAN(KODE,NAMA,KLP,AL1) VALUES('C601','TOKO SATU','P01','A'),('C602','TOKO DUA','P01','B')")
        Dim f = Menu(Of frmPelangganPerUser)("BarButtonItem244")
        ' Without a chosen user the button must stop with the prompt text.
        f.SimpleButton3.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("- Pilih User -"), "a user is chosen first")
        ' The user is chosen by the index of "SALES1" in the combo's items.
        f.cboUID.SelectedIndex = f.cboUID.Properties.Items.IndexOf("SALES1")
        ' The input window's SimpleButton1 and SimpleButton4 are pressed in turn.
        dlg.OnDialog(Of frmPelangganPerUserInput)(Sub(p)
                                                      p.SimpleButton1.PerformClick()
                                                      p.SimpleButton4.PerformClick()
                                                  End Sub)
        f.SimpleButton3.PerformClick()
        ' The user must get one row for every customer whose group exists in MKLPPELANGGAN, the
        ' inner join's count.
        Assert.That(CELLULAR.GetFieldCount("MLOGIN_CUST", "UID='SALES1'", "PELANGGAN"), [Is].EqualTo(CELLULAR.GetFieldCount("MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE", "", "A.KODE")))
        Dim gv = f.GridView1
        ' C602 is removed through its row's delete cell, and C601 must stay.
        Baris(gv, "PELANGGAN", "C602")
        dlg.Answer(DialogResult.Yes)
        KlikSel(gv, f.repDelete)
        Assert.That(Ada("MLOGIN_CUST", "UID='SALES1' AND PELANGGAN='C602'"), [Is].False)
        Assert.That(Ada("MLOGIN_CUST", "UID='SALES1' AND PELANGGAN='C601'"), [Is].True)
    End Sub

    <Test>
    Public Sub AkunPelangganDanGudangDisetelDariSettingAkunMaster()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MPELANGGAN(KODE,NAMA,KLP) VALUES('C501','TOKO AKUN','P01'),('C502','TOKO LAIN','P01')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MGUDANG(KODE,NAMA) VALUES('GA','GUDANG AKUN')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSUBPERKIRAAN(KODE,NAMA) VALUES('SA1','CABANG UTARA')")
        Dim f = Menu(Of frmSettingAkunMaster)("BarButtonItem209")
        ' The fourth backstage tab lists customers.
        f.BackstageViewTabItem4.Selected = True
        Dim gv = f.GridView4
        Baris(gv, "KODE", "C501")
        ' The dialog must open on the focused customer; SimpleButton3 and then SimpleButton1 set
        ' the accounts asserted below.
        dlg.OnDialog(Of setingAkunPelanggan)(Sub(p)
                                                 Assert.That(p.txtKode.Text, [Is].EqualTo("C501"))
                                                 p.SimpleButton3.PerformClick()
                                                 p.SimpleButton1.PerformClick()
                                             End Sub)
        KlikSel(gv, f.repEditPelanggan)
        Assert.That(Nilai("MPELANGGAN", "KODE='C501'", "CONCAT(AC_PIUTANG,'|',AC_UANGMUKA,'|',AC_DISCOUNT)"), [Is].EqualTo("13010000|34000000|57040000"))
        ' IFNULL turns a NULL account into text, so the assert can compare it.
        Assert.That(Nilai("MPELANGGAN", "KODE='C502'", "IFNULL(AC_PIUTANG,'')"), [Is].EqualTo(""), "another customer keeps its accounts")
        ' The tab's own data shows the new account without being reloaded by the test.
        Assert.That(DirectCast(f.GridControl4.DataSource, DataTable).Select("KODE='C501'")(0)("AC_PIUTANG"), [Is].EqualTo("13010000"), "the list shows the new accounts")

        f.BackstageViewTabItem1.Selected = True
        Baris(f.GridView1, "KODE", "GA")
        ' Typing SA1 fills its name, and the warehouse saves it in SUB_PERKIRAAN.
        dlg.OnDialog(Of setingAkunGudangvb)(Sub(p)
                                                p.txtAccount2.Text = "SA1"
                                                Assert.That(p.txtNamaAccount2.Text, [Is].EqualTo("CABANG UTARA"))
                                                p.SimpleButton1.PerformClick()
                                            End Sub)
        KlikSel(f.GridView1, f.repEditGudang)
        Assert.That(Nilai("MGUDANG", "KODE='GA'", "SUB_PERKIRAAN"), [Is].EqualTo("SA1"))
    End Sub

    <Test>
    Public Sub AkunSupplierTipeBayarDanKelompokBarangDisetelDariSettingAkunMaster()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSUPPLIER(KODE,NAMA,KLP) VALUES('S501','PT AKUN SATU','S01'),('S502','PT AKUN DUA','S01')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MTIPEBAYAR(KODE,NAMA) VALUES('TB5','BANK AKUN'),('TB6','BANK LAIN')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSUBPERKIRAAN(KODE,NAMA) VALUES('SA5','CABANG SELATAN')")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('911','HP.911.','HP AKUN','UNT',2,'1')")
        Dim f = Menu(Of frmSettingAkunMaster)("BarButtonItem209")
        f.BackstageViewTabItem3.Selected = True
        ' SimpleButton5 opens the supplier dialog on "#ALL" rather than on one supplier.
        dlg.OnDialog(Of setingAkunSupplier)(Sub(p)
                                                Assert.That(p.txtKode.Text, [Is].EqualTo("#ALL"))
                                                p.SimpleButton3.PerformClick()
                                                p.SimpleButton1.PerformClick()
                                            End Sub)
        App.Click(f.SimpleButton5)
        ' CONCAT gives NULL when any account is NULL, and IFNULL turns that into text that differs
        ' from the expected one, so a supplier missing any account is counted. A count of 0 means
        ' every supplier has all three asserted accounts.
        Assert.That(CELLULAR.GetFieldCount("MSUPPLIER", "IFNULL(CONCAT(AC_HUTANG,'|',AC_UANGMUKA,'|',AC_DISCOUNT),'')<>'32010000|16010000|63000000'", "KODE"), [Is].EqualTo(0), "every supplier takes the default accounts")

        f.BackstageViewTabItem5.Selected = True
        Baris(f.GridView5, "KODE", "TB5")
        dlg.OnDialog(Of setingAkunTipeBayar)(Sub(p)
                                                 p.SimpleButton3.PerformClick()
                                                 ' Cari can run inside the dialog's handler: the
                                                 ' account field's first button opens the prompt, and
                                                 ' SA5 is chosen from it.
                                                 Cari(Sub() p.txtAccount2.PerformClick(p.txtAccount2.Properties.Buttons(0)), "KODE", "SA5")
                                                 Assert.That(p.txtNamaAccount2.Text, [Is].EqualTo("CABANG SELATAN"))
                                                 p.SimpleButton1.PerformClick()
                                             End Sub)
        KlikSel(f.GridView5, f.repEditTipeBayar)
        ' TB5 gets both its cash account and the sub-account, and TB6 stays unset.
        Assert.That(Nilai("MTIPEBAYAR", "KODE='TB5'", "CONCAT(AC_KAS,'|',SUB_PERKIRAAN)"), [Is].EqualTo("12999700|SA5"))
        Assert.That(Nilai("MTIPEBAYAR", "KODE='TB6'", "IFNULL(AC_KAS,'')"), [Is].EqualTo(""), "another payment type keeps its accounts")

        f.BackstageViewTabItem2.Selected = True
        Baris(f.GridView2, "KODE", "911")
        dlg.OnDialog(Of setingAkunKelBarang)(Sub(p)
                                                 Assert.That(p.txtKode.Text, [Is].EqualTo("911"))
                                                 ' Both accounts are typed directly rather than
                                                 ' chosen from a prompt.
                                                 p.txtAccount1.Text = "14010000"
                                                 p.txtAccount2.Text = "41010000"
                                                 p.SimpleButton1.PerformClick()
                                             End Sub)
        KlikSel(f.GridView2, f.repEditKelBarang)
        Assert.That(Nilai("MKLPBARANG", "KODE='911'", "CONCAT(AC_PERSEDIAAN,'|',AC_PENJUALAN)"), [Is].EqualTo("14010000|41010000"))
    End Sub

    <Test>
    Public Sub MasterDitolakHapusSelamaDipakai()
        ' The store code is the branch of the seeded warehouse and salesman.
        Dim sToko As String = ModulGlobal.sToko
        ' Each master is seeded together with a row that uses it: a unit by an item, a warehouse
        ' by a purchase line, a sub-account by a warehouse, a salesman and a price group by a
        ' customer, and a payment type by a payment.
        CELLULAR.ExecuteSQL("INSERT INTO MSATUAN(KODE,NAMA) VALUES('SU8','SATUAN PAKAI')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,SATUAN) VALUES('988','00001','BARANG PAKAI','PN-988','SU8')")
        CELLULAR.ExecuteSQL("INSERT INTO MGUDANG(KODE,NAMA,CABANG,TIPE,SUB_PERKIRAAN) VALUES('GU8','GUDANG PAKAI','" & sToko & "','0','SA8')")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,NAMA,GD,QTY) VALUES('FB-GU8','988','00001','BARANG PAKAI','GU8',1)")
        CELLULAR.ExecuteSQL("INSERT INTO MSUBPERKIRAAN(KODE,NAMA) VALUES('SA8','SUB PAKAI')")
        CELLULAR.ExecuteSQL("INSERT INTO MSALESMAN(KODE,NAMA,CABANG) VALUES('SL8','SALES PAKAI','" & sToko & "')")
        CELLULAR.ExecuteSQL("INSERT INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE) VALUES('H8','HARGA PAKAI','988','00001')")
        CELLULAR.ExecuteSQL("INSERT INTO MPELANGGAN(KODE,NAMA,KLP,SALESMAN,KLP_HARGA) VALUES('C888','PELANGGAN PAKAI','P01','SL8','H8')")
        CELLULAR.ExecuteSQL("INSERT INTO MTIPEBAYAR(KODE,NAMA,TIPE) VALUES('TB8','BAYAR PAKAI','1')")
        CELLULAR.ExecuteSQL("INSERT INTO TPEMBAYARANB(VOUCHER,TIPE_BAYAR,BAYAR) VALUES('PV-TB8','TB8',1000)")
        ' Each case gives the menu item, prompt column, code, table, key and the refusal expected;
        ' every form opens fresh from the menu.
        For Each c In {New With {.Menu = "M2", .Kolom = "KODE", .Kode = "SU8", .Tabel = "MSATUAN", .Kunci = "KODE", .Pesan = "Tidak bisa hapus karena satuan sudah digunakan."},
                       New With {.Menu = "M1", .Kolom = "KODE", .Kode = "GU8", .Tabel = "MGUDANG", .Kunci = "KODE", .Pesan = "Tidak bisa hapus karena gudang sudah digunakan di transaksi."},
                       New With {.Menu = "BarButtonItem210", .Kolom = "KODE", .Kode = "SA8", .Tabel = "MSUBPERKIRAAN", .Kunci = "KODE", .Pesan = "Tidak bisa hapus karena sub perkiraan sudah digunakan di master gudang."},
                       New With {.Menu = "M8", .Kolom = "KODE", .Kode = "SL8", .Tabel = "MSALESMAN", .Kunci = "KODE", .Pesan = "Tidak bisa hapus karena salesman sudah digunakan di master pelanggan."},
                       New With {.Menu = "M5", .Kolom = "KODE_HARGA", .Kode = "H8", .Tabel = "MKLPHARGA", .Kunci = "KODE_HARGA", .Pesan = "Tidak bisa hapus karena kelompok harga sudah digunakan."},
                       New With {.Menu = "M11", .Kolom = "KODE", .Kode = "TB8", .Tabel = "MTIPEBAYAR", .Kunci = "KODE", .Pesan = "Tidak bisa hapus karena sudah digunakan di transaksi."}}
            ' Menu(Of Form) is enough because CariLaluHapus finds the buttons by name.
            CariLaluHapus(Menu(Of Form)(c.Menu), c.Kolom, c.Kode)
            Assert.That(dlg.LastMessage, [Is].EqualTo(c.Pesan), c.Tabel)
            ' The row must still be there after the refusal.
            Assert.That(Ada(c.Tabel, c.Kunci & "='" & c.Kode & "'"), [Is].True, c.Tabel)
        Next
    End Sub

    <Test>
    Public Sub BlacklistPelangganDitambahSekaliDariPromptDanDihapus()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MPELANGGAN(KODE,NAMA,KLP) VALUES('C999','PENGUTANG NAKAL','P01')")
        CELLULAR.ExecuteSQL("INSERT INTO MBLACKLIST(KODE,NAMA,JFORM) VALUES('C998','PENGUTANG LAIN','1')")
        Dim f = Menu(Of frmBlacklist)("M14")
        ' SimpleButton4 opens the customer prompt, and choosing C999 lists it with JFORM 1.
        Cari(Sub() App.Click(f.SimpleButton4), "KODE", "C999")
        Assert.That(Nilai("MBLACKLIST", "KODE='C999' AND JFORM='1'", "NAMA"), [Is].EqualTo("PENGUTANG NAKAL"))
        ' Choosing the same customer again must leave a single row.
        Cari(Sub() App.Click(f.SimpleButton4), "KODE", "C999")
        Assert.That(CELLULAR.GetFieldCount("MBLACKLIST", "KODE='C999'", "NAMA"), [Is].EqualTo(1), "a customer is listed once")
        Dim gv = f.GridView6
        Baris(gv, "KODE", "C999")
        ' The row's delete button removes only C999; C998 stays.
        KlikTombolSel(gv, f.repDelete)
        Assert.That(Ada("MBLACKLIST", "KODE='C999'"), [Is].False)
        Assert.That(Ada("MBLACKLIST", "KODE='C998'"), [Is].True)
    End Sub
    ''' <summary>Finds the one item whose name holds the text through the item form's Tabel prompt.</summary>
    Private Sub CariBarang(ByVal f As frMBARANG, ByVal sCari As String)
        ' The item form's Tabel opens frmPromptBarang, handled through OnDialog rather than Cari.
        ' The search must find exactly one row, which is then taken with OK.
        dlg.OnDialog(Of frmPromptBarang)(Sub(p)
                                             App.TypeInto(p.txtCari, sCari)
                                             App.PressKey(p.txtCari, Keys.Enter)
                                             Assert.That(p.GridView1.RowCount, [Is].EqualTo(1))
                                             p.GridView1.FocusedRowHandle = 0
                                             p.cmdOK.PerformClick()
                                         End Sub)
        f.cmdTabel.PerformClick()
    End Sub

    <Test>
    Public Sub PecahanBarangElektrikDitambahDitolakTanpaInisialDanDihapus()
        ' Group and item use tracking '4'.
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('913','PLS.913.','PULSA','UNT',2,'4')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN) VALUES('913','00001','PULSA TSEL','PN-PLS','4','UNT')")
        Dim f = Menu(Of frMBARANG)("M4")
        CariBarang(f, "PULSA TSEL")
        f.cmdUbah.PerformClick()
        ' Editing a tracking-4 item shows the fraction panel.
        Assert.That(f.panelPecahan.Visible, [Is].True, "electric credit is sold in fractions")
        f.txtNilaiPecahan.Value = 10000
        f.txtHPP.Value = 9800
        ' SimpleButton3 adds the fraction; without an initial it is refused.
        f.SimpleButton3.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Inisial tidak boleh kosong"))
        f.txtInisial.Text = "K"
        f.SimpleButton3.PerformClick()
        ' The fraction's name joins the item's name, the initial K and the value 10000, and its
        ' value and cost are saved as typed.
        Assert.That(Nilai("MPECAHAN", "KLP='913' AND KODE='00001'", "CONCAT(NAMA,'|',PECAHAN,'|',HPP)"), [Is].EqualTo("PULSA TSEL K 10000|10000|9800"))
        ' Tracking is read-only while a fraction exists, and editable again once the only one is
        ' deleted.
        Assert.That(f.txtTracking.Properties.ReadOnly, [Is].True, "tracking is kept while fractions exist")
        f.GridView2.FocusedRowHandle = 0
        dlg.Answer(DialogResult.Yes)
        KlikTombolSel(f.GridView2, f.repDeletePecahan)
        Assert.That(Ada("MPECAHAN", "KLP='913' AND KODE='00001'"), [Is].False)
        Assert.That(f.txtTracking.Properties.ReadOnly, [Is].False)
    End Sub

    <Test>
    Public Sub StockBarangDihitungUlangDariPembeliannyaDanDitelusuriBerikutnya()
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('914','AKS.914.','KABEL','UNT',2,'2')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN) VALUES('914','00001','KABEL TYPE C','PN-TC','2','UNT'),('914','00002','KABEL LIGHTNING','PN-LG','2','UNT')")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIA(NO_FAKTUR,SUPP,TGL,NETTO) VALUES('FB-TC','S01',CURDATE(),60000)")
        CELLULAR.ExecuteSQL("INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,NAMA,GD,TRACKING,QTY,HARGA) VALUES('FB-TC','914','00001','KABEL TYPE C','G9','2',6,10000)")
        ' A wrong stock of 99 is seeded so that the recount can be seen to replace it.
        CELLULAR.ExecuteSQL("INSERT INTO MGUDANGDETIL(GD,KLP,KODE,STOCK) VALUES('G9','914','00001',99)")
        Dim f = Menu(Of frMBARANG)("M4")
        ' cmdRefreshStock is pressed first; SimpleButton2 runs the recount and refuses without a
        ' group.
        f.cmdRefreshStock.PerformClick()
        f.SimpleButton2.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Kel. Barang tidak boleh kosong..."))
        f.txtKelBrg.Text = "914"
        f.txtKodeBrg.Text = "00001"
        f.SimpleButton2.PerformClick()
        Assert.That(dlg.LastMessage, [Is].EqualTo("Proses Selesai"))
        ' The recount takes the purchase's 6 in place of the seeded 99.
        Assert.That(Nilai("MGUDANGDETIL", "GD='G9' AND KLP='914' AND KODE='00001'", "STOCK"), [Is].EqualTo("6"), "the stock is counted again from the purchase")

        CariBarang(f, "TYPE C")
        ' Next moves to 00002 of the same group, and Prev goes back to 00001.
        f.cmdNext.PerformClick()
        Assert.That(f.txtNama.Text, [Is].EqualTo("KABEL LIGHTNING"))
        f.cmdPrev.PerformClick()
        Assert.That(f.txtNama.Text, [Is].EqualTo("KABEL TYPE C"))
    End Sub

    <Test>
    Public Sub BarangDicariDiubahNamanyaSampaiKeTransaksiDitolakHapusLaluDihapusBesertaPecahannya()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSATUAN(KODE,NAMA) VALUES('UNT','UNIT')")
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('910','HP.910.','SAMSUNG','UNT',2,'1')")
        CELLULAR.ExecuteSQL("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,HJUAL,BARCODE) VALUES('910','00001','SAMSUNG A05','PN-A05','1','UNT',1500000,'BC-A05')")
        ' A purchase line names the item, so the rename has a transaction to reach.
        CELLULAR.ExecuteSQL("INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,NAMA,QTY,HARGA) VALUES('FB-A05','910','00001','SAMSUNG A05',1,1200000)")
        Dim f = Menu(Of frMBARANG)("M4")
        CariBarang(f, "A05")
        Assert.That(f.txtNama.Text, [Is].EqualTo("SAMSUNG A05"))
        Assert.That(f.txtHJual.Value, [Is].EqualTo(1500000D))
        f.cmdUbah.PerformClick()
        f.txtNama.Text = "SAMSUNG GALAXY A05"
        f.txtHJual.Value = 1450000
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MBARANG", "KLP='910' AND KODE='00001'", "CONCAT(NAMA,'|',HJUAL)"), [Is].EqualTo("SAMSUNG GALAXY A05|1450000"))
        ' Renaming the item also renames its purchase line.
        Assert.That(Nilai("TBELIB", "NO_FAKTUR='FB-A05'", "NAMA"), [Is].EqualTo("SAMSUNG GALAXY A05"), "the purchase line takes the new name")
        f.cmdTabel.PerformClick()
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        ' The purchase line blocks the delete, and the item stays.
        Assert.That(dlg.LastMessage, [Is].EqualTo("Tidak bisa hapus karena barang sudah digunakan di transaksi."))
        Assert.That(Ada("MBARANG", "KLP='910' AND KODE='00001'"), [Is].True)
        CELLULAR.ExecuteSQL("DELETE FROM TBELIB WHERE NO_FAKTUR='FB-A05'")
        ' Once the purchase line is gone, a fraction row is seeded; the delete must then remove
        ' the item and its fraction together.
        CELLULAR.ExecuteSQL("INSERT INTO MPECAHAN(KLP,KODE,NAMA,PECAHAN) VALUES('910','00001','DUS',10)")
        dlg.Answer(DialogResult.Yes)
        f.cmdHapus.PerformClick()
        Assert.That(Ada("MBARANG", "KLP='910' AND KODE='00001'"), [Is].False)
        Assert.That(Ada("MPECAHAN", "KLP='910' AND KODE='00001'"), [Is].False, "its fractions go with it")
    End Sub

    <Test>
    Public Sub BarangDenganHargaPecahanDisimpanDanDiubahDiMesinKomaDesimal()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MSATUAN(KODE,NAMA) VALUES('UNT','UNIT')")
        CELLULAR.ExecuteSQL("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('919','AKS.919.','AKSESORIS KOMA','UNT',2,'2')")
        Dim f = Menu(Of frMBARANG)("M4")
        Dim ciStart = Threading.Thread.CurrentThread.CurrentCulture
        ' id-ID writes decimals with a comma while the values are typed and saved.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            f.cmdTambah.PerformClick()
            Cari(Sub() App.PressKey(f.txtKlp, Keys.F1), "KODE2", "919")
            f.txtNama.Text = "TEMPERED GLASS KOMA"
            f.txtPN.Text = "PN-KOMA"
            f.txtHJual.Value = 45000.5D
            f.txtDisc.Value = 2.5D
            f.cmdSimpan.PerformClick()
            ' Both values must be stored with a dot, 45000.5 and 2.5; the recorded messages are
            ' the failure text.
            Assert.That(Nilai("MBARANG", "KLP='919' AND KODE='00001'", "CONCAT(HJUAL,'|',DISC)"), [Is].EqualTo("45000.5|2.5"), String.Join(" | ", dlg.Messages))
            CariBarang(f, "GLASS KOMA")
            f.cmdUbah.PerformClick()
            f.txtHJual.Value = 46000.25D
            f.cmdSimpan.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ciStart
        End Try
        ' Checked after the culture is restored: the edit must store 46000.25 and keep the
        ' discount.
        Assert.That(Nilai("MBARANG", "KLP='919' AND KODE='00001'", "CONCAT(HJUAL,'|',DISC)"), [Is].EqualTo("46000.25|2.5"), String.Join(" | ", dlg.Messages))
    End Sub

    <Test>
    Public Sub BarangDenganPetikDiKodeDanNamaDisimpanDicariDanDiubahNamanyaSampaiKeTransaksi()
        ' The quote-bearing codes go in as parameters, so the quote needs no escaping in the SQL
        ' text.
        ExecuteSQLParam("INSERT INTO MSATUAN(KODE,NAMA) VALUES(@p0,'UNIT PETIK')", "U'T")
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES('901','HP.901.','HANDPHONE B','UNT',2,'1')")
        ExecuteSQLParam("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES(@p0,'HP.918.','HP PETIK',@p1,2,'1')", "98'", "U'T")
        Dim f = Menu(Of frMBARANG)("M4")
        f.cmdTambah.PerformClick()
        ' The prompt must find the group by its quoted code.
        Cari(Sub() App.PressKey(f.txtKlp, Keys.F1), "KODE2", "98'")
        f.txtNama.Text = "O'NEIL X1"
        f.txtPN.Text = "PN-O'NEIL"
        f.cmdSimpan.PerformClick()
        ' NAMA and PN are stored with ' turned into a backtick, while SATUAN and BARCODE keep the
        ' quote: "98'" & "00001" = "98'00001". KLP='98''' doubles the quote inside the SQL
        ' literal.
        Assert.That(Nilai("MBARANG", "KLP='98''' AND KODE='00001'", "CONCAT(NAMA,'|',PN,'|',SATUAN,'|',BARCODE)"), [Is].EqualTo("O`NEIL X1|PN-O`NEIL|U'T|98'00001"), String.Join(" | ", dlg.Messages))
        ' The purchase line is seeded with the name as the master keeps it.
        ExecuteSQLParam("INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,NAMA,QTY) VALUES('FB-PETIK',@p0,'00001','O`NEIL X1',1)", "98'")
        CariBarang(f, "NEIL X1")
        ' The backtick form is what the form shows after loading the item.
        Assert.That(f.txtPN.Text, [Is].EqualTo("PN-O`NEIL"), "the item is found by its quoted group code")
        f.cmdUbah.PerformClick()
        f.txtNama.Text = "O'NEIL X2"
        f.cmdSimpan.PerformClick()
        ' The renamed item is kept with the backtick too.
        Assert.That(Nilai("MBARANG", "KLP='98''' AND KODE='00001'", "NAMA"), [Is].EqualTo("O`NEIL X2"))
        Assert.That(Nilai("TBELIB", "NO_FAKTUR='FB-PETIK'", "NAMA"), [Is].EqualTo("O`NEIL X2"), "the purchase line takes the new name as the master keeps it")
        ' The quoted group goes again: later tests' jobs list every group's code in their SQL.
        ExecuteSQLParam("DELETE FROM MKLPBARANG WHERE KODE=@p0", "98'")
    End Sub

    <Test>
    Public Sub UserKeepsTheHistoricalSerialPriceOption()
        CELLULAR.ExecuteSQL("INSERT INTO MLOGIN(UID,NAMA,PASS,LVL,POPUP_HP,HARGA_HISTORIS_SN,TIPE_USER) VALUES('HSUSER','USER HARGA','x','ADMIN',0,0,0)")
        Dim f = Menu(Of frmMUser)("UUser")
        Cari(Sub() App.Click(f.cmdTabel), "UID", "HSUSER")
        f.cmdUbah.PerformClick()
        ' Combo index 1 must be stored as "1".
        f.cboHargaHistorisSN.SelectedIndex = 1
        f.cmdSimpan.PerformClick()
        Assert.That(Nilai("MLOGIN", "UID='HSUSER'", "HARGA_HISTORIS_SN"), [Is].EqualTo("1"), String.Join(" | ", dlg.Messages))
    End Sub

    <Test>
    Public Sub BarcodeKelompokTanpaInisialHanyaMengubahKelompokItu()
        ' Group 916 is seeded without an initial, and group 917 with one.
        ExecuteSQLParam("INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,SUB_INDEX,TRACKING) VALUES(@p0,@p1,@p2,@p3,2,'2'),(@p4,@p5,@p6,@p3,2,'2')", "916", "", "KABEL OTG", "UNT", "917", "CM.917.", "CHARGER MOBIL")
        ExecuteSQLParam("INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BARCODE) VALUES(@p0,@p1,@p2,@p3,'2','UNT',''),(@p4,@p1,@p5,@p6,'2','UNT',@p7)", "916", "00001", "KABEL OTG MICRO", "PN-OTG", "917", "CHARGER MOBIL 2A", "PN-CM", "8997716")
        dlg.OnDialog(Of frmProsesBarcodeMasterBarang)(Sub(f)
                                                          f.ImageComboBoxEdit1.SelectedIndex = 0
                                                          f.txtKelBrg.Text = "916"
                                                          ' CheckEdit1 is off this time, and still only group
                                                          ' 916's empty barcode is filled.
                                                          f.CheckEdit1.Checked = False
                                                          f.SimpleButton2.PerformClick()
                                                      End Sub)
        Menu(Of frmProsesBarcodeMasterBarang)("BarButtonItem157")
        ' 916 & 00001 = "91600001".
        Assert.That(Nilai("MBARANG", "KLP='916' AND KODE='00001'", "BARCODE"), [Is].EqualTo("91600001"), String.Join(" | ", dlg.Messages))
        ' Group 917's existing barcode must stay unchanged.
        Assert.That(Nilai("MBARANG", "KLP='917' AND KODE='00001'", "BARCODE"), [Is].EqualTo("8997716"), "another group stays")
    End Sub
End Class
