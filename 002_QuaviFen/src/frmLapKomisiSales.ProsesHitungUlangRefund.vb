' Lets a user pick a part number from a lookup and recomputes refund-adjusted cost, price and
' profit figures for tracked serial numbers. ProsesHitungUlangRefund reads every SN flagged
' TRACKING='1' in LTRLABARUGI and walks them one by one, showing progress on frmProgress. For each
' SN it lowers HPP_SN and HARGA_SN by refunds dated after the latest purchase and sale, then
' rebuilds LABA_RUGI from the two. The combo box handler switches a label's visibility and resets
' the commission value.
Imports System.Windows.Forms
Imports DevExpress.UserSkins
Imports DevExpress.Skins
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts


Partial Public Class frmLapKomisiSales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter moves focus on to the group field; F1 opens a part lookup instead.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, _
       ByVal e As System.Windows.Forms.KeyEventArgs) _
       Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            ' The field is only filled when the prompt returns True, using the first returned
            ' value, PN.
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
           {"PN", "Kelompok", "Kode"}, False, {"PN"}, _
          {200, 100, 120}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Worked example: a purchase refund with HARGA_LAMA 1,000,000 and HARGA 900,000 lowers HPP_SN
    ''' from 5,000,000 to 4,900,000. A sales refund of 200,000 lowers HARGA_SN from 6,000,000 to
    ''' 5,800,000, so LABA_RUGI becomes 900,000.
    ''' </summary>
    Private Sub ProsesHitungUlangRefund()
        Try
            frmProgress.Show()
            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim dsn As New DataSet
            dsn = GetDataSet("SN", sSQL)
            ' With no tracked SN, nothing is updated and the progress form is simply closed.
            If dsn.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' One bar step per SN, advanced at the end of each loop pass.
                frmProgress.PB.Properties.Maximum = dsn.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For i = 0 To dsn.Tables("SN").Rows.Count - 1
                    Dim tgl As String = ""
                    'BELI
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dtgl1 As New DataSet
                    dtgl1 = GetDataSet("TGL", sSQL)
                    ' When the SN has no purchase row, tgl stays blank.
                    If dtgl1.Tables("TGL").Rows.Count > 0 Then
                        tgl = dtgl1.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim nrefund_beli As Double = 0
                    Dim dv As New DataSet
                    ' Only purchase refunds dated after the SN's latest purchase INPOS are
                    ' counted.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' AND C.INPOS>'" & SqlStr(tgl) & "' "
                    dv = GetDataSet("BELI", sSQL)
                    If dv.Tables("BELI").Rows.Count > 0 Then
                        ' All matching refunds are summed, each as HARGA_LAMA minus HARGA.
                        nrefund_beli = dv.Tables("BELI").Rows(0).Item("TOTAL")
                    End If
                    ' InvariantCulture keeps the decimal separator a dot inside the SQL text,
                    ' whatever the machine's locale.
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & nrefund_beli.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    'JUAL
                    Dim tgl1 As String = ""
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim dtgl11 As New DataSet
                    dtgl11 = GetDataSet("TGL", sSQL)
                    If dtgl11.Tables("TGL").Rows.Count > 0 Then
                        tgl1 = dtgl11.Tables("TGL").Rows(0)("INPOS").ToString
                    End If
                    Dim nrefund_jual As Double = 0
                    Dim dw As New DataSet
                    ' Same rule for sales: only refunds after the latest sale INPOS are summed.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' AND C.INPOS>'" & SqlStr(tgl1) & "' "
                    dw = GetDataSet("JUAL", sSQL)
                    If dw.Tables("JUAL").Rows.Count > 0 Then
                        nrefund_jual = dw.Tables("JUAL").Rows(0).Item("TOTAL")
                    End If
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & nrefund_jual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    ' Must run after both HPP_SN and HARGA_SN updates so the profit uses the
                    ' adjusted values.
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & SqlStr(dsn.Tables("SN").Rows(i).Item("SN").ToString) & "' "
                    ExecuteSQL(sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            ' Any error ends the whole loop; the progress form is closed before the message is
            ' shown.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        ' Indices other than 0 and 1 leave the label's visibility unchanged.
        Select Case ComboBoxEdit1.SelectedIndex
            Case 0
                LabelControl21.Visible = True
            Case 1
                LabelControl21.Visible = False
        End Select
        ' The commission is reset to 0 on every selection change, whichever index is chosen.
        txtKomisi.Value = 0
    End Sub
End Class
