' Recalculates per-serial profit figures in LTRLABARUGI for rows flagged TRACKING='1', and resets
' the commission input when its mode changes. For each serial, refund price drops recorded after
' its latest purchase entry are deducted from HPP_SN, and those after its latest sales entry from
' HARGA_SN; LABA_RUGI is then rebuilt from both. The shared sSQL field holds every statement in
' turn, and frmProgress advances once per serial.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmLapRekapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each update subtracts from the value already stored rather than recomputing it from source
    ''' rows, so the result depends on what the row held before this run.
    ''' </summary>
    Private Sub ProsesHitungUlangRefund()
        Try
            frmProgress.Show()
            'PROSES HITUNG ULANG REFUND
            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim dsHitungUlang As New DataSet
            dsHitungUlang = GetDataSet("SN", sSQL)
            If dsHitungUlang.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' The maximum equals the number of flagged serials and each loop pass steps once,
                ' so the bar fills exactly when the last serial is done.
                frmProgress.PB.Properties.Maximum = dsHitungUlang.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For v As Integer = 0 To dsHitungUlang.Tables("SN").Rows.Count - 1
                    'HITUNG ULANG HPP
                    Dim sTglReturBeli As String = ""
                    'AMBIL TANGGAL MASUK TERAKHIR
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " & _
                           "WHERE C.SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dsReturBeli As New DataSet
                    dsReturBeli = GetDataSet("TGL", sSQL)
                    ' Descending order with LIMIT 1 leaves only the newest INPOS; with no purchase
                    ' row the cutoff stays at its initial value.
                    If dsReturBeli.Tables("TGL").Rows.Count > 0 Then
                        sTglReturBeli = dsReturBeli.Tables("TGL").Rows(0).Item("INPOS").ToString
                    End If
                    Dim cHargaRefundBeli As Double = 0
                    Dim dsRefundBeli As New DataSet
                    ' HARGA_LAMA-HARGA is each refund row's price drop; only refunds entered after
                    ' the latest purchase date count.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG " & _
                           "WHERE C.SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' " & _
                           "AND C.INPOS>'" & MySqlHelper.EscapeString(sTglReturBeli) & "' "
                    dsRefundBeli = GetDataSet("BELI", sSQL)
                    If dsRefundBeli.Tables("BELI").Rows.Count > 0 Then
                        ' All returned refunds are summed; IFNULL makes TOTAL 0 rather than
                        ' NULL, so CDbl does not receive DBNull.
                        cHargaRefundBeli = CDbl(dsRefundBeli.Tables("BELI").Rows(0).Item("TOTAL"))
                    End If
                    ' InvariantCulture keeps a dot decimal separator in the SQL literal, e.g.
                    ' 1500.5 stays "1500.5" rather than "1500,5" under a comma locale.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & cHargaRefundBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    'HITUNG ULANG HARGA JUAL
                    Dim sTglReturJual As String = ""
                    'AMBIL TANGGAL MASUK TERAKHIR
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & _
                           "WHERE C.SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dsReturJual As New DataSet
                    dsReturJual = GetDataSet("TGL", sSQL)
                    If dsReturJual.Tables("TGL").Rows.Count > 0 Then
                        sTglReturJual = dsReturJual.Tables("TGL").Rows(0).Item("INPOS").ToString
                    End If
                    Dim cHargaRefundJual As Double = 0
                    Dim dsRefundJual As New DataSet
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG " & _
                           "WHERE C.SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' " & _
                           "AND C.INPOS>'" & MySqlHelper.EscapeString(sTglReturJual) & "' "
                    dsRefundJual = GetDataSet("JUAL", sSQL)
                    If dsRefundJual.Tables("JUAL").Rows.Count > 0 Then
                        cHargaRefundJual = CDbl(dsRefundJual.Tables("JUAL").Rows(0).Item("TOTAL"))
                    End If
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & cHargaRefundJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    ' Must run after both deductions, e.g. HARGA_SN 1,000,000 less 50,000 and
                    ' HPP_SN 800,000 less 20,000 give LABA_RUGI 950,000-780,000 = 170,000.
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & MySqlHelper.EscapeString(dsHitungUlang.Tables("SN").Rows(v).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            ' Closing here too keeps the progress form from staying open on failure; updates
            ' already run for earlier serials are not undone by this method.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        Select Case ComboBoxEdit1.SelectedIndex
            Case 0 'PERSEN
                LabelControl24.Visible = True
            Case 1 'NOMINAL
                LabelControl24.Visible = False
        End Select
        ' Runs on every mode change so an amount entered as a percent is not reused as a nominal
        ' value, or the reverse.
        txtKomisi.Value = 0
    End Sub

End Class
