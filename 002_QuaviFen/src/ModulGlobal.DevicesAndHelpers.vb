' Helpers for backing up a MySQL database, driving a cash drawer, a serial pole display and window
' blur, making random IDs, evaluating simple arithmetic text, and exporting logo images to disk.
' BackupDatabase reads its connection settings from the stored settings, runs mysqldump.exe from
' the application folder and copies its output into a file. Evaluer strips parentheses
' innermost-first and hands each flat piece to EvalueExpression, which folds operators left to
' right through CalculSimple. The device routines read their port or serial settings at call time,
' and most of them swallow their own errors.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.Printing
Imports BELREVEX.CELLULAR
Imports BELREVEX

Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.IO
Partial Module ModulGlobal

    Public Function BackupDatabase(ByVal strFilePath As String) As Boolean
        Dim server As String
        Dim username As String
        Dim userpassword As String
        Dim port As String
        Dim database As String
        Try

            ' All settings share the key sID plus the first command-line argument, so each
            ' instance started with a different argument reads its own connection values; port and
            ' user fall back to 3306 and root.
            server = GetSetting(sID + CommandLineArgs(0), "Database", "Server", "")
            port = GetSetting(sID + CommandLineArgs(0), "Database", "Port", "3306")
            username = GetSetting(sID + CommandLineArgs(0), "Database", "User", "root")
            ' The stored password is passed through Decrypt_Word before it goes onto the mysqldump
            ' command line.
            userpassword = Decrypt_Word(GetSetting(sID + CommandLineArgs(0), "Database", "Password", "YOUR_DB_PASSWORD"))
            database = GetSetting(sID + CommandLineArgs(0), "Database", "Database", "")

            Dim MySqlDumpProcess As New Process
            Dim MySqlDumpProcessStartInfo As String
            ' Each value goes through QuoteArg so spaces or quotes in a setting cannot split the
            ' argument list; the flags make the dump drop and recreate the database and its tables
            ' on restore.
            MySqlDumpProcessStartInfo = _
                String.Format(" --user={0} --password={1} --host={2} --port={3} --add-drop-database --add-drop-table --extended-insert --databases {4}", _
                              QuoteArg(username), QuoteArg(userpassword), QuoteArg(server), QuoteArg(port), QuoteArg(database))    '' mysqldump option string
            With MySqlDumpProcess
                .StartInfo.UseShellExecute = False
                .StartInfo.CreateNoWindow = True
                ' Output must be redirected, and UseShellExecute must be False for that to work;
                ' the dump text is then read from StandardOutput below.
                .StartInfo.RedirectStandardInput = True
                .StartInfo.RedirectStandardOutput = True
                .StartInfo.RedirectStandardError = True
                .StartInfo.FileName = Application.StartupPath & "\mysqldump.exe"
                .StartInfo.Arguments = MySqlDumpProcessStartInfo
                .Start()
            End With
            Dim MySqlOutputStream As StreamReader
            MySqlOutputStream = MySqlDumpProcess.StandardOutput
            Dim MySqlOutputString As String
            Dim FileBackupDatabase As New StreamWriter(strFilePath)
            ' The output is copied line by line until ReadLine returns Nothing at the end of the
            ' stream, and that final Nothing is also passed to WriteLine.
            Do
                MySqlOutputString = MySqlOutputStream.ReadLine()
                FileBackupDatabase.WriteLine(MySqlOutputString)
            Loop While (Not MySqlOutputString Is Nothing)
            MySqlOutputStream.Close()
            FileBackupDatabase.Close()
            MySqlDumpProcess.Close()
            Return True
        Catch ex As MySqlException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Wraps the value in double quotes and backslash-escapes inner quotes, so ab"c becomes
    ''' "ab\"c", and Nothing becomes "".
    ''' </summary>
    Private Function QuoteArg(ByVal value As String) As String
        Return """" & If(value, "").Replace("""", "\""") & """"
    End Function

    ''' <summary>
    ''' The same five control bytes are written to a text file, which the Windows print command then
    ''' sends to the chosen port; any port value other than the three handled does nothing, and
    ''' errors are ignored.
    ''' </summary>
    Sub open_cashdrawer(ByVal Port As ePort)
        Try
            Select Case Port
                Case ePort.COM1
                    Dim strFreeFile As Integer
                    strFreeFile = FreeFile()
                    FileOpen(1, System.AppDomain.CurrentDomain.BaseDirectory & "open.txt", OpenMode.Output)
                    PrintLine(1, Chr(27) & Chr(112) & Chr(0) & Chr(25) & Chr(250))
                    FileClose(1)
                    Shell("print /d:com1 """ & System.AppDomain.CurrentDomain.BaseDirectory & "open.txt""", AppWinStyle.Hide)
                Case ePort.LPT1
                    Dim strFreeFile As Integer
                    strFreeFile = FreeFile()
                    ' The LPT1 case writes to a fixed file on C:\ and runs print in a visible
                    ' window, while the other two cases use the application folder and a hidden
                    ' window.
                    FileOpen(1, "c:\escapes.txt", OpenMode.Output)
                    PrintLine(1, Chr(27) & Chr(112) & Chr(0) & Chr(25) & Chr(250))
                    FileClose(1)
                    Shell("print /d:lpt1 c:\escapes.txt", AppWinStyle.NormalFocus)
                Case ePort.USB
                    Dim strFreeFile As Integer
                    strFreeFile = FreeFile()
                    FileOpen(1, System.AppDomain.CurrentDomain.BaseDirectory & "open.txt", OpenMode.Output)
                    PrintLine(1, Chr(27) & Chr(112) & Chr(0) & Chr(25) & Chr(250))
                    FileClose(1)
                    Shell("print /d:usb """ & System.AppDomain.CurrentDomain.BaseDirectory & "open.txt""", AppWinStyle.Hide)
            End Select
        Catch ex As Exception
        End Try

    End Sub

    Public Sub PoleDisplay(ByVal line1 As String, ByVal line2 As String)
        Try
            ' The port index is stored zero-based, so a stored 0 opens COM1 and a stored 2 opens
            ' COM3.
            Dim port As String = CInt(GetFieldValue("msystem", "", "pd_portname", "")) + 1
            Dim baud As Integer = CInt(GetFieldValue("msystem", "", "pd_baudrate", ""))
            Dim parity As String = GetFieldValue("msystem", "", "pd_parity", "").ToString
            Dim bits As Integer = CInt(GetFieldValue("msystem", "", "pd_databits", ""))
            Dim sbits As String = GetFieldValue("msystem", "", "pd_stopbits", "").ToString
            ' A new Parity holds the enum's zero value, None, so a parity code outside 0 to 4
            ' leaves no parity.
            Dim par As System.IO.Ports.Parity = New System.IO.Ports.Parity
            Dim sb As System.IO.Ports.StopBits = IO.Ports.StopBits.One

            Select Case parity
                Case "0"
                    par = IO.Ports.Parity.None
                Case "1"
                    par = IO.Ports.Parity.Odd
                Case "2"
                    par = IO.Ports.Parity.Even
                Case "3"
                    par = IO.Ports.Parity.Mark
                Case "4"
                    par = IO.Ports.Parity.Space
            End Select
            ' An unknown stop-bit code leaves StopBits.One, the same value as code 0.
            Select Case sbits
                Case "0"
                    sb = IO.Ports.StopBits.One
                Case "1"
                    sb = IO.Ports.StopBits.One
                Case "2"
                    sb = IO.Ports.StopBits.Two
                Case "3"
                    sb = IO.Ports.StopBits.OnePointFive
            End Select

            ' The port is opened, written and closed within this call; if it is busy or the
            ' settings cannot be read, the exception is swallowed and nothing is shown.
            Dim dsp As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort("COM" & port, baud, par, bits, sb)
            dsp.Open()
            ' First clear LCD
            dsp.Write(Chr(12))
            ' Write the text
            dsp.Write(line1 & vbCrLf)
            dsp.Write(line2)
            dsp.Close()
            dsp.Dispose()
            dsp = Nothing
        Catch ex As Exception
        End Try

    End Sub
    Public Sub GetFormBlur(ByVal sForm As Form)
        Try

            ' The black back colour is what lets the blurred glass show through once DWM
            ' blur-behind is enabled.
            sForm.BackColor = Color.Black

            Dim bb As New DWM_BLURBEHIND
            bb.dwFlags = DWM_BB_ENABLE
            bb.fEnable = True
            ' A zero region handle applies the blur to the whole window.
            bb.hRgnBlur = IntPtr.Zero
            DwmEnableBlurBehindWindow(sForm.Handle, bb)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a 10-character ID, each character drawn from the 26 capital letters and 10 digits.
    ''' </summary>
    Public Function GetRandom_ID() As String
        Try
            Dim NewAndFresh As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
            ' Random is seeded from the clock on each call, so calls made very close together can
            ' return the same ID.
            Dim MyRandomizer As New Random()
            Dim MySB As New StringBuilder
            Dim Loopy As Integer
            Dim Result As String = ""
            Dim myRandom As String = ""

            '//Randomize characters based on string value

            Result = ""
            '//Loop 10 times getting random characters
            For Loopy = 1 To 10
                Dim ix As Integer = MyRandomizer.Next(0, NewAndFresh.Length)
                MySB.Append(NewAndFresh.Substring(ix, 1))
                Result += NewAndFresh.Substring(ix, 1)

            Next
            Return Result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    'TEXT EXPRESSION
    Public Function Evaluer(ByVal Txt As String) As String
        Dim i As Integer
        Dim j As Integer, k As Integer, n As Integer, m As Integer
        Dim StrTmp As String
        Dim Result As String = ""
        ' Commas are turned into decimal points first, so 1,5+1 is read as 1.5+1.
        Txt = Replace(Txt, ",", ".")
        n = Len(Txt)


        For i = 1 To n
            If Mid(Txt, i, 1) = "(" Then j += 1
        Next
        If j > 0 Then
            m = Len(Txt)
            For i = 1 To m
                If Mid(Txt, i, 1) = ")" Then k += 1
            Next
        Else
            Return EvalueExpression(Txt)
        End If

        ' When the counts of opening and closing parentheses differ, the result is an empty string
        ' rather than a number.
        If j <> k Then Return ""

        ' Each pass takes the last "(" and the first ")" after it, which is always an innermost
        ' pair, and splices in its value. For 2*(1+(3-1)), 3-1 gives 2, then 1+2 gives 3, and the
        ' final 2*3 returns 6.
        While j > 0
            n = InStrRev(Txt, "(")
            m = InStr(Mid(Txt, n + 1), ")")

            StrTmp = CDbl(EvalueExpression(Mid(Txt, n + 1, m - 1))).ToString(Globalization.CultureInfo.InvariantCulture)
            Txt = Txt.Substring(0, n - 1) + StrTmp + Mid(Txt, n + m + 1)
            j -= 1
        End While

        Return EvalueExpression(Txt)
    End Function


    ''' <summary>
    ''' Evaluates a flat expression strictly left to right, with no operator precedence, and returns
    ''' the result as text.
    ''' </summary>
    Public Function EvalueExpression(ByVal A As String) As String
        Dim i As Integer, Tmp As Integer
        Dim N1 As Double, N2 As Double, Signe As Integer
        Dim StartAdd As Boolean, fini As Boolean
        Dim Res As String = ""
        Dim Tmp2 As Integer
        Dim N3 As Double
        Dim Result As String = ""

        If A = "" Then Return "0"
        A = Replace(A, " ", "")
        ' A plain number, with or without a leading sign, is returned at once without scanning.
        If Double.TryParse(A, Globalization.NumberStyles.AllowLeadingSign Or Globalization.NumberStyles.AllowDecimalPoint, Globalization.CultureInfo.InvariantCulture, N3) Then Return N3.ToString

        Try
            fini = False
            While Not fini
                For Tmp = 1 To Len(A)
                    Tmp2 = Asc(Mid(A, Tmp, 1))
                    ' An operator is any character below "0" except ".", and position 1 is skipped
                    ' so that a leading minus stays part of the first number.
                    If (Tmp2 < 48 And Not Tmp2 = 46 And Tmp > 1) Or Tmp = Len(A) Then
                        If StartAdd Then
                            If Tmp = Len(A) Then
                                ' After an operator has been found, the next operator or the end
                                ' of the text closes the second operand. For 2+3*4, 2+3 folds to 5
                                ' and the text becomes 5*4, which then gives 20.
                                N3 = Val(Mid(A, i))
                            Else
                                N3 = Val(Mid(A, i, Tmp - i))
                            End If
                            Res = CalculSimple(N1, N3, Signe).ToString
                            If Tmp = Len(A) Then
                                fini = True
                            Else
                                ' The partial result replaces everything up to the operator, and
                                ' the scan restarts from the beginning of the shortened text.
                                A = Trim(CDbl(Res).ToString(Globalization.CultureInfo.InvariantCulture) & Mid(A, Tmp))
                                StartAdd = False
                            End If
                            Exit For
                        Else
                            N1 = Double.Parse(A.Substring(0, Tmp - 1), Globalization.CultureInfo.InvariantCulture)
                            Signe = Tmp2
                            i = Tmp + 1
                            StartAdd = True
                        End If
                    End If
                Next
            End While
        Catch errExpression As Exception
            ' Any parse failure shows a message box and yields "0".
            MsgBox("Rumus salah...")
            Return "0"
        End Try

        Return Res.Trim
    End Function
    ''' <summary>
    ''' Signe is the character code of the operator; any other code gives 0, and dividing by zero
    ''' gives the Double result (infinity or NaN) instead of an error.
    ''' </summary>
    Private Function CalculSimple(ByVal n1 As Double, ByVal n2 As Double, ByVal Signe As Integer) As Double
        Select Case Signe
            Case 43 ' +
                Return n1 + n2
            Case 45 ' -
                Return n1 - n2
            Case 42 ' *
                Return n1 * n2
            Case 47 ' /
                Return n1 / n2
            Case Else : Return 0
        End Select
    End Function

    Public Sub CreateLogo()
        Try
            If Not System.IO.Directory.Exists("C:\Logo\") Then
                System.IO.Directory.CreateDirectory("C:\Logo\")

            End If
            ' The old file is deleted before the image is fetched, so if the fetch or save fails,
            ' the exception is swallowed and no logo file remains.
            If IO.File.Exists("C:\Logo\Logo.jpg") Then
                IO.File.Delete("C:\Logo\Logo.jpg")
            End If
            Dim obj_target As String = "MSYSTEM"
            ' The image comes from the GAMBAR_LOGO field of MSYSTEM and is written to a fixed path
            ' on C:\.
            Dim Logo As Bitmap = GetImageFromDB(obj_target, "", "GAMBAR_LOGO")
            Logo.Save("C:\Logo\Logo.jpg")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as CreateLogo, but uses the LOGO_LOGISTIK field and its own file name in
    ''' the same folder.
    ''' </summary>
    Public Sub CreateLogoLogistik()
        Try
            If Not System.IO.Directory.Exists("C:\Logo\") Then
                System.IO.Directory.CreateDirectory("C:\Logo\")

            End If
            If IO.File.Exists("C:\Logo\Logo_Logistik.jpg") Then
                IO.File.Delete("C:\Logo\Logo_Logistik.jpg")
            End If
            Dim obj_target As String = "MSYSTEM"
            Dim Logo As Bitmap = GetImageFromDB(obj_target, "", "LOGO_LOGISTIK")
            Logo.Save("C:\Logo\Logo_Logistik.jpg")
        Catch ex As Exception
        End Try
    End Sub

End Module
