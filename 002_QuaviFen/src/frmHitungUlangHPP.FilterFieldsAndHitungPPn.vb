' Backs the HPP recalculation form with lookup prompts for the item-group, item and serial-number
' filters, a switch between the date-range and serial-number panels, and a recalculation of
' per-line tax amounts. The prompt handlers run ShowPrompt with a query, column captions and
' widths, then copy the chosen row from the shared sValues array into the text boxes; the
' EditValueChanged handlers then fill in the matching item name. HitungPPn makes two passes over
' the dtTgl_d to dtTgl_s range, purchases (TBELIA/TBELIB) and then sales (TJUALA/TJUALB), reusing
' the shared sSQL field and the frmProgress window in both.
Imports BELREVEX.CELLULAR

Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CONTROLS"
    ''' <summary>
    ''' Doubles every backslash and single quote so the value can sit inside a quoted SQL literal,
    ''' and turns Nothing into an empty string; for example O'Neil becomes O''Neil and a\b becomes
    ''' a\\b.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The button and the F1 key run the same group prompt; only the first sValues entry, the KODE
    ''' column, is copied back.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        Dim SQL As String = "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG"
        Dim Kolom() As String = {"Kode", "Inisial", "Kelompok Barang"}
        Dim fields() As String = {"KODE"}
        Dim lebar() As Integer = {100, 100, 300}
        Dim isikolom() As Boolean = {True, True, True}
        If ShowPrompt("Prompt Kelompok Barang", SQL, "MKLPBARANG", Kolom, False, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim SQL As String = "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG"
            Dim Kolom() As String = {"Kode", "Inisial", "Kelompok Barang"}
            Dim fields() As String = {"KODE"}
            Dim lebar() As Integer = {100, 100, 300}
            Dim isikolom() As Boolean = {True, True, True}
            If ShowPrompt("Prompt Kelompok Barang", SQL, "MKLPBARANG", Kolom, False, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty group box still goes into the filter as KLP='', so the name is found only when both
    ''' group and code match a MBARANG row; GetFieldValue's last argument is the default used
    ''' otherwise.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSqlText(txtKlpBarang.Text) & "' AND KODE='" & EscapeSqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' TRACKING='2' always applies, and the KLP filter is added only when a group is already
        ' typed, so an empty group lists items from every group.
        Dim SQL As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='2' " & IIf(txtKlpBarang.Text <> "", "AND KLP='" & EscapeSqlText(txtKlpBarang.Text) & "'", "") & " "
        Dim Kolom() As String = {"Nama", "PN", "Kelompok", "Kode"}
        Dim fields() As String = {"NAMA"}
        Dim lebar() As Integer = {230, 150, 100, 120}
        Dim isikolom() As Boolean = {True, True, True, True}
        If ShowPrompt("Prompt Barang", SQL, "MBARANG", Kolom, True, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The group is set before the code, so the name lookup that runs when the code changes
            ' already filters on the new group; indexes 2 and 3 match KLP and KODE in the SELECT
            ' list.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim SQL As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='2' " & IIf(txtKlpBarang.Text <> "", "AND KLP='" & EscapeSqlText(txtKlpBarang.Text) & "'", "") & " "
            Dim Kolom() As String = {"Nama", "PN", "Kelompok", "Kode"}
            Dim fields() As String = {"NAMA"}
            Dim lebar() As Integer = {230, 150, 100, 120}
            Dim isikolom() As Boolean = {True, True, True, True}
            If ShowPrompt("Prompt Barang", SQL, "MBARANG", Kolom, True, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Index 0 shows the date panel and index 1 shows the serial panel after clearing the old
    ''' serial; any other index leaves both panels as they are.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioGroup1.SelectedIndexChanged
        Select Case RadioGroup1.SelectedIndex
            Case 0
                panelTGL.Visible = True
                panelIMEI.Visible = False
            Case 1
                panelTGL.Visible = False
                txtIMEI.Text = ""
                panelIMEI.Visible = True
        End Select
    End Sub
    Private Sub txtIMEI_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtIMEI.ButtonClick
        ' Lists every serial in STATUS_SN with its item name, joined on both KLP and KODE; unlike
        ' the item prompt, no group filter is applied.
        Dim SQL As String = "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE"
        Dim Kolom() As String = {"Serial Number", "Nama"}
        Dim fields() As String = {"SN"}
        Dim lebar() As Integer = {200, 230}
        Dim isikolom() As Boolean = {True, True}
        If ShowPrompt("Prompt Serial Number", SQL, "STATUS_SN", Kolom, False, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtIMEI.Text = sValues(0)
        End If
    End Sub
    Private Sub txtIMEI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMEI.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim SQL As String = "SELECT A.SN,B.NAMA FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE"
            Dim Kolom() As String = {"Serial Number", "Nama"}
            Dim fields() As String = {"SN"}
            Dim lebar() As Integer = {200, 230}
            Dim isikolom() As Boolean = {True, True}
            If ShowPrompt("Prompt Serial Number", SQL, "STATUS_SN", Kolom, False, fields, lebar, isikolom, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtIMEI.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtIMEI_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIMEI.EditValueChanged
        ' Only a serial present in STATUS_SN updates the name; otherwise txtBarangIMEI keeps its
        ' previous text. The serial's KLP and KODE come from two separate STATUS_SN lookups, and
        ' those feed the MBARANG name lookup.
        If bValidFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtIMEI.Text) & "'") Then
            txtBarangIMEI.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSqlText(GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtIMEI.Text) & "'", "KLP", "").ToString) & "' AND KODE='" & EscapeSqlText(GetFieldValue("STATUS_SN", "SN='" & EscapeSqlText(txtIMEI.Text) & "'", "KODE", "").ToString) & "'", "NAMA", "").ToString
        End If
    End Sub
    ''' <summary>
    ''' Rewrites HPPN on every line of each taxed invoice dated in the range as line TOTAL times the
    ''' header PPN percent, handling purchases first and sales second in separate Try blocks.
    ''' </summary>
    Private Sub HitungPPn()
        Try
            frmProgress.Show()
            ' DATE(TGL) with BETWEEN includes both end dates, and yyyy/MM/dd keeps the date text
            ' in one fixed order; invoices with PPN of zero are left out.
            sSQL = "" & _
            "SELECT NO_FAKTUR,PPN " & _
            "FROM TBELIA " & _
            "WHERE PPN<>0 AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & _
            "ORDER BY NO_FAKTUR"
            Dim dsTBELIA As New DataSet
            dsTBELIA = GetDataSet("TBELIA", sSQL)
            With dsTBELIA.Tables("TBELIA")
                If .Rows.Count > 0 Then
                    frmProgress.Text = "HITUNG PPn : PEMBELIAN "
                    frmProgress.PB.EditValue = 0
                    frmProgress.PB.Properties.Minimum = 0
                    ' Positions run 0 to Count-1, so one invoice gives a maximum of 0 and the bar
                    ' is already full at position 0.
                    frmProgress.PB.Properties.Maximum = .Rows.Count - 1
                    frmProgress.PB.Properties.Step = 1
                    frmProgress.PB.Position = 0
                    Dim pembelianPPN_nilai As Double = 0
                    Dim pembelianTOTAL_nilai As Double = 0
                    Dim pembelianHPPN_nilai As Double = 0
                    For i As Integer = 0 To .Rows.Count - 1
                        frmProgress.PB.Position = i
                        frmProgress.PB.Update()
                        ' The label counts down the invoices left: with 5 rows the first reads "4.
                        ' " followed by the invoice number and the last reads "0. ".
                        frmProgress.lblInfo.Text = (.Rows.Count - 1 - i) & ". " & .Rows(i).Item("NO_FAKTUR").ToString
                        frmProgress.lblInfo.Update()

                        ' Invoices for which GetFieldCount on TBELIB returns less than 1 are
                        ' skipped, and their lines are not updated.
                        If GetFieldCount("TBELIB", "NO_FAKTUR='" & EscapeSqlText(.Rows(i).Item("NO_FAKTUR").ToString) & "'", "NAMA") < 1 Then Continue For
                        ' The Item value converts to Double implicitly; a DBNull PPN throws and
                        ' ends the purchase pass through the Catch below.
                        pembelianPPN_nilai = .Rows(i).Item("PPN")
                        sSQL = "" & _
                        "SELECT QTY,TOTAL,RECNUM " & _
                        "FROM TBELIB " & _
                        "WHERE NO_FAKTUR='" & EscapeSqlText(.Rows(i).Item("NO_FAKTUR").ToString) & "' "
                        Dim dsTBELIB As New DataSet
                        dsTBELIB = GetDataSet("TBELIB", sSQL)
                        With dsTBELIB.Tables("TBELIB")
                            If .Rows.Count > 0 Then
                                For n As Integer = 0 To .Rows.Count - 1
                                    pembelianTOTAL_nilai = .Rows(n).Item("TOTAL")
                                    ' PPN is treated as a percent, and the division is Double
                                    ' division: TOTAL 200000 with PPN 10 gives 200000 * 0.1 =
                                    ' 20000.
                                    pembelianHPPN_nilai = pembelianTOTAL_nilai * (pembelianPPN_nilai / 100)
                                    ' The invariant culture always writes a dot as the decimal
                                    ' mark, for example 1234.5 and not 1234,5, whatever the
                                    ' machine's regional settings are. Each line is updated on its
                                    ' own by RECNUM.
                                    ExecuteSQL("UPDATE TBELIB SET HPPN='" & pembelianHPPN_nilai.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & EscapeSqlText(.Rows(n).Item("RECNUM").ToString) & "' ")
                                Next
                            End If
                        End With
                    Next
                End If
            End With
            ' Reached only when no exception occurred; the empty Catch drops any error without a
            ' message, and control goes on to the sales pass, which shows frmProgress again.
            frmProgress.Close()
        Catch ex As Exception

        End Try
        ' Sales pass: same steps as the purchase pass, run against TJUALA headers and TJUALB
        ' lines.
        Try
            frmProgress.Show()
            sSQL = "" & _
            "SELECT NO_FAKTUR,PPN " & _
            "FROM TJUALA " & _
            "WHERE PPN<>0 AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & _
            "ORDER BY NO_FAKTUR"
            Dim dsTJUALA As New DataSet
            dsTJUALA = GetDataSet("TJUALA", sSQL)
            With dsTJUALA.Tables("TJUALA")
                If .Rows.Count > 0 Then
                    frmProgress.Text = "HITUNG PPn : PENJUALAN "
                    frmProgress.PB.EditValue = 0
                    frmProgress.PB.Properties.Minimum = 0
                    frmProgress.PB.Properties.Maximum = .Rows.Count - 1
                    frmProgress.PB.Properties.Step = 1
                    frmProgress.PB.Position = 0
                    Dim penjualanPPN_nilai As Double = 0
                    Dim penjualanTOTAL_nilai As Double = 0
                    Dim penjualanHPPN_nilai As Double = 0
                    For i As Integer = 0 To .Rows.Count - 1
                        frmProgress.PB.Position = i
                        frmProgress.PB.Update()
                        frmProgress.lblInfo.Text = (.Rows.Count - 1 - i) & ". " & .Rows(i).Item("NO_FAKTUR").ToString
                        frmProgress.lblInfo.Update()

                        ' As with purchases, an invoice whose line count is below 1 is skipped
                        ' before its PPN is read.
                        If GetFieldCount("TJUALB", "NO_FAKTUR='" & EscapeSqlText(.Rows(i).Item("NO_FAKTUR").ToString) & "'", "NAMA") < 1 Then Continue For
                        penjualanPPN_nilai = .Rows(i).Item("PPN")
                        sSQL = "" & _
                        "SELECT QTY,TOTAL,RECNUM " & _
                        "FROM TJUALB " & _
                        "WHERE NO_FAKTUR='" & EscapeSqlText(.Rows(i).Item("NO_FAKTUR").ToString) & "' "
                        Dim dsTJUALB As New DataSet
                        dsTJUALB = GetDataSet("TJUALB", sSQL)
                        With dsTJUALB.Tables("TJUALB")
                            If .Rows.Count > 0 Then
                                For n As Integer = 0 To .Rows.Count - 1
                                    penjualanTOTAL_nilai = .Rows(n).Item("TOTAL")
                                    ' Same percent formula as purchases: TOTAL 150000 with PPN 11
                                    ' gives 16500.
                                    penjualanHPPN_nilai = penjualanTOTAL_nilai * (penjualanPPN_nilai / 100)
                                    ExecuteSQL("UPDATE TJUALB SET HPPN='" & penjualanHPPN_nilai.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & EscapeSqlText(.Rows(n).Item("RECNUM").ToString) & "' ")
                                Next
                            End If
                        End With
                    Next
                End If
            End With
            frmProgress.Close()
        Catch ex As Exception
            ' Closes the progress window only if it is still shown, so an error part-way through
            ' the sales pass does not leave it open; the error itself is not reported.
            If frmProgress.Visible Then frmProgress.Close()
        End Try
    End Sub

#End Region
End Class
