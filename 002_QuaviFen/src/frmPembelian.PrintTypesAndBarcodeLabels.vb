' Handles the purchase invoice screen's discount, cost and printing helpers, keyed throughout by
' the invoice number in txtFaktur. Discount amount and percentage are kept in step against the
' summed TOTAL of the invoice's TBELIB rows, and HitungHPP writes each row's share of the header
' charges back into TBELIB. Three print buttons set eTipeCetak and swap PanelTipeCetak for
' panelMedia. For barcodes, SimpleButton14 must fill LPRINT_BARCODE first, because CheckEdit1,
' GridView4 and SimpleButton17 all work on those rows. Each query is built in the shared sSQL
' field.
Imports BELREVEX.CELLULAR
Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Print layouts; one of the three print buttons stores its choice in eTipeCetak.
    ''' </summary>
    Private Enum tipeCetak
        Faktur
        Struct
        TandaTerima
    End Enum

    ''' <summary>
    ''' Doubles each backslash and each single quote so the text can sit inside a quoted SQL
    ''' literal, e.g. O'Ne\il becomes O''Ne\\il.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged
        Try
            sSQL = "SELECT SUM(TOTAL) AS TOTAL FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            Dim dsTBELIB As New DataSet
            dsTBELIB = GetDataSet("TBELIB", sSQL)
            If dsTBELIB.Tables("TBELIB").Rows.Count > 0 Then
                ' Percentage is the discount divided by the invoice total times 100, e.g. 50,000
                ' on a total of 1,000,000 gives 5; any error, such as a null total, is caught and
                ' leaves the percentage as it was.
                txtDiscPersen.Value = Convert.ToDouble(txtDisc.Value) / CDbl(dsTBELIB.Tables("TBELIB").Rows(0)("TOTAL")) * 100
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub HitungHPP()
        Try
            ' Stops early, changing nothing, unless bValidFieldValue accepts this invoice's filter
            ' on TBELIB.
            If Not bValidFieldValue("TBELIB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then Exit Sub
            ' When MSYSTEM's HPP_BIAYA reads "0", the header discount and charges are spread over
            ' the line rows; otherwise HPP is just each row's TOTAL.
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                Dim q As Double = 0
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                Dim dsTBELIB As New DataSet
                dsTBELIB = GetDataSet("TBELIB", sSQL)
                If dsTBELIB.Tables("TBELIB").Rows.Count > 0 Then
                    q = dsTBELIB.Tables("TBELIB").Rows(0)("QTY")
                End If

                ' Each header amount divided by the invoice's total quantity gives a per-unit
                ' share; e.g. ongkos 20,000 over 10 units is 2,000, so a 4-unit row gets HONGKOS
                ' 8,000; amounts that are not positive give 0.
                Dim hdisc As Double = IIf(txtDisc.Value > 0, Convert.ToDouble(txtDisc.Value) / q, 0)
                Dim hongkos As Double = IIf(txtOngkos.Value > 0, Convert.ToDouble(txtOngkos.Value) / q, 0)
                Dim hppn As Double = IIf(txtPpn.Value > 0, Convert.ToDouble(txtPpn.Value) / q, 0)
                Dim hlain2 As Double = IIf(txtLain2.Value > 0, Convert.ToDouble(txtLain2.Value) / q, 0)

                ' Invariant culture keeps the decimal point as '.', so the numbers stay valid in
                ' the SQL text whatever the machine's locale.
                sSQL = "UPDATE TBELIB SET HDISC=QTY * " & hdisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HONGKOS=QTY * " & hongkos.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPPN=QTY * " & hppn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HLAIN2=QTY * " & hlain2.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                ' Has to run after the previous update, because it reads the HDISC, HONGKOS, HPPN
                ' and HLAIN2 values just written.
                sSQL = "UPDATE TBELIB SET HPP=TOTAL - HDISC + HONGKOS + HPPN + HLAIN2 WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE TBELIB SET HPP=TOTAL WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged
    End Sub
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' Stores the layout, then moves from choosing a type to choosing the media, focusing
        ' SimpleButton2.
        eTipeCetak = tipeCetak.Struct
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        panelSN.Visible = False
        SimpleButton2.Focus()
    End Sub
    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        ' Does nothing when bDariFormKey is set or saving is disabled.
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        ' Sets JFormBarcode to the purchase invoice type before frmScanBarcode opens.
        JFormBarcode = eJTrans.FakturPembelian
        frmScanBarcode.Show(Me)
    End Sub
    Private Sub GridView1_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
    End Sub
    Private Sub SimpleButton13_Click(sender As Object, e As EventArgs) Handles SimpleButton13.Click
        eTipeCetak = tipeCetak.Faktur
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        panelSN.Visible = False
        SimpleButton2.Focus()
    End Sub
    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        eTipeCetak = tipeCetak.TandaTerima
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        panelSN.Visible = False
        SimpleButton2.Focus()
    End Sub
    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
    End Sub

    Private Sub txtSupp_LostFocus(sender As Object, e As EventArgs) Handles txtSupp.LostFocus
        Try
            ' Loads the supplier's DISC as the percentage, then sets the amount to that share of
            ' the invoice total, e.g. 5 percent of 1,000,000 is 50,000.
            txtDiscPersen.Value = CDbl(GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'", "DISC", ""))
            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TBELIB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
            Dim dsTBELIBal As New DataSet
            dsTBELIBal = GetDataSet("TBELIB", sSQL)
            If dsTBELIBal.Tables("TBELIB").Rows.Count > 0 Then
                txtDisc.Value = Convert.ToDouble(txtDiscPersen.Value / 100) * CDbl(dsTBELIBal.Tables("TBELIB").Rows(0)("TOTAL"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtDiscPersen_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiscPersen.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
        End If
    End Sub

    Private Sub SimpleButton14_Click(sender As Object, e As EventArgs) Handles SimpleButton14.Click
        ' Clearing first means reopening never duplicates labels; the insert then adds one row per
        ' TBELIC serial linked through RECNUM_BARANG, each preselected with PILIH=1.
        ExecuteSQL("DELETE FROM LPRINT_BARCODE WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        sSQL = "INSERT INTO LPRINT_BARCODE(NO_FAKTUR,IMEI,NAMA,PILIH,HARGA) " & vbCrLf
        sSQL = sSQL & "SELECT '" & SqlText(txtFaktur.Text) & "' AS NO_FAKTUR,C.SN,B.NAMA,1 AS PILIH,B.HARGA FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM= C.RECNUM_BARANG WHERE B.NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
        ExecuteSQL(sSQL)
        RefreshGridBarcode()
        ' Centres the barcode panel on the form.
        panelCetakBarcode.Location = New Point((Me.Width / 2) - (panelCetakBarcode.Width / 2), (Me.Height / 2) - (panelCetakBarcode.Height / 2))
        panelCetakBarcode.Visible = True
        PanelCetak.Visible = False
    End Sub

    Private Sub SimpleButton15_Click(sender As Object, e As EventArgs) Handles SimpleButton15.Click
        panelCetakBarcode.Visible = False
    End Sub

    Private Sub SimpleButton17_Click(sender As Object, e As EventArgs) Handles SimpleButton17.Click
        ' The filter limits the report to this invoice's rows that are still ticked.
        ShowReportRibbon(Application.StartupPath & "\Report\LPrintBarcode.repx", "[NO_FAKTUR]='" & Replace(txtFaktur.Text, "'", "''") & "' AND [PILIH]=1", New String() {}, New String() {}, "Print Barcode", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        panelCetakBarcode.Visible = False
    End Sub
    Private Sub GridView4_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView4.RowUpdated
        ' Saves each edited grid row, such as a changed PILIH, back through SaveGridDataBarcode.
        SaveGridDataBarcode()
    End Sub

    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        ' Ticks or unticks every label of the invoice in one update, then reloads the grid so it
        ' shows the change.
        If CheckEdit1.Checked = True Then
            ExecuteSQL("UPDATE LPRINT_BARCODE SET PILIH=1 WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        Else
            ExecuteSQL("UPDATE LPRINT_BARCODE SET PILIH=0 WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
        End If
        RefreshGridBarcode()
    End Sub
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 opens the same PromptBRG lookup as the editor button.
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        ' The due date follows the term: the invoice date plus that many days.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub
End Class
