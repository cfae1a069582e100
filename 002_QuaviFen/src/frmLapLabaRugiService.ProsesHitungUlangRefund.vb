' For every serial in LTRLABARUGI with TRACKING='1', this finds the newest purchase and sale INPOS
' for that serial. It then sums the price-refund differences (HARGA_LAMA minus HARGA) posted after
' each of them. The purchase total is subtracted from HPP_SN and the sale total from HARGA_SN,
' then LABA_RUGI is recomputed, with frmProgress advancing one step per serial. A separate
' checkbox handler empties txtRef_s and toggles whether it can be edited.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmLapLabaRugiService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each call subtracts the refund totals from the current column values, so running it twice on
    ''' the same rows subtracts them twice.
    ''' </summary>
    Private Sub ProsesHitungUlangRefund()
        Try
            frmProgress.Show()
            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim DS As New DataSet
            DS = GetDataSet("SN", sSQL)
            If DS.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' The maximum equals the row count, so one PerformStep per serial fills the bar
                ' exactly.
                frmProgress.PB.Properties.Maximum = DS.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For i As Integer = 0 To DS.Tables("SN").Rows.Count - 1
                    ' The serial is escaped once here and reused in all five statements below.
                    Dim SN As String = MySqlHelper.EscapeString(DS.Tables("SN").Rows(i)("SN").ToString)
                    Dim TGLBELI As String = ""
                    ' Only the newest purchase posting counts; refunds are taken only if posted
                    ' after it.
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim D1 As New DataSet
                    D1 = GetDataSet("TGL", sSQL)
                    If D1.Tables("TGL").Rows.Count > 0 Then
                        TGLBELI = D1.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim HargaBeli As Double = 0
                    Dim D2 As New DataSet
                    ' Example: a refund row with HARGA_LAMA 1,000,000 and HARGA 900,000 adds
                    ' 100,000. INPOS is compared with a quoted string.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' AND C.INPOS>'" & MySqlHelper.EscapeString(TGLBELI) & "' "
                    D2 = GetDataSet("BELI", sSQL)
                    If D2.Tables("BELI").Rows.Count > 0 Then
                        ' TOTAL sums every returned refund. With no refund it is 0, HargaBeli
                        ' stays 0 and the update leaves HPP_SN as it was.
                        HargaBeli = CDbl(D2.Tables("BELI").Rows(0)("TOTAL"))
                    End If
                    ' InvariantCulture keeps '.' as the decimal separator whatever the machine
                    ' locale is, so MySQL reads the number correctly.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & HargaBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SN & "' "
                    ExecuteSQL(sSQL)

                    Dim TGLJUAL As String = ""
                    ' This mirrors the purchase side, using the sale and sale-refund tables to
                    ' adjust HARGA_SN.
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim D3 As New DataSet
                    D3 = GetDataSet("TGL", sSQL)
                    If D3.Tables("TGL").Rows.Count > 0 Then
                        TGLJUAL = D3.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim HargaJual As Double = 0
                    Dim D4 As New DataSet
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SN & "' AND C.INPOS>'" & MySqlHelper.EscapeString(TGLJUAL) & "' "
                    D4 = GetDataSet("JUAL", sSQL)
                    If D4.Tables("JUAL").Rows.Count > 0 Then
                        HargaJual = CDbl(D4.Tables("JUAL").Rows(0)("TOTAL"))
                    End If
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & HargaJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SN & "' "
                    ExecuteSQL(sSQL)
                    ' This must run after both adjustments. Example: HARGA_SN 1,150,000 and HPP_SN
                    ' 900,000 give LABA_RUGI 250,000.
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & SN & "' "
                    ExecuteSQL(sSQL)
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
            ' Each UPDATE executes on its own, so a failure partway leaves earlier serials already
            ' adjusted.
            frmProgress.Close()
        Catch ex As Exception
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Either state empties txtRef_s; only the enabled flag differs.
    ''' </summary>
    Private Sub chkKecuali_CheckedChanged(sender As Object, e As EventArgs) Handles chkKecuali.CheckedChanged
        If chkKecuali.Checked = True Then
            txtRef_s.Text = ""
            txtRef_s.Enabled = False
        Else
            txtRef_s.Text = ""
            txtRef_s.Enabled = True
        End If
    End Sub
End Class
