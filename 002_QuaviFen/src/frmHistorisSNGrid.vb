' Lists serial numbers with their item names in a searchable top grid and, for the focused serial,
' builds and shows its movement history in a second grid. RefreshGrid fills GridControl1 on load,
' on Enter in txtCari and from SimpleButton3. Each change of focused row calls RefreshGrid2. That
' call first runs createTempTable, which deletes the current user's HISTORISSN rows and inserts
' one row per movement. It then reads those rows back ordered by INPOS. All steps share the sSQL
' string and the CN connection, so the history grid only reflects what createTempTable wrote just
' before.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI

Public Class frmHistorisSNGrid
    ''' <summary>
    ''' Adapter, builder and table for the serial list; all three are replaced on every RefreshGrid
    ''' call.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    ''' <summary>
    ''' Same trio for the history grid, replaced on every RefreshGrid2 call.
    ''' </summary>
    Dim dtRetail2 As DataTable
    Dim daRetail2 As MySqlDataAdapter
    Dim cbRetail2 As MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT A.SN,B.NAMA,A.NFORM,A.BUKTI,A.TGL,A.GD FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & vbCrLf
            If txtCari.Text <> "" Then
                sSQL &= "WHERE A.SN LIKE @cari OR B.NAMA LIKE @cari " & vbCrLf
            End If
            sSQL &= "ORDER BY A.TGL DESC " & vbCrLf

            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' The parameter is added under the same condition as the WHERE clause; the value is
            ' wrapped in % so "123" becomes "%123%" and matches any SN or NAMA containing 123.
            If txtCari.Text <> "" Then daRetail.SelectCommand.Parameters.AddWithValue("@cari", "%" & txtCari.Text & "%")
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            GridControl1.DataSource = dtRetail

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Must call createTempTable first because the SELECT reads only the rows that method has just
    ''' written for sUserName. Filtering by USER_NAME keeps other users' scratch rows out of this
    ''' grid.
    ''' </summary>
    Private Sub RefreshGrid2(ByVal sSN As String)
        Try
            createTempTable(sSN)

            sSQL = "SELECT * FROM HISTORISSN WHERE USER_NAME=@user ORDER BY INPOS"

            daRetail2 = New MySqlDataAdapter(sSQL, CN)
            daRetail2.SelectCommand.Parameters.AddWithValue("@user", sUserName)
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)

            grdGrid.DataSource = dtRetail2
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the history rows for one serial. It sets the caption, clears the user's old rows
    ''' and queries movements joined to MBARANG. For each movement it masks prices where required,
    ''' works out exchange text and inserts a HISTORISSN row. Errors are shown in a message box
    ''' rather than swallowed.
    ''' </summary>
    Private Sub createTempTable(ByVal sSN As String)
        Try
            Me.GridView6.ViewCaption = "Historis IMEI : " & sSN

            ' Delete is keyed by user name, so HISTORISSN works as a per-user scratch table and
            ' repeated focus changes do not pile up rows.
            ExecuteSQL("DELETE FROM HISTORISSN WHERE USER_NAME='" & MySqlHelper.EscapeString(sUserName) & "'")

            ' The join and ORDER BY refer to alias T1, so the fragment returned here has to expose
            ' T1 with KLP, KODE, INPOS and MK.
            sSQL = GetQueryStatusSN(sSN, False, False, True)
            sSQL &= "INNER JOIN MBARANG ON T1.KLP=MBARANG.KLP AND T1.KODE=MBARANG.KODE " & vbCrLf
            sSQL &= "  ORDER BY T1.INPOS,T1.MK " & vbCrLf

            Dim dsTemp As New DataSet
            dsTemp = GetDataSet("HISTORIS", sSQL)

            ' Step 1 with Maximum set to the row count below means the bar reaches 100% on the
            ' last row; with no rows the form is shown and closed without advancing.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()

            Dim sNamaStatusAkhir As String = ""
            If dsTemp.Tables("HISTORIS").Rows.Count > 0 Then
                ' KLP and KODE come from KARTUSN using the first row's SN, so SATUAN is looked up
                ' once and reused for every inserted row.
                Dim sKlp As String = GetFieldValue("KARTUSN", "SN='" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "KLP", "")
                Dim sKode As String = GetFieldValue("KARTUSN", "SN='" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString) & "'", "KODE", "")
                sNamaStatusAkhir = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'", "NAMA", "")

                Dim sSatuan As String = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(sKlp) & "' AND KODE='" & MySqlHelper.EscapeString(sKode) & "'", "SATUAN", "").ToString

                frmProgress.PB.Properties.Maximum = dsTemp.Tables("HISTORIS").Rows.Count
                For i As Integer = 0 To dsTemp.Tables("HISTORIS").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Implicit conversion to Double; a DBNull in HARGA or DISC throws and ends the
                    ' loop in the Catch below.
                    Dim dHarga As Double = dsTemp.Tables("HISTORIS").Rows(i)("HARGA")
                    Dim dDisc As Double = dsTemp.Tables("HISTORIS").Rows(i)("DISC")

                    ' Price and discount are zeroed only for MK "M" rows, and only when the user
                    ' is not ADMINISTRATOR, the level is not ADMIN and bHideHPP is False. Example:
                    ' level "KASIR", bHideHPP False, HARGA 1500000, DISC 50000 gives 0/0/0 for an
                    ' M row, while a non-M row keeps netto 1450000.
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If iLevelUser.ToUpper <> "ADMIN" Then
                            If bHideHPP = False Then
                                If dsTemp.Tables("HISTORIS").Rows(i)("MK").ToString = "M" Then
                                    dHarga = 0
                                    dDisc = 0
                                End If
                            End If
                        End If
                    End If
                    Dim dNetto As Double = dHarga - dDisc

                    ' JFORM picks the exchange lookup: K codes read TTERIMARETUR2B and L codes
                    ' read TGANTIRETUR2B; sSNGanti stays empty for any other code.
                    Dim sJform As String = dsTemp.Tables("HISTORIS").Rows(i)("JFORM").ToString
                    Dim sSNGanti As String = ""
                    Dim sBuktiEsc As String = MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("BUKTI").ToString)
                    ' Taken from row 0, like the comparisons below, so every row's lookup uses the
                    ' first row's serial.
                    Dim sSNEsc As String = MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString)
                    ' K1/L1: if the invoice's SN differs from this serial, report the SN and NAMA
                    ' of the invoice row whose SN_RETUR is this serial.
                    If sJform = "K1" Then
                        If dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString <> GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "'", "SN", "").ToString Then
                            sSNGanti = "IMEI Ganti : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN_RETUR='" & sSNEsc & "'", "SN", "").ToString &
                            " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN_RETUR='" & sSNEsc & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    If sJform = "L1" Then
                        If dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString <> GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "'", "SN", "").ToString Then
                            sSNGanti = "IMEI Ganti : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN_RETUR='" & sSNEsc & "'", "SN", "").ToString &
                            " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN_RETUR='" & sSNEsc & "'", "NAMA", "").ToString & "]"
                        End If
                    End If

                    ' K2/L2 mirror this: if the invoice's SN_RETUR differs, report the SN_RETUR
                    ' and NAMA of the invoice row whose SN is this serial.
                    If sJform = "K2" Then
                        If dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString <> GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "'", "SN_RETUR", "").ToString Then
                            sSNGanti = "Pengganti dari IMEI : " & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN='" & sSNEsc & "'", "SN_RETUR", "").ToString &
                            " [" & GetFieldValue("TTERIMARETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN='" & sSNEsc & "'", "NAMA", "").ToString & "]"
                        End If
                    End If
                    If sJform = "L2" Then
                        If dsTemp.Tables("HISTORIS").Rows(0)("SN").ToString <> GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "'", "SN_RETUR", "").ToString Then
                            sSNGanti = "Pengganti dari IMEI : " & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN='" & sSNEsc & "'", "SN_RETUR", "").ToString &
                            " [" & GetFieldValue("TGANTIRETUR2B", "NO_FAKTUR='" & sBuktiEsc & "' AND SN='" & sSNEsc & "'", "NAMA", "").ToString & "]"
                        End If
                    End If

                    ' Literal SQL with every text value escaped. The date is formatted yyyy/MM/dd
                    ' and the numbers use InvariantCulture, so a decimal separator is always a dot
                    ' whatever the machine locale.
                    sSQL = "INSERT INTO HISTORISSN(SN,TGL,NO_FAKTUR,REF,RELASI,GD,QTY,SATUAN,HARGA,DISC,NETTO,NFORM,INPOS,USER_NAME,SN_GANTI) VALUES ("
                    sSQL &= "'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("SN").ToString) & "',"
                    sSQL &= "'" & CDate(dsTemp.Tables("HISTORIS").Rows(i)("TGL")).ToString("yyyy/MM/dd") & "',"
                    sSQL &= "'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("BUKTI").ToString) & "',"
                    sSQL &= "'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("REF").ToString) & "',"
                    sSQL &= "'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("NRELASI").ToString) & "',"
                    ' QTY is written as 1 for MK "M" and -1 for any other MK value.
                    sSQL &= "'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("GD").ToString) & "'," & IIf(dsTemp.Tables("HISTORIS").Rows(i)("MK").ToString = "M", "1", "-1") & ","
                    sSQL &= "'" & MySqlHelper.EscapeString(sSatuan) & "',"
                    sSQL &= dHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & dDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & dNetto.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("NFORM").ToString) & "','" & MySqlHelper.EscapeString(dsTemp.Tables("HISTORIS").Rows(i)("INPOS").ToString) & "','" & MySqlHelper.EscapeString(sUserName) & "','" & MySqlHelper.EscapeString(sSNGanti) & "')"
                    ExecuteSQL(sSQL)
                Next
            End If

            frmProgress.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' NUM shows a 1-based position from the data source index, so sorting does not renumber rows;
    ''' a negative index, which is not a data row, shows the total row count instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NUM"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = Me.GridView1.RowCount.ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same numbering for the ROW_NO column of the history grid.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = Me.GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmHistorisSNGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Escape closes the form, matching SimpleButton2.
    ''' </summary>
    Private Sub frmHistorisSNGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtCari_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCari.EditValueChanged

    End Sub

    ''' <summary>
    ''' Typing alone does not requery; the search runs only on Enter here or through SimpleButton3.
    ''' </summary>
    Private Sub txtCari_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Every focus change repeats the full delete and insert cycle for the newly focused serial, so
    ''' its cost grows with that serial's history length.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        RefreshGrid2(CStr(GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "SN")))
    End Sub

    ''' <summary>
    ''' Reruns the search with the current txtCari text and rebinds the top grid.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        RefreshGrid()
    End Sub

End Class
