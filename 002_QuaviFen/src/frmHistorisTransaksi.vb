' Collects the history of documents from seventeen transaction tables within a chosen date range
' and shows it in a grid or sends it to a printed report. sQuery builds one UNION ALL query that
' tags each table's rows with a text TIPE from '1' to '17' and maps them onto the same six
' columns. RefreshGrid runs that query into a new DataTable bound to the grid. The print button
' instead runs it as an INSERT into LHISTORISTRANSAKSI and opens a report over that table. Both
' paths read the date pickers and cboTipe when called, so they follow whatever the controls hold
' at that moment.
Imports BELREVEX.CELLULAR

Public Class frmHistorisTransaksi

    ''' <summary>
    ''' The table, adapter and command builder are replaced by new objects on every RefreshGrid
    ''' call.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Private cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder
    Private bEdit As Boolean = False

    ''' <summary>
    ''' With bCetak true, LHISTORISTRANSAKSI is emptied here, as the string is built, not when the
    ''' caller runs it. The returned text then becomes an INSERT ... SELECT that refills the table.
    ''' With false, the result is a plain SELECT for the grid. The result is left in sSQL and also
    ''' returned.
    ''' </summary>
    Private Function sQuery(Optional ByVal bCetak As Object = False) As String
        If CBool(bCetak) Then
            ExecuteSQL("DELETE FROM LHISTORISTRANSAKSI")

            sSQL = "INSERT INTO LHISTORISTRANSAKSI(TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,TGL_UBAH,USER_UBAH) " & vbCrLf
            sSQL += "SELECT TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,TGL_UBAH,USER_UBAH FROM(" & vbCrLf
        Else
            sSQL = "SELECT TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,TGL_UBAH,USER_UBAH FROM(" & vbCrLf
        End If


        ' Each branch yields TIPE, NO_FAKTUR, TGL_INPUT, USER_NAME, TGL_UBAH and USER_UBAH. IFNULL
        ' falls back to the creation time and user when LOE or LAST_USER_PRINT is null. DATE(TGL)
        ' drops the time of day, so the end date counts in full. For a range from the 1st to the
        ' 15th, a row dated the 15th at 18:00 is included.
        sSQL += "SELECT '1' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TADJUSTMENTSTOCKA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '2' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TGANTIRETURA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        ' Some tables keep their document number in VOUCHER or NO_NOTA. It is aliased to NO_FAKTUR
        ' so that every UNION ALL branch lines up column for column.
        sSQL += "SELECT '3' AS TIPE,VOUCHER AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TNOTADEBETA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '4' AS TIPE,VOUCHER AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TNOTAKREDITA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '5' AS TIPE,VOUCHER AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TPEMBAYARANA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '6' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TBELIA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '7' AS TIPE,VOUCHER AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TPENERIMAANA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '8' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '9' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TPERSEDIAANAWALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '10' AS TIPE,NO_NOTA AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TREFUNDBELIA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '11' AS TIPE,NO_NOTA AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TREFUNDJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '12' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TRETURBELIA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '13' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TRETURJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '14' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TTERIMARETURA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '15' AS TIPE,NO_NOTA AS NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TTRANSFERGUDANGA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '16' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TTUKARSNBELI WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        sSQL += "SELECT '17' AS TIPE,NO_FAKTUR,TGL_INPUT,USER_NAME,IFNULL(LOE,TGL_INPUT) AS TGL_UBAH,IFNULL(LAST_USER_PRINT,USER_NAME) AS USER_UBAH FROM TTUKARSNJUAL WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
        ' The union is wrapped as derived table T1 so that the optional type filter below can
        ' apply to all branches at once.
        sSQL += ") T1" & vbCrLf

        ' Index 0 adds no filter and shows every type. Any other index is compared as text against
        ' TIPE, so the combo items must stay in the same order as the tag numbers. For example,
        ' index 3 becomes TIPE='3', which selects only TNOTADEBETA rows.
        Select Case cboTipe.SelectedIndex
            Case 0
            Case Else
                sSQL += "WHERE T1.TIPE='" & cboTipe.SelectedIndex & "' "
        End Select

        Return sSQL
    End Function

    Private Sub RefreshGrid()
        Try
            ' On any failure the message is shown in a box, and the grid keeps whatever data
            ' source it had before.
            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter(sQuery(), CN)
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        RefreshGrid()
    End Sub

    Private Sub frmHistorisTransaksi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        bAdaPopup = False
    End Sub

    Private Sub frmHistorisTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHistorisTransaksi_Load(sender As Object, e As EventArgs) Handles Me.Load
        cboTipe.SelectedIndex = 0
        ' The default range runs from the first day of the current month to today. The time part
        ' of Now does not matter, because only the date text reaches the query.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            Select Case .Name
                Case "ROW_NO"
                    ' ListSourceRowIndex counts data-source rows from zero, so the first row shows
                    ' "1.". A negative index is not a data-source row; in that case the text is
                    ' the view's RowCount, for example "25." when 25 rows are shown.
                    If e.ListSourceRowIndex >= 0 Then
                        e.DisplayText = CStr(e.ListSourceRowIndex + 1) + "."
                    Else
                        e.DisplayText = GridView6.RowCount.ToString + "."
                    End If
            End Select
        End With
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' This must run before the report opens. sQuery(True) has already cleared the report
        ' table, and running the INSERT here refills it with only the rows for the current dates
        ' and type.
        ExecuteSQL(sQuery(True))
        Dim sFields() As String = {"NamaPerusahaan"}
        ' The company name goes to the report under the field name NamaPerusahaan. Names and
        ' values are matched by their position in the two arrays.
        Dim sValues() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The layout file is read from the Report folder beside the application's startup path.
        ' The report shows whatever LHISTORISTRANSAKSI holds after the insert above.
        ShowReportRibbon(Application.StartupPath + "\Report\LHistorisTransaksi.repx", "", sFields, sValues, "Print Historis Transaksi", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub
End Class
