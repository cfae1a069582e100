''' <summary>CELLULAR's own public calls, behind the licence check that the run's set-up satisfies.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class CellularTests

    <Test>
    Public Sub RowsWrittenByExecuteSqlAreReadBack()
        ' Clearing every TS-prefixed code first lets the two inserts succeed on a rerun, and it
        ' leaves exactly the two rows that the count assertions below expect.
        CELLULAR.ExecuteSQL("DELETE FROM MSATUAN WHERE KODE LIKE 'TS%'")
        CELLULAR.ExecuteSQL("INSERT INTO MSATUAN (KODE, NAMA) VALUES ('TS1', 'Unit satu'), ('TS2', 'Unit dua')")

        ' ORDER BY KODE puts TS1 at index 0 and TS2 at index 1, so the NAMA check on Rows(1)
        ' expects "Unit dua".
        Dim ds As DataSet = CELLULAR.GetDataSet("MSATUAN", "SELECT KODE, NAMA FROM MSATUAN WHERE KODE LIKE 'TS%' ORDER BY KODE")
        Assert.That(ds.Tables("MSATUAN").Rows.Count, [Is].EqualTo(2))
        Assert.That(ds.Tables("MSATUAN").Rows(1)("NAMA"), [Is].EqualTo("Unit dua"))
        Assert.That(CELLULAR.GetFieldValue("MSATUAN", "KODE='TS1'", "NAMA"), [Is].EqualTo("Unit satu"))
        ' A filter that matches no row is expected to give an empty text, not Nothing or an
        ' exception.
        Assert.That(CELLULAR.GetFieldValue("MSATUAN", "KODE='XX9'", "NAMA"), [Is].EqualTo(""), "no row: an empty text")
        Assert.That(CELLULAR.GetFieldCount("MSATUAN", "KODE LIKE 'TS%'", "KODE"), [Is].EqualTo(2))
        Assert.That(CELLULAR.bValidFieldValue("MSATUAN", "KODE='TS2'"), [Is].True)
        Assert.That(CELLULAR.bValidFieldValue("MSATUAN", "KODE='XX9'"), [Is].False)
    End Sub

    <Test>
    Public Sub BackupDatabaseWritesTheDatabaseIntoTheNamedFileOfTheFolder()
        ' A GUID-named folder under the temp path keeps each run's backup apart, and the Finally
        ' deletes the folder with its contents even when an assertion fails.
        Dim sDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "backup-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(sDir)
        Try
            ' While this Dialogs lives, it records each message box BackupDatabase shows and
            ' answers it with its default button, so a False result fails with those texts joined
            ' by " | ".
            Using d As New Dialogs()
                Assert.That(CELLULAR.BackupDatabase(sDir, "cadangan.bak"), [Is].True, String.Join(" | ", d.Messages))
            End Using
            ' The file must hold the CREATE TABLE statement of MSATUAN, compared without regard to
            ' case.
            Assert.That(IO.File.ReadAllText(IO.Path.Combine(sDir, "cadangan.bak")), [Does].Contain("CREATE TABLE `MSATUAN`").IgnoreCase)
        Finally
            IO.Directory.Delete(sDir, True)
        End Try
    End Sub

    <Test>
    Public Sub TerbilangSpellsAmountsInRupiah()
        Assert.That(CELLULAR.TERBILANG(0), [Is].EqualTo("NOL"))
        ' Non-zero amounts are expected with a "# " prefix and a "RUPIAH" suffix; zero gives the
        ' bare word, a negative amount gives "", and 1.0E+15 gives the too-large text.
        Assert.That(CELLULAR.TERBILANG(11), [Is].EqualTo("# SEBELAS RUPIAH"))
        Assert.That(CELLULAR.TERBILANG(1500), [Is].EqualTo("# SERIBU LIMA RATUS RUPIAH"))
        Assert.That(CELLULAR.TERBILANG(2500000), [Is].EqualTo("# DUA JUTA LIMA RATUS RIBU RUPIAH"))
        Assert.That(CELLULAR.TERBILANG(-5), [Is].EqualTo(""))
        Assert.That(CELLULAR.TERBILANG(1.0E+15), [Is].EqualTo("NILAI TERLALU BESAR"))
    End Sub

    <Test>
    Public Sub GetNamaBulanNamesTheMonth()
        Assert.That(CELLULAR.GetNamaBulan(1), [Is].EqualTo("Januari"))
        Assert.That(CELLULAR.GetNamaBulan(12), [Is].EqualTo("Desember"))
        ' Month 13 lies outside 1 to 12 and is expected to give "".
        Assert.That(CELLULAR.GetNamaBulan(13), [Is].EqualTo(""))
    End Sub
End Class

''' <summary>The licence check stays in force: without a licence, or with one for another drive, no connection.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class LicenceTests

    <TearDown>
    Public Sub RestoreLicence()
        ' Both tests change the stored licence, so each teardown writes one for drive C's serial
        ' again, which the fixtures that open connections need.
        TestSetup.WriteLicence(CELLULAR.GetDriveSerialNumber("C"))
    End Sub

    <Test>
    Public Sub OpenConnectionAsksForALicenceWhenNoneIsStored()
        ' With the stored licence setting removed, OpenConnection is expected to return a text
        ' starting "0;" and leave bKoneksi False.
        DeleteSetting(TestSetup.AppId, "Licensed", "ID")
        Assert.That(CELLULAR.OpenConnection(), [Does].StartWith("0;"))
        Assert.That(CELLULAR.bKoneksi, [Is].False)
    End Sub

    <Test>
    Public Sub ALicenceForAnotherDriveIsRefused()
        ' The program's start has connected before (CELLULAR closes that connection after a refusal).
        CELLULAR.OpenConnection()
        ' Adding one to drive C's serial stores a licence that matches no drive of this machine.
        TestSetup.WriteLicence(CELLULAR.GetDriveSerialNumber("C") + 1)
        Assert.That(CELLULAR.OpenConnection(), [Does].StartWith("0;Lisensi telah berubah"))
        Using d As New Dialogs()
            ' After the refusal, GetDataSet is expected to return Nothing and show the licence
            ' message box, which the Dialogs records.
            Assert.That(CELLULAR.GetDataSet("MSATUAN"), [Is].Null)
            Assert.That(d.LastMessage, [Does].StartWith("Lisensi telah berubah"))
        End Using
    End Sub
End Class
