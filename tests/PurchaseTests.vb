Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' How the purchase and finance tests work the program's windows as a user: the main window's
''' menu, keys, grid cells, the rows a job wrote and the pages it printed.
''' </summary>
Friend Module Layar
    Public Const BarisBaru As Integer = Integer.MinValue + 1

    ''' <summary>The logged-in main window.</summary>
    Public Function Utama() As frmUtama
        If Not Global.QuaviFen.My.MyProject.Forms.frmUtama.Visible Then
            ModulGlobal.sUserName = "ADMIN"
            ModulGlobal.iLevelUser = "ADMIN"
            Global.QuaviFen.My.MyProject.Forms.frmUtama.Show()
            Tunggu(500)
        End If
        Return Global.QuaviFen.My.MyProject.Forms.frmUtama
    End Function

    ''' <summary>Clicks the main window's menu item of that name and returns the window it opened.</summary>
    Public Function Menu(Of T As Form)(ByVal sItem As String) As T
        Dim f = Utama()
        f.RibbonControl.Items.Cast(Of DevExpress.XtraBars.BarItem).First(Function(i) i.Name = sItem).PerformClick()
        Tunggu()
        Return Application.OpenForms.OfType(Of T).First()
    End Function

    Public Sub Tunggu(Optional ByVal ms As Integer = 200)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A key pressed in a control.</summary>
    Public Sub Tekan(ByVal c As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
        Tunggu(50)
    End Sub

    ''' <summary>Opens the editor of a grid cell as a click does and returns it.</summary>
    Public Function Sel(ByVal view As GridView, ByVal iRow As Integer, ByVal sField As String) As BaseEdit
        view.FocusedRowHandle = iRow
        view.FocusedColumn = view.Columns.ColumnByFieldName(sField)
        view.GridControl.Controls.OfType(Of DataGridView)().First().BeginEdit(True)
        Return view.ActiveEditor
    End Function

    ''' <summary>Picks the row of a prompt whose column holds the value and confirms it.</summary>
    Public Sub Pilih(ByVal view As GridView, ByVal sField As String, ByVal sValue As String, ByVal ok As SimpleButton)
        For i = 0 To view.RowCount - 1
            If view.GetRowCellValue(i, sField).ToString = sValue Then view.FocusedRowHandle = i : Exit For
        Next
        ok.PerformClick()
    End Sub

    Public Function Baris(ByVal sSql As String, ByVal ParamArray oNilai() As Object) As DataTable
        Return GetDataSetParam("T", sSql, oNilai).Tables(0)
    End Function

    Public Function Nilai(ByVal sSql As String, ByVal ParamArray oNilai() As Object) As Object
        Dim dt = Baris(sSql, oNilai)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>The folder the program prints into during the tests.</summary>
    Public ReadOnly Property FolderCetak As String
        Get
            Dim s = IO.Path.Combine(IO.Path.GetTempPath(), "quavifen-print-" & Process.GetCurrentProcess().Id)
            Environment.SetEnvironmentVariable("QUAVIFEN_PRINT_DIR", s)
            IO.Directory.CreateDirectory(s)
            Return s
        End Get
    End Property

    ''' <summary>The text of the last page printed from the layout of that name.</summary>
    Public Function Cetakan(ByVal sLayout As String) As String
        Dim f = IO.Directory.GetFiles(FolderCetak, sLayout & "_*.txt").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).LastOrDefault()
        Return If(f Is Nothing, "", IO.File.ReadAllText(f))
    End Function
End Module

''' <summary>Purchasing and payables, as the users work them from the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PurchaseTests
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Data()
        ExecuteSQLParam("INSERT IGNORE INTO MSUPPLIER (KODE,NAMA,AKTIF,TERM,HUTANG) VALUES ('PF1','Supplier PF',1,30,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MBARANG (KLP,KODE,NAMA,PN,TRACKING,SATUAN,HBELI,AKTIF) VALUES ('PFH','00001','Ponsel PF','','1','UNIT',1000000,1),('PFA','00001','Charger PF','','2','PCS',50000,1)")
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA) VALUES ('PFG','00','Gudang PF')")
        Dim x = FolderCetak
    End Sub

    <SetUp>
    Public Sub Buka()
        ExecuteSQLParam("UPDATE MSYSTEM SET GD1='PFG',GD2='PFG'")
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub Tutup()
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.IsMdiChild).ToList()
            f.Close()
        Next
        Tunggu()
        d.Dispose()
    End Sub

    ''' <summary>A purchase invoice: header, one serial-tracked line with the serials scanned in, saved and printed.</summary>
    Private Function Beli(ByVal sKlp As String, ByVal ParamArray sSerial() As String) As String
        Dim p = Menu(Of frmPembelian)("T3")
        p.cmdTambah.PerformClick()
        p.txtSupp.Text = "PF1"
        Tekan(p.txtSupp, Keys.Enter)
        d.OnDialog(Of frmPromptBarang)(Sub(pb) Pilih(pb.GridView1, "KLP", sKlp, pb.cmdOK))
        d.OnDialog(Of frmNewSN)(Sub(sn)
                                    For Each s In sSerial
                                        sn.txtSerial.Text = s
                                        Tekan(sn.txtSerial, Keys.Enter)
                                    Next
                                    sn.Close()
                                End Sub)
        Dim ed = DirectCast(Sel(p.GridView1, BarisBaru, "NAMA"), ButtonEdit)
        ed.PerformClick(ed.Properties.Buttons(0))
        Tunggu()
        p.GridView1.UpdateCurrentRow()
        Tunggu(500)
        p.cmdSimpan.PerformClick()
        Tunggu()
        Return p.txtFaktur.Text
    End Function

    <Test>
    Public Sub PurchaseInvoiceBooksSerialsStockAndDebt()
        Dim sFaktur = Beli("PFH", "35PF0000000011", "35PF0000000012")

        Dim b = Baris("SELECT A.NETTO,A.SUPP,B.QTY,B.TOTAL FROM TBELIA A JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.NO_FAKTUR=@p0", sFaktur)
        Assert.That(b.Rows.Count, [Is].EqualTo(1))
        Assert.That(b.Rows(0)("QTY"), [Is].EqualTo(2))
        Assert.That(b.Rows(0)("NETTO"), [Is].EqualTo(2000000))
        Assert.That(Nilai("SELECT COUNT(*) FROM STATUS_SN WHERE BUKTI=@p0 AND MK='M' AND GD='PFG'", sFaktur), [Is].EqualTo(2))
        Assert.That(Nilai("SELECT STOCK FROM MGUDANGDETIL WHERE KLP='PFH' AND KODE='00001' AND GD='PFG'"), [Is].EqualTo(2))

        Dim p = Application.OpenForms.OfType(Of frmPembelian).First()
        p.cmdCetak.PerformClick()
        p.SimpleButton13.PerformClick()
        p.SimpleButton2.PerformClick()
        p.SimpleButton5.PerformClick()
        Tunggu()
        Assert.That(Cetakan("FPembelian"), [Does].Contain(sFaktur).And.Contain("35PF0000000012").And.Contain("2,000,000"))
    End Sub
End Class
