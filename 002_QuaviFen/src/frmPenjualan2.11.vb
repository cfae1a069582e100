Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Enum tipeCetak
        Faktur = 0
        SuratJalan = 1
        Struct = 2
        TandaTerima = 3
        StructPOS = 4
    End Enum
    Private Sub HitungHPP()
        Try
            Dim dsJ As DataSet = New DataSet
            Dim dblTotBarang As Double = 0.0
            ' Charges are spread only when the invoice has a non-zero goods total; an invoice with
            ' no rows or a zero total leaves every cost column unchanged.
            dsJ = BELREVEX.CELLULAR.GetDataSet("TJUALB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            If dsJ.Tables("TJUALB").Rows.Count > 0 Then
                dblTotBarang = dsJ.Tables("TJUALB").Rows(0).Item("TOTAL")
            Else
                Exit Sub
            End If
            If dblTotBarang = 0 Then
                Exit Sub
            End If
            ' Only when HPP_BIAYA is "0" are the four charges written per row; with any other
            ' setting this block is skipped, but the electronic voucher step below still runs.
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                'HPP PERBARANG
                'UPDATE HPP termasuk biaya (HDISC, HPPN, HLAIN2)
                'jika system hitung HPP masih perbarang maka ONGKOS biar dipakai utk biaya expedisi (dikirim via JNE)
                Dim dblTotQTY As Double = 0
                BELREVEX.CELLULAR.sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                Dim dsH As New DataSet
                dsH = BELREVEX.CELLULAR.GetDataSet("TJUALB", BELREVEX.CELLULAR.sSQL)
                If dsH.Tables("TJUALB").Rows.Count > 0 Then dblTotQTY = dsH.Tables("TJUALB").Rows(0).Item("QTY")
                Dim dble1 As Double, dble2 As Double, dble3 As Double, dble4 As Double
                ' Each charge becomes an amount per unit, so rows share it by quantity, not by
                ' value. Example: discount 10000 over a total QTY of 4 gives 2500 per unit, so a
                ' row with QTY 3 gets HDISC 7500.
                dble1 = IIf(txtDisc.Value > 0, txtDisc.Value / dblTotQTY, 0)
                dble2 = IIf(txtOngkos.Value > 0, txtOngkos.Value / dblTotQTY, 0)
                dble3 = IIf(txtPpn.Value > 0, txtPpn.Value / dblTotQTY, 0)
                dble4 = IIf(txtLain2.Value > 0, txtLain2.Value / dblTotQTY, 0)
                ' Every row of the invoice is rewritten in one statement, so running this again
                ' replaces the earlier shares instead of adding to them.
                BELREVEX.CELLULAR.sSQL = "UPDATE TJUALB SET HDISC=QTY * " & dble1 & ",HONGKOS=QTY * " & dble2 & ",HPPN=QTY * " & dble3 & ",HLAIN2=QTY * " & dble4 & " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
            End If
            'HPP PERBARANG

            'Khusus HPP ELEKTRIK
            BELREVEX.CELLULAR.sSQL = "SELECT KLP,KODE,NAMA,RECNUM FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND TRACKING='4'"
            Dim dsL As New DataSet
            dsL = BELREVEX.CELLULAR.GetDataSet("ELEKTRIK", BELREVEX.CELLULAR.sSQL)
            If dsL.Tables("ELEKTRIK").Rows.Count > 0 Then
                For i As Integer = 0 To dsL.Tables("ELEKTRIK").Rows.Count - 1
                    Dim dHPP As Double = BELREVEX.CELLULAR.GetFieldValue("MPECAHAN", "NAMA='" & SqlText(dsL.Tables("ELEKTRIK").Rows(i).Item("NAMA").ToString) & "'", "HPP", "")
                    BELREVEX.CELLULAR.sSQL = "UPDATE TJUALB SET HPP=" & dHPP & " WHERE RECNUM='" & SqlText(dsL.Tables("ELEKTRIK").Rows(i).Item("RECNUM").ToString) & "'"
                    BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                Next
            End If
        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub SimpleButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton13.Click
        frmDetil3()
    End Sub

    Private Sub SimpleButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton14.Click
        ' The blacklist check comes first, so a blacklisted customer is refused before any other
        ' condition is looked at.
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlText(txtPelanggan.Text) & "'") Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        If bDariFormKey Then
            Exit Sub
        End If
        ' Scanning is opened only while the invoice can still be saved.
        If Not cmdSimpan.Enabled Then Exit Sub
        ' Set before the scan form opens so that form knows which transaction it is filling.
        JFormBarcode = eJTrans.FakturPenjualan
        frmScanBarcode.Show(Me)
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        ' Negative handles are not data rows.
        If GridView1.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        ' The last row is not loaded into txtRecnum.
        If GridView1.RowCount - 1 = GridView1.FocusedRowHandle Then
            Exit Sub
        End If
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
    End Sub

    Private Sub SimpleButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton15.Click
        ' Only the print type is chosen here; printing follows from the media panel.
        eTipeCetak = tipeCetak.TandaTerima
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()

    End Sub

    Private Sub SimpleButton16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton16.Click
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlText(txtPelanggan.Text) & "'") Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        ' Serial entry needs a saved invoice header in TJUALA.
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount > 0 Then
            ' Old temporary rows for this invoice are cleared first, so the dialog works on a
            ' fresh copy of the serials in TJUALC rather than on duplicates.
            BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            BELREVEX.CELLULAR.sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
            BELREVEX.CELLULAR.sSQL += "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' ORDER BY RECNUM "
            BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)

            bCtrl_F4 = True
            snNota = txtFaktur.Text
            snKLP = ""
            snKode = ""
            snGD = ""
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Penjualan"
            frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            ' The dialog reference is dropped after it closes, so each opening starts with a new
            ' form.
            frmNewSN = Nothing
        End If

    End Sub

    Private Sub SimpleButton17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton17.Click
        eTipeCetak = tipeCetak.StructPOS
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.GotFocus

    End Sub

    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        ' MySQL treats a backslash as an escape character, so backslashes are doubled as well as
        ' quotes. Nothing comes back as an empty string.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
