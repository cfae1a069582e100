' Runs the program's start-up end to end on the STA thread. Each test arranges stored settings or
' a database flag, registers dialog handlers on a Dialogs instance, starts the first form, and
' then waits for the licence prompt, connection prompt, login or main window. Handlers are
' registered before the call that shows a modal dialog, because that call returns only after the
' dialog closes. The tests share registry settings, the MSYSTEM startup flag and the ADMIN
' password. RestoreSettings, or a test's own Finally, puts these back so the next test starts from
' the same state.
Imports QuaviFen

''' <summary>The program's start: the licence prompt, the connection prompt, the login and the main window.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA), NonParallelizable>
Public Class StartTests

    <TearDown>
    Public Sub RestoreSettings()
        ' Windows are closed before any setting is rewritten. The licence, the connection settings
        ' and STARTUP=1 are then restored, because the tests below delete the licence or the
        ' Database section, or set STARTUP=0.
        App.CloseAll()
        TestSetup.WriteLicence(CELLULAR.GetDriveSerialNumber("C"))
        TestSetup.WriteConnection()
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET STARTUP=1")
    End Sub

    <Test>
    Public Sub WithoutALicenceTheStartStopsAtTheLicencePromptAndTheLoginIsRefused()
        ' With the Licensed/ID setting gone, the start opens frmLicensed instead of going straight
        ' to a login.
        DeleteSetting(TestSetup.AppId, "Licensed", "ID")
        Using d As New Dialogs()
            Dim fLicensed As frmLicensed = Nothing
            ' The handler keeps the prompt so that the wait below can see it has shown, then
            ' cancels it with cmdBatal, as a user without a code would.
            d.OnDialog(Of frmLicensed)(Sub(f)
                                           fLicensed = f
                                           App.Click(f.cmdBatal)
                                       End Sub)
            App.StartForm()
            App.WaitUntil(Function() fLicensed IsNot Nothing, "the licence prompt")
            ' The first message box the start raises is the licence-code notice, shown before or
            ' with the prompt.
            Assert.That(d.Messages(0), [Does].StartWith("Masukkan kode lisensi"))

            ' Without a licence, the login that follows the cancelled prompt lets nobody in.
            App.Login(App.WaitFor(Function() App.FindForm(Of frmLogin)(), "the login"), "ADMIN", "admin")
            ' The refused login repeats the same licence notice, and no main window appears.
            Assert.That(d.LastMessage, [Does].StartWith("Masukkan kode lisensi"))
            Assert.That(App.FindForm(Of frmUtama)(), [Is].Null)
        End Using
    End Sub

    <Test>
    Public Sub ConnectionSettingsStoredThroughFrmConnectDBOpenTheDatabase()
        ' Deleting the whole Database section leaves no stored connection, so the start opens
        ' frmConnectDB.
        DeleteSetting(TestSetup.AppId, "Database")
        Using d As New Dialogs()
            Dim iTries As Integer = 0
            ' A single handler run makes two saves. Port "1" fails first, then the real port
            ' succeeds, and iTries counts each save.
            d.OnDialog(Of frmConnectDB)(Sub(f)
                                            App.TypeInto(f.txtServer, TestSetup.DbHost)
                                            App.TypeInto(f.txtPort, "1")
                                            App.TypeInto(f.txtUser, TestSetup.DbUser)
                                            App.TypeInto(f.txtPassword, TestSetup.DbPassword)
                                            App.TypeInto(f.txtDatabase, TestSetup.DbName)
                                            App.Click(f.cmdSimpan)
                                            iTries += 1
                                            ' After a failed connection the prompt stays visible,
                                            ' so a second attempt can be typed into the same form.
                                            Assert.That(f.Visible, [Is].True, "a connection that fails keeps the prompt open")
                                            App.TypeInto(f.txtPort, TestSetup.DbPort)
                                            App.Click(f.cmdSimpan)
                                            iTries += 1
                                        End Sub)
            App.StartForm()
            Assert.That(App.WaitFor(Function() App.FindForm(Of frmLogin2)(), "the login after the connection prompt"), [Is].Not.Null)
            ' A count of 2 shows that the prompt was handled once and both of its saves ran.
            Assert.That(iTries, [Is].EqualTo(2))
            ' The messages come in order: the not-connected notice before the prompt, the failure
            ' for port 1, then the success for the real port.
            Assert.That(d.Messages, [Is].EqualTo({
                "Program belum terhubung ke database." & vbCrLf & "Harap seting koneksi database ke server dahulu...",
                "Sistem tidak bisa melakukan koneksi database diserver." & vbCrLf & "Cek/Seting koneksi database keserver dahulu...",
                "Koneksi database berhasil."}))
        End Using
        Assert.That(GetSetting(TestSetup.AppId, "Database", "Port"), [Is].EqualTo(TestSetup.DbPort))
        ' The stored password is not the typed text itself, but Decrypt_Word turns it back into
        ' the typed password.
        Assert.That(CELLULAR.Decrypt_Word(GetSetting(TestSetup.AppId, "Database", "Password")), [Is].EqualTo(TestSetup.DbPassword))
        Assert.That(CELLULAR.OpenConnection(), [Is].EqualTo("2"))
    End Sub

    <Test>
    Public Sub TheSeededUserLogsInToTheMainWindowAndAWrongPasswordIsRefused()
        Using d As New Dialogs()
            App.StartForm()
            Dim fLogin As frmLogin2 = App.WaitFor(Function() App.FindForm(Of frmLogin2)(), "the login")
            ' "Admin" differs from the seeded "admin" only in case, and the login refuses it.
            App.Login(fLogin, "ADMIN", "Admin")
            Assert.That(d.LastMessage, [Is].EqualTo("User ID atau password salah."))
            ' After a refusal the login form stays open with its password box emptied, so the
            ' retry below types into the same form.
            Assert.That(fLogin.Visible AndAlso fLogin.txtPassword.Text = "", [Is].True, "the login stays, its password cleared")

            App.Login(fLogin, "ADMIN", "admin")
            Dim fMain As frmUtama = App.WaitFor(Function() App.FindForm(Of frmUtama)(), "the main window")
            Assert.That(fLogin.Visible, [Is].False)
            ' After the login, the module's user name, level and cashier fields all hold ADMIN,
            ' and the main window's user label shows the name with the level in brackets.
            Assert.That(ModulGlobal.sUserName & "/" & ModulGlobal.iLevelUser & "/" & ModulGlobal.sKASIR, [Is].EqualTo("ADMIN/ADMIN/ADMIN"))
            Assert.That(fMain.lblUser.Caption, [Is].EqualTo("ADMIN [ADMIN]"))
        End Using
    End Sub

    <Test>
    Public Sub WithStartupZeroTheSplashStaysWithFrmLoginUntilTheLogin()
        ' STARTUP=0 switches the start to the splash with frmLogin, instead of frmLogin2.
        ' RestoreSettings sets the flag back to 1.
        CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET STARTUP=0")
        Using New Dialogs()
            Dim fSplash As Form = App.StartForm()
            Dim fLogin As frmLogin = App.WaitFor(Function() App.FindForm(Of frmLogin)(), "frmLogin")
            Assert.That(fLogin.Owner, [Is].SameAs(fSplash))
            App.Login(fLogin, "ADMIN", "admin")
            App.WaitFor(Function() App.FindForm(Of frmUtama)(), "the main window")
            ' Both the splash and the login it owns are disposed once frmUtama shows.
            Assert.That(fSplash.IsDisposed AndAlso fLogin.IsDisposed, [Is].True, "the splash and its login close once the main window shows")
        End Using
    End Sub

    <Test>
    Public Sub ThePasswordChangesTwiceInOneSession()
        Using d As New Dialogs()
            Dim fMain As frmUtama = App.Start()
            Try
                ' Each pair is the old and the new password. The second change starts from the
                ' first change's new password, so it passes only if the session keeps the password
                ' it has just changed.
                For Each aPass As String() In {New String() {"admin", "rahasia1"}, New String() {"rahasia1", "rahasia2"}}
                    App.TypeInto(fMain.txtPassLama, aPass(0))
                    App.TypeInto(fMain.txtPassBaru, aPass(1))
                    App.TypeInto(fMain.txtKonfirmPass, aPass(1))
                    App.Click(fMain.cmdApplyPassword)
                    Assert.That(d.LastMessage, [Is].EqualTo("Password berhasil diganti"), "old password " & aPass(0))
                Next
                ' MLOGIN's PASS column holds the last new password as typed.
                Assert.That(CELLULAR.GetFieldValue("MLOGIN", "UID='ADMIN'", "PASS", "").ToString, [Is].EqualTo("rahasia2"))
            Finally
                ' The Finally resets ADMIN's password to "admin" even after a failed assertion,
                ' because the other tests log in with it.
                CELLULAR.ExecuteSQL("UPDATE MLOGIN SET PASS='admin' WHERE UID='ADMIN'")
            End Try
        End Using
    End Sub
End Class
