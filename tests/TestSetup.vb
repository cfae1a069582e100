Imports System.IO
Imports System.Reflection

''' <summary>
''' Set-up of the whole test run: a fresh database loaded from db/, the registry values of a
''' licensed install with the connection to that database, and the ODBC DSN that the reports
''' use. All of it is written inside the throwaway HOME folder that the test command gives the
''' run (the registry of Mono and unixODBC's user DSNs live under HOME); nothing of it is kept.
''' </summary>
<SetUpFixture>
Public Class TestSetup
    ''' <summary>CELLULAR.sID as the start form sets it; CELLULAR.CL stays "" (no command line).</summary>
    Public Const AppId As String = "TRADING"

    Public Shared ReadOnly DbHost As String = Setting("QF_DB_HOST", "127.0.0.1")
    Public Shared ReadOnly DbPort As String = Setting("QF_DB_PORT", "3310")
    Public Shared ReadOnly DbUser As String = Setting("QF_DB_USER", "root")
    Public Shared ReadOnly DbPassword As String = Setting("QF_DB_PASSWORD", "")
    Public Shared ReadOnly DbName As String = Setting("QF_DB_NAME", "quavifen_test")

    Private Shared Function Setting(ByVal sName As String, ByVal sDefault As String) As String
        Dim s As String = Environment.GetEnvironmentVariable(sName)
        Return If(String.IsNullOrEmpty(s), sDefault, s)
    End Function

    <OneTimeSetUp>
    Public Sub SetUpRun()
        Dim sHome As String = Environment.GetEnvironmentVariable("HOME")
        If Not Path.GetFileName(sHome.TrimEnd("/"c)).StartsWith("quavifen-test") Then
            Assert.Fail("HOME must be a throwaway folder named quavifen-test*: the tests write a licence and settings into the registry under HOME.")
        End If
        CELLULAR.sID = AppId
        CELLULAR.CL = ""
        CreateDatabase()
        WriteLicence(CELLULAR.GetDriveSerialNumber("C"))
        WriteConnection()
        File.WriteAllText(Path.Combine(sHome, ".odbc.ini"),
            "[" & AppId & "]" & vbLf & "Driver=MariaDB Unicode" & vbLf & "SERVER=" & DbHost & vbLf & "PORT=" & DbPort & vbLf &
            "DATABASE=" & DbName & vbLf & "USER=" & DbUser & vbLf & "PASSWORD=" & DbPassword & vbLf)
    End Sub

    ''' <summary>The connection to the test database, where CELLULAR.OpenConnection reads it.</summary>
    Public Shared Sub WriteConnection()
        SaveSetting(AppId, "Database", "Server", DbHost)
        SaveSetting(AppId, "Database", "Port", DbPort)
        SaveSetting(AppId, "Database", "User", DbUser)
        SaveSetting(AppId, "Database", "Password", CELLULAR.Encrypt_Word(DbPassword))
        SaveSetting(AppId, "Database", "Database", DbName)
    End Sub

    ''' <summary>The repository's root: the folder above the test run that holds 001_BELREVEX and db/.</summary>
    Public Shared Function RootFolder() As String
        Dim d As New DirectoryInfo(TestContext.CurrentContext.TestDirectory)
        Do Until d Is Nothing OrElse Directory.Exists(Path.Combine(d.FullName, "001_BELREVEX"))
            d = d.Parent
        Loop
        If d Is Nothing Then Throw New DirectoryNotFoundException("The repository is not above " & TestContext.CurrentContext.TestDirectory)
        Return d.FullName
    End Function

    ''' <summary>Drops and creates the test database (or another of that name on the test server), then loads db/*.sql in name order with the mariadb client.</summary>
    Public Shared Sub CreateDatabase(Optional ByVal sName As String = Nothing)
        sName = If(sName, DbName)
        RunClient("", "DROP DATABASE IF EXISTS `" & sName & "`; CREATE DATABASE `" & sName & "` CHARACTER SET utf8mb4;")
        For Each sFile As String In Directory.GetFiles(Path.Combine(RootFolder(), "db"), "*.sql").OrderBy(Function(f) f, StringComparer.Ordinal)
            RunClient(sName, File.ReadAllText(sFile), sFile)
        Next
    End Sub

    Private Shared Sub RunClient(ByVal sDatabase As String, ByVal sScript As String, Optional ByVal sSource As String = "")
        Dim psi As New ProcessStartInfo("mariadb", "--no-defaults --default-character-set=utf8mb4 -h " & DbHost & " -P " & DbPort & " -u " & DbUser &
                                        If(DbPassword = "", "", " -p" & DbPassword) & " " & sDatabase) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True}
        Using p As Process = Process.Start(psi)
            p.StandardInput.Write(sScript)
            p.StandardInput.Close()
            Dim sErr As String = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("mariadb " & sSource & ": " & sErr)
        End Using
    End Sub

    ''' <summary>
    ''' Writes the licence that CELLULAR's check accepts for the given drive serial: its own
    ''' private Encrypt_Word(text, setup date), the inverse of the Decrypt_Word that CekLicense uses.
    ''' The setup date's time is picked so that the cipher's shift is zero and the text stays ASCII.
    ''' </summary>
    Public Shared Sub WriteLicence(ByVal lSerial As Long)
        Dim dNow As Date = Date.Today
        Dim iSum As Integer = dNow.Day + dNow.Month + dNow.Year Mod 100
        Dim sTanggal As String = dNow.ToString("dd/MM/yyyy") & " 00:" & Math.Min(iSum, 59).ToString("00") & ":" & (iSum - Math.Min(iSum, 59)).ToString("00")
        Dim mEncrypt As MethodInfo = GetType(CELLULAR).GetMethod("Encrypt_Word", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(String), GetType(String)}, Nothing)
        SaveSetting(AppId, "Setup", "Tanggal", sTanggal)
        SaveSetting(AppId, "Licensed", "ID", CStr(mEncrypt.Invoke(Nothing, New Object() {"FUL-CELLULAR-17" & lSerial.ToString() & "25", sTanggal})))
    End Sub
End Class
