' Recomputes profit and loss for the serial numbers flagged TRACKING='1' in LTRLABARUGI, taking
' refunds into account. For each serial it finds the newest purchase and sale entry dates. It sums
' the price reductions (HARGA_LAMA minus HARGA) from refund rows dated after those dates and
' subtracts the sums from HPP_SN and HARGA_SN. It then sets LABA_RUGI to their difference. Every
' query is built in the shared sSQL field and run through GetDataSet or ExecuteSQL, while
' frmProgress advances one bar step per serial.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX
Partial Public Class frmLapRekapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ProsesHitungUlangRefund()
        Try
            With frmProgress
                .Show()
                ' Only rows with TRACKING='1' are reworked; other serials keep their stored
                ' figures.
                sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
                Dim dsHitungUlang As New DataSet
                dsHitungUlang = GetDataSet("SN", sSQL)
                If dsHitungUlang.Tables("SN").Rows.Count > 0 Then
                    .Text = "Please wait..."
                    .lblInfo.Text = "Hitung Ulang Refund :"
                    ' The maximum equals the serial count, so one PerformStep per loop pass fills
                    ' the bar exactly.
                    .PB.Properties.Maximum = dsHitungUlang.Tables("SN").Rows.Count
                    .PB.Properties.Minimum = 0
                    .PB.Properties.Step = 1
                    For i = 0 To dsHitungUlang.Tables("SN").Rows.Count - 1 Step 1
                        Dim TanggalBeli As String = ""
                        ' Backslashes are doubled before quotes so the serial stays one string
                        ' literal inside the SQL; sorting INPOS descending with LIMIT 1 yields the
                        ' latest purchase entry.
                        sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' ORDER BY C.INPOS DESC LIMIT 1"
                        Dim dsBeli As New DataSet
                        dsBeli = GetDataSet("TGL", sSQL)
                        If dsBeli.Tables("TGL").Rows.Count > 0 Then
                            TanggalBeli = dsBeli.Tables("TGL").Rows(0)("INPOS").ToString
                        End If

                        Dim JumlahBeli As Double = 0
                        Dim dsJumlahBeli As New DataSet
                        ' Only refunds dated after the latest purchase count, so refunds tied to
                        ' earlier purchases of the same serial are left out. IFNULL turns an empty
                        ' match into 0, and the single aggregate row means the loop below adds
                        ' once.
                        sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' AND C.INPOS>'" & TanggalBeli.Replace("\", "\\").Replace("'", "''") & "' "
                        dsJumlahBeli = GetDataSet("BELI", sSQL)
                        For Each rowBeli As DataRow In dsJumlahBeli.Tables("BELI").Rows
                            JumlahBeli += CDbl(rowBeli("TOTAL"))
                        Next

                        ' InvariantCulture writes the decimal point as '.' whatever the machine
                        ' locale. The update is relative to the stored value, so each call lowers
                        ' HPP_SN again by this amount.
                        sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & JumlahBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' "
                        ExecuteSQL(sSQL)

                        Dim TanggalJual As String = ""
                        sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' ORDER BY C.INPOS DESC LIMIT 1"
                        Dim dsJual As New DataSet
                        dsJual = GetDataSet("TGL", sSQL)
                        If dsJual.Tables("TGL").Rows.Count > 0 Then
                            TanggalJual = dsJual.Tables("TGL").Rows(0)("INPOS").ToString
                        End If

                        Dim JumlahJual As Double = 0
                        Dim dsJumlahJual As New DataSet
                        sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' AND C.INPOS>'" & TanggalJual.Replace("\", "\\").Replace("'", "''") & "' "
                        dsJumlahJual = GetDataSet("JUAL", sSQL)
                        For Each rowJual As DataRow In dsJumlahJual.Tables("JUAL").Rows
                            JumlahJual += CDbl(rowJual("TOTAL"))
                        Next
                        sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & JumlahJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' "
                        ExecuteSQL(sSQL)

                        ' Runs after both adjustments so the margin uses the new values. For
                        ' example, HARGA_SN goes from 1000 to 950 after 50 of sale refunds, and
                        ' HPP_SN goes from 800 to 770 after 30 of purchase refunds, giving
                        ' LABA_RUGI 180.
                        sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & dsHitungUlang.Tables("SN").Rows(i)("SN").ToString.Replace("\", "\\").Replace("'", "''") & "' "
                        ExecuteSQL(sSQL)

                        .PB.PerformStep()
                        .PB.Update()

                    Next
                End If
                .Close()
            End With

        Catch ex As Exception
            ' Processing stops at the failing serial, and updates already executed for earlier
            ' serials remain in the table.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
