Imports BELREVEX.CELLULAR
Imports BELREVEX.COMMONLIBS
Imports DevExpress.XtraPrinting
Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    Private Shared Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        ' Backslash is doubled because MySQL treats it as an escape; a single quote is doubled, so
        ' O'Neil becomes O''Neil. Nothing yields an empty string.
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If txtPelanggan.Text = "" Then
            MsgBox("Member harus diisi...", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If

        If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlEscape(txtPelanggan.Text) & "'") Then
            MsgBox("Salah pengisian di kolom pelanggan.", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        ' Set only after both member checks pass, so a credit sale never starts without a valid
        ' member code.
        bPOSHutang = True
        commandBayar()
    End Sub

    Private Sub repDel_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDel.ButtonClick
        ' Removal is allowed only in INPUT status, compared case-insensitively.
        If lblStatus.Text.ToUpper = "INPUT" Then
            If MsgBox("Apakah anda yakin ingin menghapus barang " & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                sSQL = "DELETE FROM TPOSB WHERE ID='" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "ID").ToString) & "'"
                ExecuteSQL(sSQL)

                ' The row values are still read from the focused row after the DELETE, so cost and
                ' stock recalculation must run before RefreshGrid reloads the grid.
                ProsesHPP_T2Edit(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"), GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString, GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString)
                ExecuteSQL("CALL sp_HitungStock('" & SqlEscape(sToko) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString) & "','" & SqlEscape(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString) & "')")

                ' Refresh last, once the row is deleted and stock is recalculated.
                RefreshGrid(LabelControl6.Text)
            End If
        End If
    End Sub


    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' An enabled add button means adding is not active, so code entry is ignored.
        If cmdTambah.Enabled = True Then Exit Sub
        frmPOSInputKodeBarang.ShowDialog()
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        If cmdTambah.Enabled = True Then Exit Sub
        Call PromptImei()
    End Sub

    ''' <summary>
    ''' The sale's total is the sum of its lines' TOTAL_GRID, shown in lblTotalFaktur, which
    ''' frmBayarPOS reads as the amount to pay.
    ''' </summary>
    Sub HitungTotal()
        Dim dTotal As Double = 0
        For i As Integer = 0 To GridView1.RowCount - 1
            dTotal += CDbl(GridView1.GetRowCellValue(i, "TOTAL_GRID"))
        Next
        lblTotalFaktur.Text = dTotal.ToString("#,##0.00")
    End Sub

    ''' <summary>
    ''' Payment (cash, or on credit when bPOSHutang is set): a sale with items goes to frmBayarPOS,
    ''' which settles it and clears this form.
    ''' </summary>
    Private Sub commandBayar()
        If Not DataIsValid() Then Exit Sub
        frmBayarPOS.ShowDialog()
    End Sub

    ''' <summary>
    ''' F2: an in-stock serial (STATUS_SN MK 'M') of the POS warehouse MSYSTEM.GD9 that this sale
    ''' does not hold yet is picked and added as a line of one unit.
    ''' </summary>
    Private Sub PromptImei()
        sSQL = "SELECT A.SN,B.NAMA,A.KLP,A.KODE FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.MK='M' AND A.GD='" &
               SqlEscape(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "' AND A.SN NOT IN (SELECT IFNULL(SN,'') FROM TPOSB WHERE INV='" & SqlEscape(LabelControl6.Text) & "')"
        If ShowPrompt("Prompt Imei", sSQL, "STATUS_SN", New String() {"Imei", "Nama Barang", " ", " "}, True, New String() {"SN"}, New Integer() {150, 300, 0, 0},
                      New Boolean() {True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            TambahBarang(sValues(2), sValues(3), sValues(0), 1)
        End If
        txtBarcode.Focus()
    End Sub

    ''' <summary>
    ''' Adds a line to the sale on screen: the item at its selling price (HJUAL) from the POS
    ''' warehouse MSYSTEM.GD9, with its serial when it has one. Goods without serials must be in
    ''' stock there for the quantity asked.
    ''' </summary>
    Friend Sub TambahBarang(ByVal sKLP As String, ByVal sKode As String, ByVal sSN As String, ByVal dQty As Double)
        Dim sGD As String = GetFieldValue("MSYSTEM", "", "GD9", "").ToString
        Dim ds As DataSet = GetDataSetParam("MBARANG", "SELECT NAMA,SATUAN,HJUAL,TRACKING FROM MBARANG WHERE KLP=@p0 AND KODE=@p1", sKLP, sKode)
        If ds Is Nothing OrElse ds.Tables("MBARANG").Rows.Count = 0 Then Exit Sub
        Dim row As DataRow = ds.Tables("MBARANG").Rows(0)
        If sSN = "" AndAlso row("TRACKING").ToString = "2" AndAlso GetStock(sKLP, sKode, sGD) < dQty Then
            MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & GetStock(sKLP, sKode, sGD) & " " & row("SATUAN").ToString & " di Gudang " & sGD & ".", vbInformation, "Message")
            Exit Sub
        End If
        ExecuteSQLParam("INSERT INTO TPOSB(INV,KLP,KODE,NAMA,UNIT,QTY,HARGA,TOTAL_GRID,TRACKING,SN,GD,INPOS) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11)",
                        LabelControl6.Text, sKLP, sKode, row("NAMA"), row("SATUAN"), dQty, row("HJUAL"), CDbl(row("HJUAL")) * dQty, row("TRACKING"), sSN, sGD,
                        GetINPOS(sKLP & "." & sKode))
        RefreshGrid(LabelControl6.Text)
    End Sub
End Class
