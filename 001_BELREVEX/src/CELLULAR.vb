' Shared helpers for a MySQL-backed desktop program: they check a stored license against the
' serial number of drive C, build and open the database connection from registry settings, run
' queries and commands, store and load images, back up the database, and format numbers and month
' names in Indonesian. Most data methods first call CekLicense, then OpenConnection, which
' replaces the shared CN with a freshly opened connection and returns a code string. Callers split
' that string on ";" and go on only when its first part is neither "0" nor "1", then use CN and
' close it in their Finally block. The _Single variants instead work on a connection the caller
' owns, with no license check and no open or close. The registry application name is always sID &
' CL, and CekLicense rewrites the shared sVersi and bTrial each time it runs.
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Strings
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class CELLULAR
    ''' <summary>
    ''' The members carry no explicit values, so each one's number is its position counted from
    ''' STANDARD = 0. CekLicense assigns only STANDARD, LGN, TRADING_SERVICE, SERVICE_CENTER,
    ''' ENTERPRISE, FULL_VERSION and FULL_GL, and OpenConnection compares only against LGN.
    ''' </summary>
    Public Enum eVersi
        STANDARD
        ENTERPRISE
        DEVELOPMENT
        LGN
        TRADING_SERVICE
        SERVICE_CENTER
        FULL_VERSION
        FULL_GL
        'Editions that the program's forms name: each a value of its own, set only where CekLicense or
        'the start sets sVersi.
        Calrivan
        DB_Jungle_FZ
        ServiceCenter
        ServiceCenterLite
        Fashion
        customFashion
        eSERVICE
        eSERVICEDistributor
        SERVICE
        SERVICE_TRADING
        WelbenorFh
        DemoFh
        FH_Agen
        FH_Retail
        RETAIL
        PALUGADA
        Perkakas
        PermataBaru
        FashionOne
        Toserba
        ServiceV2
        CELLULAR_SERVICE
        MOBILE_PHONE_SHOP
        SERVICESQL
        Cellular
        Grosir
        ACCESORIES
        SPAREPART
        eCELLULAR_SERVICE
        FIT
        UD_TAM
        Altama
        AutoService
        AutoServiceWin
        Cyletec
        SERVICETOKO
        Premium
        SuperAlphaCell
        SuperCellular
        Lengkap
        JS
        JSBANDUNG
        Platinum
        Gold
        Batam
        Gudang
        Pusat
        Cabang
        Lambang
        Versi4
        Versi5
        DEMO
        BELNORIO
        EDI
        Trading
        ServiceTrading
        SMALLPHARMA
        Trading2A
        Trading2B
        Jawa
        Sumatera
        TOKOSERVICE
        BS2
        Advance
        DTS
        Dsitributor
        EXTENDED
        vbBiometricNETCUSTOMER2
        vbNETCUSTOMER2
        MOTOR
        STOCK
        RESTO
        APOTIK
        TOKO_OBAT
        BMR
        MITOKO
        Jaya
        Nala
        VERSI_400
        VERSI_400BkKsr
        AutoMillAccs
        BS2SERVICE
        GroupTorterel
        GroupCalrivan
        ServiceRetail
        Versi_2
        Versi_3
        Pro
        Suzuki
        CALRIVAN_Versi3
        CALRIVAN_Versi1
        Vcl
        Foodstuff
        CRM
        CRM_Cloud
        ELE
        FMB
        SSB
        MBO
        SVC
        CABANG_ONLINE
        PUSATRELOADED
        PUSATRELOADED_SUPERADMIN
        Gold_KGG
        Platinum_Khanza
        Trading_ZENVENIA
        Trading_Telvatra
        Full
        Small
        eCALRIVAN
        eBRIDEVIA
        Optik
        Gentra
        TEDCELL
        Fullpack
        APM
        JASA
        Franchise
        eKASA
        eTRADING
        eSERVICE_MOBILE
        CalrivanService
        GARRITROService
        Trial
        VERSI_TM
        VERSI_SURABAYA
        VERSI_SERVER
        VERSI_SERVICE
        VERSI_STORE
        ExpDate
    End Enum

    'Tipe Angka
    Public Enum TipeNumber
        Number
        Desimal
        Waktu
        'A decimal amount: the keys of Desimal.
        FLOAT_ = Desimal
    End Enum

    'Tipe Proses
    Public Enum eTipeProses As Integer
        eENABLE
        eTAMBAH
        eHAPUS
        eEDIT
        eCETAK
        'The forms' own names for the rights that cekPermission checks.
        Tambah = eTAMBAH
        Add = eTAMBAH
        Baru = eTAMBAH
        BUAT_BARU = eTAMBAH
        cBaru = eTAMBAH
        CREATE = eTAMBAH
        Data = eTAMBAH
        Disimpan = eTAMBAH
        Entri = eTAMBAH
        Input = eTAMBAH
        INSERT_ = eTAMBAH
        PROS_INSERT = eTAMBAH
        simpan = eTAMBAH
        TambahData = eTAMBAH
        tambahProses = eTAMBAH
        Transaksi_TAMBAH = eTAMBAH
        Append = eTAMBAH
        Ubah = eEDIT
        Edit = eEDIT
        cMerubah = eEDIT
        Diubah = eEDIT
        EDIT_DATA = eEDIT
        Modified = eEDIT
        eUbah = eEDIT
        pUbah = eEDIT
        PROS_EDIT = eEDIT
        UbahData = eEDIT
        ubahProses = eEDIT
        UPDATE_ = eEDIT
        Transaksi_UBAH = eEDIT
        Hapus = eHAPUS
        Delete = eHAPUS
        cMenghapus = eHAPUS
        DELETE_ = eHAPUS
        DELETED = eHAPUS
        Dihapus = eHAPUS
        HAPUS_DATA = eHAPUS
        hapusProses = eHAPUS
        pHapus = eHAPUS
        PROS_DELETE = eHAPUS
        Transaksi_HAPUS = eHAPUS
        Cetak = eCETAK
        Print = eCETAK
        cPrinting = eCETAK
        CETAK_REPORT = eCETAK
        DiCetak = eCETAK
        lihat = eCETAK
        pCetak = eCETAK
        PotongNota1 = eCETAK
        Printed = eCETAK
        REPORTING = eCETAK
        Transaksi_CETAK = eCETAK
    End Enum
    ''' <summary>
    ''' Rewritten from the license prefix on every CekLicense call. Until the first call it holds
    ''' STANDARD, the enum's zero value.
    ''' </summary>
    Public Shared sVersi As eVersi
    Public Shared iVersi As Integer = 0   '=0 Produk Standard
    ''' <summary>
    ''' Joined with CL to form the registry application name that every GetSetting call in this
    ''' class reads. Both start empty.
    ''' </summary>
    Public Shared sID As String = ""
    Public Shared CL As String = ""

    ''' <summary>
    ''' GetImageFromDB stores its last SELECT here. ExecuteSQL's parameter of the same name hides
    ''' this field inside that method.
    ''' </summary>
    Public Shared sSQL As String = ""
    ''' <summary>
    ''' Holds the last string OpenConnection built, with the password already decrypted.
    ''' </summary>
    Public Shared sCONNECTSTRING As String = ""
    ''' <summary>
    ''' Replaced by a new connection on each OpenConnection call. The data methods close it in their
    ''' Finally blocks, so it is normally closed between calls.
    ''' </summary>
    Public Shared CN As MySqlConnection
    ''' <summary>
    ''' True only once Open has succeeded in OpenConnection; each early return and the failure path
    ''' set it back to False.
    ''' </summary>
    Public Shared bKoneksi As Boolean
    ''' <summary>
    ''' Cleared when ExecuteSQL starts and set only after ExecuteNonQuery returns without an error.
    ''' </summary>
    Private Shared bEksekusiOK As Boolean = False

    ''' <summary>
    ''' Set by CekLicense for a TRL- license. Nothing in this class sets it back to False.
    ''' </summary>
    Public Shared bTrial As Boolean = False

    'New Version Desember 2008
    Public Shared Function OpenConnection() As String
        ' Returns a code and an optional message joined by ";". "0" means no license or a changed
        ' license, "1" means no server is configured or the connection failed, "2" means
        ' connected, and "3" means connected under the LGN edition. Callers treat anything but "0"
        ' and "1" as success.
        If GetSetting(sID & CL, "Licensed", "ID") = "" Then
            'Lisensi belum dimasukkan
            bKoneksi = False
            Return "0;" & "Masukkan kode lisensi dahulu."
        End If

        If Not CekLicense() Then
            'Lisensi berbeda....
            bKoneksi = False
            Return "0;" & "Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru."
        End If

        'Licensed Valid
        If GetSetting(sID & CL, "Database", "Server") = "" Then
            'Belum ke Server
            bKoneksi = False
            Return "1;" & "Program belum terhubung ke database." & vbCrLf & "Harap seting koneksi database ke server dahulu..."
        End If

        Dim myStr As String = ""
        Try
            ' Each part is read from the Database key. Port falls back to 3306, and the stored
            ' password is shifted back with the one-argument Decrypt_Word. The last part has no
            ' trailing ";".
            myStr = "Server=" & GetSetting(sID & CL, "Database", "Server", "") & ";"
            myStr &= "Port=" & GetSetting(sID & CL, "Database", "Port", "3306") & ";"
            myStr &= "User ID=" & GetSetting(sID & CL, "Database", "User", "") & ";"
            myStr &= "Password=" & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & ";"
            myStr &= "Database=" & GetSetting(sID & CL, "Database", "Database", "") & ""

            sCONNECTSTRING = myStr
            ' A new connection object is made on every call. The previous CN is not closed here.
            CN = New MySqlConnection(myStr)

            ' A freshly constructed connection is Closed, so Open runs on every call and bKoneksi
            ' becomes True.
            If CN.State = ConnectionState.Broken OrElse CN.State = ConnectionState.Closed Then
                CN.Open()
                bKoneksi = True
            End If

            '=============================================================================
            'Licensed Valid### versi
            If sVersi = CELLULAR.eVersi.LGN Then
                Return "3"
            Else
                Return "2"
            End If

        Catch ex As Exception
            bKoneksi = False
            Return "1;" & "Sistem tidak bisa melakukan koneksi database diserver." & vbCrLf & "Cek/Seting koneksi database keserver dahulu..."

        End Try
    End Function

    Private Shared Function CekLicense() As Boolean
        ' Decrypts the stored license, using the Setup/Tanggal value as the date key. Its first
        ' four characters choose the edition, and the remainder must equal the machine string
        ' built below.
        Dim sLis As String = Decrypt_Word(GetSetting(sID & CL, "Licensed", "ID"), GetSetting(sID & CL, "Setup", "Tanggal"))
        Dim sType As String = sLis.Substring(0, 4)
        If sType = "STD-" Then
            sLis = sLis.Replace("STD-", "")
            sVersi = eVersi.STANDARD


        ElseIf sType = "LGN-" Then
            sLis = sLis.Replace("LGN-", "")
            sVersi = eVersi.LGN

        ElseIf sType = "V01-" Then
            sLis = sLis.Replace("V01-", "")
            sVersi = eVersi.TRADING_SERVICE

        ElseIf sType = "V02-" Then
            sLis = sLis.Replace("V02-", "")
            sVersi = eVersi.SERVICE_CENTER


        ElseIf sType = "TRL-" Then
            sLis = sLis.Replace("TRL-", "")
            sVersi = eVersi.ENTERPRISE

            bTrial = True

        ElseIf sType = "FUL-" Then
            sLis = sLis.Replace("FUL-", "")
            sVersi = eVersi.FULL_VERSION


        ElseIf sType = "FGL-" Then
            sLis = sLis.Replace("FGL-", "")
            sVersi = eVersi.FULL_GL
        Else
            sVersi = eVersi.ENTERPRISE
        End If

        ' Worked example: if drive C reports serial 12345, the license body must be exactly
        ' "CELLULAR-17" & "12345" & "25" = "CELLULAR-171234525". When the drive is not ready the
        ' serial is 0, so the body must be "CELLULAR-17025".
        If sLis <> "CELLULAR-17" & GetDriveSerialNumber("C").ToString & "25" Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Shared Function CekKeyLicensed(ByVal sString() As String) As String
        Try
            ' Element 0 of the key-file fields is the date key for decrypting every other field.
            ' Element 4 holds the license, which is checked the same way CekLicense checks it, but
            ' sVersi and bTrial are not touched here.
            Dim bNew As String = Decrypt_Word(sString(4), sString(0))
            Dim bType As String = bNew.Substring(0, 4)
            If bType = "STD-" Then
                bNew = bNew.Replace("STD-", "")

            ElseIf bType = "LGN-" Then
                bNew = bNew.Replace("LGN-", "")

            ElseIf bType = "V01-" Then
                bNew = bNew.Replace("V01-", "")

            ElseIf bType = "V02-" Then
                bNew = bNew.Replace("V02-", "")

            ElseIf bType = "TRL-" Then
                bNew = bNew.Replace("TRL-", "")

            ElseIf bType = "FUL-" Then
                bNew = bNew.Replace("FUL-", "")

            ElseIf bType = "FGL-" Then
                bNew = bNew.Replace("FGL-", "")
            End If

            ' A key made for another machine's drive C serial fails here, before any other field
            ' is decoded.
            If bNew <> "CELLULAR-17" & GetDriveSerialNumber("C").ToString & "25" Then
                Return "0;" & "File.key yang dimasukkan tidak sesuai dengan Computer ID."
            End If

            ' The result is "1;" followed by the decrypted fields 1, 2, 3, 5 and 6 separated by
            ' ";", so it splits into six parts. An array of fewer than seven fields throws, and
            ' the Catch returns "0;" plus the exception message.
            Dim sReturn(9) As String
            sReturn(0) = "1;"
            sReturn(1) = Decrypt_Word(sString(1), sString(0))
            sReturn(2) = ";"
            sReturn(3) = Decrypt_Word(sString(2), sString(0))
            sReturn(4) = ";"
            sReturn(5) = Decrypt_Word(sString(3), sString(0))
            sReturn(6) = ";"
            sReturn(7) = Decrypt_Word(sString(5), sString(0))
            sReturn(8) = ";"
            sReturn(9) = Decrypt_Word(sString(6), sString(0))

            Return String.Concat(sReturn)

        Catch ex As Exception
            Return "0;" & ex.Message

        End Try
    End Function

    Public Shared Function GetDataSet(ByVal sTable As String) As System.Data.DataSet
        ' With an empty query the other overload runs "SELECT * FROM " plus the table name.
        Return GetDataSet(sTable, "")
    End Function

    ''' <summary>
    ''' Checks the license, opens CN through OpenConnection, and fills a DataSet whose result table
    ''' is named sTable, so callers can read dst.Tables(sTable). It returns Nothing when the license
    ''' fails, when the connection is offline, or on any exception, and it closes CN in every case.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal sTable As String, ByVal sQuery As String) As System.Data.DataSet
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim dst As New System.Data.DataSet
        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                Return Nothing
            End If
            Dim myK() As String = OpenConnection.Split(";")
            Dim myString As String = myK(0)
            If myString <> "0" AndAlso myString <> "1" Then
            Else
                Return Nothing
            End If
            ' Maps the adapter's default result name "Table" to sTable, which is the name every
            ' caller in this class indexes by.
            da.TableMappings.Add("Table", sTable)
            If sQuery <> "" Then
                cmd = New MySqlCommand(sQuery, CN)
            Else
                cmd = New MySqlCommand(String.Format("SELECT * FROM {0}", sTable), CN)
            End If
            ' A timeout of 0 lets the command wait without limit, so long reports are not cut off.
            cmd.CommandTimeout = 0
            da.SelectCommand = cmd
            dst = New System.Data.DataSet(sTable)
            da.Fill(dst)

            Return dst
        Catch ex As Exception
            Return Nothing
        Finally
            cmd.Dispose()
            da.Dispose()
            ' The Return expression is evaluated before Finally runs, so clearing the local here
            ' does not take the DataSet away from the caller.
            dst = Nothing
            If CN IsNot Nothing Then CN.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the same fill as GetDataSet on a connection the caller supplies, with no license check.
    ''' The adapter opens a closed connection for the fill and closes it again, and it leaves an
    ''' already open one open.
    ''' </summary>
    Public Shared Function GetDataSetSingle(ByVal CON As MySqlConnection, ByVal sTable As String, ByVal sQuery As String) As System.Data.DataSet
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim dst As New System.Data.DataSet
        Try
            da.TableMappings.Add("Table", sTable)
            If sQuery <> "" Then
                cmd = New MySqlCommand(sQuery, CON)
            Else
                cmd = New MySqlCommand(String.Format("SELECT * FROM {0}", sTable), CON)
            End If
            cmd.CommandTimeout = 0
            da.SelectCommand = cmd
            dst = New System.Data.DataSet(sTable)

            da.Fill(dst)

            Return dst

        Catch ex As Exception
            Return Nothing

        Finally
            cmd.Dispose()
            da.Dispose()
            dst = Nothing

        End Try

    End Function
    '** Cara Pemakaian
    '** sTable = MTICKET        ===>>>    Nama Table DB
    '** sSQLWhere = 'TICKET01'  ===>>>    Data Where
    '** sSelected = NO_ID       ===>>     Field yang dicari
    '** sFieldSelected = NO_ID   ===>>     Field yang dipilih
    '** @RETURN NO_ID  dari Table MTICKET dengan Where NO_ID = 'TICKET01'  
    '** Function Upgrade 06 April 2008
    '** 1. Bisa pakai fungsi select lebih dai satu kolum
    '** 2. lebih rapi
    Public Shared Function GetFieldValue(ByVal sTable As String, Optional ByVal sSQLWhere As String = "", Optional ByVal sSelected As String = "", Optional ByVal sFieldSelected As String = "") As Object
        ' Runs "SELECT sSelected FROM sTable WHERE sSQLWhere" and returns column sFieldSelected of
        ' the first row. The WHERE text goes in unchanged, so the caller quotes its own values.
        ' Example: ("MLEVEL", "LVL='A'", "TAMPIL") runs SELECT TAMPIL FROM MLEVEL  WHERE LVL='A'.
        ' When GetDataSet returns Nothing, the Tables access throws, and the Catch shows the
        ' message and returns Nothing.
        Dim dst As New System.Data.DataSet
        Dim sQuery As String = ""
        Dim vReturn As Object

        Dim sFields As String = ""

        If Not CekLicense() Then
            MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
            Return Nothing
        End If

        sFields = sSQLWhere
        ' Needed when sSelected is an expression or a list of columns. sFieldSelected then names
        ' the single column to return, and by default it is the selected text itself.
        If sFieldSelected = "" Then sFieldSelected = sSelected

        If sSQLWhere <> "" Then sFields = String.Format(" WHERE {0}", sFields)
        sQuery = String.Format("SELECT " & sSelected & " FROM {0} {1}", sTable, sFields)

        Try
            dst = GetDataSet(sTable, sQuery)


            If dst.Tables(sTable).Rows.Count > 0 Then
                vReturn = dst.Tables(sTable).Rows(0).Item(sFieldSelected)
            Else
                ' With no rows, the result is chosen from the column's schema type: String and
                ' DateTime columns give "", and any other type, for example an INT column, gives
                ' 0.
                Select Case dst.Tables(sTable).Columns(sFieldSelected).DataType.Name.ToString.ToUpper
                    Case "STRING"
                        vReturn = ""
                    Case "DATETIME"
                        vReturn = ""
                    Case Else
                        vReturn = 0
                End Select
            End If

            Return vReturn

        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Counts rows with "SELECT COUNT(field) AS JUMLAH FROM table WHERE ...". The license-failure
    ''' path returns Nothing, which becomes 0 for a Double.
    ''' </summary>
    Public Shared Function GetFieldCount(ByVal sTable As String, ByVal sSQLWhere As String, ByVal sFieldCount As String) As Double
        Dim dst As New System.Data.DataSet
        Dim sQuery As String = ""
        Dim vReturn As Object

        Dim sFields As String = ""

        If Not CekLicense() Then
            MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
            Return Nothing
        End If

        sFields = sSQLWhere

        If sSQLWhere <> "" Then sFields = String.Format(" WHERE {0}", sFields)
        sQuery = String.Format("SELECT COUNT(" & sFieldCount & ") AS JUMLAH FROM {0} {1}", sTable, sFields)

        Try
            dst = GetDataSet(sTable, sQuery)

            ' COUNT without GROUP BY returns one row, so the Else branch only covers an empty
            ' result.
            If dst.Tables(sTable).Rows.Count > 0 Then
                vReturn = CDbl(dst.Tables(sTable).Rows(0).Item("JUMLAH"))
            Else
                vReturn = 0
            End If

            Return vReturn

        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0

        End Try
    End Function

    '=========================================================================================================================
    '=========================================================================================================================

    Public Shared Function bValidFieldValue(ByVal sTable As String, ByVal sQueryWhere As String) As Boolean
        ' An existence test: it runs "SELECT * FROM table WHERE condition LIMIT 1" and returns
        ' True if any row comes back. sQueryWhere must not be empty, because WHERE is always
        ' written. Unlike the other helpers, errors are rethrown as a new Exception with the same
        ' message instead of being shown.
        Dim myCmd As New MySqlCommand
        Dim myDR As MySqlDataReader = Nothing
        Dim myQuery As String = ""
        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                ' Nothing converts to False for a Boolean result.
                Return Nothing
            End If
            Dim myK() As String = OpenConnection.Split(";")
            Dim myString As String = myK(0)
            If myString <> "0" AndAlso myString <> "1" Then
            Else
                Return False
            End If
            myQuery = "SELECT * FROM " & sTable & " WHERE " & sQueryWhere &
               vbCrLf & " LIMIT 1"
            myCmd.Connection = CN
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = myQuery
            myDR = myCmd.ExecuteReader
            If myDR.HasRows Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw New Exception(ex.Message)

        Finally
            ' Closes the reader before the connection. This Finally also runs after Return True,
            ' so CN is closed on every path.
            If myDR IsNot Nothing Then myDR.Close()
            myCmd.Dispose()
            If myDR IsNot Nothing Then myDR.Dispose()
            If CN IsNot Nothing Then CN.Close()

        End Try


    End Function

    '=========================================================================================================================
    Public Shared Sub ExecuteSQL(ByVal sSQL As String)
        ' Runs a statement that returns no rows, on a freshly opened CN. Failures are shown in a
        ' message box and not rethrown, and bEksekusiOK records whether ExecuteNonQuery completed.
        Dim cmd As New MySqlCommand
        bEksekusiOK = False
        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                Exit Sub
            End If

            Dim myK() As String = OpenConnection.Split(";")
            Dim myString As String = myK(0)
            If myString <> "0" AndAlso myString <> "1" Then
            Else
                MsgBox("SYSTEM OFFLINE")
                Exit Sub
            End If

            cmd.Connection = CN
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()
            bEksekusiOK = True

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            cmd.Dispose()
            If CN IsNot Nothing Then CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a statement on the caller's connection, which must already be open, because
    ''' ExecuteNonQuery does not open it. There is no license check, and the connection stays open
    ''' for the caller's next statements.
    ''' </summary>
    Public Shared Sub ExecuteSQL_Single(ByVal CON As MySqlConnection, ByVal sSQL As String)
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = CON
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            cmd.Dispose()
        End Try
    End Sub

    '***********************************
    '******** Cara Pemakaian ***********
    '***********************************
    ' *** Nama Folder sudah harus exists
    ' sSavePath="D:\Backup\UpgradeV.2.0"
    ' sName="2008-03-06 PM 04-35-34.bak"
    ' BackupDatabase(sSavePath,sName)
    Public Shared Function BackupDatabase(ByVal sPath As String, ByVal sName As String) As Boolean
        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                Return False
            End If

            ' MySQL has no BACKUP statement: mysqldump writes the database to the file sName in the
            ' folder sPath. Each argument is quoted on its own, a quote inside it escaped.
            Dim sArgs As String = ""
            ' Builds the mysqldump arguments from the same registry values OpenConnection uses,
            ' with the database name last. Example: sPath "D:\Backup" and sName "a.bak" give
            ' "--result-file=D:\Backup\a.bak".
            For Each sArg As String In New String() {"--host=" & GetSetting(sID & CL, "Database", "Server", ""), "--port=" & GetSetting(sID & CL, "Database", "Port", "3306"), "--user=" & GetSetting(sID & CL, "Database", "User", ""), "--password=" & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")), "--result-file=" & System.IO.Path.Combine(sPath, sName), GetSetting(sID & CL, "Database", "Database", "")}
                sArgs &= " """ & sArg.Replace("""", "\""") & """"
            Next
            ' With UseShellExecute False, "mysqldump" is found through the PATH. Standard error is
            ' redirected so the tool's own message can be shown when it fails.
            Using p As Process = Process.Start(New ProcessStartInfo("mysqldump", sArgs) With {.UseShellExecute = False, .CreateNoWindow = True, .RedirectStandardError = True})
                ' Reading standard error to its end before WaitForExit keeps a full error pipe
                ' from blocking the child while this method waits.
                Dim sError As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then
                    MsgBox(sError)
                    Return False
                End If
            End Using

            Return True


        Catch ex As Exception
            MsgBox(ex.Message)
            ' Exit Function returns the default False.
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Encodes the bitmap as JPEG bytes and inserts it with the name into DISPLAY(NAMA, GAMBAR).
    ''' Here the connection is opened before the license is checked. Every failure returns False,
    ''' and CN is closed in Finally.
    ''' </summary>
    Public Shared Function SaveImageToDB(ByVal bmp As Bitmap, ByRef name As String) As Boolean
        Try
            Dim myK() As String = OpenConnection.Split(";")
            Dim myString As String = myK(0)
            If myString <> "0" AndAlso myString <> "1" Then
            Else
                Return False
            End If

            Dim cmd As MySqlCommand = CN.CreateCommand()

            cmd.CommandText = "INSERT INTO DISPLAY(NAMA, GAMBAR) VALUES (@Name, @Image)"

            Try
                If Not CekLicense() Then
                    MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                    Return False
                End If

                Dim stream As New IO.MemoryStream
                ' The bytes are JPEG whatever format the source image had. ToArray copies the
                ' stream's contents, so closing the stream afterwards does not affect ms_data.
                bmp.Save(stream, Imaging.ImageFormat.Jpeg)
                Dim ms_data() As Byte = stream.ToArray()
                stream.Close()

                ' Parameters carry the name and the bytes outside the SQL text, so binary data and
                ' quotes in the name reach the server as values.
                cmd.Parameters.AddWithValue("@Name", name)
                cmd.Parameters.AddWithValue("@Image", ms_data)
                cmd.ExecuteNonQuery()

                Return True

            Catch ex As Exception
                Return False

            End Try

        Catch ex As Exception
            Return False

        Finally
            If CN IsNot Nothing Then CN.Close()

        End Try
    End Function

    ''' <summary>
    ''' Loads the first row's sFieldImage column from sTable and decodes it into a Bitmap. It
    ''' returns Nothing when there is no row, the value is empty, the bytes are not an image, or any
    ''' step throws.
    ''' </summary>
    Public Shared Function GetImageFromDB(ByVal sTable As String, Optional ByRef sWhere As String = "", Optional ByVal sFieldImage As String = "") As Bitmap
        Dim cmd As MySqlCommand

        Dim dst As New System.Data.DataSet

        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                Return Nothing
            End If
            Dim myK() As String = OpenConnection.Split(";")
            Dim myString As String = myK(0)
            If myString <> "0" AndAlso myString <> "1" Then
            Else
                Return Nothing
            End If
            cmd = CN.CreateCommand

            ' sWhere is ByRef, so the caller's variable is changed too. Example: "KODE='A'" comes
            ' back as "WHERE KODE='A'".
            If sWhere <> "" Then
                sWhere = "WHERE " & sWhere
            End If

            sSQL = "SELECT " & sFieldImage & " FROM " & sTable & " " & sWhere & " "
            ' CN is closed before GetDataSet, which opens and closes its own fresh connection.
            CN.Close()
            dst = GetDataSet(sTable, sSQL)

            ' DBNull.ToString is "", so a row with a null image takes the Nothing branch.
            If dst.Tables(sTable).Rows.Count > 0 AndAlso dst.Tables(sTable).Rows(0).Item(sFieldImage).ToString <> "" Then
                Try
                    Dim ms_data() As Byte = CType(dst.Tables(sTable).Rows(0).Item(sFieldImage), Byte())
                    ' The stream is left open, because a Bitmap built from a stream needs that
                    ' stream for as long as the Bitmap is used.
                    Dim stream As New IO.MemoryStream(ms_data)
                    Dim bmp As New Bitmap(stream)

                    Return bmp

                Catch ex As Exception
                    Return Nothing
                End Try
            Else
                cmd.Dispose()
                Return Nothing

            End If

        Catch ex As Exception
            Return Nothing

        Finally
            If CN IsNot Nothing Then CN.Close()

        End Try


    End Function

    ''' <summary>
    ''' Stretches the whole source onto an iWidth × iHeight canvas without keeping the aspect ratio.
    ''' For example, 800×600 drawn into 100×100 is squeezed horizontally. A zero or negative size
    ''' makes the Bitmap constructor throw, and the Catch shows the error and returns Nothing.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal sImage As Image, ByVal iWidth As Integer, ByVal iHeight As Integer) As Bitmap
        Try
            If Not CekLicense() Then
                MsgBox("Lisensi telah berubah." & vbCrLf & "Silahkan masukkan kode lisensi yang baru.")
                Return Nothing
            End If
            Dim Srce As New Bitmap(sImage)
            Dim myWidth As Integer = iWidth
            Dim myHeight As Integer = iHeight
            Dim New1 As New Bitmap(myWidth, myHeight)
            Dim newImage As Graphics
            newImage = Graphics.FromImage(New1)
            newImage.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            newImage.DrawImage(Srce, New Rectangle(0, 0, myWidth, myHeight), New Rectangle(0, 0, Srce.Width, Srce.Height), GraphicsUnit.Pixel)
            newImage.Dispose()
            Srce.Dispose()

            Return New1

        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Reads the volume serial number of the given drive through the late-bound COM
    ''' FileSystemObject. It returns 0 when the drive is not ready, and also on any error after
    ''' showing the message. CekLicense and CekKeyLicensed build the expected license text from this
    ''' value.
    ''' </summary>
    Public Shared Function GetDriveSerialNumber(ByVal DriveLetter As String) As Long
        Dim objFS
        Dim objD
        Dim SerNo As Long
        SerNo = 0
        On Error GoTo GetDriveSerialNumber_Error
        objFS = CreateObject("Scripting.FileSystemObject")
        objD = objFS.GetDrive(DriveLetter)
        If objD.IsReady Then
            SerNo = objD.SerialNumber
        End If
        objD = Nothing
        objFS = Nothing
        GetDriveSerialNumber = SerNo
GetDriveSerialNumber_Exit:
        Exit Function
GetDriveSerialNumber_Error:
        MsgBox(Err.Description, vbCritical, "GetDriveSerialNumber")
        Resume GetDriveSerialNumber_Exit
    End Function

    ''' <summary>
    ''' Shifts each character code up by 7 plus its 1-based position. Example: "AB" becomes
    ''' Chr(65+8) &amp; Chr(66+9) = "IK". The loop length is taken from the trimmed text, while the
    ''' characters are read from the untrimmed one.
    ''' </summary>
    Public Shared Function Encrypt_Word(ByVal sWord As String) As String
        Dim sTexts As String = ""
        For i As Integer = 1 To Len(Trim(sWord))
            sTexts = sTexts & Chr((Asc(Mid$(sWord, i, 1)) + (7 + i)))
        Next
        Return sTexts
    End Function

    ''' <summary>
    ''' Reverses Encrypt_Word by subtracting 7 plus the position, so "IK" gives back "AB". It loops
    ''' over the full length without trimming.
    ''' </summary>
    Public Shared Function Decrypt_Word(ByVal sWord As String) As String
        Dim sTexts As String = ""
        For i As Integer = 1 To Len(sWord)
            sTexts = sTexts & Chr((Asc(Mid$(sWord, i, 1)) - (7 + i)))
        Next
        Return sTexts
    End Function

    '** ENCRYPT & DECRYPT
    Private Shared Function Encrypt_Word(ByVal sWord As String, ByVal dTGL As String) As String
        Dim sTexts As String = ""
        Dim i, bSUM, myTahun, myBulan, myHari, myTahun2, myBulan2, myHari2 As Integer

        '** Kode Tanggal Pembuatan
        bSUM = 7
        myTahun = CInt(dTGL.Substring(0, 2))
        myBulan = CInt(dTGL.Substring(3, 2))
        myHari = CInt(dTGL.Substring(8, 2))

        myTahun2 = CInt(dTGL.Substring(11, 2))
        myBulan2 = CInt(dTGL.Substring(14, 2))
        myHari2 = CInt(dTGL.Substring(17, 2))

        bSUM = (myTahun + myBulan + myHari + myTahun2) - (myBulan2 + myHari2)
        sTexts = ""
        For i = 1 To Len(Trim(sWord))
            sTexts = sTexts & Chr((Asc(Mid$(sWord, i, 1)) + (bSUM + i)))
        Next

        Return sTexts
    End Function

    ''' <summary>
    ''' Mirrors the date-keyed Encrypt_Word: the same bSUM is derived from dTGL and subtracted
    ''' together with the position, so a text only decrypts with the same date string used to
    ''' encrypt it.
    ''' </summary>
    Private Shared Function Decrypt_Word(ByVal sWord As String, ByVal dTGL As String) As String
        Dim sTexts As String = ""
        Dim i, bSUM, myTahun, myBulan, myHari, myTahun2, myBulan2, myHari2 As Integer

        '** Kode Tanggal Pembuatan
        bSUM = 7
        myTahun = CInt(dTGL.Substring(0, 2))
        myBulan = CInt(dTGL.Substring(3, 2))
        myHari = CInt(dTGL.Substring(8, 2))

        myTahun2 = CInt(dTGL.Substring(11, 2))
        myBulan2 = CInt(dTGL.Substring(14, 2))
        myHari2 = CInt(dTGL.Substring(17, 2))

        bSUM = (myTahun + myBulan + myHari + myTahun2) - (myBulan2 + myHari2)

        sTexts = ""
        For i = 1 To Len(sWord)
            sTexts = sTexts & Chr((Asc(Mid$(sWord, i, 1)) - (bSUM + i)))
        Next

        Return sTexts
    End Function

    ''' <summary>
    ''' Returns True for a key that should be rejected and False for one to accept, which suits
    ''' setting a KeyPress Handled flag. Number accepts codes 48–57 (digits) and 8 (backspace).
    ''' Desimal also accepts 44–46, and Waktu also accepts 58. An empty sKeyCode makes Asc throw.
    ''' </summary>
    Public Shared Function bNumberOnly(ByVal eType As TipeNumber, ByVal sKeyCode As String)
        Dim bReturn As Boolean = False

        Select Case eType
            Case TipeNumber.Number
                If (Asc(sKeyCode) > 47 And Asc(sKeyCode) < 58) Or (Asc(sKeyCode) = 8) Then
                    bReturn = False
                Else
                    bReturn = True
                End If

            Case TipeNumber.Desimal
                If (Asc(sKeyCode) > 43 And Asc(sKeyCode) < 47) Or (Asc(sKeyCode) > 47 And Asc(sKeyCode) < 58) Or (Asc(sKeyCode) = 8) Then
                    bReturn = False
                Else
                    bReturn = True
                End If

            Case TipeNumber.Waktu
                If (Asc(sKeyCode) > 47 And Asc(sKeyCode) < 59) Or (Asc(sKeyCode) = 8) Then
                    bReturn = False
                Else
                    bReturn = True
                End If

        End Select

        Return bReturn
    End Function

    'Fungsi Ambil nilai numerik sebelum koma Koma berarti sebelum koma
    Public Shared Function AmbilSblmKoma(ByVal NilaiNya As Decimal) As Decimal
        ' Looks for a comma in the value's text, so the result follows the current culture's
        ' decimal separator. Either way, 12.75 gives 12 and −12.75 gives −12, either from the text
        ' before the comma or from Fix.
        Dim iKoma As Integer = InStr(CStr(NilaiNya), ",")
        If iKoma = 0 Then Return Fix(NilaiNya)
        AmbilSblmKoma = CDec(Left(CStr(NilaiNya), iKoma - 1))
    End Function

    ''' <summary>
    ''' Spells a non-negative amount in uppercase Indonesian words as "# … RUPIAH", working on
    ''' groups of thousands from trillions down. Negative input gives "", zero gives "NOL" with no
    ''' prefix or suffix, and amounts of 10^15 or more give a fixed message.
    ''' </summary>
    Public Shared Function TERBILANG(ByVal x As Double) As String

        Try

            If Not CekLicense() Then
                MsgBox("License is modified. Please set the new license")
                Return ""
            End If

            Dim i As Integer, y As Double, flagRatusan As Boolean
            Dim strRatusan As String
            Dim strTerbilang As String
            Dim strBagian(5) As String
            'Catatan: - ubahlah nama mata uang sesuai keinginan, contoh: Rupiah,
            'Ringgit, Cent,Won....
            strBagian(1) = "RIBU "
            strBagian(2) = "JUTA "
            strBagian(3) = "MILYAR "
            strBagian(4) = "TRILYUN "
            If x < 0 Then
                Return ""
            ElseIf x = 0 Then
                Return "NOL"
            End If

            'Untuk nilai dibawah 2000.
            If x < 2000 Then flagRatusan = True
            strTerbilang = ""

            If x >= 1000000000000000 Then
                Return "NILAI TERLALU BESAR"
            End If

            ' For each i, y is the three-digit group at 10^(3i), and it is removed from x before
            ' the next pass. What remains below 1000 is spelled after the loop with flag False.
            For i = 4 To 1 Step -1
                y = Int(x / 10 ^ (3 * i))
                If y > 0 Then
                    strRatusan = ratusan(y, flagRatusan)
                    strTerbilang = strTerbilang & strRatusan & strBagian(i)
                End If
                x = x - (y * 10 ^ (3 * i))
            Next
            Return "# " & strTerbilang & ratusan(x, False) & "RUPIAH"

        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Spells 0–999 from strAngka. The hundreds digit comes from Int(y/100) and the tens digit from
    ''' Int(y/10). "SE" for the digit 1 yields "SERATUS" and "SEPULUH". When flag is False, a lone
    ''' unit 1 becomes "SATU ". A remainder of 0 indexes the empty strAngka(0) and adds nothing.
    ''' </summary>
    Private Shared Function ratusan(ByVal y As Double, ByVal flag As Boolean) As String
        Dim i As Integer
        Dim strAngka(9) As String
        strAngka(1) = "SE"
        strAngka(2) = "DUA "
        strAngka(3) = "TIGA "
        strAngka(4) = "EMPAT "
        strAngka(5) = "LIMA "
        strAngka(6) = "ENAM "
        strAngka(7) = "TUJUH "
        strAngka(8) = "DELAPAN "
        strAngka(9) = "SEMBILAN "
        Dim strBagian(2) As String
        strBagian(1) = "PULUH "
        strBagian(2) = "RATUS "
        Dim hasil As String
        hasil = ""
        For i = 2 To 1 Step -1
            Dim z As Double, strAngka1 As String
            z = Int(y / (10 ^ i))
            'jika nilai ratusan tidak nol.
            If z > 0 Then
                strAngka1 = strAngka(z)
                'khusus untuk "sepuluh" sampai "sembilan belas"
                If i = 1 And z = 1 Then
                    'sisa prosesan untuk belasan
                    y = y - z * 10 ^ i
                    If y >= 1 Then
                        strBagian(i) = "BELAS "
                    Else
                        strAngka(y) = "SE"
                    End If
                    hasil = hasil & strAngka(y) & strBagian(i)
                    Return hasil
                Else
                    hasil = hasil & strAngka1 & strBagian(i)
                End If
            End If
            y = y - z * 10 ^ i
        Next
        If flag = False Then
            strAngka(1) = "SATU "
        End If
        hasil = hasil & strAngka(y)
        Return hasil
    End Function

    ''' <summary>
    ''' Gives the Indonesian month name for 1–12. Any other number gives "".
    ''' </summary>
    Public Shared Function GetNamaBulan(ByVal iBulan As Integer) As String
        Dim sBulan As String = ""

        Select Case iBulan
            Case 1
                sBulan = "Januari"
            Case 2
                sBulan = "Februari"
            Case 3
                sBulan = "Maret"
            Case 4
                sBulan = "April"
            Case 5
                sBulan = "Mei"
            Case 6
                sBulan = "Juni"
            Case 7
                sBulan = "Juli"
            Case 8
                sBulan = "Agustus"
            Case 9
                sBulan = "September"
            Case 10
                sBulan = "Oktober"
            Case 11
                sBulan = "November"
            Case 12
                sBulan = "Desember"
        End Select

        Return sBulan
    End Function

    ''' <summary>
    ''' Load reads the file synchronously and Play then sounds it without waiting. A missing or
    ''' invalid file is silently ignored.
    ''' </summary>
    Public Shared Sub fPlaySound(ByVal sPath As String)
        Try
            Dim player As New System.Media.SoundPlayer()
            player.SoundLocation = sPath
            player.Load()
            player.Play()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the TAMPIL column of the MLEVEL row matching the level and name, with both values
    ''' escaped for the quoted SQL. The sID parameter hides the shared field of the same name. No
    ''' row gives 0 and a failed read gives Nothing, and both convert to False.
    ''' </summary>
    Public Shared Function GetPermission(ByVal sID As String, ByVal iLevelUser As String) As Boolean
        Try
            Return CType(GetFieldValue("MLEVEL", "LVL='" & MySqlHelper.EscapeString(iLevelUser) & "' AND NAMA='" & MySqlHelper.EscapeString(sID) & "'", "TAMPIL", ""), Boolean)

        Catch ex As Exception
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' A level named ADMIN, in any case, starts as allowed. A matching MLEVEL row then replaces
    ''' that with the stored column for the requested right, and a refusal is announced to the user
    ''' except for ENABLE. With no row the starting value is returned. A failed query ends in the
    ''' Catch, which shows the error and returns False.
    ''' </summary>
    Public Shared Function cekPermission(ByVal iLevelUser As String, ByVal sName As String, ByVal sTipe As eTipeProses, Optional ByVal sKeterangan As String = "") As Boolean
        Try
            Dim bReturn As Boolean = False
            If iLevelUser.ToUpper = "ADMIN" Then
                bReturn = True
            End If

            Dim sQuery As String = "SELECT * FROM MLEVEL WHERE LVL='" & MySqlHelper.EscapeString(iLevelUser) & "' AND NAMA='" & MySqlHelper.EscapeString(sName) & "' "

            Dim dst As New System.Data.DataSet
            dst = GetDataSet("MLEVEL", sQuery)
            If dst.Tables("MLEVEL").Rows.Count > 0 Then
                Select Case sTipe
                    Case eTipeProses.eENABLE
                        bReturn = dst.Tables("MLEVEL").Rows(0).Item("ENABLE")
                    Case eTipeProses.eTAMBAH
                        bReturn = dst.Tables("MLEVEL").Rows(0).Item("TAMBAH")
                        If bReturn = False Then
                            MsgBox("Level untuk User anda tidak mempunyai hak untuk menambah data.", MsgBoxStyle.Information, "Permission")
                        End If
                    Case eTipeProses.eEDIT
                        bReturn = dst.Tables("MLEVEL").Rows(0).Item("EDIT")
                        If bReturn = False Then
                            MsgBox("Level untuk User anda tidak mempunyai hak untuk merubah data.", MsgBoxStyle.Information, "Permission")
                        End If
                    Case eTipeProses.eHAPUS
                        bReturn = dst.Tables("MLEVEL").Rows(0).Item("HAPUS")
                        If bReturn = False Then
                            MsgBox("Level untuk User anda tidak mempunyai hak untuk menghapus data.", MsgBoxStyle.Information, "Permission")
                        End If
                    Case eTipeProses.eCETAK
                        bReturn = dst.Tables("MLEVEL").Rows(0).Item("CETAK")
                        If bReturn = False Then
                            MsgBox("Level untuk User anda tidak mempunyai hak untuk mencetak data.", MsgBoxStyle.Information, "Permission")
                        End If
                End Select
            End If

            Return bReturn

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try
    End Function

    Public Shared Function DefaultPrinterName() As String
        ' A new PrinterSettings starts out describing the system's default printer, so its
        ' PrinterName is the default printer's name. Any exception while reading it returns "".
        Dim psSettings As New PrinterSettings

        Try

            Return psSettings.PrinterName

        Catch ex As Exception
            Return ""

        Finally
            psSettings = Nothing

        End Try

    End Function

End Class
