' Builds a transaction report for a date range. createTempTable empties the LTRANSAKSI table, then
' reads purchases, sales, their returns, refunds, warehouse transfers and return exchanges through
' one UNION ALL query that gives one row per document. It writes each of those rows back into
' LTRANSAKSI with its own INSERT. The print button runs that step first and opens the
' LTransaksi.repx report only when it returns True, passing the date range and company name as
' report values. The branch box is shown and used as a filter only when bAdaToko is set; a code
' can be typed or picked from a prompt, and the branch name is looked up on every change.
Imports BELREVEX.CELLULAR

Public Class frmLapTransaksi
    Dim sBarang As String = ""

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so the text can sit between single quotes in the
    ''' built SQL; for example TOKO'A\1 becomes TOKO''A\\1, and Nothing gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True once every row is inserted. Any exception in the delete, the query or an insert
    ''' shows its message and returns False, and rows inserted before the failure stay in the table.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Dim I As Integer

        Try
            ' Clears the rows of any earlier run, so the table holds only the documents of this
            ' run.
            ExecuteSQL("DELETE FROM LTRANSAKSI")

            ' Every branch of the union must give the same ten columns in the same order. The
            ' result takes its column names from this first SELECT, which is why the loop reads
            ' NO_FAKTUR even for rows whose source column is NO_NOTA. GROSS sums the detail TOTAL
            ' of one header, and the GROUP BY lists all header columns, so each document gives one
            ' row.
            sSQL = "SELECT * FROM(SELECT A.TGL,A.CABANG,'PEMBELIAN' AS TRANS,A.SUPP AS RELASI,MSupplier.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,A.DISC,A.LAIN2,A.NETTO FROM TBeliA A INNER JOIN TBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.SUPP,MSupplier.NAMA,A.NO_FAKTUR,A.DISC,A.LAIN2,A.NETTO " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Return headers carry no discount here, so DISC is fixed at 0; the sales return
            ' branch does the same.
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'RETUR PEMBELIAN' AS TRANS,A.SUPP AS RELASI,MSupplier.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,0 AS DISC,A.LAIN2,A.NETTO FROM TReturBeliA A INNER JOIN TReturBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.SUPP,MSupplier.NAMA,A.NO_FAKTUR,A.LAIN2,A.NETTO " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'PENJUALAN' AS TRANS,A.PELANGGAN AS RELASI,MPelanggan.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,A.DISC,A.LAIN2,A.NETTO FROM TJualA A INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.PELANGGAN,MPelanggan.NAMA,A.NO_FAKTUR,A.DISC,A.LAIN2,A.NETTO " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'RETUR PENJUALAN' AS TRANS,A.PELANGGAN AS RELASI,MPelanggan.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,0 AS DISC,A.LAIN2,A.NETTO FROM TReturJualA A INNER JOIN TReturJualB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.PELANGGAN,MPelanggan.NAMA,A.NO_FAKTUR,A.LAIN2,A.NETTO " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Transfers have no supplier or customer, so RELASI and NAMA are empty, and NETTO
            ' repeats the detail sum because there is no discount or extra charge. The two refund
            ' branches below use the same NETTO rule.
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'TRANSFER GUDANG' AS TRANS,'' AS RELASI,'' AS NAMA,A.NO_NOTA,SUM(B.TOTAL) AS GROSS,0 AS DISC,0 AS LAIN2,SUM(B.TOTAL) AS NETTO FROM TTransferGudangA A INNER JOIN TTransferGudangB B ON A.NO_NOTA=B.NO_NOTA " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.NO_NOTA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'REFUND PEMBELIAN' AS TRANS,A.SUPP AS RELASI,MSupplier.NAMA,A.NO_NOTA,SUM(B.TOTAL) AS GROSS,0 AS DISC,0 AS LAIN2,SUM(B.TOTAL) AS NETTO FROM TRefundBeliA A INNER JOIN TRefundBeliB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.SUPP,MSupplier.NAMA,A.NO_NOTA " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'REFUND PENJUALAN' AS TRANS,A.PELANGGAN AS RELASI,MPelanggan.NAMA,A.NO_NOTA,SUM(B.TOTAL) AS GROSS,0 AS DISC,0 AS LAIN2,SUM(B.TOTAL) AS NETTO FROM TRefundJualA A INNER JOIN TRefundJualB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.PELANGGAN,MPelanggan.NAMA,A.NO_NOTA " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'TERIMA RETUR' AS TRANS,A.SUPP AS RELASI,MSupplier.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,A.DISC,A.LAIN2,A.NETTO FROM TTerimaReturA A INNER JOIN TTerimaReturB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.SUPP,MSupplier.NAMA,A.NO_FAKTUR,A.DISC,A.LAIN2,A.NETTO " & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,A.CABANG,'GANTI RETUR' AS TRANS,A.PELANGGAN AS RELASI,MPelanggan.NAMA,A.NO_FAKTUR,SUM(B.TOTAL) AS GROSS,A.DISC,A.LAIN2,A.NETTO FROM TGantiReturA A INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MPelanggan ON A.PELANGGAN=MPelanggan.KODE " & vbCrLf
            sSQL = sSQL & "GROUP BY A.TGL,A.CABANG,A.PELANGGAN,MPelanggan.NAMA,A.NO_FAKTUR,A.DISC,A.LAIN2,A.NETTO) T1 " & vbCrLf
            ' The filter sits outside the union, so it applies to every branch. DATE() drops the
            ' time part, so a document stamped late on the end day is still included. Because of
            ' the inner joins, a header without detail lines, or without a matching supplier or
            ' customer, never shows up.
            sSQL = sSQL & "WHERE DATE(T1.TGL) BETWEEN '" & Format(Me.dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(Me.dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf

            ' The branch filter is added only when branches are in use and a code is entered; an
            ' empty box reports all branches.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL = sSQL & "AND T1.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
            End If

            Dim ds As New DataSet
            ds = GetDataSet("LTRANSAKSI", sSQL)

            frmProgress.PB.Text = 0

            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0

            frmProgress.Show()

            If ds.Tables("LTRANSAKSI").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = ds.Tables("LTRANSAKSI").Rows.Count
                For I = 0 To ds.Tables("LTRANSAKSI").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' The INSERT has no column list, so its values go to the table's columns by
                    ' position in this order: TRANS, RELASI, NAMA, NO_FAKTUR, GROSS, DISC, LAIN2,
                    ' NETTO. TGL and CABANG from the query are not stored.
                    sSQL = "INSERT INTO LTRANSAKSI VALUES ("
                    sSQL = sSQL & "'" & SqlText(ds.Tables("LTRANSAKSI").Rows(I).Item("TRANS").ToString) & "',"
                    sSQL = sSQL & "'" & SqlText(ds.Tables("LTRANSAKSI").Rows(I).Item("RELASI").ToString) & "',"
                    sSQL = sSQL & "'" & SqlText(ds.Tables("LTRANSAKSI").Rows(I).Item("NAMA").ToString) & "',"
                    sSQL = sSQL & "'" & SqlText(ds.Tables("LTRANSAKSI").Rows(I).Item("NO_FAKTUR").ToString) & "',"
                    ' Numbers are written with the invariant culture, so 1234.5 stays 1234.5. In a
                    ' comma-decimal culture it would be 1234,5, which the SQL would read as two
                    ' values. A NULL in any of these four columns makes CDbl throw, which ends in
                    ' the Catch.
                    sSQL = sSQL & CDbl(ds.Tables("LTRANSAKSI").Rows(I).Item("GROSS")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(ds.Tables("LTRANSAKSI").Rows(I).Item("DISC")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(ds.Tables("LTRANSAKSI").Rows(I).Item("LAIN2")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL = sSQL & CDbl(ds.Tables("LTRANSAKSI").Rows(I).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    Call ExecuteSQL(sSQL)
                Next
            End If

            Return True
        Catch ex As Exception
            ' Errors are shown and False is returned, so the click handler does not open the
            ' preview.
            MsgBox(ex.Message)
            Return False
        Finally
            ' Runs on both paths, so the progress form shown above never stays open after an
            ' error.
            frmProgress.Close()
        End Try
    End Function


    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Dim sWhere = ""
        ' The report opens only after the table has been rebuilt; on failure the message has
        ' already been shown.
        If Not createTempTable() Then Exit Sub

        ' The date range label uses dd/MM/yyyy for display, while the query uses yyyy/MM/dd for
        ' the database comparison.
        ShowReportRibbon(Application.StartupPath & "\Report\LTransaksi.repx", sWhere,
                                New String() {"RangeTgl", "NamaPerusahaan"},
                                New String() {Format(Me.dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(Me.dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString},
                                "Print Laporan Transaksi", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapTransaksi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch controls stay hidden unless bAdaToko is set, which is the same flag that lets
        ' createTempTable add the branch filter.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        Me.dtTgl_d.Focus()
    End Sub

    Private Sub frmLapTransaksi_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize


    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus along start date, end date, then the branch box.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtToko.Focus()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists branches from MCABANG plus the company row from MSystem. sValues(1)
        ' goes into the box, and in this query the second column is KODE, or KODE_PERUSAHAAN for
        ' the company row.
        If ShowPrompt("Prompt Cabang",
        "SELECT NAMA,KODE,AL1 FROM MCABANG " &
        "UNION ALL " &
        "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem",
          "MCABANG",
          New String() {"Nama", "Kode", "Alamat"},
          False,
          New String() {"NAMA"},
          New Integer() {200, 100, 200},
          New Boolean() {True, True, True},
          enumMaster.BUKAN_MASTER,
          eJTrans.Master,
          "",
          "") Then

            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only when the box is empty; otherwise it
    ''' runs the report as if the print button had been clicked.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang",
            "SELECT NAMA,KODE,AL1 FROM MCABANG " &
            "UNION ALL " &
            "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem",
              "MCABANG",
              New String() {"Nama", "Kode", "Alamat"},
              False,
              New String() {"NAMA"},
              New Integer() {200, 100, 200},
              New Boolean() {True, True, True},
              enumMaster.BUKAN_MASTER,
              eJTrans.Master,
              "",
              "") Then

                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang",
        "SELECT NAMA,KODE,AL1 FROM MCABANG " &
        "UNION ALL " &
        "SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem",
          "MCABANG",
          New String() {"Nama", "Kode", "Alamat"},
          False,
          New String() {"NAMA"},
          New Integer() {200, 100, 200},
          New Boolean() {True, True, True},
          enumMaster.BUKAN_MASTER,
          eJTrans.Master,
          "",
          "") Then

                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Runs on every change, whether typed or picked, and looks the name up by KODE only in
        ' MCABANG, not in MSystem.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
