' Keeps the MLOCKTRANSAKSI table, a list of document numbers each tagged with a type code in
' JTRANS, in step with the transaction header tables, and shows it in an editable grid. The lock
' button handles each ticked document type by copying every header row dated inside the chosen
' range whose number is not yet listed. The unlock buttons delete listed rows either by type and
' date or for the single number under the grid cursor. After each change, RefreshGrid rebuilds the
' adapter, builder and DataTable, so later grid edits are written through the current daRetail and
' dtRetail pair.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Public Class frmLockTransaksi

    ''' <summary>
    ''' Rows of MLOCKTRANSAKSI bound to grdGrid; RefreshGrid replaces the whole table, so any
    ''' pending changes still held in the old one are dropped.
    ''' </summary>
    Private dtRetail As DataTable
    ''' <summary>
    ''' Adapter that filled dtRetail; RowUpdated reuses it to push grid edits back, so it must stay
    ''' paired with the table it filled.
    ''' </summary>
    Private daRetail As MySqlDataAdapter
    ''' <summary>
    ''' Kept so a builder stays attached to daRetail; a command builder derives INSERT, UPDATE and
    ''' DELETE commands from the adapter's SELECT when they are needed.
    ''' </summary>
    Private cbRetail As MySqlCommandBuilder

    Private Sub frmLockTransaksi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form; nothing is saved here beyond what RowUpdated has already
        ' written.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLockTransaksi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both ends of the range start at the current moment, and the queries compare DATE(TGL),
        ' so the default range covers today only.
        dtTgl_d.DateTime = Now
        dtTgl_s.DateTime = Now

        ' The close button's icon is taken from the main form's image list.
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        RefreshGrid()
    End Sub
    Private Sub RefreshGrid()

        ' Each refresh builds a fresh adapter and table rather than refilling the old ones.
        ' Ordering by type code and then by document number is also the order that the ROW_NO
        ' numbers follow.
        daRetail = New MySqlDataAdapter("SELECT * FROM MLOCKTRANSAKSI ORDER BY JTRANS,BUKTI", CN)
        cbRetail = New MySqlCommandBuilder(daRetail)
        dtRetail = New DataTable
        daRetail.Fill(dtRetail)
        grdGrid.DataSource = dtRetail
    End Sub

    Private Sub GridView6_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        Try
            Dim View6 As DevExpress.XtraGrid.Views.Grid.GridView
            View6 = grdGrid.FocusedView
            ' Closing the editor moves a value still being typed into the row; without this step
            ' the value would be left out of the save.
            View6.CloseEditor()

            ' UpdateCurrentRow returns False when the row fails validation, and in that case
            ' nothing is written.
            If View6.UpdateCurrentRow() Then
                ' The builder derives the UPDATE from the SELECT * text. It can do so only when
                ' the result has a key column; otherwise the exception ends up in the message box
                ' below.
                Dim mcb As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = mcb.GetUpdateCommand
                ' Update writes every changed row of dtRetail, not only the focused one.
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            ' On failure the row stays changed in dtRetail; a later successful save writes it, and
            ' a refresh discards it.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Each ticked box runs one INSERT ... SELECT. The LEFT JOIN with the IFNULL test keeps
        ' only header rows whose number has no match in BUKTI, so running the lock twice over the
        ' same range adds nothing the second time. The match is on BUKTI alone, so a number
        ' already listed under any type code is skipped. If the from date is after the to date,
        ' BETWEEN matches nothing and no row is added.
        If CheckEdit0.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            ' Box 0 produces type code 1. Throughout the handler, box N writes code N+1 and reads
            ' its own header table, with NAMA set to a fixed label for that type.
            sSQL = sSQL + "SELECT 1 AS JTRANS,'PEMBELIAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TBELIA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit1.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 2 AS JTRANS,'PENJUALAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TJUALA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit2.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 3 AS JTRANS,'RETUR PEMBELIAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TRETURBELIA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit3.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 4 AS JTRANS,'RETUR PENJUALAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TRETURJUALA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit4.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            ' This branch and the next two take the document number from NO_NOTA instead of
            ' NO_FAKTUR.
            sSQL = sSQL + "SELECT 5 AS JTRANS,'TRANSFER GUDANG' AS NAMA,A.NO_NOTA AS BUKTI,A.REF,A.TGL FROM TTransferGudangA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_NOTA=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit5.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 6 AS JTRANS,'REFUND PEMBELIAN' AS NAMA,A.NO_NOTA AS BUKTI,A.REF,A.TGL FROM TRefundBeliA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_NOTA=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit6.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 7 AS JTRANS,'REFUND PENJUALAN' AS NAMA,A.NO_NOTA AS BUKTI,A.REF,A.TGL FROM TRefundJualA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_NOTA=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit7.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            ' This branch and the next three take the document number from VOUCHER.
            sSQL = sSQL + "SELECT 8 AS JTRANS,'PEMBAYARAN' AS NAMA,A.VOUCHER AS BUKTI,A.REF,A.TGL FROM TPembayaranA A LEFT JOIN MLOCKTRANSAKSI B ON A.VOUCHER=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit8.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 9 AS JTRANS,'PENERIMAAN' AS NAMA,A.VOUCHER AS BUKTI,A.REF,A.TGL FROM TPenerimaanA A LEFT JOIN MLOCKTRANSAKSI B ON A.VOUCHER=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit9.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 10 AS JTRANS,'NOTA DEBET' AS NAMA,A.VOUCHER AS BUKTI,A.REF,A.TGL FROM TNotaDebetA A LEFT JOIN MLOCKTRANSAKSI B ON A.VOUCHER=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit10.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 11 AS JTRANS,'NOTA KREDIT' AS NAMA,A.VOUCHER AS BUKTI,A.REF,A.TGL FROM TNotaKreditA A LEFT JOIN MLOCKTRANSAKSI B ON A.VOUCHER=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit12.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            ' These last four branches go back to NO_FAKTUR as the document number.
            sSQL = sSQL + "SELECT 13 AS JTRANS,'TUKAR IMEI PEMBELIAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TTukarSNBeli A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit13.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 14 AS JTRANS,'TUKAR IMEI PENJUALAN' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TTukarSNJual A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit14.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 15 AS JTRANS,'TERIMA RETUR' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TTERIMARETURA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit15.Checked = True Then
            sSQL = "INSERT INTO MLOCKTRANSAKSI(JTRANS,NAMA,BUKTI,REF,TGL) "
            sSQL = sSQL + "SELECT 16 AS JTRANS,'GANTI RETUR' AS NAMA,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL FROM TGANTIRETURA A LEFT JOIN MLOCKTRANSAKSI B ON A.NO_FAKTUR=B.BUKTI WHERE IFNULL(B.BUKTI,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If


        ' The grid is reloaded so that new rows appear. The success message shows even when no box
        ' was ticked or no row matched.
        RefreshGrid()
        MsgBox("Lock Success", vbInformation + vbOKOnly, "Message")
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub CheckAll_CheckedChanged(sender As Object, e As EventArgs) Handles CheckAll.CheckedChanged
        ' Ticking or clearing the master box copies its state to each type box listed here; every
        ' assignment can raise that box's own CheckedChanged event.
        CheckEdit0.Checked = CheckAll.Checked
        CheckEdit1.Checked = CheckAll.Checked
        CheckEdit2.Checked = CheckAll.Checked
        CheckEdit3.Checked = CheckAll.Checked
        CheckEdit4.Checked = CheckAll.Checked
        CheckEdit5.Checked = CheckAll.Checked
        CheckEdit6.Checked = CheckAll.Checked
        CheckEdit7.Checked = CheckAll.Checked
        CheckEdit8.Checked = CheckAll.Checked
        CheckEdit9.Checked = CheckAll.Checked
        CheckEdit10.Checked = CheckAll.Checked
        CheckEdit12.Checked = CheckAll.Checked
        CheckEdit13.Checked = CheckAll.Checked
        CheckEdit14.Checked = CheckAll.Checked
        CheckEdit15.Checked = CheckAll.Checked
    End Sub

    Private Sub CheckEdit13_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit13.CheckedChanged

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Unlock deletes by type code and by the TGL stored in MLOCKTRANSAKSI itself, without
        ' consulting the source tables. Rows are therefore cleared even when their source document
        ' has since changed. Box N clears code N+1, the same mapping the lock handler uses.
        If CheckEdit0.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=1 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit1.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=2 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit2.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=3 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit3.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=4 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit4.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=5 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit5.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=6 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit6.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=7 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit7.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=8 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit8.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=9 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit9.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=10 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit10.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=11 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit11.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=12 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit12.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=13 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit13.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=14 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit14.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=15 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If
        If CheckEdit15.Checked = True Then
            sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE JTRANS=16 AND DATE(TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
        End If

        ' The grid is reloaded and a message is shown as in the lock handler; the message does not
        ' depend on how many rows were deleted.
        RefreshGrid()
        MsgBox("Unlock Success", vbInformation + vbOKOnly, "Message")
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim sBukti As String
        ' Convert.ToString turns a DBNull or Nothing cell into an empty string, so an empty grid
        ' or a row without a number exits at the next line.
        sBukti = Convert.ToString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI"))
        If sBukti = "" Then Exit Sub

        ' Deletes every row carrying this number, whatever its type code. EscapeString escapes
        ' quotes in the number before it goes inside the string literal.
        sSQL = "DELETE FROM MLOCKTRANSAKSI WHERE BUKTI='" & MySqlHelper.EscapeString(sBukti) & "'"
        ExecuteSQL(sSQL)

        RefreshGrid()
        MsgBox("Faktur " & sBukti & " berhasil di Unlock", vbInformation + vbOKOnly, "Message")
    End Sub

    ' mengatur tampilan kolom Nomor urut
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' Only the column named ROW_NO is rewritten; every other column keeps its normal text.
        If column.Name = "ROW_NO" Then
            ' A data row gets its 1-based position in dtRetail, so index 0 shows "1." and index 9
            ' shows "10.". The number follows source order, so sorting the grid does not renumber
            ' the rows.
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                ' A negative index means the text is not for a row of the data source; in that
                ' case the view's row count is shown instead.
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub
End Class
