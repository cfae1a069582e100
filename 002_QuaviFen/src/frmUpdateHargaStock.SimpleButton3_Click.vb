' Applies a fixed price change to every stock row listed for the current user in LPERSEDIAANAKHIR.
' The first three characters of each row's BUKTI pick the document type, and so the detail table
' whose price is changed and, for some types, the header whose NETTO is rebuilt. A progress form
' tracks the loop. Each handled row is marked SORT2='OK' and the grid is refreshed at the end.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns an empty string for Nothing; otherwise MySqlHelper escapes the value so it can sit
    ''' inside the single-quoted literals built below.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Try

            ' SUBSTRING(BUKTI,1,3) yields the prefix, e.g. "PI-" for a number starting with "PI-",
            ' which the Select Case below compares against.
            sSQL = "SELECT SN,BUKTI,SUBSTRING(BUKTI,1,3) AS JFORM FROM LPERSEDIAANAKHIR WHERE UID='" & SqlText(sUserName) & "' "
            Dim DS As DataSet = GetDataSet("STOCK", sSQL)
            If DS.Tables("STOCK").Rows.Count > 0 Then
                Dim NSN As String = ""
                Dim NBK As String = ""
                Dim RnBRG As String = ""
                frmProgress.Show()
                frmProgress.Text = "PROSES..."
                frmProgress.PB.Properties.Minimum = 0
                ' With 10 rows the bar runs 0 to 9, one step per row.
                frmProgress.PB.Properties.Maximum = DS.Tables("STOCK").Rows.Count - 1
                frmProgress.PB.Properties.Step = 1

                For K As Integer = 0 To DS.Tables("STOCK").Rows.Count - 1
                    ' Shows the rows still left before this one: with 10 rows, K=0 shows "9 - "
                    ' followed by the serial number.
                    frmProgress.lblInfo.Text = DS.Tables("STOCK").Rows.Count - 1 - K & " - " & DS.Tables("STOCK").Rows(K)("SN").ToString
                    frmProgress.lblInfo.Update()
                    NSN = DS.Tables("STOCK").Rows(K)("SN").ToString
                    NBK = DS.Tables("STOCK").Rows(K)("BUKTI").ToString
                    Dim DHarga As Double = 0
                    Select Case DS.Tables("STOCK").Rows(K)("JFORM").ToString
                        Case "PB-"
                            RnBRG = GetFieldValue("TPERSEDIAANAWALC", "SN='" & SqlText(NSN) & "' AND NO_FAKTUR='" & SqlText(NBK) & "'", "RECNUM_BARANG", "")
                            ' Index 0 in ComboBoxEdit2 adds and any other index subtracts, e.g. a
                            ' value of 5000 gives HARGA=HARGA+5000 on the detail row found through
                            ' the C table's RECNUM_BARANG.
                            ExecuteSQL("UPDATE TPERSEDIAANAWALB SET HARGA=HARGA" & IIf(ComboBoxEdit2.SelectedIndex = 0, "+", "-") & txtHarga.Value & " WHERE RECNUM='" & SqlText(RnBRG) & "'")
                            DHarga = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlText(NBK) & "'", "TOTAL", "")
                            ' Marks the row as processed; the filter is by SN alone, not by UID.
                            ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET SORT2='OK' WHERE SN='" & SqlText(NSN) & "'")
                        Case "PI-"
                            RnBRG = GetFieldValue("TBELIC", "SN='" & SqlText(NSN) & "' AND NO_FAKTUR='" & SqlText(NBK) & "'", "RECNUM_BARANG", "")
                            ExecuteSQL("UPDATE TBELIB SET HARGA=HARGA" & IIf(ComboBoxEdit2.SelectedIndex = 0, "+", "-") & txtHarga.Value & " WHERE RECNUM='" & SqlText(RnBRG) & "'")
                            ' The header NETTO for a purchase is rebuilt from the detail TOTAL
                            ' plus shipping, tax and other charges, minus discount.
                            DHarga = GetFieldValue("TBELIB", "NO_FAKTUR='" & SqlText(NBK) & "'", "TOTAL+HONGKOS+HPPN+HLAIN2-HDISC", "")
                            ExecuteSQL("UPDATE TBELIA SET NETTO=" & DHarga & " WHERE NO_FAKTUR='" & SqlText(NBK) & "'")
                            ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET SORT2='OK' WHERE SN='" & SqlText(NSN) & "'")
                        Case "SR-"
                            RnBRG = GetFieldValue("TRETURJUALC", "SN='" & SqlText(NSN) & "' AND NO_FAKTUR='" & SqlText(NBK) & "'", "RECNUM_BARANG", "")
                            ExecuteSQL("UPDATE TRETURJUALB SET HARGA=HARGA" & IIf(ComboBoxEdit2.SelectedIndex = 0, "+", "-") & txtHarga.Value & " WHERE RECNUM='" & SqlText(RnBRG) & "'")
                            DHarga = GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & SqlText(NBK) & "'", "TOTAL+HPPN+HLAIN2", "")
                            ExecuteSQL("UPDATE TRETURJUALA SET NETTO=" & DHarga & " WHERE NO_FAKTUR='" & SqlText(NBK) & "'")
                            ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET SORT2='OK' WHERE SN='" & SqlText(NSN) & "'")
                        Case "GU-"
                            ' Here the serial number is matched directly on the B table, so no
                            ' RECNUM lookup is needed.
                            ExecuteSQL("UPDATE TGANTIUANGB SET NILAI_RETUR=NILAI_RETUR" & IIf(ComboBoxEdit2.SelectedIndex = 0, "+", "-") & txtHarga.Value & " WHERE NO_FAKTUR='" & SqlText(NBK) & "' AND SN='" & SqlText(NSN) & "'")
                            DHarga = GetFieldValue("TGANTIUANGB", "NO_FAKTUR='" & SqlText(NBK) & "'", "NILAI_RETUR", "")
                            ExecuteSQL("UPDATE TGANTIUANGA SET NETTO=" & DHarga & " WHERE NO_FAKTUR='" & SqlText(NBK) & "'")
                            ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET SORT2='OK' WHERE SN='" & SqlText(NSN) & "'")
                        ' SG-, SP- and ST- have empty bodies; Select Case does not fall through,
                        ' so these rows are left unchanged and not marked.
                        Case "SG-"
                        Case "SP-"
                        Case "ST-"
                        Case "TX-"
                            RnBRG = GetFieldValue("TTRANSFERGUDANGC", "SN='" & SqlText(NSN) & "' AND NO_NOTA='" & SqlText(NBK) & "'", "RECNUM_BARANG", "")
                            ' MySQL applies single-table SET assignments left to right, so TOTAL
                            ' is computed from the already adjusted HARGA.
                            ExecuteSQL("UPDATE TTRANSFERGUDANGB SET HARGA=HARGA" & IIf(ComboBoxEdit2.SelectedIndex = 0, "+", "-") & txtHarga.Value & ",TOTAL=HARGA*QTY WHERE RECNUM='" & SqlText(RnBRG) & "'")
                            ExecuteSQL("UPDATE LPERSEDIAANAKHIR SET SORT2='OK' WHERE SN='" & SqlText(NSN) & "'")
                    End Select
                    ' Steps for every row, including prefixes that are skipped.
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
                RefreshGrid()
            End If

        Catch ex As Exception
            ' Any error ends the loop and only shows its message; updates already run for earlier
            ' rows are not undone here.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
