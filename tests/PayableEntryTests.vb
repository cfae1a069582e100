Imports QuaviFen

''' <summary>Figures that a saved entry leaves behind: the supplier's payable, a payment type's code, scanned serials.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PayableEntryTests
    Private d As Dialogs

    <SetUp>
    Public Sub StartProgram()
        d = New Dialogs()
        App.Start()
    End Sub

    <TearDown>
    Public Sub CloseDialogs()
        TutupJendela()
        d.Dispose()
    End Sub

    <Test>
    Public Sub TwoSerialsScannedIntoTheStockCountKeepAllTheirCharacters()
        ExecuteSQLParam("INSERT IGNORE INTO MGUDANG (KODE,CABANG,NAMA,TIPE) VALUES ('E9','00','Gudang PE','0')")
        d.OnDialog(Of frmStockOpnameChoose)(Sub(c) App.Click(c.SimpleButton4))
        Dim f As frmStockOpname = DirectCast(App.OpenFromMenu("BarButtonItem130"), frmStockOpname)
        App.Click(f.cmdTambah)
        f.cboTipeGudang.SelectedIndex = 1
        App.TypeInto(f.txtGD, "E9")
        App.PressKey(f.txtGD, Keys.Enter)
        For Each sSN In {"IMEIPE000001", "IMEIPE000002"}
            App.TypeInto(f.grdGrid, sSN)
            App.PressKey(f.GridView1.ActiveEditor, Keys.Enter)
        Next
        Assert.That(Baris("SELECT SN FROM TSTOCKOPNAMEC WHERE NO_FAKTUR=@p0 ORDER BY RECNUM", f.txtFaktur.Text).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()),
                    [Is].EqualTo({"IMEIPE000001", "IMEIPE000002"}), String.Join(" | ", d.Messages))
    End Sub
End Class
