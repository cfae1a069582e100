' Shared helpers for transaction forms: a modal message box, stepping between documents, edit-lock
' checks, a warehouse stock lookup and a monthly running number. Navigation opens its own MySQL
' connection from the registry settings and copies a form's document keys into a temporary table.
' The table's auto-increment ID gives each key a position, and the code steps one ID forward or
' back from the current key. The lock check reads the document's LOCKED flag and the
' MLOCKTRANSAKSI list and lets the three configured authorized levels through. Anyone else must
' get a one-time approval from frmAuthorized, held in the shared bAuthorized flag.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraSplashScreen
Imports System.Net.Mail
Imports DevExpress.Pdf
Imports BELREVEX

Partial Module ModuleProject

    ''' <summary>
    ''' Fills the shared frmMessageBox default instance with the title and text, then blocks until
    ''' the user closes it.
    ''' </summary>
    Public Sub showMessage(ByVal sMessage As String, ByVal sTitle As String)
        frmMessageBox.Text = sTitle
        frmMessageBox.lblMessage.Text = sMessage
        frmMessageBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the key of the document after (bNext True) or before NO_FAKTUR, or the first or last
    ''' key when NO_FAKTUR is empty. An empty result means navigation is locked, there is no
    ''' neighbour, the key was not found or an error occurred.
    ''' </summary>
    Public Function GetFakturFromNavigation(ByVal JFORM As Trans, ByVal NO_FAKTUR As String, ByVal bNext As Boolean) As String
        Try
            Dim sNAV As String
            ' Only the sales form honours the AD13 system flag; when it is "1", navigation is
            ' refused before any database work.
            If JFORM = Trans.TJUALA Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                    MsgBox("Navigation is LOCKED", MsgBoxStyle.Information, "Message")
                    Return ""
                End If
            End If
            Dim sResultFaktur As String = ""
            Dim sFieldKey As String = "NO_FAKTUR"
            ' Picks the column that holds the document number; forms not listed keep NO_FAKTUR.
            ' Whatever the source column, the value lands in the NO_FAKTUR column of the temporary
            ' table.
            Select Case JFORM
                Case Trans.TPERSEDIAANAWALA, Trans.TBELIA, Trans.TJUALA, Trans.TRETURBELIA, Trans.TRETURJUALA, Trans.TTUKARTAMBAHA, Trans.TPENGAJUANREFUNDBELIA, Trans.TPENGAJUANREFUNDJUALA,
                        Trans.TADJUSTMENTSTOCKA, Trans.TKASMASUK, Trans.TKASKELUAR, Trans.TGANTIRETURA, Trans.TTERIMARETURA, Trans.TTAGIHANA, Trans.TGANTIRETUR2A, Trans.TTERIMARETUR2A, Trans.TRETURBELI2A, Trans.TRETURJUAL2A
                    sFieldKey = "NO_FAKTUR"

                Case Trans.TREFUNDBELIA, Trans.TREFUNDJUALA, Trans.TTRANSFERGUDANGA
                    sFieldKey = "NO_NOTA"

                Case Trans.TPEMBAYARANA, Trans.TPENERIMAANA, Trans.TNOTADEBETA, Trans.TNOTAKREDITA, Trans.TJURNALUMUMA
                    sFieldKey = "VOUCHER"

                Case Trans.TSERVICEA
                    sFieldKey = "NO_ORDER"

                Case Trans.TKERJASERVICEA
                    sFieldKey = "NO_KERJA"

                Case Trans.TKIRIMSERVICEA
                    sFieldKey = "NO_NOTA"

            End Select
            ' Its own connection is opened because a MySQL temporary table exists only on the
            ' connection that created it. The Finally block below drops that table and closes this
            ' connection.
            Dim oCon As MySqlConnection
            ' BUKA DATABASE
            Dim CONST_CONNECTION As String = ""
            CONST_CONNECTION = "Server=" & GetSetting(CELLULAR.sID & CELLULAR.CL, "Database", "Server") & ";"
            CONST_CONNECTION &= "Port=" & GetSetting(CELLULAR.sID & CELLULAR.CL, "Database", "Port", "3306") & ";"
            CONST_CONNECTION &= "User ID=" & GetSetting(CELLULAR.sID & CELLULAR.CL, "Database", "User") & ";"
            CONST_CONNECTION &= "Password=" & CELLULAR.Decrypt_Word(GetSetting(CELLULAR.sID & CELLULAR.CL, "Database", "Password")) & ";"
            CONST_CONNECTION &= "Database=" & GetSetting(CELLULAR.sID & CELLULAR.CL, "Database", "Database") & ""
            oCon = New MySqlConnection(CONST_CONNECTION)
            oCon.Open()
            Try

            ' IDs count 1, 2, 3 in insert order, so an ID is the row's position. The INSERT ...
            ' SELECT has no ORDER BY, so that order is whatever the server returns.
            CELLULAR.sSQL = "CREATE TEMPORARY TABLE NAVIGATION(ID INT NOT NULL AUTO_INCREMENT,NO_FAKTUR VARCHAR(20) NULL,PRIMARY KEY(ID))" & vbCrLf
            CELLULAR.ExecuteSQL_Single(oCon, CELLULAR.sSQL)

            Select Case JFORM
                ' Cash in and cash out share TKAS and are told apart by its JFORM column, '1' for
                ' in and '2' for out. Every other form reads the table whose name equals the enum
                ' member's name.
                Case Trans.TKASMASUK, Trans.TKASKELUAR
                    CELLULAR.sSQL = "INSERT INTO NAVIGATION(NO_FAKTUR)" & vbCrLf
                    CELLULAR.sSQL = CELLULAR.sSQL & "SELECT " & sFieldKey & " AS NO_FAKTUR FROM TKAS" _
                        & " WHERE JFORM='" & IIf(JFORM = Trans.TKASMASUK, "1", "2") & "' "
                    CELLULAR.ExecuteSQL_Single(oCon, CELLULAR.sSQL)
                Case Else
                    CELLULAR.sSQL = "INSERT INTO NAVIGATION(NO_FAKTUR)" & vbCrLf
                    CELLULAR.sSQL = CELLULAR.sSQL & "SELECT " & sFieldKey & " AS NO_FAKTUR FROM " & JFORM.ToString & " "
                    CELLULAR.ExecuteSQL_Single(oCon, CELLULAR.sSQL)
            End Select

            Dim dsNav As DataSet = New DataSet
            ' Looks up the current key's position; with duplicate keys, only the first row
            ' returned is used.
            If NO_FAKTUR <> "" Then
                dsNav = CELLULAR.GetDataSetSingle(oCon, "NAVIGATION", "SELECT * FROM NAVIGATION WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(NO_FAKTUR, "")) & "'")
            Else
                dsNav = CELLULAR.GetDataSetSingle(oCon, "NAVIGATION", "SELECT * FROM NAVIGATION")
            End If

            ' When the given key is not in the table, or the source table is empty, no message is
            ' shown and the empty result is returned.
            If dsNav.Tables("NAVIGATION").Rows.Count > 0 Then
                If NO_FAKTUR <> "" Then
                    Dim ds As DataSet = New DataSet
                    ' Example: with five keys and the current one at ID 3, next reads ID 4 and
                    ' previous reads ID 2. From ID 5, next finds no row and reports the last
                    ' record.
                    If bNext Then
                        ds = CELLULAR.GetDataSetSingle(oCon, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & (CInt(dsNav.Tables("NAVIGATION").Rows(0)("ID")) + 1) & " ")
                    Else
                        ds = CELLULAR.GetDataSetSingle(oCon, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & (CInt(dsNav.Tables("NAVIGATION").Rows(0)("ID")) - 1) & " ")
                    End If
                    If ds.Tables("FAKTUR").Rows.Count > 0 Then
                        sResultFaktur = ds.Tables("FAKTUR").Rows(0)("NO_FAKTUR").ToString
                    Else
                        If bNext Then
                            MsgBox("Data Terakhir", MsgBoxStyle.Information)
                        Else
                            MsgBox("Data Awal", MsgBoxStyle.Information)
                        End If
                    End If
                Else
                    ' Without a current key, next jumps to ID 1 and previous to the last row,
                    ' whose ID equals the row count because IDs start at 1 in the fresh table.
                    Dim ds As DataSet = New DataSet
                    If bNext Then
                        ds = CELLULAR.GetDataSetSingle(oCon, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=1 ")
                    Else
                        ds = CELLULAR.GetDataSetSingle(oCon, "FAKTUR", "SELECT * FROM NAVIGATION WHERE ID=" & (dsNav.Tables("NAVIGATION").Rows.Count) & " ")
                    End If
                    If ds.Tables("FAKTUR").Rows.Count > 0 Then
                        sResultFaktur = ds.Tables("FAKTUR").Rows(0)("NO_FAKTUR").ToString
                    End If
                End If
            End If

            Return sResultFaktur
            Finally
                ' Runs after a Return or a failed query alike; an error raised here falls to the
                ' outer Catch.
                CELLULAR.ExecuteSQL_Single(oCon, "DROP TEMPORARY TABLE IF EXISTS NAVIGATION")
                oCon.Close()
            End Try
        Catch ex As Exception
            ' Any failure, including a failed Open, ends silently with an empty key.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Decides whether document sBukti of kind JTrans may be edited: True blocks the edit, False
    ''' allows it.
    ''' </summary>
    Public Function LockTransaksi(ByVal JTrans As Integer, ByVal sBukti As String, ByVal TGL As Date, Optional bMsg As Boolean = True, Optional bLabelAja As Boolean = False) As Boolean
        Try
            ' Users whose level equals any of the three authorized levels in MSYSTEM skip every
            ' check; the comparison ignores case.
            If iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper Or
                iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper Or
                iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper Then
                Return False
            End If
            Dim sTable As String = ""
            Dim sKey As String = "NO_FAKTUR"
            ' Maps the numeric kind to its header table and key column; for example, 5 reads
            ' TTRANSFERGUDANGA by NO_NOTA.
            Select Case JTrans
                Case 1 : sTable = "TBELIA" : sKey = "NO_FAKTUR"
                Case 2 : sTable = "TJUALA" : sKey = "NO_FAKTUR"
                Case 3 : sTable = "TRETURBELIA" : sKey = "NO_FAKTUR"
                Case 4 : sTable = "TRETURJUALA" : sKey = "NO_FAKTUR"
                Case 5 : sTable = "TTRANSFERGUDANGA" : sKey = "NO_NOTA"
                Case 6 : sTable = "TREFUNDBELIA" : sKey = "NO_NOTA"
                Case 7 : sTable = "TREFUNDJUALA" : sKey = "NO_NOTA"
                Case 8 : sTable = "TPEMBAYARANA" : sKey = "VOUCHER"
                Case 9 : sTable = "TPENERIMAANA" : sKey = "VOUCHER"
                Case 10 : sTable = "TNOTADEBETA" : sKey = "VOUCHER"
                Case 11 : sTable = "TNOTAKREDITA" : sKey = "VOUCHER"
                Case 12 : sTable = "" ' JURNAL UMUM
                Case 13 : sTable = "TTUKARSNBELI" : sKey = "NO_FAKTUR"
                Case 14 : sTable = "TTUKARSNJUAL" : sKey = "NO_FAKTUR"
                Case 15 : sTable = "TTERIMARETURA" : sKey = "NO_FAKTUR"
                Case 16 : sTable = "TGANTIRETURA" : sKey = "NO_FAKTUR"
            End Select
            ' A code with no table (12, or one outside 1 to 16) is a document without a lock flag.
            If sTable = "" Then Return False
            ' Returns True when the user must not edit. A record that is not locked, or any
            ' exception, ends with the default False.
            ' A document that frmLockTransaksi lists in MLOCKTRANSAKSI is locked as well.
            If CELLULAR.bValidFieldValue(sTable, sKey & "='" & MySqlHelper.EscapeString(If(sBukti, "")) & "' AND LOCKED='Y'") OrElse
                ModuleSales.GetDataSetParam("MLOCKTRANSAKSI", "SELECT 1 FROM MLOCKTRANSAKSI WHERE JTRANS=@p0 AND BUKTI=@p1", JTrans, sBukti).Tables(0).Rows.Count > 0 Then
                ' With bLabelAja, the caller only wants the lock state, so no authorization is
                ' offered.
                If bLabelAja = True Then Return True
                ' One flag per authorized level in MSYSTEM, each set only when that level is
                ' configured and equals the user's level.
                Dim bAuth(2) As Boolean
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bAuth(0) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bAuth(1) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bAuth(2) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If
                If bAuth(0) = False And bAuth(1) = False And bAuth(2) = False Then
                    ' bAuthorized is a shared one-shot approval. If it is already True, it is
                    ' consumed here and the edit is allowed; otherwise frmAuthorized is shown and
                    ' its result is read back from the same flag.
                    If bAuthorized = False Then
                        frmAuthorized.lblInfo.Text = "Transaction is Locked."
                        frmAuthorized.ShowDialog()
                        ' Resetting after use means each approval unlocks a single edit, and the
                        ' next call asks again.
                        If bAuthorized = True Then
                            bAuthorized = False
                            Return False
                        Else
                            Return True
                        End If
                    Else
                        bAuthorized = False
                    End If
                End If
                Return False
            End If
        Catch ex As Exception
            ' On error the message is shown and the function returns the default False, which
            ' allows the edit.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reads the stock of item KLP/KODE in warehouse GD from MGUDANGDETIL. A missing row or NULL
    ''' stock gives 0, and when several rows match, the first is used.
    ''' </summary>
    Public Function GetStock(ByVal sKLP As String, ByVal sKODE As String, ByVal sGD As String) As Double
        Try
            CELLULAR.sSQL = "SELECT IFNULL(STOCK,0) AS QTY FROM MGUDANGDETIL WHERE KLP='" & MySqlHelper.EscapeString(If(sKLP, "")) & "' AND KODE='" & MySqlHelper.EscapeString(If(sKODE, "")) & "' AND GD='" & MySqlHelper.EscapeString(If(sGD, "")) & "'"
            Dim ds As New DataSet
            ds = CELLULAR.GetDataSet("MGUDANGDETIL", CELLULAR.sSQL)
            If ds.Tables("MGUDANGDETIL").Rows.Count > 0 Then
                Return CDbl(ds.Tables("MGUDANGDETIL").Rows(0)("QTY"))
            Else
                Return 0
            End If
        Catch ex As Exception
            ' After the message, Exit Function returns the Double default 0, the same as an
            ' unknown item.
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Issues the next running number for BATAS as a four-digit year, a two-digit month and a
    ''' four-digit sequence. It records the number in INPOS so the next call continues from it.
    ''' </summary>
    Public Function GetINPOS(ByVal Batas As String) As String
        Try
            Dim sBatas As String = MySqlHelper.EscapeString(If(Batas, ""))
            ' The sequence is the highest last-four-digits of any URUT for this BATAS across all
            ' months, so it does not restart when the month changes.
            Dim iCounter As Integer = CInt(CELLULAR.GetFieldValue("INPOS", "BATAS='" & sBatas & "'", "IFNULL(MAX(RIGHT(URUT,4)),0)", ""))
            ' When 9999 is reached, the BATAS history is deleted, so the check below finds no rows
            ' and the sequence restarts at 0001 instead of growing to five digits.
            If iCounter >= 9999 Then
                CELLULAR.ExecuteSQL("DELETE FROM INPOS WHERE BATAS='" & sBatas & "'")
            End If
            Dim sFaktur As String = ""
            ' The maximum is read again here because the rows may just have been deleted.
            If CELLULAR.bValidFieldValue("INPOS", "BATAS='" & sBatas & "'") Then
                CELLULAR.sSQL = "SELECT IFNULL(MAX(RIGHT(URUT,4)),0) AS URUT FROM INPOS WHERE BATAS='" & sBatas & "'"
                Dim ds As New DataSet
                ds = CELLULAR.GetDataSet("INPOS", CELLULAR.sSQL)
                If ds.Tables("INPOS").Rows.Count > 0 Then
                    ' Example: in month 03, a highest sequence of 0041 gives yyyy030042, and that
                    ' value is inserted.
                    sFaktur = Now.Year.ToString & Now.Month.ToString("00") & (CInt(ds.Tables("INPOS").Rows(0)("URUT")) + 1).ToString("0000")
                    CELLULAR.ExecuteSQL("INSERT INTO INPOS(BATAS,URUT) VALUES ('" & sBatas & "','" & sFaktur & "')")
                End If
            Else
                sFaktur = Now.Year.ToString & Now.Month.ToString("00") & "0001"
                CELLULAR.ExecuteSQL("INSERT INTO INPOS(BATAS,URUT) VALUES ('" & sBatas & "','" & sFaktur & "')")
            End If
            Return sFaktur
        Catch ex As Exception
            ' Any failure returns an empty string instead of a number.
            Return ""
        End Try
    End Function

End Module
