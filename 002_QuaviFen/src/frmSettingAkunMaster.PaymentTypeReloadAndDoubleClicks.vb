' Reloads payment-type master rows, inserting any code that the existence check does not find, and
' sends double-clicks on five grids to their edit routines. The reload asks for confirmation and
' reads the MTIPEBAYAR table. It then loops over the rows with a progress form, builds each INSERT
' through SqlText, and finally refreshes the payment-type list.
Imports BELREVEX

Partial Public Class frmSettingAkunMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        ' Nothing runs unless the user answers Yes.
        If MsgBox("Reload Master hanya mengambil data Tipe Pembayaran yang belum ada. " & vbCrLf & "Apakah ingin dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            Dim MyData As New DataSet
            Dim IRow As Integer
            Dim KODE, KETERANGAN As String

            MyData = GetDataSet("MTIPEBAYAR", "SELECT * FROM MTIPEBAYAR")
            ' With an empty table, no progress form is shown and no completion message appears.
            If MyData.Tables("MTIPEBAYAR").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Reload Master Tipe Pembayaran"
                frmProgress.PB.Properties.Minimum = 0
                ' The bar spans 0 to Count-1 but advances only for inserted rows; for example, 10
                ' rows with 3 inserts leaves it at position 3 of 9.
                frmProgress.PB.Properties.Maximum = MyData.Tables("MTIPEBAYAR").Rows.Count - 1
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0
                For IRow = 0 To MyData.Tables("MTIPEBAYAR").Rows.Count - 1
                    KODE = MyData.Tables("MTIPEBAYAR").Rows(IRow).Item("KODE").ToString
                    KETERANGAN = MyData.Tables("MTIPEBAYAR").Rows(IRow).Item("NAMA").ToString
                    ' A True result from the existence check skips the row; any other result
                    ' inserts it.
                    If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(KODE) & "'") = True Then
                    Else
                        ' The new row gets the fixed AC_KAS value shown and empty strings for the
                        ' other account columns; sSQL is not declared in this method.
                        sSQL = "INSERT INTO MTIPEBAYAR(KODE,NAMA,AC_KAS,SUB_PERKIRAAN,AC_BIAYA_PLUS,AC_BIAYA_MIN,SUB_PERKIRAAN2) VALUES (" & vbCrLf
                        sSQL = sSQL & "'" & SqlText(KODE) & "','" & SqlText(KETERANGAN) & "','12999700','','','','')" & vbCrLf
                        ExecuteSQL(sSQL)

                        ' The label pairs the zero-based IRow with Count-1, so ten rows show
                        ' indexes 0 through 9 "dari 9".
                        frmProgress.lblInfo.Text = IRow & " dari " & MyData.Tables("MTIPEBAYAR").Rows.Count - 1 & ". " & KODE & " - " & KETERANGAN
                        frmProgress.lblInfo.Update()

                        frmProgress.PB.PerformStep()
                        frmProgress.PB.Update()
                    End If

                Next

                ' The refresh runs after all inserts, so the list includes them before the form
                ' closes.
                RefreshTipeBayar()

                MsgBox("Proses selesai.", MsgBoxStyle.Information)
                frmProgress.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling backslashes and then quotes, so
    ''' a\b'c becomes a\\b''c; Nothing yields an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each grid's double-click opens the edit routine for its own master list; GridView5 serves
    ''' payment types.
    ''' </summary>
    Private Sub GridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        EditGudang()
    End Sub

    Private Sub GridView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView2.DoubleClick
        EditKelBarang()
    End Sub

    Private Sub GridView3_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView3.DoubleClick
        EditSupplier()
    End Sub

    Private Sub GridView4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView4.DoubleClick
        EditPelanggan()
    End Sub

    Private Sub GridView5_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView5.DoubleClick
        EditTipeBayar()
    End Sub

End Class
