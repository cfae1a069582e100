' Edits the three stacked discounts on one line item of a purchase, sale, return or
' return-exchange document; ModulGlobal.JFormDisc picks which line table and which owner form are
' used. RefreshData loads the stored discount columns into paired percent and amount fields. The
' LostFocus handlers keep each pair in step, basing every later tier on the price left after the
' earlier tiers. The save button writes the discount columns, recomputes the line TOTAL in the
' database, then refreshes the owner form's grid and totals. JFormDisc must be set before Load and
' RefreshData run.
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Public Class frmDiscTransaksi
    ''' <summary>
    ''' Escapes text with MySqlHelper.EscapeString so it can sit between single quotes in the built
    ''' SQL; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Turns a database cell into a Double, giving 0 for Nothing, DBNull or text that
    ''' Double.TryParse rejects under the current culture, so empty discount columns load as zero.
    ''' </summary>
    Private Function NilaiDbl(ByVal oValue As Object) As Double
        If oValue Is Nothing OrElse IsDBNull(oValue) Then Return 0
        Dim dHasil As Double
        If Double.TryParse(oValue.ToString, dHasil) Then Return dHasil
        Return 0
    End Function

    ''' <summary>
    ''' Reads the line row whose RECNUM is sRECNUM from the B table of the current document kind,
    ''' copies its three percent and amount pairs into the fields, and then recomputes the totals
    ''' from whatever txtQty currently holds.
    ''' </summary>
    Public Sub RefreshData(ByVal sRECNUM As String)
        Try
            Select Case ModulGlobal.JFormDisc
                Case eJTrans.FakturPembelian
                    sSQL = "SELECT * FROM TBELIB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"

                Case eJTrans.FakturPenjualan
                    sSQL = "SELECT * FROM TJUALB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"

                Case eJTrans.ReturPembelian
                    sSQL = "SELECT * FROM TRETURBELIB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"

                Case eJTrans.ReturPenjualan
                    sSQL = "SELECT * FROM TRETURJUALB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"

                Case eJTrans.TerimaRetur
                    sSQL = "SELECT * FROM TTERIMARETURB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"

                Case eJTrans.GantiRetur
                    sSQL = "SELECT * FROM TGANTIRETURB WHERE RECNUM='" & SqlStr(sRECNUM) & "'"
            End Select
            ' Every field is zeroed first, so a RECNUM with no matching row shows no discount
            ' instead of values left over from an earlier line.
            txtDisc.Value = 0
            txtDisc2.Value = 0
            txtDisc3.Value = 0
            txtDiscPersen.Value = 0
            txtDiscPersen2.Value = 0
            txtDiscPersen3.Value = 0
            txtTotalDisc.Value = 0
            Dim oDs As New DataSet
            oDs = GetDataSet("DISC", sSQL)
            ' Only the first returned row is read.
            If oDs.Tables("DISC").Rows.Count > 0 Then
                txtDiscPersen.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("DISC1"))
                txtDisc.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("NILAI_DISC1"))
                txtDiscPersen2.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("DISC2"))
                txtDisc2.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("NILAI_DISC2"))
                txtDiscPersen3.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("DISC3"))
                txtDisc3.Value = NilaiDbl(oDs.Tables("DISC").Rows(0).Item("NILAI_DISC3"))
            End If
            HitungTotalDisc()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Escape closes without saving; Enter is turned into Tab so the user can move through the
    ''' fields with Enter, which also fires their LostFocus recalculation.
    ''' </summary>
    Private Sub frmDiscTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Shows the document kind as a caption, using the same JFormDisc cases as the queries.
    ''' </summary>
    Private Sub frmDiscTransaksi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case ModulGlobal.JFormDisc
            Case eJTrans.FakturPembelian
                txtTransaksi.Text = "Pembelian"
            Case eJTrans.FakturPenjualan
                txtTransaksi.Text = "Penjualan"
            Case eJTrans.ReturPembelian
                txtTransaksi.Text = "Retur Pembelian"
            Case eJTrans.ReturPenjualan
                txtTransaksi.Text = "Retur Penjualan"
            Case eJTrans.TerimaRetur
                txtTransaksi.Text = "Terima Retur"
            Case eJTrans.GantiRetur
                txtTransaksi.Text = "Ganti Retur"
        End Select
    End Sub

    ''' <summary>
    ''' Saves the discounts to the line row named by txtRecnum, recomputes TOTAL, refreshes the
    ''' owner form and closes this one.
    ''' </summary>
    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        ' txtTotalDisc is the per-unit sum of the three amounts and txtTotal is the unit price, so
        ' a discount larger than the price is refused before anything is written.
        If txtTotalDisc.Value > txtTotal.Value Then
            MsgBox("Diskon tidak bisa lebih besar dari harga unit", vbExclamation)
            txtDisc.Focus()
            Exit Sub
        End If
        Select Case ModulGlobal.JFormDisc
            Case eJTrans.FakturPembelian
                sSQL = "SELECT * FROM TBELIC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
            Case eJTrans.FakturPenjualan
                sSQL = "SELECT * FROM TJUALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
            Case eJTrans.ReturPembelian
                sSQL = "SELECT * FROM TRETURBELIC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
            Case eJTrans.ReturPenjualan
                sSQL = "SELECT * FROM TRETURJUALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
            Case eJTrans.TerimaRetur
                sSQL = "SELECT * FROM TTERIMARETURC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
            Case eJTrans.GantiRetur
                sSQL = "SELECT * FROM TGANTIRETURC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(txtRecnum.Text) & "'"
        End Select

        ' The discount columns of the line, the same for every document kind. NILAI_DISC is the
        ' per-unit sum times QTY. For example, discounts of 10 + 4.5 with QTY 3 give 43.5.
        Dim sSetDisc As String = "DISC1=" & txtDiscPersen.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC1=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC2=" & txtDiscPersen2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC2=" & txtDisc2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC3=" & txtDiscPersen3.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC3=" & txtDisc3.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC=QTY*" & (txtDisc.Value + txtDisc2.Value + txtDisc3.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
        ' Each branch puts UPDATE and its own table name in front of the shared SET and WHERE
        ' text; InvariantCulture keeps the decimal point a dot whatever the machine's locale is.
        Select Case ModulGlobal.JFormDisc
            Case eJTrans.FakturPembelian
                sSQL = "UPDATE TBELIB SET " & sSetDisc
                ExecuteSQL(sSQL)
                ' TOTAL is set in a second statement so that it reads the NILAI_DISC the first
                ' statement just wrote.
                sSQL = "UPDATE TBELIB SET TOTAL=(HARGA*QTY)-NILAI_DISC WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                Call frmPembelian.RefreshGrid(txtFaktur.Text, "")
                Call frmPembelian.HitungTotal()
            Case eJTrans.FakturPenjualan
                sSQL = "UPDATE TJUALB SET " & sSetDisc
                ExecuteSQL(sSQL)
                Dim hppn As Double = 0
                ' When DEFAULT_PPN is "2", HPPN is PPN_JUAL percent (rounded to a whole number by
                ' CInt) of the discounted line amount, read back after the discount update. For
                ' example, HARGA 100, QTY 3, NILAI_DISC 43.5 and PPN_JUAL 10 give 10/100 × 256.5 =
                ' 25.65.
                If GetFieldValue("MSYSTEM", "", "DEFAULT_PPN", "").ToString = "2" Then
                    hppn = CInt(GetFieldValue("MSYSTEM", "", "PPN_JUAL", "")) / 100 * CDbl(GetFieldValue("TJUALB", "RECNUM='" & SqlStr(txtRecnum.Text) & "'", "(HARGA*QTY)-NILAI_DISC", ""))
                    ExecuteSQL("UPDATE TJUALB SET HPPN='" & hppn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'")
                End If

                ' IFNULL makes a row without HPPN count as 0, so in that case TOTAL is just the
                ' discounted amount; in the example above TOTAL becomes 256.5 - 25.65 = 230.85.
                sSQL = "UPDATE TJUALB SET TOTAL=(HARGA*QTY)-NILAI_DISC-IFNULL(HPPN,0) WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                ' The owner form reloads its grid for the same faktur and sums its totals again,
                ' so it shows the new TOTAL.
                Call frmPenjualan2.RefreshGrid(txtFaktur.Text, "")
                Call frmPenjualan2.HitungTotal()
            Case eJTrans.ReturPembelian
                sSQL = "UPDATE TRETURBELIB SET " & sSetDisc
                ExecuteSQL(sSQL)
                sSQL = "UPDATE TRETURBELIB SET TOTAL=(HARGA*QTY)-NILAI_DISC WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                Call frmReturPembelian.RefreshGrid(txtFaktur.Text, "")
                Call frmReturPembelian.HitungTotal()
            Case eJTrans.ReturPenjualan
                sSQL = "UPDATE TRETURJUALB SET " & sSetDisc
                ExecuteSQL(sSQL)
                sSQL = "UPDATE TRETURJUALB SET TOTAL=(HARGA*QTY)-NILAI_DISC WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                Call frmReturPenjualan.RefreshGrid(txtFaktur.Text, "")
                Call frmReturPenjualan.HitungTotal()
            Case eJTrans.TerimaRetur
                sSQL = "UPDATE TTERIMARETURB SET " & sSetDisc
                ExecuteSQL(sSQL)
                sSQL = "UPDATE TTERIMARETURB SET TOTAL=(HARGA*QTY)-NILAI_DISC WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                Call frmTerimaRetur.RefreshGrid(txtFaktur.Text, "")
                Call frmTerimaRetur.HitungTotal()
            Case eJTrans.GantiRetur
                sSQL = "UPDATE TGANTIRETURB SET " & sSetDisc
                ExecuteSQL(sSQL)
                sSQL = "UPDATE TGANTIRETURB SET TOTAL=(HARGA*QTY)-NILAI_DISC WHERE RECNUM='" & SqlStr(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)

                Call frmGantiRetur.RefreshGrid(txtFaktur.Text, "")
                Call frmGantiRetur.HitungTotal()
        End Select
        txtDiscPersen.Focus()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Adds the three per-unit amounts and multiplies by quantity; for example, amounts of 10, 4.5
    ''' and 0 with quantity 3 give 14.5 and 43.5.
    ''' </summary>
    Private Sub HitungTotalDisc()
        Try
            txtTotalDisc.Value = txtDisc.Value + txtDisc2.Value + txtDisc3.Value
            txtDiskonBarang.Value = txtTotalDisc.Value * txtQty.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' First-tier amount to percent of the full unit price, e.g. 10 off 100 gives 10%. A zero
    ''' amount exits early and leaves the percent as it was.
    ''' </summary>
    Private Sub txtDisc_LostFocus(sender As Object, e As EventArgs) Handles txtDisc.LostFocus
        If txtDisc.Value = 0 Then Exit Sub
        txtDiscPersen.Value = txtDisc.Value / txtTotal.Value * 100
        Call HitungTotalDisc()
    End Sub

    ''' <summary>
    ''' The second tier is measured against the price after the first discount: with price 100 and a
    ''' first discount of 10, an amount of 4.5 gives 4.5 / 90 × 100 = 5%.
    ''' </summary>
    Private Sub txtDisc2_LostFocus(sender As Object, e As EventArgs) Handles txtDisc2.LostFocus
        If txtDisc2.Value = 0 Then Exit Sub
        txtDiscPersen2.Value = txtDisc2.Value / (txtTotal.Value - txtDisc.Value) * 100
        Call HitungTotalDisc()
    End Sub

    ''' <summary>
    ''' The third tier uses the price left after both earlier amounts: 100 - 10 - 4.5 = 85.5, so an
    ''' amount of 8.55 gives 10%.
    ''' </summary>
    Private Sub txtDisc3_LostFocus(sender As Object, e As EventArgs) Handles txtDisc3.LostFocus
        If txtDisc3.Value = 0 Then Exit Sub
        txtDiscPersen3.Value = txtDisc3.Value / (txtTotal.Value - txtDisc.Value - txtDisc2.Value) * 100
        Call HitungTotalDisc()
    End Sub

    ''' <summary>
    ''' Percent to amount on the full unit price; editing the first tier does not recompute tiers
    ''' two and three, which keep their earlier amounts.
    ''' </summary>
    Private Sub txtDiscPersen_LostFocus(sender As Object, e As EventArgs) Handles txtDiscPersen.LostFocus
        If txtDiscPersen.Value = 0 Then Exit Sub
        txtDisc.Value = txtDiscPersen.Value / 100 * txtTotal.Value
        Call HitungTotalDisc()
    End Sub

    ''' <summary>
    ''' 5% of the price left after the first tier (100 - 10) gives an amount of 4.5, which matches
    ''' the reverse calculation in txtDisc2_LostFocus.
    ''' </summary>
    Private Sub txtDiscPersen2_LostFocus(sender As Object, e As EventArgs) Handles txtDiscPersen2.LostFocus
        If txtDiscPersen2.Value = 0 Then Exit Sub
        txtDisc2.Value = txtDiscPersen2.Value / 100 * (txtTotal.Value - txtDisc.Value)
        Call HitungTotalDisc()
    End Sub

    ''' <summary>
    ''' The third amount is the percent of the price left after the first two amounts, so 10% of
    ''' 85.5 gives 8.55.
    ''' </summary>
    Private Sub txtDiscPersen3_LostFocus(sender As Object, e As EventArgs) Handles txtDiscPersen3.LostFocus
        If txtDiscPersen3.Value = 0 Then Exit Sub
        txtDisc3.Value = txtDiscPersen3.Value / 100 * (txtTotal.Value - txtDisc.Value - txtDisc2.Value)
        Call HitungTotalDisc()
    End Sub
End Class
