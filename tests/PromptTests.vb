Imports QuaviFen

''' <summary>
''' The shared lookup (ModulGlobal.ShowPrompt over frmPrompt), as a master form opens it: the price
''' groups' Tabel button lists the groups sorted by code; the user picks the column to search in,
''' types part of a name, Enter filters the grid and moves into it, Enter there takes the row.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class PromptTests

    Private dlg As Dialogs
    Private fHarga As frMKLPHARGA

    <SetUp>
    Public Sub OpenPriceGroups()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE) VALUES('R1','HARGA PROMO','999','00001'),('R2','HARGA RESELLER','999','00001')")
        dlg = New Dialogs()
        App.Start()
        fHarga = DirectCast(App.OpenFromMenu("M5"), frMKLPHARGA)
    End Sub

    <TearDown>
    Public Sub CloseAll()
        dlg.Dispose()
        App.CloseAll()
    End Sub

    ''' <summary>
    ''' Clicks the form's Tabel button and lets the user's part run in the prompt once its Load has
    ''' filled it (Load pumps messages before it reads its rows, so Dialogs.OnDialog would act too soon).
    ''' </summary>
    Private Sub LookUp(ByVal user As Action(Of frmPrompt))
        Dim failure As Exception = Nothing
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim tUser As New Timer With {.Interval = 50}
        AddHandler tUser.Tick, Sub()
                                   Dim p As frmPrompt = App.FindForm(Of frmPrompt)()
                                   If p Is Nothing OrElse (p.cboCari.Properties.Items.Count = 0 AndAlso sw.Elapsed.TotalSeconds < 20) Then Return
                                   tUser.Stop()
                                   Try
                                       user(p)
                                   Catch ex As Exception
                                       failure = ex
                                       p.Close()
                                   End Try
                               End Sub
        tUser.Start()
        App.Click(fHarga.cmdTabel)
        tUser.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.That(App.FindForm(Of frmPrompt)(), [Is].Null, "the prompt closed")
    End Sub

    <Test>
    Public Sub AGroupIsFoundByPartOfItsNameAndShown()
        LookUp(Sub(p)
                   Assert.That(p.GridView1.RowCount, [Is].GreaterThanOrEqualTo(2))
                   p.cboCari.SelectedIndex = 1
                   App.TypeInto(p.txtCari, "resel")
                   App.PressKey(p.txtCari, Keys.Enter)
                   Assert.That(p.GridView1.RowCount, [Is].EqualTo(1))
                   App.PressKey(p.grdGrid, Keys.Enter)
               End Sub)
        Assert.That(fHarga.txtKode.Text, [Is].EqualTo("R2"))
        Assert.That(fHarga.txtNama.Text, [Is].EqualTo("HARGA RESELLER"))
    End Sub

    <Test>
    Public Sub EscapeOrASearchWithoutRowsTakesNothing()
        LookUp(Sub(p) App.PressKey(p.txtCari, Keys.Escape))
        Assert.That(fHarga.txtKode.Text, [Is].EqualTo(""))
        LookUp(Sub(p)
                   App.TypeInto(p.txtCari, "zz")
                   App.PressKey(p.txtCari, Keys.Enter)
                   Assert.That(p.GridView1.RowCount, [Is].EqualTo(0))
                   App.PressKey(p.grdGrid, Keys.Enter)
               End Sub)
        Assert.That(fHarga.txtKode.Text, [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub AGroupWithoutANameIsTakenToo()
        CELLULAR.ExecuteSQL("INSERT IGNORE INTO MKLPHARGA(KODE_HARGA,NAMA_HARGA,KLP,KODE) VALUES('R3',NULL,'999','00001')")
        LookUp(Sub(p)
                   App.TypeInto(p.txtCari, "R3")
                   App.PressKey(p.txtCari, Keys.Enter)
                   App.PressKey(p.grdGrid, Keys.Enter)
               End Sub)
        Assert.That(fHarga.txtKode.Text, [Is].EqualTo("R3"))
    End Sub
End Class
