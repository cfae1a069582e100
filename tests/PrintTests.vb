Imports QuaviFen

''' <summary>
''' Printing as its user does: a list or a transaction printed from the report preview, and the
''' layouts of the customer and supplier lists and of the cash mutation report, over their own rows.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PrintTests
    Private d As Dialogs

    <OneTimeSetUp>
    Public Sub Mulai()
        CELLULAR.ExecuteSQL("INSERT INTO MPELANGGAN(KODE,NAMA,KREDIT_LIMIT,BATAS_KREDIT,SALDO_PIUTANG) VALUES('PC1','TOKO BERSALDO',5000000,4745000,255000)")
        CELLULAR.ExecuteSQL("INSERT INTO MSUPPLIER(KODE,NAMA,KREDIT_LIMIT,BATAS_KREDIT,SALDO_HUTANG) VALUES('PS1','CV CETAK',5000000,3750000,1250000)")
        Dim x = FolderCetak
        App.Start()
    End Sub

    <SetUp>
    Public Sub BukaSesi()
        d = New Dialogs()
    End Sub

    <TearDown>
    Public Sub TutupSesi()
        d.Dispose()
        TutupJendela()
    End Sub

    <Test>
    Public Sub CustomerListPrintsEachCustomersBalance()
        Dim s As String = Reports.Preview(Menu(Of frMPELANGGAN)("M10").cmdCetak)
        Assert.That(Reports.LineOf(s, "PC1"), [Does].Contain("TOKO BERSALDO").And.EndWith(" 255,000"))
    End Sub
End Class
