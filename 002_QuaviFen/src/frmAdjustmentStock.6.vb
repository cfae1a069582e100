Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, True)
        ' An empty result means there is no neighbouring document, so the current one stays shown.
        If sFaktur <> "" Then
            ' Marks this load as navigation-driven while RefreshData runs.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new item row is skipped because it has no TRACKING value yet.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                ' Serial-tracked rows (TRACKING = "1") cannot take a manual quantity, so the
                ' editor is cancelled and focus is pushed on with TAB.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' bTAB(0) alternates so only every other cancelled attempt on QTY sends TAB.
                    ' bTAB must hold at least two elements before the grid is edited.
                    If bTAB(0) = True Then
                        bTAB(0) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(0) = True
                    End If
                End If
            End If

            ' Warehouse entry follows the same skip rule as QTY, using bTAB(1).
            If GridView1.FocusedColumn.FieldName = "GD" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(1) = True Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO" Then
                ' ListSourceRowIndex is the data-source index, so numbering follows source order
                ' even after the grid is sorted, e.g. index 2 shows "3.".
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    ' A negative index means the row is not in the source, so the row count is
                    ' shown instead.
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Blocks typing, so the lookup can only be chosen from its list.
        e.Handled = True
    End Sub

    Private Sub repLookMK_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles repLookMK.EditValueChanged

    End Sub

    Private Sub repLookMK_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles repLookMK.ListChanged
        If e.NewIndex.ToString = "1" Then

        End If
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.GotFocus
    End Sub

    ''' <summary>
    ''' Loads the serial numbers of one item line, ordered by RECNUM.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            'Prepare data
            Dim sq As String = "SELECT * FROM TADJUSTMENTSTOCKC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sq, CN)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            Dim da As New MySqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds)

            GridControl1.DataSource = ds.Tables(0)
        Catch ex As Exception
            ' On failure the grid keeps its previous data source.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO2" Then
                ' Same numbering rule as ROW_NO in GridView1.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

End Class
