' Finds IMEI sales in a chosen date range that are dated before the latest purchase of the same
' IMEI, and shows the movement history of the IMEI picked in the grid. createTempTable rebuilds
' the LCHECK_IMEI work table for the current sUserName, and RefreshGrid loads that table into
' GridControl1, optionally filtered by the user who made the sale. Focusing a row calls
' RefreshGrid2, which uses createTempTable2 to rebuild HISTORISSN for that IMEI and binds it to
' grdGrid. Both work tables are keyed by the user name and cleared for that user before refilling,
' so a run replaces only that user's rows. All queries pass through the shared sSQL string and the
' CN connection.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR
Public Class CheckTglJualdariBeli
    ''' <summary>
    ''' Table, adapter and command builder behind the main grid; all three are replaced on every
    ''' RefreshGrid call, so nothing carries over between refreshes.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' The same trio for the history grid, replaced on every RefreshGrid2 call.
    ''' </summary>
    Dim dtRetail2 As DataTable
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder

    ''' <summary>
    ''' Escapes a value for splicing into a quoted SQL literal; Nothing is treated as an empty
    ''' string, so callers can pass unset variables.
    ''' </summary>
    Private Shared Function Esc(sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' With bLoadBefore False the work table is first rebuilt from the date range; True only
    ''' reloads what the last rebuild left, so changing the sale-user filter needs no new pass over
    ''' the sales.
    ''' </summary>
    Private Sub RefreshGrid(Optional bLoadBefore As Boolean = False)
        Try
            If bLoadBefore = False Then createTempTable()
            sSQL = "SELECT * FROM LCHECK_IMEI WHERE UID='" & sUserName & "' " & vbCrLf
            ' The sale-user clause is added only when txtUser has text; the parameter below is
            ' added either way and is used only when this clause is present.
            If Not txtUser.Text = "" Then sSQL += "AND USER_JUAL=@USER_JUAL " & vbCrLf
            sSQL += "ORDER BY FAKTUR_BELI " & vbCrLf
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@USER_JUAL", txtUser.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the history of one IMEI and shows it in INPOS order, so the movements read in
    ''' posting sequence.
    ''' </summary>
    Private Sub RefreshGrid2(sSN As String)
        Try
            createTempTable2(sSN)
            sSQL = "SELECT * FROM HISTORISSN WHERE USER_NAME='" & sUserName & "' ORDER BY INPOS"
            daRetail2 = New MySqlDataAdapter(sSQL, CN)
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            grdGrid.DataSource = (dtRetail2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads every sale line with an IMEI in the range, looks up the latest purchase of each IMEI,
    ''' and writes the sales dated before that purchase to LCHECK_IMEI. The user's old rows are
    ''' deleted first, so an empty range leaves this user's table empty.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ExecuteSQL("DELETE FROM LCHECK_IMEI WHERE UID='" & sUserName & "'")
            sSQL = "SELECT A.NO_FAKTUR AS FAKTUR_JUAL,A.TGL AS TGL_JUAL,A.USER_NAME AS USER_JUAL," &
                    "B.NAMA,B.HARGA AS HARGA_JUAL,C.SN,C.INPOS AS INPOS_JUAL FROM TJUALA A " &
                    "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " &
                    "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf

            ' DATE() drops the time of day, so sales made at any hour on the end date are
            ' included.
            sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" &
                dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
            ' Every sale of an IMEI in the range is read. The later-sale check below keeps only
            ' the last sale of each IMEI.
            sSQL += " ORDER BY A.NO_FAKTUR " & vbCrLf

            Dim dTglBeli As Date
            Dim sFakturBeli = ""
            Dim dtHis As New DataSet
            dtHis = GetDataSet("HISTORIS", sSQL)
            frmProgress.PB.Text = CStr(0)
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            ' The progress maximum is set only when rows exist; for an empty result the form
            ' simply opens and closes.
            frmProgress.Show()
            Dim sCaption As String = ""

            If dtHis.Tables("HISTORIS").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = dtHis.Tables("HISTORIS").Rows.Count
                For i = 0 To dtHis.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.lblInfo.Text = dtHis.Tables("HISTORIS").Rows(i)("SN").ToString
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    sFakturBeli = ""
                    ' Reset on each row so a missing purchase cannot inherit the previous IMEI's
                    ' values; the year-1000 date sorts before any real sale, so an IMEI with no
                    ' purchase never passes the date test below.
                    dTglBeli = DateSerial(1000, 1, 1)
                    Dim sUserBeli = ""
                    'check pembeliannya
                    sSQL = "SELECT A.NO_FAKTUR AS FAKTUR_BELI,A.TGL AS TGL_BELI,A.USER_NAME AS USER_BELI FROM TBELIA A INNER JOIN TBELIC C ON A.NO_FAKTUR=C.NO_FAKTUR " &
                            "WHERE C.SN='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "' ORDER BY A.NO_FAKTUR DESC LIMIT 1"
                    ' Only the purchase with the highest NO_FAKTUR is used, so an IMEI bought
                    ' several times is judged against its highest invoice number, not its latest
                    ' purchase date.
                    Dim dtH = GetDataSet("TBELIA", sSQL)
                    If dtH.Tables("TBELIA").Rows.Count > 0 Then
                        sFakturBeli = dtH.Tables("TBELIA").Rows(0)("FAKTUR_BELI").ToString
                        dTglBeli = CDate(dtH.Tables("TBELIA").Rows(0)("TGL_BELI"))
                        sUserBeli = dtH.Tables("TBELIA").Rows(0)("USER_BELI").ToString
                    End If

                    ' Compares fixed-width yyyy/MM/dd strings, which sort the same way as the
                    ' dates and ignore the time, so a sale and a purchase on the same day do not
                    ' qualify. Example: a sale on 30 December of one year and a purchase on 2
                    ' January of the next give the smaller sale string, so the row goes on.
                    If CDate(dtHis.Tables("HISTORIS").Rows(i)("TGL_JUAL")).ToString("yyyy/MM/dd") < dTglBeli.ToString("yyyy/MM/dd") Then
                        ' With chkBedaTahun ticked, only sales in a different calendar year from
                        ' the purchase are kept. A January sale before a March purchase of the
                        ' same year is dropped.
                        If chkBedaTahun.Checked = True Then
                            If Not CDate(dtHis.Tables("HISTORIS").Rows(i)("TGL_JUAL")).Year = dTglBeli.Year Then
                                ' The row is skipped when bValidFieldValue is true for a TJUALC
                                ' line of the same IMEI with a greater INPOS, that is, a later
                                ' sale posting.
                                If bValidFieldValue("TJUALC", "SN='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "' AND INPOS >'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("INPOS_JUAL").ToString) & "'") Then Continue For

                                ' One LCHECK_IMEI row per kept sale, stamped with this user's UID
                                ' so RefreshGrid and the report can select it. Both dates keep
                                ' their time part, and the price is written through CDbl.
                                sSQL = "INSERT INTO LCHECK_IMEI(UID,SN,NAMA,FAKTUR_JUAL,TGL_JUAL,HARGA_JUAL,USER_JUAL,FAKTUR_BELI,TGL_BELI,USER_BELI) VALUES ("
                                sSQL += "'" & Esc(sUserName) & "',"
                                sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "',"
                                sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("NAMA").ToString) & "',"
                                sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("FAKTUR_JUAL").ToString) & "',"
                                sSQL += "'" & CDate(dtHis.Tables("HISTORIS").Rows(i)("TGL_JUAL")).ToString("yyyy/MM/dd HH:mm:ss") & "',"
                                sSQL += "'" & CStr(CDbl(dtHis.Tables("HISTORIS").Rows(i)("HARGA_JUAL"))) & "',"
                                sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("USER_JUAL").ToString) & "',"
                                sSQL += "'" & Esc(sFakturBeli) & "',"
                                sSQL += "'" & dTglBeli.ToString("yyyy/MM/dd HH:mm:ss") & "',"

                                sSQL += "'" & Esc(sUserBeli) & "')"
                                ExecuteSQL(sSQL)
                            End If
                        Else
                            ' The same later-sale skip and insert as the branch above, applied
                            ' without the year condition.
                            If bValidFieldValue("TJUALC", "SN='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "' AND INPOS>'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("INPOS_JUAL").ToString) & "'") Then Continue For
                            sSQL = "INSERT INTO LCHECK_IMEI(UID,SN,NAMA,FAKTUR_JUAL,TGL_JUAL,HARGA_JUAL,USER_JUAL,FAKTUR_BELI,TGL_BELI,USER_BELI) VALUES ("
                            sSQL += "'" & Esc(sUserName) & "',"
                            sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "',"
                            sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("NAMA").ToString) & "',"
                            sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("FAKTUR_JUAL").ToString) & "',"
                            sSQL += "'" & CDate(dtHis.Tables("HISTORIS").Rows(i)("TGL_JUAL")).ToString("yyyy/MM/dd HH:mm:ss") & "',"
                            sSQL += "'" & CStr(CDbl(dtHis.Tables("HISTORIS").Rows(i)("HARGA_JUAL"))) & "',"
                            sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("USER_JUAL").ToString) & "',"
                            sSQL += "'" & Esc(sFakturBeli) & "',"
                            sSQL += "'" & dTglBeli.ToString("yyyy/MM/dd HH:mm:ss") & "',"

                            sSQL += "'" & Esc(sUserBeli) & "')"
                            ExecuteSQL(sSQL)
                        End If
                    End If

                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills HISTORISSN with every movement of one IMEI, taken from GetQueryStatusSN, joined to
    ''' MBARANG and ordered by INPOS then MK, after deleting this user's earlier history rows.
    ''' </summary>
    Private Sub createTempTable2(sSN As String)
        Try
            ' The caption names the IMEI even when no movement is found.
            GridView6.ViewCaption = "Historis IMEI : " & sSN
            ExecuteSQL("DELETE FROM HISTORISSN WHERE USER_NAME='" & sUserName & "'")
            sSQL = GetQueryStatusSN(sSN, False, False, True)
            sSQL += "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE " & vbCrLf
            sSQL += "  ORDER BY T1.INPOS,T1.MK " & vbCrLf
            Dim dtHis As New DataSet
            dtHis = GetDataSet("HISTORIS", sSQL)
            frmProgress.PB.Text = CStr(0)
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            Dim sNama As String = ""
            If dtHis.Tables("HISTORIS").Rows.Count > 0 Then
                ' Item group and code are read from KARTUSN for the first row's IMEI, and the unit
                ' found in MBARANG for them is written to every history row.
                Dim sKLP As String = GetFieldValue("KARTUSN", "SN='" & Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "KLP", "")
                Dim sKODE As String = GetFieldValue("KARTUSN", "SN='" & Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "KODE", "")
                sNama = GetFieldValue("MBARANG", "KLP='" & Esc(sKLP) & "' AND KODE='" & Esc(sKODE) & "'", "NAMA", "")
                Dim sSatuan As String = GetFieldValue("MBARANG", "KLP='" & Esc(sKLP) & "' AND KODE='" & Esc(sKODE) & "'", "SATUAN", "").ToString
                frmProgress.PB.Properties.Maximum = (dtHis.Tables("HISTORIS").Rows.Count)
                For i = 0 To dtHis.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    Dim dHarga As Double = CDbl(dtHis.Tables("HISTORIS").Rows(i)("HARGA"))
                    Dim dDisc As Double = CDbl(dtHis.Tables("HISTORIS").Rows(i)("DISC"))
                    ' Prices on MK "M" rows are zeroed only when the user is not ADMINISTRATOR,
                    ' the level is not ADMIN and bHideHPP is False; passing any one check leaves
                    ' the prices as they are.
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not iLevelUser.ToUpper = "ADMIN" Then
                            If Not bHideHPP Then
                                If dtHis.Tables("HISTORIS").Rows(i)("MK").ToString = "M" Then dHarga = 0 : dDisc = 0
                            End If
                        End If
                    End If
                    ' Netto is computed after masking, so a masked row stores 0 for price,
                    ' discount and netto; otherwise, for example, HARGA 1500000 and DISC 50000
                    ' give 1450000.
                    Dim dNetto As Double = dHarga - dDisc
                    Dim sJfrom As String = dtHis.Tables("HISTORIS").Rows(i)("JFORM").ToString
                    Dim sKeterangan = ""
                    'Ganti Retur
                    If sJfrom = "K1" Then
                        ' For K1 rows the note is built only when this IMEI differs from the SN
                        ' found under this BUKTI in TTERIMARETUR2B. It then names the SN and item
                        ' name of the line whose SN_RETUR is this IMEI. Row 0's SN stands for the
                        ' IMEI of the whole history.
                        If Not dtHis.Tables("HISTORIS").Rows(0)("SN").ToString = GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "'", "SN", "").ToString Then
                            sKeterangan = "IMEI Ganti : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                                          "' AND SN_RETUR='" &
                                                                          Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "SN", "").ToString &
                                " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                     "' AND SN_RETUR='" &
                                                     Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    If sJfrom = "L1" Then
                        ' L1 rows use the same lookup against TGANTIRETUR2B.
                        If Not dtHis.Tables("HISTORIS").Rows(0)("SN").ToString = GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "'", "SN", "").ToString Then
                            sKeterangan = "IMEI Ganti : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                                          "' AND SN_RETUR='" &
                                                                          Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "SN", "").ToString &
                                " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                     "' AND SN_RETUR='" &
                                                     Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    'Retur Ganti
                    If sJfrom = "K2" Then
                        ' K2 reverses the roles: the note is built when this IMEI differs from
                        ' SN_RETUR under this BUKTI, and it names the SN_RETUR and item of the
                        ' line whose SN is this IMEI.
                        If Not dtHis.Tables("HISTORIS").Rows(0)("SN").ToString = GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "'", "SN_RETUR", "").ToString Then
                            sKeterangan = "Pengganti dari IMEI : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                                                   "' AND SN='" &
                                                                                   Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "SN_RETUR", "").ToString &
                                " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                     "' AND SN='" &
                                                     Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    'Retur Ganti
                    If sJfrom = "L2" Then
                        ' L2 rows use the K2 lookup against TGANTIRETUR2B.
                        If Not dtHis.Tables("HISTORIS").Rows(0)("SN").ToString = GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "'", "SN_RETUR", "").ToString Then
                            sKeterangan = "Pengganti dari IMEI : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                                                   "' AND SN='" &
                                                                                   Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "SN_RETUR", "").ToString &
                                " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) &
                                                     "' AND SN='" &
                                                     Esc(dtHis.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    ' BUKTI goes into NO_FAKTUR, NRELASI into RELASI and the built note into
                    ' SN_GANTI; TGL keeps only the date.
                    sSQL =
                        "INSERT INTO HISTORISSN(SN,TGL,NO_FAKTUR,REF,RELASI,GD,QTY,SATUAN,HARGA,DISC,NETTO,NFORM,INPOS,USER_NAME,SN_GANTI) VALUES ("
                    sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("SN").ToString) & "',"
                    sSQL += "'" & CDate(dtHis.Tables("HISTORIS").Rows(i)("TGL")).ToString("yyyy/MM/dd") &
                            "',"
                    sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "',"
                    sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("REF").ToString) & "',"
                    sSQL += "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("NRELASI").ToString) & "',"
                    ' QTY is 1 for MK "M" and -1 for any other value, so movements in one
                    ' direction carry the opposite sign to movements in the other.
                    sSQL +=
                        "'" & Esc(dtHis.Tables("HISTORIS").Rows(i)("GD").ToString) & "'," &
                        IIf(dtHis.Tables("HISTORIS").Rows(i)("MK").ToString = "M", "1", "-1") & ","
                    sSQL += "'" & Esc(sSatuan) & "',"
                    sSQL += CStr(dHarga) & "," & CStr(dDisc) & "," & CStr(dNetto) & ",'" &
                            Esc(dtHis.Tables("HISTORIS").Rows(i)("NFORM").ToString) & "','" &
                            Esc(dtHis.Tables("HISTORIS").Rows(i)("INPOS").ToString) & "','" & Esc(sUserName) & "','" & Esc(sKeterangan) & "')"
                    ExecuteSQL(sSQL)
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' NUM shows the 1-based data-source position with a trailing dot, so index 0 shows "1.". A
    ''' negative list index, which is not a data-source row, shows the view's row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles _
        GridView1.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "NUM" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub
    'Historis SN
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles _
        GridView6.CustomColumnDisplayText
        ' ROW_NO in the history view uses the same numbering rule as NUM in the main view.
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The range defaults to the first of the current month through the current moment.
    ''' </summary>
    Private Sub CheckTglJualdariBeli_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub


    Private Sub CheckTglJualdariBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Every focus change rebuilds HISTORISSN for the focused IMEI, so the history grid follows the
    ''' main grid's current row. The cell object reaches the String parameter through implicit
    ''' conversion.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        RefreshGrid2(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SN"))
    End Sub

    ''' <summary>
    ''' Does a full rebuild from the date range, then reloads the grid.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        RefreshGrid()
    End Sub

    Private Sub txtLevel_EditValueChanged(sender As Object, e As EventArgs) Handles txtUser.EditValueChanged

    End Sub

    ''' <summary>
    ''' Lists the MLOGIN users other than ADMINISTRATOR. On confirmation the first column, the UID,
    ''' becomes the sale-user filter for the next refresh or print.
    ''' </summary>
    Private Sub txtLevel_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUser.ButtonClick
        If ShowPrompt("Prompt User",
                 "SELECT UID,NAMA,LVL FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ",
                 "MLOGIN",
                 New String() {"User ID", "Nama", "Level"},
                 True, New String() {}, New Integer() {100, 300, 200},
                 New Boolean() {True, True, True},
                 enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtUser.Text = sValues(0)
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' These are the report's header fields: the range as dd/MM/yyyy - dd/MM/yyyy, and the
        ' company name read from MSYSTEM with an empty condition.
        Dim sFld As String() = {"RangeTgl", "NamaPerusahaan"}
        Dim sVal As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "",
                                                                                                                                     "NAMA_PERUSAHAAN", "").ToString}

        ' The filter selects this user's LCHECK_IMEI rows, with quotes doubled. When a user is
        ' chosen, it also limits USER_JUAL and keeps only purchases after a fixed cut-off date, a
        ' limit the on-screen grid does not apply.
        ShowReportRibbon(Application.StartupPath & "\Report\LCheck_IMEI.repx",
                        "[UID]='" & sUserName.Replace("'", "''") & "' " &
                IIf(Not txtUser.Text = "", "AND [USER_JUAL]='" & txtUser.Text.Replace("'", "''") & "' AND [TGL_BELI]>#2018-01-01# ", ""),
                        sFld, sVal,
                         "Print Laporan Check IMEI", False,
                        True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Reloads the existing LCHECK_IMEI rows without a rebuild, for example after choosing another
    ''' user.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        RefreshGrid(True)
    End Sub
End Class
