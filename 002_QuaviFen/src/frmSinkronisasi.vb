' Copies unsynced purchase and sales invoices from the local database to a second MySQL server
' whose address, port, user, password and database come from MSYSTEM. The local reads go through
' CELLULAR with CELLULAR.CN, while every Database.*_MULTI call is given SINK_CON_STRING and so
' works on the server. SimpleButton1 drives the run: it tests the link, clears this user's
' LSINKRON log, runs CheckMaster, then calls ProsesPembelian or ProsesPenjualan for each pending
' invoice and refreshes both grids after each one. Each invoice gets a new server number, is
' remapped to server master codes, writes its server rows, and then records SINK_FAKTUR locally so
' it drops off the pending list.
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

Public Class frmSinkronisasi
    ''' <summary>
    ''' Adapter, builder and table behind GridControl1, which lists pending invoices. RefreshGrid
    ''' replaces all three on every call.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Same trio for GridControl2, which shows the LSINKRON log rows of the current user.
    ''' </summary>
    Dim dtRetail2 As DataTable
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder

    ''' <summary>
    ''' Left empty until the Load handler builds it from the five SINK_ fields. Every server call in
    ''' this form passes it, so a server call made before Load would get an empty connection string.
    ''' </summary>
    Dim SINK_CON_STRING As String = ""
    ''' <summary>
    ''' These field initializers run when the form instance is constructed, before Load. Each reads
    ''' one MSYSTEM setting and turns it into text, so the server settings are fixed for the form's
    ''' lifetime.
    ''' </summary>
    Dim SINK_SERVER As String = CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_SERVER", "").ToString
    Dim SINK_PORT As String = CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_PORT", "").ToString
    Dim SINK_USER As String = CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_USER", "").ToString
    Dim SINK_PASSWORD As String = CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_PASSWORD", "").ToString
    Dim SINK_DATABASE As String = CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_DATABASE", "").ToString

    ''' <summary>
    ''' Escapes text for use inside a quoted MySQL literal. Text values put into SQL here go through
    ''' it, while dates are formatted directly and amounts go through NumSql.
    ''' </summary>
    Private Function EscSql(sValue As String) As String
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Formats a number for SQL text with a dot as the decimal separator.
    ''' </summary>
    Private Function NumSql(oValue As Object) As String
        Return CDbl(oValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns True only if a fresh connection to the sync server opens and closes without an
    ''' exception. Any failure, including a malformed connection string, is caught and returns
    ''' False.
    ''' </summary>
    Private Function TestConnect() As Boolean
        Dim bRes As Boolean
        Try
            ' Builds the same connection text as SINK_CON_STRING but stores it in the shared
            ' CELLULAR.sSQL, so whatever that variable held before is overwritten.
            CELLULAR.sSQL = "server = " & SINK_SERVER & "; "
            CELLULAR.sSQL += "Port = " & SINK_PORT & "; "
            CELLULAR.sSQL += "User ID = " & SINK_USER & "; "
            CELLULAR.sSQL += "password = " & SINK_PASSWORD & "; "
            CELLULAR.sSQL += "database = " & SINK_DATABASE & " "
            Dim CN As New MySqlConnection(CELLULAR.sSQL)
            If CN.State = ConnectionState.Open Then CN.Close()
            CN.Open()
            CN.Close()
            Return True
        Catch ex As Exception
            bRes = False
        End Try
        Return bRes
    End Function

    ''' <summary>
    ''' Lists invoices dated within dtTgl_d..dtTgl_s (whole days, both ends inclusive through
    ''' DATE(TGL)) whose SINK_FAKTUR is null or empty. JFORM '1' marks purchases (TBELIA) and '2'
    ''' marks sales (TJUALA). ProsesPembelian and ProsesPenjualan fill SINK_FAKTUR on success, so an
    ''' invoice that has synced drops out of this list on the next refresh.
    ''' </summary>
    Sub RefreshGrid()
        Try
            Dim sSQL As String = ""

            ' CheckEdit1 on, CheckEdit2 off lists purchases only. Both on lists both, and JFORM
            ' '1' sorts before '2', so purchases come first. CheckEdit1 off lists sales only,
            ' whatever CheckEdit2 says.
            If CheckEdit1.Checked = True Then
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT '1' AS JFORM,NO_FAKTUR,TGL FROM TBELIA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')=''" & vbCrLf
                If CheckEdit2.Checked = True Then
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT '2' AS JFORM,NO_FAKTUR,TGL FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')=''" & vbCrLf
                End If
                ' The union is wrapped in a derived table T1 so that one ORDER BY covers both
                ' halves.
                sSQL += ") T1 ORDER BY T1.JFORM,T1.TGL" & vbCrLf
            Else
                sSQL = "SELECT '2' AS JFORM,NO_FAKTUR,TGL FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')='' ORDER BY TGL" & vbCrLf

            End If


            ' The grid's data is loaded through a fresh adapter on the shared local connection.
            ' Errors are shown in a message box and leave the previous grid contents in place.
            daRetail = New MySqlDataAdapter(sSQL, CELLULAR.CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the per-invoice results (OK or GAGAL with an error text) that ProsesPembelian and
    ''' ProsesPenjualan wrote to LSINKRON for sUserName.
    ''' </summary>
    Sub RefreshGrid2()
        Try
            Dim sSQL As String = ""

            sSQL += "SELECT * FROM LSINKRON WHERE UID='" & EscSql(sUserName) & "'" & vbCrLf
            daRetail2 = New MySqlDataAdapter(sSQL, CELLULAR.CN)
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            GridControl2.DataSource = dtRetail2
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the default range to run from the first day of the current month up to now, builds the
    ''' server connection string, and shows server, port and database on labels. The password is not
    ''' shown.
    ''' </summary>
    Private Sub frmSinkronisasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The server connection string for the life of the form. It is passed to every _MULTI
        ' helper and matches what TestConnect builds.
        SINK_CON_STRING = "server = " & SINK_SERVER & "; "
        SINK_CON_STRING += "Port = " & SINK_PORT & "; "
        SINK_CON_STRING += "User ID = " & SINK_USER & "; "
        SINK_CON_STRING += "password = " & SINK_PASSWORD & "; "
        SINK_CON_STRING += "database = " & SINK_DATABASE & " "

        lblServer.Text = SINK_SERVER
        lblPort.Text = SINK_PORT
        lblDatabase.Text = SINK_DATABASE
    End Sub

    ''' <summary>
    ''' Refreshes the pending list. SimpleButton1 (the sync button) is enabled here once a refresh
    ''' finds at least one row.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        RefreshGrid()
        If GridView1.RowCount > 0 Then SimpleButton1.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs one full sync for the chosen range and checkboxes. The server must answer first, then
    ''' the old log is cleared and the master data is topped up. Only after that is each invoice
    ''' processed in the order of the query.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If TestConnect() = False Then
            MsgBox("Koneksi ke Database Server Gagal.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Message")
            Exit Sub
        End If

        ' Clears the previous run's log for this user, so GridControl2 only shows results from the
        ' current run.
        CELLULAR.ExecuteSQL("DELETE FROM LSINKRON WHERE UID='" & EscSql(sUserName) & "'")

        ' Runs before any invoice so that units, groups and salesmen the invoices refer to already
        ' exist on the server. Its errors are shown but do not stop the invoice loop.
        CheckMaster()

        Try
            Dim sSQL As String = ""

            If CheckEdit1.Checked = True Then
                sSQL += "SELECT T1.* FROM(" & vbCrLf
                sSQL += "SELECT '1' AS JFORM,NO_FAKTUR,TGL FROM TBELIA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')=''" & vbCrLf
                If CheckEdit2.Checked = True Then
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT '2' AS JFORM,NO_FAKTUR,TGL FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')=''" & vbCrLf
                End If
                sSQL += ") T1 ORDER BY T1.JFORM,T1.TGL" & vbCrLf
            Else
                sSQL = "SELECT '2' AS JFORM,NO_FAKTUR,TGL FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' AND IFNULL(SINK_FAKTUR,'')='' ORDER BY TGL" & vbCrLf

            End If

            ' Re-runs the same query as RefreshGrid instead of reading the grid. The list is taken
            ' once here, so the RefreshGrid calls inside the loop do not change which invoices get
            ' processed.
            Dim DS As DataSet = CELLULAR.GetDataSet("SINK", sSQL)

            If DS.Tables("SINK").Rows.Count > 0 Then
                ' Each process method catches its own errors and logs them to LSINKRON, so one
                ' failed invoice does not stop the loop. A failed invoice keeps an empty
                ' SINK_FAKTUR and comes back on the next run.
                For a As Integer = 0 To DS.Tables("SINK").Rows.Count - 1
                    Select Case DS.Tables("SINK").Rows(a)("JFORM").ToString
                        Case "1"
                            ProsesPembelian(DS.Tables("SINK").Rows(a)("NO_FAKTUR").ToString)
                        Case "2"
                            ProsesPenjualan(DS.Tables("SINK").Rows(a)("NO_FAKTUR").ToString)

                    End Select
                    ' Refreshing after every invoice shows progress. Synced invoices vanish from
                    ' GridControl1 and new log rows appear in GridControl2.
                    RefreshGrid()
                    RefreshGrid2()
                Next
                lblStatus.Text = "DATA SELESAI DI PROSES.."
                lblStatus.Update()
            End If


        Catch ex As Exception
            ' Reached only for errors outside the process methods, such as the pending query
            ' itself failing.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Copies missing rows of four master tables (MSATUAN, MKLPSUPPLIER, MKLPPELANGGAN, MSALESMAN)
    ''' from local to server, matched on KODE. A row whose KODE already exists on the server is left
    ''' untouched, so name changes are not carried over. One check plus one insert are made per
    ''' missing row.
    ''' </summary>
    Private Sub CheckMaster()
        Dim sSQL As String = ""

        Try
            Dim DS As New DataSet
            DS = CELLULAR.GetDataSet("MSATUAN", "SELECT * FROM MSATUAN")
            Dim i As Integer

            ' Each table's block is skipped when the local table is empty. lblStatus is reset per
            ' table, and a line is appended for every inserted row.
            If DS.Tables("MSATUAN").Rows.Count > 0 Then
                lblStatus.Text = "Cek Data Master Satuan"
                lblStatus.Update()
                For i = 0 To DS.Tables("MSATUAN").Rows.Count - 1
                    ' The existence check runs against the server, keyed only on KODE.
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MSATUAN", "KODE='" & EscSql(DS.Tables("MSATUAN").Rows(i)("KODE").ToString) & "'") = False Then
                        lblStatus.Text += " -> Insert Satuan " & DS.Tables("MSATUAN").Rows(i)("NAMA").ToString
                        lblStatus.Update()

                        sSQL = "INSERT INTO MSATUAN (KODE,NAMA) VALUES ("
                        sSQL += "'" & EscSql(DS.Tables("MSATUAN").Rows(i)("KODE").ToString) & "','" & EscSql(DS.Tables("MSATUAN").Rows(i)("NAMA").ToString) & "')" & vbCrLf
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, sSQL)
                    End If
                Next
            End If

            ' Supplier groups copy KODE, INISIAL, NAMA and SUB_INDEX as text.
            Dim DS2 As New DataSet
            DS2 = CELLULAR.GetDataSet("MKLPSUPPLIER", "SELECT * FROM MKLPSUPPLIER")
            If DS2.Tables("MKLPSUPPLIER").Rows.Count > 0 Then
                lblStatus.Text = "Cek Data Master Wilayah"
                lblStatus.Update()
                For i = 0 To DS2.Tables("MKLPSUPPLIER").Rows.Count - 1
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MKLPSUPPLIER", "KODE='" & EscSql(DS2.Tables("MKLPSUPPLIER").Rows(i)("KODE").ToString) & "'") = False Then
                        lblStatus.Text += " -> Insert Wilayah " & DS2.Tables("MKLPSUPPLIER").Rows(i)("NAMA").ToString
                        lblStatus.Update()

                        sSQL = "INSERT INTO MKLPSUPPLIER (KODE,INISIAL,NAMA,SUB_INDEX) VALUES ("
                        sSQL += "'" & EscSql(DS2.Tables("MKLPSUPPLIER").Rows(i)("KODE").ToString) & "','" & EscSql(DS2.Tables("MKLPSUPPLIER").Rows(i)("INISIAL").ToString) & "','" & EscSql(DS2.Tables("MKLPSUPPLIER").Rows(i)("NAMA").ToString) & "','" & EscSql(DS2.Tables("MKLPSUPPLIER").Rows(i)("SUB_INDEX").ToString) & "')" & vbCrLf
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, sSQL)
                    End If
                Next
            End If


            ' Customer groups copy the same columns as supplier groups, plus OWN_COMPANY fixed at
            ' 0.
            Dim DS3 As New DataSet
            DS3 = CELLULAR.GetDataSet("MKLPPELANGGAN", "SELECT * FROM MKLPPELANGGAN")
            If DS3.Tables("MKLPPELANGGAN").Rows.Count > 0 Then
                lblStatus.Text = "Cek Data Master Lokasi"
                lblStatus.Update()
                For i = 0 To DS3.Tables("MKLPPELANGGAN").Rows.Count - 1
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MKLPPELANGGAN", "KODE='" & EscSql(DS3.Tables("MKLPPELANGGAN").Rows(i)("KODE").ToString) & "'") = False Then
                        lblStatus.Text += " -> Insert Lokasi " & DS3.Tables("MKLPPELANGGAN").Rows(i)("NAMA").ToString
                        lblStatus.Update()

                        sSQL = "INSERT INTO MKLPPELANGGAN (KODE,INISIAL,NAMA,SUB_INDEX,OWN_COMPANY) VALUES ("
                        sSQL += "'" & EscSql(DS3.Tables("MKLPPELANGGAN").Rows(i)("KODE").ToString) & "','" & EscSql(DS3.Tables("MKLPPELANGGAN").Rows(i)("INISIAL").ToString) & "','" & EscSql(DS3.Tables("MKLPPELANGGAN").Rows(i)("NAMA").ToString) & "','" & EscSql(DS3.Tables("MKLPPELANGGAN").Rows(i)("SUB_INDEX").ToString) & "',0)" & vbCrLf
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, sSQL)
                    End If
                Next
            End If

            ' Salesmen go in with CABANG '00', an empty GD, AKTIF '1' and MARK_LR 0, along with
            ' code, name, two address lines and phone from the local row.
            Dim DS4 As New DataSet
            DS4 = CELLULAR.GetDataSet("MSALESMAN", "SELECT * FROM MSALESMAN")
            If DS4.Tables("MSALESMAN").Rows.Count > 0 Then
                lblStatus.Text = "Cek Data Master Salesman"
                lblStatus.Update()
                For i = 0 To DS4.Tables("MSALESMAN").Rows.Count - 1
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MSALESMAN", "KODE='" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("KODE").ToString) & "'") = False Then
                        lblStatus.Text += " -> Insert Salesman " & DS4.Tables("MSALESMAN").Rows(i)("NAMA").ToString
                        lblStatus.Update()

                        sSQL = "INSERT INTO MSALESMAN(CABANG,KODE,NAMA,AL1,AL2,TELP,GD,AKTIF,MARK_LR) VALUES ("
                        sSQL += "'00','" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("KODE").ToString) & "','" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("NAMA").ToString) & "','" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("AL1").ToString) & "','" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("AL2").ToString) & "','" & EscSql(DS4.Tables("MSALESMAN").Rows(i)("TELP").ToString) & "','','1',0)" & vbCrLf
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, sSQL)
                    End If
                Next
            End If

        Catch ex As Exception
            ' One exception ends the whole master check, so the tables after the failing one are
            ' not checked in this run.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the next server invoice number for the month of dTGL. JFORM "1" uses prefix PI on
    ''' TBELIA, and "2" uses SI on TJUALA restricted to JFORM=1 rows. A JFORM outside these leaves
    ''' DS as Nothing, and the format step then throws to the caller.
    ''' </summary>
    Private Function GetAutoNumberServer(JFORM As String, dTGL As Date) As String
        Dim sRes As String
        Try
            Dim sKD As String = ""
            Dim TBL As String = ""
            Dim fldKD As String = ""
            Dim DS As DataSet = Nothing
            Select Case JFORM
                Case "1"
                    sKD = "PI"
                    TBL = "TBELIA"
                    fldKD = "NO_FAKTUR"
                    ' The filters read fixed positions of NO_FAKTUR. For "PI-2024/03-000044",
                    ' SUBSTRING(...,4,4) is "2024", SUBSTRING(...,9,2) is "03", and RIGHT(...,6)
                    ' is "000044", which must be numeric, so KODE comes out as 45. With bMultiToko
                    ' set, characters 12–13 must also equal sToko. If no number matches, IFNULL
                    ' gives 0+1 = 1.
                    CELLULAR.sSQL = "SELECT IFNULL(MAX(RIGHT(" & fldKD & ",6)),0)+1 AS KODE FROM " & TBL & " WHERE RIGHT(" & fldKD & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & fldKD & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & fldKD & ",9,2)='" & dTGL.Month.ToString("00") & "'" & IIf(bMultiToko = True, " AND SUBSTRING(" & fldKD & ",12,2)='" & sToko & "'", "")
                    DS = Database.GetDataSet_MULTI(SINK_CON_STRING, TBL, CELLULAR.sSQL)

                Case "2"
                    sKD = "SI"
                    TBL = "TJUALA"
                    fldKD = "NO_FAKTUR"
                    ' Same counter as purchases, but only sales with JFORM=1 count, which matches
                    ' the JFORM '1' that ProsesPenjualan writes.
                    CELLULAR.sSQL = "SELECT IFNULL(MAX(RIGHT(" & fldKD & ",6)),0)+1 AS KODE FROM " & TBL & " WHERE RIGHT(" & fldKD & ",6) REGEXP '^-?[0-9]+$' AND SUBSTRING(" & fldKD & ",4,4)='" & dTGL.Year & "' AND SUBSTRING(" & fldKD & ",9,2)='" & dTGL.Month.ToString("00") & "' AND JFORM=1" & IIf(bMultiToko = True, " AND SUBSTRING(" & fldKD & ",12,2)='" & sToko & "'", "")
                    DS = Database.GetDataSet_MULTI(SINK_CON_STRING, TBL, CELLULAR.sSQL)
            End Select

            ' Example for a sale dated 7 March 2024 with next counter 45: "SI-2024/03-000045". The
            ' year and month come from the invoice date, not from today. On any failure the
            ' exception is passed on to the caller.
            sRes = sKD & "-" & dTGL.Year & "/" & dTGL.Month.ToString("00") & "-" & CInt(DS.Tables(TBL).Rows(0)("KODE")).ToString("000000")
        Catch ex As Exception
            Throw
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Next numeric supplier code on the server, padded to five digits. Non-numeric codes are
    ''' skipped by the REGEXP. A highest code of 00123 gives "00124", and an empty table gives
    ''' "00001". Returns "" on any error, which ProsesPembelian turns into an exception.
    ''' </summary>
    Private Function GetKodeSuppServer() As String
        Dim sRes As String
        Try
            Dim DS As New DataSet
            DS = Database.GetDataSet_MULTI(SINK_CON_STRING, "MSUPPLIER", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MSUPPLIER WHERE KODE REGEXP '^-?[0-9]+$'")
            sRes = CInt(DS.Tables("MSUPPLIER").Rows(0)("KODE")).ToString("00000")
        Catch ex As Exception
            sRes = ""
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Same scheme as GetKodeSuppServer, applied to server customers (MPELANGGAN). ProsesPenjualan
    ''' treats "" as fatal.
    ''' </summary>
    Private Function GetKodeCustServer() As String
        Dim sRes As String
        Try
            Dim DS As New DataSet
            DS = Database.GetDataSet_MULTI(SINK_CON_STRING, "MPELANGGAN", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MPELANGGAN WHERE KODE REGEXP '^-?[0-9]+$'")
            sRes = CInt(DS.Tables("MPELANGGAN").Rows(0)("KODE")).ToString("00000")
        Catch ex As Exception
            sRes = ""
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Next numeric item group code on the server, padded to at least three digits (12 becomes
    ''' "013"). Returns "" on error, and the caller inserts that value as the KODE.
    ''' </summary>
    Private Function GetKlpBrgServer() As String
        Dim sRes As String
        Try
            Dim DS As New DataSet
            DS = Database.GetDataSet_MULTI(SINK_CON_STRING, "MKLPBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MKLPBARANG WHERE KODE REGEXP '^-?[0-9]+$'")
            sRes = CInt(DS.Tables("MKLPBARANG").Rows(0)("KODE")).ToString("000")
        Catch ex As Exception
            sRes = ""
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Next item code within group KLP on the server, padded to five digits: a highest code of
    ''' 00041 gives "00042". When the next value would pass 99999, it instead scans 00001..99999 for
    ''' the first code not yet used in that group. Returns "" on error.
    ''' </summary>
    Private Function GetKodeBrgServer(KLP As String) As String
        Dim sRes As String
        Try
            Dim sKD As String = ""

            Dim DS2 As New DataSet
            DS2 = Database.GetDataSet_MULTI(SINK_CON_STRING, "MBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MBARANG WHERE KLP='" & EscSql(KLP) & "' AND KODE REGEXP '^-?[0-9]+$'")
            ' The scan makes one server query per candidate code, so it can take up to 99999 round
            ' trips.
            If CInt(DS2.Tables("MBARANG").Rows(0)("KODE")) > 99999 Then
                For a As Integer = 1 To 99999
                    sKD = a.ToString("00000")
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "KLP='" & EscSql(KLP) & "' AND KODE='" & sKD & "'") = False Then Exit For
                Next
            Else
                sKD = CInt(DS2.Tables("MBARANG").Rows(0)("KODE")).ToString("00000")
            End If
            sRes = sKD
        Catch ex As Exception
            sRes = ""
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Next numeric warehouse code on the server, padded to at least two digits: 6 gives "07", and
    ''' 99 gives "100". Returns "" on error.
    ''' </summary>
    Private Function GetKodeGDServer() As String
        Dim sRes As String
        Try
            Dim DS As New DataSet
            DS = Database.GetDataSet_MULTI(SINK_CON_STRING, "MGUDANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MGUDANG WHERE KODE REGEXP '^-?[0-9]+$'")
            sRes = CInt(DS.Tables("MGUDANG").Rows(0)("KODE")).ToString("00")
        Catch ex As Exception
            sRes = ""
        End Try
        Return sRes
    End Function

    ''' <summary>
    ''' Pushes one local purchase invoice to the server. The order is: number, supplier, header,
    ''' then for each line the item, warehouse, line row and serial rows. Lines need the server
    ''' header number, and serial rows need the new line's RECNUM. A mapping gap stops the upload,
    ''' runs CancelUploadBeli and logs GAGAL. Success logs OK and stamps the local header.
    ''' </summary>
    Private Sub ProsesPembelian(FAKTUR As String)
        Dim sSQL As String = ""
        Dim sNFaktur As String = ""
        Dim sSupp As String = ""
        Dim sKlp As String = ""
        Dim sKode As String = ""
        Dim sNama As String = ""
        Dim sGd As String = ""
        Dim sNamaGd As String = ""
        Dim sTrcking As String = ""
        Dim nQty As Integer = 0
        Dim sSatuan As String = ""
        Dim nHarga As Double = 0
        Dim sRecID As String = ""
        Dim sKodeGD As String = ""

        Try
            sSQL = "SELECT * FROM TBELIA WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' " & vbCrLf
            Dim DS As DataSet = CELLULAR.GetDataSet("TBELIA", sSQL)

            ' An invoice number that no longer exists locally does nothing and writes no log row.
            If DS.Tables("TBELIA").Rows.Count > 0 Then
                ' Assigned before mapping, so every later exit path can pass this number to
                ' CancelUploadBeli. If this call throws, sNFaktur stays empty and the cancel in
                ' the Catch deletes nothing.
                sNFaktur = GetAutoNumberServer("1", CDate(DS.Tables("TBELIA").Rows(0)("TGL")))

                '======================================================
                ' PENYESUAIAN NAMA SUPPLIER DI SERVER
                If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_SUPP", "").ToString = "0" Then
                    ' In name mode (SINK_MAP_SUPP = "0") the supplier is matched by NAMA on the
                    ' server. If no server supplier has that name, one is created with the next
                    ' numeric code, the local name, blank contact fields, and a KLP taken from the
                    ' server's MKLPSUPPLIER with no filter.
                    Dim bSupp As String = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscSql(DS.Tables("TBELIA").Rows(0)("SUPP").ToString) & "'", "NAMA", "").ToString
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MSUPPLIER", "NAMA='" & EscSql(bSupp) & "'") = False Then
                        sSupp = GetKodeSuppServer()
                        If sSupp = "" Then Throw New Exception("Kode Supplier di Server tidak dapat ditentukan.")
                        CELLULAR.sSQL = "INSERT INTO MSUPPLIER(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,NOSERI,KLP,HUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF,CABANG) VALUES("
                        CELLULAR.sSQL += "'" & EscSql(sSupp) & "','" & EscSql(bSupp) & "','','','','','','','','','','" & EscSql(Database.GetFieldValue_MULTI(SINK_CON_STRING, "MKLPSUPPLIER", "", "KODE", "").ToString) & "','0','0',0,0,0,1,'')"
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                    Else
                        sSupp = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MSUPPLIER", "NAMA='" & EscSql(bSupp) & "'", "KODE", "").ToString
                    End If
                Else
                    ' In mapping mode the server supplier code comes from the local supplier's
                    ' SINK_SUPP column. If it is empty, the invoice is refused.
                    Dim bSupp As String = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscSql(DS.Tables("TBELIA").Rows(0)("SUPP").ToString) & "'", "IFNULL(SINK_SUPP,'')", "").ToString
                    If bSupp = "" Then
                        ' No server rows exist yet at this point, so the deletes match nothing.
                        ' The call keeps every failure path the same.
                        CancelUploadBeli(sNFaktur)
                        CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kode Mapping Supplier dahulu')")
                        Exit Sub
                    Else
                        sSupp = bSupp
                    End If
                End If

                lblStatus.Text = FAKTUR
                lblStatus.Update()

                ' CABANG is written empty. SINK_FAKTUR on the server row holds the local invoice
                ' number, and SINK_DARI_KE holds the local NAMA_PERUSAHAAN, so each server invoice
                ' points back to its source.
                CELLULAR.sSQL = "INSERT INTO TBELIA(CABANG,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,SUPP,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,TGL_INPUT,USER_NAME,ICETAK,INPOS,SINK_FAKTUR,SINK_DARI_KE,SINK_USER) VALUES ("
                CELLULAR.sSQL += "'','" & EscSql(sNFaktur) & "','" & EscSql(DS.Tables("TBELIA").Rows(0)("REF").ToString) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL2")).ToString("yyyy/MM/dd") & "',"
                CELLULAR.sSQL += "'" & EscSql(DS.Tables("TBELIA").Rows(0)("TERM").ToString) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("JTGL")).ToString("yyyy/MM/dd") & "','" & EscSql(sSupp) & "','" & EscSql(DS.Tables("TBELIA").Rows(0)("KET").ToString) & "',"
                CELLULAR.sSQL += "'" & NumSql(DS.Tables("TBELIA").Rows(0)("DISC_PERSEN")) & "','" & NumSql(DS.Tables("TBELIA").Rows(0)("DISC")) & "','" & NumSql(DS.Tables("TBELIA").Rows(0)("ONGKOS")) & "','" & NumSql(DS.Tables("TBELIA").Rows(0)("PPN")) & "',"
                CELLULAR.sSQL += "'" & NumSql(DS.Tables("TBELIA").Rows(0)("NILAI_PPN")) & "','" & NumSql(DS.Tables("TBELIA").Rows(0)("LAIN2")) & "','" & NumSql(DS.Tables("TBELIA").Rows(0)("NETTO")) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL_INPUT")).ToString("yyyy/MM/dd") & "',"
                ' Dates are written as yyyy/MM/dd, which MySQL accepts as a date literal. Amounts
                ' go through NumSql, which throws on a DBNull value.
                CELLULAR.sSQL += "'" & EscSql(DS.Tables("TBELIA").Rows(0)("USER_NAME").ToString) & "','" & EscSql(DS.Tables("TBELIA").Rows(0)("ICETAK").ToString) & "','" & EscSql(DS.Tables("TBELIA").Rows(0)("INPOS").ToString) & "','" & EscSql(FAKTUR) & "','" & EscSql(CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString) & "','" & EscSql(sUserName) & "')"
                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                '======================================================
                ' NOW DETIL BARANG
                sSQL = "SELECT NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,IFNULL(DISC1,0) AS DISC1,IFNULL(NILAI_DISC1,0) AS NILAI_DISC1,IFNULL(DISC2,0) AS DISC2,IFNULL(NILAI_DISC2,0) AS NILAI_DISC2,IFNULL(DISC3,0) AS DISC3,IFNULL(NILAI_DISC3,0) AS NILAI_DISC3,IFNULL(DISC,0) AS DISC,IFNULL(NILAI_DISC,0) AS NILAI_DISC,HARGA,TOTAL,IFNULL(HDISC,0) AS HDISC,IFNULL(HONGKOS,0) AS HONGKOS,IFNULL(HPPN,0) AS HPPN,IFNULL(HLAIN2,0) AS HLAIN2,IFNULL(HPP,0) AS HPP,INPOS,IFNULL(SN,'') AS SN,IFNULL(STOCK_KOSONG,'') AS STOCK_KOSONG,IFNULL(SISA_T2,0) AS SISA_T2,IFNULL(POIN,0) AS POIN,RECNUM FROM TBELIB WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' ORDER BY RECNUM" & vbCrLf
                ' The IFNULLs in the detail select turn null discounts and cost parts into 0
                ' before they reach NumSql. HARGA and TOTAL are read as they are stored.
                Dim DS2 As DataSet = CELLULAR.GetDataSet("TBELIB", sSQL)
                If DS2.Tables("TBELIB").Rows.Count > 0 Then
                    ' Lines are taken in local RECNUM order. sRecID keeps the local RECNUM so this
                    ' line's serial rows can be found in TBELIC.
                    For b As Integer = 0 To DS2.Tables("TBELIB").Rows.Count - 1
                        sKlp = DS2.Tables("TBELIB").Rows(b)("KLP").ToString
                        sKode = DS2.Tables("TBELIB").Rows(b)("KODE").ToString
                        sNama = DS2.Tables("TBELIB").Rows(b)("NAMA").ToString
                        sGd = DS2.Tables("TBELIB").Rows(b)("GD").ToString
                        sNamaGd = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscSql(sGd) & "'", "NAMA", "").ToString
                        sTrcking = DS2.Tables("TBELIB").Rows(b)("TRACKING").ToString
                        nQty = CInt(DS2.Tables("TBELIB").Rows(b)("QTY").ToString)
                        sSatuan = DS2.Tables("TBELIB").Rows(b)("SATUAN").ToString
                        nHarga = CDbl(DS2.Tables("TBELIB").Rows(b)("HARGA"))
                        sRecID = DS2.Tables("TBELIB").Rows(b)("RECNUM").ToString
                        '======================================================
                        ' PENYESUAIAN NAMA MASTER BARANG DI SERVER
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_BRG", "").ToString = "0" Then
                            ' In name mode (SINK_MAP_BRG = "0") the item is matched by NAMA on the
                            ' server. If it is missing, the local group name is looked up, and the
                            ' group is created on the server if no group there has that name. The
                            ' item is then created in that group with the next code.
                            If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'") = False Then
                                sKlp = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscSql(sKlp) & "'", "NAMA", "").ToString
                                If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MKLPBARANG", "NAMA='" & EscSql(sKlp) & "'") = False Then
                                    CELLULAR.sSQL = "INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,SUB_INDEX,TRACKING,JDISC,DISC) VALUES ("
                                    CELLULAR.sSQL += "'" & EscSql(GetKlpBrgServer()) & "','SINKRON.','" & EscSql(sKlp) & "','" & EscSql(sSatuan) & "',0,0,0,1,'" & EscSql(sTrcking) & "',1,0)"
                                    Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                                End If

                                ' The group code is read back by name, so a group that already
                                ' existed and one just created are handled the same way.
                                sKlp = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MKLPBARANG", "NAMA='" & EscSql(sKlp) & "'", "KODE", "").ToString
                                sKode = GetKodeBrgServer(sKlp)

                                ' BARCODE is the group code followed by the item code: group "001"
                                ' and item "00042" give "00100042". NAMA is also used for PN, and
                                ' all prices and stock limits start at 0.
                                CELLULAR.sSQL = "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,BARCODE,HBELI,HJUAL,HJUAL2,HJUAL3,HJUAL4,AKTIF,JMARKUP,MARKUP,POIN,JDISC,DISC) VALUES ("
                                CELLULAR.sSQL += "'" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(sNama) & "','" & EscSql(sNama) & "','" & EscSql(sTrcking) & "','" & EscSql(sSatuan) & "',0,0,0,0,0,'','" & EscSql(sKlp & sKode) & "',0,0,0,0,0,1,0,0,0,0,0)"
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                            Else
                                ' An existing server item is reused. When several share the name,
                                ' KLP and KODE come from separate lookups.
                                sKlp = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'", "KLP", "").ToString
                                sKode = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'", "KODE", "").ToString
                            End If
                        Else
                            ' In mapping mode the server group and item codes come from the local
                            ' MBARANG row with the same NAMA. If either is empty, the whole
                            ' invoice is rolled back.
                            sKlp = CELLULAR.GetFieldValue("MBARANG", "NAMA='" & EscSql(sNama) & "'", "SINK_KLP", "").ToString
                            sKode = CELLULAR.GetFieldValue("MBARANG", "NAMA='" & EscSql(sNama) & "'", "SINK_KODE", "").ToString
                            If sKlp = "" Or sKode = "" Then
                                CancelUploadBeli(sNFaktur)
                                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kelompok dan Kode Mapping untuk Barang " & EscSql(sNama.ToUpper) & " dahulu')")
                                Exit Sub
                            End If
                        End If

                        '======================================================
                        ' PENYESUAIAN NAMA GUDANG DI SERVER
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_GD", "").ToString = "0" Then
                            ' The warehouse name comes from the local MGUDANG by the line's GD
                            ' code. In name mode (SINK_MAP_GD = "0") a server warehouse with that
                            ' name is reused, or else created under CABANG '00' with the next
                            ' code.
                            If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'") = False Then
                                sKodeGD = GetKodeGDServer()

                                CELLULAR.sSQL = "INSERT INTO MGUDANG(CABANG,KODE,NAMA,AL1,AL2,TELP,TIPE,FAX,KOTA,NPWP) VALUES ("
                                CELLULAR.sSQL += "'00','" & EscSql(sKodeGD) & "','" & EscSql(sNamaGd) & "','','','','0','','','')"
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                            Else
                                sKodeGD = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'", "KODE", "").ToString
                            End If
                        Else
                            ' In mapping mode the local SINK_GD column gives the server warehouse
                            ' code. If it is empty, the invoice is rolled back.
                            Dim bGD As String = CELLULAR.GetFieldValue("MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'", "SINK_GD", "").ToString
                            If bGD = "" Then
                                CancelUploadBeli(sNFaktur)
                                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kode Mapping untuk Gudang " & EscSql(sNamaGd) & " dahulu')")
                                Exit Sub
                            Else
                                sKodeGD = bGD
                            End If
                        End If
                        lblStatus.Text = lblStatus.Text & " -> " & sNama
                        lblStatus.Update()

                        '======================================================
                        ' NOW CEK IMEI JIKA ADA
                        CELLULAR.sSQL = "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,STOCK_KOSONG,SISA_T2,POIN) VALUES ("
                        ' Quantity goes in as an integer, converted from the local value with
                        ' CInt. The line is written under the new server number with the remapped
                        ' KLP, KODE and warehouse code.
                        CELLULAR.sSQL += "'" & EscSql(sNFaktur) & "','" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(sTrcking) & "','" & EscSql(sNama) & "','" & EscSql(sKodeGD) & "','" & nQty & "','" & EscSql(sSatuan) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("DISC1")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("NILAI_DISC1")) & "',"
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TBELIB").Rows(b)("DISC2")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("NILAI_DISC2")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("DISC3")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("NILAI_DISC3")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("DISC")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("NILAI_DISC")) & "',"
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TBELIB").Rows(b)("HARGA")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("TOTAL")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("HDISC")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("HONGKOS")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("HPPN")) & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("HLAIN2")) & "',"
                        ' STOCK_KOSONG is written empty, and SISA_T2 is seeded with the full
                        ' quantity.
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TBELIB").Rows(b)("HPP")) & "','" & EscSql(DS2.Tables("TBELIB").Rows(b)("INPOS").ToString) & "','" & EscSql(DS2.Tables("TBELIB").Rows(b)("SN").ToString) & "','','" & nQty & "','" & NumSql(DS2.Tables("TBELIB").Rows(b)("POIN")) & "')"
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                        ' The new line's server RECNUM is taken as the highest RECNUM for this
                        ' invoice, group and item. Serial rows written next are linked to it.
                        Dim nRecID As String = Database.GetFieldValue_MULTI(SINK_CON_STRING, "TBELIB", "NO_FAKTUR='" & EscSql(sNFaktur) & "' AND KLP='" & EscSql(sKlp) & "' AND KODE='" & EscSql(sKode) & "'", "MAX(RECNUM)", "").ToString

                        ' The serial rows are read from the local invoice by the local line's
                        ' RECNUM, then written under the server invoice number and nRecID.
                        sSQL = "SELECT * FROM TBELIC WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' AND RECNUM_BARANG='" & EscSql(sRecID) & "' ORDER BY RECNUM" & vbCrLf
                        Dim DS3 As DataSet = CELLULAR.GetDataSet("TBELIC", sSQL)
                        If DS3.Tables("TBELIC").Rows.Count > 0 Then
                            For c As Integer = 0 To DS3.Tables("TBELIC").Rows.Count - 1
                                lblStatus.Text = lblStatus.Text & " -> " & DS3.Tables("TBELIC").Rows(c)("SN").ToString
                                lblStatus.Update()

                                CELLULAR.sSQL = "INSERT INTO TBELIC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) VALUES ("
                                CELLULAR.sSQL += "'" & EscSql(nRecID) & "','" & EscSql(sNFaktur) & "','" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(DS3.Tables("TBELIC").Rows(c)("SN").ToString) & "','" & CDate(DS3.Tables("TBELIC").Rows(c)("DOE")).ToString("yyyy/MM/dd") & "','" & EscSql(DS3.Tables("TBELIC").Rows(c)("INPOS").ToString) & "') "
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                                lblStatus.Text = lblStatus.Text & " -> " & DS3.Tables("TBELIC").Rows(c)("SN").ToString & " -> PROSES REINDEX IMEI."
                                lblStatus.Update()

                                ' Called for each serial after its TBELIC row exists on the
                                ' server. The status text calls this step a reindex.
                                ModuleProject.UpdateStatusAkhirSN_MULTI(SINK_CON_STRING, DS3.Tables("TBELIC").Rows(c)("SN").ToString)
                            Next
                        End If
                    Next
                End If

                ' Success is logged only after every line and serial is written. SINK_FAKTUR is
                ' then set locally, which removes the invoice from the pending query.
                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TBELIA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','" & EscSql(sNFaktur) & "','OK','')")
                ' SINK_DARI_KE on the local row gets the server address, so a synced invoice shows
                ' where it went.
                CELLULAR.ExecuteSQL("UPDATE TBELIA SET SINK_FAKTUR='" & EscSql(sNFaktur) & "',SINK_DARI_KE='" & EscSql(CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_SERVER", "").ToString) & "',SINK_USER='" & EscSql(sUserName) & "' WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            End If
        Catch ex As Exception
            ' Any exception removes the partial server invoice and logs GAGAL with the error text.
            ' TGL is logged empty because the header may not have been read.
            CancelUploadBeli(sNFaktur)
            CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','','-','GAGAL','" & EscSql(Err.Description) & "')")
        End Try
    End Sub

    ''' <summary>
    ''' Removes a partly uploaded purchase from the server by its server number: serials, then
    ''' lines, then header, then serial status rows whose BUKTI is that number. Errors are shown in
    ''' a message box rather than thrown, so callers always go on to write their log row.
    ''' </summary>
    Private Sub CancelUploadBeli(FAKTUR As String)
        Try
            ' An empty number means no server number was assigned, so there is nothing to delete.
            If FAKTUR = "" Then Exit Sub
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TBELIC WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TBELIB WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TBELIA WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM STATUS_SN WHERE BUKTI='" & EscSql(FAKTUR) & "'")

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The sales counterpart of ProsesPembelian, using TJUALA/TJUALB/TJUALC, customers instead of
    ''' suppliers, and CancelUploadJual. It adds an optional check that each sold serial already
    ''' exists on the server.
    ''' </summary>
    Private Sub ProsesPenjualan(FAKTUR As String)
        Dim sSQL As String = ""
        Dim sNFaktur As String = ""
        Dim sCust As String = ""
        Dim sKlp As String = ""
        Dim sKode As String = ""
        Dim sNama As String = ""
        Dim sGd As String = ""
        Dim sNamaGd As String = ""
        Dim sTrcking As String = ""
        Dim nQty As Integer = 0
        Dim sSatuan As String = ""
        Dim nHarga As Double = 0
        Dim sRecID As String = ""
        Dim sKodeGD As String = ""

        Try
            sSQL = "SELECT * FROM TJUALA WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' " & vbCrLf
            Dim DS As DataSet = CELLULAR.GetDataSet("TJUALA", sSQL)

            If DS.Tables("TJUALA").Rows.Count > 0 Then
                ' The number comes from the JFORM=1 sales counter for the invoice's month, and the
                ' header below is written with JFORM '1', so it counts toward that same counter
                ' next time.
                sNFaktur = GetAutoNumberServer("2", CDate(DS.Tables("TJUALA").Rows(0)("TGL")))

                '======================================================
                ' PENYESUAIAN NAMA CUSTOMER DI SERVER
                If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_CUST", "").ToString = "0" Then
                    ' In name mode (SINK_MAP_CUST = "0") the customer is matched by NAMA on the
                    ' server, or created with the next customer code and a KLP taken from the
                    ' server's MKLPPELANGGAN with no filter. SALESMAN is left blank, and
                    ' PELANGGAN_UMUM and WAJIB_ISI_KTP are set to 0.
                    Dim bSupp As String = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & EscSql(DS.Tables("TJUALA").Rows(0)("PELANGGAN").ToString) & "'", "NAMA", "").ToString
                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MPELANGGAN", "NAMA='" & EscSql(bSupp) & "'") = False Then
                        sCust = GetKodeCustServer()
                        If sCust = "" Then Throw New Exception("Kode Pelanggan di Server tidak dapat ditentukan.")
                        CELLULAR.sSQL = "INSERT INTO MPELANGGAN(KODE,NAMA,KONTAK,AL1,AL2,TELP,FAX,HP,EMAIL,NPWP,KLP,SALESMAN,PIUTANG,TERM,DISC,KREDIT_LIMIT,BATAS_KREDIT,AKTIF,CABANG,PELANGGAN_UMUM,WAJIB_ISI_KTP) VALUES("
                        CELLULAR.sSQL += "'" & EscSql(sCust) & "','" & EscSql(bSupp) & "','','','','','','','','','" & EscSql(Database.GetFieldValue_MULTI(SINK_CON_STRING, "MKLPPELANGGAN", "", "KODE", "").ToString) & "','','0','0',0,0,0,1,'',0,0)"
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                    Else
                        sCust = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MPELANGGAN", "NAMA='" & EscSql(bSupp) & "'", "KODE", "").ToString
                    End If
                Else
                    ' In mapping mode the server customer code comes from the local SINK_CUST
                    ' column. If it is empty, the invoice is refused.
                    Dim bCust As String = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & EscSql(DS.Tables("TJUALA").Rows(0)("PELANGGAN").ToString) & "'", "IFNULL(SINK_CUST,'')", "").ToString
                    If bCust = "" Then
                        CancelUploadJual(sNFaktur)
                        CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kode Mapping Supplier dahulu')")
                        Exit Sub
                    Else
                        sCust = bCust
                    End If
                End If

                lblStatus.Text = FAKTUR
                lblStatus.Update()

                ' SALESMAN is copied as the local code without remapping. CheckMaster has already
                ' copied missing salesman codes to the server.
                CELLULAR.sSQL = "INSERT INTO TJUALA(JFORM,CABANG,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,PELANGGAN,SALESMAN,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,TGL_INPUT,USER_NAME,ICETAK,INPOS,SINK_FAKTUR,SINK_DARI_KE,SINK_USER) VALUES ("
                CELLULAR.sSQL += "'1','','" & EscSql(sNFaktur) & "','" & EscSql(DS.Tables("TJUALA").Rows(0)("REF").ToString) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL2")).ToString("yyyy/MM/dd") & "',"
                CELLULAR.sSQL += "'" & EscSql(DS.Tables("TJUALA").Rows(0)("TERM").ToString) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("JTGL")).ToString("yyyy/MM/dd") & "','" & EscSql(sCust) & "','" & EscSql(DS.Tables("TJUALA").Rows(0)("SALESMAN").ToString) & "','" & EscSql(DS.Tables("TJUALA").Rows(0)("KET").ToString) & "',"
                CELLULAR.sSQL += "'" & NumSql(DS.Tables("TJUALA").Rows(0)("DISC_PERSEN")) & "','" & NumSql(DS.Tables("TJUALA").Rows(0)("DISC")) & "','" & NumSql(DS.Tables("TJUALA").Rows(0)("ONGKOS")) & "','" & NumSql(DS.Tables("TJUALA").Rows(0)("PPN")) & "',"
                CELLULAR.sSQL += "'" & NumSql(DS.Tables("TJUALA").Rows(0)("NILAI_PPN")) & "','" & NumSql(DS.Tables("TJUALA").Rows(0)("LAIN2")) & "','" & NumSql(DS.Tables("TJUALA").Rows(0)("NETTO")) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL_INPUT")).ToString("yyyy/MM/dd") & "',"
                CELLULAR.sSQL += "'" & EscSql(DS.Tables("TJUALA").Rows(0)("USER_NAME").ToString) & "','" & EscSql(DS.Tables("TJUALA").Rows(0)("ICETAK").ToString) & "','" & EscSql(DS.Tables("TJUALA").Rows(0)("INPOS").ToString) & "','" & EscSql(FAKTUR) & "','" & EscSql(CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString) & "','" & EscSql(sUserName) & "')"
                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                '======================================================
                ' NOW DETIL BARANG
                sSQL = "SELECT NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,IFNULL(DISC1,0) AS DISC1,IFNULL(NILAI_DISC1,0) AS NILAI_DISC1,IFNULL(DISC2,0) AS DISC2,IFNULL(NILAI_DISC2,0) AS NILAI_DISC2,IFNULL(DISC3,0) AS DISC3,IFNULL(NILAI_DISC3,0) AS NILAI_DISC3,IFNULL(DISC,0) AS DISC,IFNULL(NILAI_DISC,0) AS NILAI_DISC,HARGA,TOTAL,IFNULL(HDISC,0) AS HDISC,IFNULL(HONGKOS,0) AS HONGKOS,IFNULL(HPPN,0) AS HPPN,IFNULL(HLAIN2,0) AS HLAIN2,IFNULL(HPP,0) AS HPP,INPOS,IFNULL(SN,'') AS SN,IFNULL(HPP_T2,0) AS HPP_T2,POIN,RECNUM FROM TJUALB WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' ORDER BY RECNUM" & vbCrLf
                ' Item and warehouse mapping for sales lines follows the same rules as in
                ' ProsesPembelian, keyed on the same SINK_MAP_BRG and SINK_MAP_GD settings.
                Dim DS2 As DataSet = CELLULAR.GetDataSet("TJUALB", sSQL)
                If DS2.Tables("TJUALB").Rows.Count > 0 Then
                    For b As Integer = 0 To DS2.Tables("TJUALB").Rows.Count - 1
                        sKlp = DS2.Tables("TJUALB").Rows(b)("KLP").ToString
                        sKode = DS2.Tables("TJUALB").Rows(b)("KODE").ToString
                        sNama = DS2.Tables("TJUALB").Rows(b)("NAMA").ToString
                        sGd = DS2.Tables("TJUALB").Rows(b)("GD").ToString
                        sNamaGd = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & EscSql(sGd) & "'", "NAMA", "").ToString
                        sTrcking = DS2.Tables("TJUALB").Rows(b)("TRACKING").ToString
                        nQty = CInt(DS2.Tables("TJUALB").Rows(b)("QTY").ToString)
                        sSatuan = DS2.Tables("TJUALB").Rows(b)("SATUAN").ToString
                        nHarga = CDbl(DS2.Tables("TJUALB").Rows(b)("HARGA"))
                        sRecID = DS2.Tables("TJUALB").Rows(b)("RECNUM").ToString
                        '======================================================
                        ' PENYESUAIAN NAMA MASTER BARANG DI SERVER
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_BRG", "").ToString = "0" Then
                            If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'") = False Then
                                sKlp = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscSql(sKlp) & "'", "NAMA", "").ToString
                                If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MKLPBARANG", "NAMA='" & EscSql(sKlp) & "'") = False Then
                                    CELLULAR.sSQL = "INSERT INTO MKLPBARANG(KODE,INISIAL,NAMA,SATUAN,BELI,JUAL,MIN_JUAL,SUB_INDEX,TRACKING,JDISC,DISC) VALUES ("
                                    CELLULAR.sSQL += "'" & EscSql(GetKlpBrgServer()) & "','SINKRON.','" & EscSql(sKlp) & "','" & EscSql(sSatuan) & "',0,0,0,1,'" & EscSql(sTrcking) & "',1,0)"
                                    Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                                End If

                                sKlp = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MKLPBARANG", "NAMA='" & EscSql(sKlp) & "'", "KODE", "").ToString
                                sKode = GetKodeBrgServer(sKlp)

                                CELLULAR.sSQL = "INSERT INTO MBARANG(KLP,KODE,NAMA,PN,TRACKING,SATUAN,BELI,JUAL,MIN_JUAL,MIN_STOCK,MAX_STOCK,KET,BARCODE,HBELI,HJUAL,HJUAL2,HJUAL3,HJUAL4,AKTIF,JMARKUP,MARKUP,POIN,JDISC,DISC) VALUES ("
                                CELLULAR.sSQL += "'" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(sNama) & "','" & EscSql(sNama) & "','" & EscSql(sTrcking) & "','" & EscSql(sSatuan) & "',0,0,0,0,0,'','" & EscSql(sKlp & sKode) & "',0,0,0,0,0,1,0,0,0,0,0)"
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                            Else
                                sKlp = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'", "KLP", "").ToString
                                sKode = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MBARANG", "NAMA='" & EscSql(sNama) & "'", "KODE", "").ToString
                            End If
                        Else
                            sKlp = CELLULAR.GetFieldValue("MBARANG", "NAMA='" & EscSql(sNama) & "'", "SINK_KLP", "").ToString
                            sKode = CELLULAR.GetFieldValue("MBARANG", "NAMA='" & EscSql(sNama) & "'", "SINK_KODE", "").ToString
                            If sKlp = "" Or sKode = "" Then
                                CancelUploadJual(sNFaktur)
                                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kelompok dan Kode Mapping untuk Barang " & EscSql(sNama.ToUpper) & " dahulu')")
                                Exit Sub
                            End If
                        End If

                        '======================================================
                        ' PENYESUAIAN NAMA GUDANG DI SERVER
                        If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_MAP_GD", "").ToString = "0" Then
                            If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'") = False Then
                                sKodeGD = GetKodeGDServer()

                                CELLULAR.sSQL = "INSERT INTO MGUDANG(CABANG,KODE,NAMA,AL1,AL2,TELP,TIPE,FAX,KOTA,NPWP) VALUES ("
                                CELLULAR.sSQL += "'00','" & EscSql(sKodeGD) & "','" & EscSql(sNamaGd) & "','','','','0','','','')"
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)
                            Else
                                sKodeGD = Database.GetFieldValue_MULTI(SINK_CON_STRING, "MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'", "KODE", "").ToString
                            End If
                        Else
                            Dim bGD As String = CELLULAR.GetFieldValue("MGUDANG", "NAMA='" & EscSql(sNamaGd) & "'", "SINK_GD", "").ToString
                            If bGD = "" Then
                                CancelUploadJual(sNFaktur)
                                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tentukan Kode Mapping untuk Gudang " & EscSql(sNamaGd) & " dahulu')")
                                Exit Sub
                            Else
                                sKodeGD = bGD
                            End If
                        End If
                        lblStatus.Text = lblStatus.Text & " -> " & sNama
                        lblStatus.Update()

                        '======================================================
                        ' NOW CEK IMEI JIKA ADA
                        CELLULAR.sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,HPP_T2,POIN,FDISC,FONGKOS,FPPN,FLAIN2) VALUES ("
                        CELLULAR.sSQL += "'" & EscSql(sNFaktur) & "','" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(sTrcking) & "','" & EscSql(sNama) & "','" & EscSql(sKodeGD) & "','" & nQty & "','" & EscSql(sSatuan) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("DISC1")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("NILAI_DISC1")) & "',"
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TJUALB").Rows(b)("DISC2")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("NILAI_DISC2")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("DISC3")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("NILAI_DISC3")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("DISC")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("NILAI_DISC")) & "',"
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TJUALB").Rows(b)("HARGA")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("TOTAL")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("HDISC")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("HONGKOS")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("HPPN")) & "','" & NumSql(DS2.Tables("TJUALB").Rows(b)("HLAIN2")) & "',"
                        ' HPP_T2, POIN, FDISC, FONGKOS, FPPN and FLAIN2 are written as 0 on the
                        ' server line.
                        CELLULAR.sSQL += "'" & NumSql(DS2.Tables("TJUALB").Rows(b)("HPP")) & "','" & EscSql(DS2.Tables("TJUALB").Rows(b)("INPOS").ToString) & "','" & EscSql(DS2.Tables("TJUALB").Rows(b)("SN").ToString) & "','0','0','0','0','0','0')"
                        Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                        ' As with purchases, the server RECNUM of the line just written links the
                        ' serial rows below.
                        Dim nRecID As String = Database.GetFieldValue_MULTI(SINK_CON_STRING, "TJUALB", "NO_FAKTUR='" & EscSql(sNFaktur) & "' AND KLP='" & EscSql(sKlp) & "' AND KODE='" & EscSql(sKode) & "'", "MAX(RECNUM)", "").ToString

                        sSQL = "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,IFNULL(HPP_SN,0) AS HPP_SN,IFNULL(HARGA_SN,0) AS HARGA_SN FROM TJUALC WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "' AND RECNUM_BARANG='" & EscSql(sRecID) & "' ORDER BY RECNUM" & vbCrLf
                        Dim DS3 As DataSet = CELLULAR.GetDataSet("TJUALC", sSQL)
                        If DS3.Tables("TJUALC").Rows.Count > 0 Then
                            For c As Integer = 0 To DS3.Tables("TJUALC").Rows.Count - 1

                                ' With SINK_IMEI = "0", each sold serial must already have a
                                ' STATUS_SN row on the server. If one is missing, the whole sale
                                ' is rolled back and logged with that serial.
                                If CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_IMEI", "").ToString = "0" Then
                                    ' A serial bought locally reaches STATUS_SN through a synced
                                    ' purchase, so with purchases listed first in the same run, a
                                    ' purchase earlier in the run can supply the serial before the
                                    ' sale needs it.
                                    If Database.bValidFieldValue_MULTI(SINK_CON_STRING, "STATUS_SN", "SN='" & EscSql(DS3.Tables("TJUALC").Rows(c)("SN").ToString) & "'") = False Then
                                        CancelUploadJual(sNFaktur)
                                        CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','-','GAGAL','Tidak ditemukan IMEI masuk di database Server. [" & EscSql(DS3.Tables("TJUALC").Rows(c)("SN").ToString) & "]')")
                                        Exit Sub
                                    End If
                                End If

                                lblStatus.Text = lblStatus.Text & " -> " & DS3.Tables("TJUALC").Rows(c)("SN").ToString
                                lblStatus.Update()

                                CELLULAR.sSQL = "INSERT INTO TJUALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,HARGA_SN) VALUES ("
                                CELLULAR.sSQL += "'" & EscSql(nRecID) & "','" & EscSql(sNFaktur) & "','" & EscSql(sKlp) & "','" & EscSql(sKode) & "','" & EscSql(DS3.Tables("TJUALC").Rows(c)("SN").ToString) & "','" & CDate(DS3.Tables("TJUALC").Rows(c)("DOE")).ToString("yyyy/MM/dd") & "','" & EscSql(DS3.Tables("TJUALC").Rows(c)("INPOS").ToString) & "','" & NumSql(DS3.Tables("TJUALC").Rows(c)("HPP_SN")) & "','" & NumSql(DS3.Tables("TJUALC").Rows(c)("HARGA_SN")) & "') "
                                Database.ExecuteSQL_MULTI(SINK_CON_STRING, CELLULAR.sSQL)

                                lblStatus.Text = lblStatus.Text & " -> " & DS3.Tables("TJUALC").Rows(c)("SN").ToString & " -> PROSES REINDEX IMEI."
                                lblStatus.Update()

                                ' Runs after the TJUALC row is written, so the serial's server
                                ' status can take this sale into account.
                                ModuleProject.UpdateStatusAkhirSN_MULTI(SINK_CON_STRING, DS3.Tables("TJUALC").Rows(c)("SN").ToString)
                            Next
                        End If
                    Next
                End If

                ' As with purchases, logging OK and stamping SINK_FAKTUR happen only after every
                ' line and serial is written.
                CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','" & CDate(DS.Tables("TJUALA").Rows(0)("TGL")).ToString("yyyy/MM/dd") & "','" & EscSql(sNFaktur) & "','OK','')")
                CELLULAR.ExecuteSQL("UPDATE TJUALA SET SINK_FAKTUR='" & EscSql(sNFaktur) & "',SINK_DARI_KE='" & EscSql(CELLULAR.GetFieldValue("MSYSTEM", "", "SINK_SERVER", "").ToString) & "',SINK_USER='" & EscSql(sUserName) & "' WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            End If
        Catch ex As Exception
            ' A failure anywhere in the sale removes what was already written on the server and
            ' logs GAGAL with the error description.
            CancelUploadJual(sNFaktur)
            CELLULAR.ExecuteSQL("INSERT INTO LSINKRON(UID,NO_FAKTUR,TGL,NO_FAKTUR_SERVER,STATUS,ERROR) VALUES ('" & EscSql(sUserName) & "','" & EscSql(FAKTUR) & "','','-','GAGAL','" & EscSql(Err.Description) & "')")
        End Try
    End Sub

    ''' <summary>
    ''' Removes a partly uploaded sale from the server by its server number, deleting serials, then
    ''' lines, then the header. STATUS_SN rows are not touched here. Errors are shown, not thrown.
    ''' </summary>
    Private Sub CancelUploadJual(FAKTUR As String)
        Try
            If FAKTUR = "" Then Exit Sub
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TJUALC WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TJUALB WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")
            Database.ExecuteSQL_MULTI(SINK_CON_STRING, "DELETE FROM TJUALA WHERE NO_FAKTUR='" & EscSql(FAKTUR) & "'")

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the NUM column with a running number that follows the data source order: source row 0
    ''' shows "1.".
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim IDCOL As GridColumn = e.Column
        If IDCOL.Name = "NUM" Then
            ' A negative ListSourceRowIndex is not a data row, so the total row count is shown
            ' there instead.
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same numbering for the NUM2 column of the log grid.
    ''' </summary>
    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim IDCOL As GridColumn = e.Column
        If IDCOL.Name = "NUM2" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView2.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Esc closes the form, the same as SimpleButton2. This only works if the form receives key
    ''' events before its controls.
    ''' </summary>
    Private Sub frmSinkronisasi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
