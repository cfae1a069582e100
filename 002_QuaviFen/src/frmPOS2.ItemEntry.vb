' Manages entry of items into the point-of-sale grid: it switches whether the price, quantity and
' discount-amount columns can be edited, opens an edit dialog filled from the focused row, and
' widens the item lookup search to every data-source property. The grid's new-item row is the only
' row that accepts typed characters, and RubahHarga controls whether that row is shown at all.
' When it is hidden, editing happens only through the dialog opened by QtyBarang, which the delete
' button, edit button and price-setting window sit alongside.
Imports BELREVEX.Clases
Imports BELREVEX.DAL
Imports BELREVEX.BLL
Imports BELREVEX.My.Resources
Imports DevExpress.Printing.Core
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing
Imports System.Security.Cryptography
Imports DevExpress.Utils
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Media
Imports DevExpress.Utils.Win
Imports DevExpress.Utils.Animation
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.Drawing
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.Linq

Partial Public Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' True shows the new-item row at the top and makes HARGA, QTY and NILAI_DISC white, focusable
    ''' and writable. False hides the new-item row and shades those columns LemonChiffon as
    ''' read-only and unfocusable, so no row can be added or edited in place. Both branches set all
    ''' four properties on each column, so switching back fully restores the other state.
    ''' </summary>
    Public Sub RubahHarga(ByVal bBisaRubah As Boolean)

        If bBisaRubah = True Then

            With GridView1
                .OptionsView.NewItemRowPosition = NewItemRowPosition.Top
                .Columns("HARGA").AppearanceCell.BackColor = Color.White
                .Columns("HARGA").OptionsColumn.AllowEdit = True
                .Columns("HARGA").OptionsColumn.AllowFocus = True
                .Columns("HARGA").OptionsColumn.ReadOnly = False
                .Columns("QTY").AppearanceCell.BackColor = Color.White
                .Columns("QTY").OptionsColumn.AllowEdit = True
                .Columns("QTY").OptionsColumn.AllowFocus = True
                .Columns("QTY").OptionsColumn.ReadOnly = False

                .Columns("NILAI_DISC").AppearanceCell.BackColor = Color.White
                .Columns("NILAI_DISC").OptionsColumn.AllowEdit = True
                .Columns("NILAI_DISC").OptionsColumn.AllowFocus = True
                .Columns("NILAI_DISC").OptionsColumn.ReadOnly = False
            End With
        Else
            With GridView1
                .OptionsView.NewItemRowPosition = NewItemRowPosition.None
                .Columns("HARGA").AppearanceCell.BackColor = Color.LemonChiffon
                .Columns("HARGA").OptionsColumn.AllowEdit = False
                .Columns("HARGA").OptionsColumn.AllowFocus = False
                .Columns("HARGA").OptionsColumn.ReadOnly = True
                .Columns("QTY").AppearanceCell.BackColor = Color.LemonChiffon
                .Columns("QTY").OptionsColumn.AllowEdit = False
                .Columns("QTY").OptionsColumn.AllowFocus = False
                .Columns("QTY").OptionsColumn.ReadOnly = True

                .Columns("NILAI_DISC").AppearanceCell.BackColor = Color.LemonChiffon
                .Columns("NILAI_DISC").OptionsColumn.AllowEdit = False
                .Columns("NILAI_DISC").OptionsColumn.AllowFocus = False
                .Columns("NILAI_DISC").OptionsColumn.ReadOnly = True
            End With
        End If
    End Sub
    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteBarang()
    End Sub


    Private Sub cmdEditBarang_Click(sender As Object, e As EventArgs) Handles cmdEditBarang.Click
        QtyBarang()
    End Sub

    ''' <summary>
    ''' Copies every cell of the focused row into frmPOS2EditBarang and shows it modally. It returns
    ''' silently while the add panel is visible or cmdTambah is enabled, when the grid is empty, or
    ''' when the focus is on the new-item row, which has no stored values to copy.
    ''' </summary>
    Private Sub QtyBarang()
        Try


            If panelTambah.Visible = True Then Exit Sub
            If cmdTambah.Enabled = True Then Exit Sub

            If GridView1.RowCount < 1 Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then Exit Sub


            With frmPOS2EditBarang
                ' The focused handle is saved in the form-level iLastRow before the dialog opens.
                iLastRow = GridView1.FocusedRowHandle

                .txtInv.Text = lblInvoice.Text

                .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                .txtKLP.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                .txtKode.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                .txtGD.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                ' A DBNull cell makes CDbl throw, and a missing cell makes ToString throw. The
                ' Catch then shows the message and the dialog never opens.
                .txtHarga.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))

                .txtQty.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
                .txtSatuan.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SATUAN").ToString
                .txtDisc.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC"))
                .txtNilaiDisc.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC"))

                .txtTotal.Value = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
                .txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                .ShowDialog()
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub PictureEdit6_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit6.EditValueChanged

    End Sub


    ''' <summary>
    ''' Replaces the lookup's default search with an OR of Contains conditions, one for each
    ''' property of the data-source items, so typed text can match any column. With properties KODE
    ''' and NAMA and the text "ab", the criteria becomes Contains([KODE],'ab') Or
    ''' Contains([NAMA],'ab'). Empty text keeps the editor's normal filtering.
    ''' </summary>
    Private Sub repLookBarang_PopupFilter(ByVal sender As Object, ByVal e As PopupFilterEventArgs) Handles repLookBarang.PopupFilter
        If String.IsNullOrEmpty(e.SearchText) Then Return

        Dim look As LookUpEdit = TryCast(sender, LookUpEdit)
        Dim pds = ListBindingHelper.GetListItemProperties(look.Properties.DataSource)
        Dim functions = pds.OfType(Of PropertyDescriptor)().Select(Function(pd) New FunctionOperator(FunctionOperatorType.Contains, New OperandProperty(pd.Name), e.SearchText))
        Dim filter = New GroupOperator(GroupOperatorType.[Or], functions)
        e.Criteria = filter
        ' Stops the editor from adding its own search condition on top of the criteria built
        ' above.
        e.SuppressSearchCriteria = True
    End Sub


    ''' <summary>
    ''' Swallows typed characters unless the focused row is the new-item row, so the item on an
    ''' existing line cannot be changed by typing in the lookup.
    ''' </summary>
    Private Sub repLookUpBarang_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles repLookUpBarang.KeyPress

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then

            e.Handled = True
        Else
            e.Handled = False
        End If


    End Sub

    ''' <summary>
    ''' Enter is sent again through SendKeys, and it reaches whichever control has focus when it is
    ''' processed.
    ''' </summary>
    Private Sub repLookBarang_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles repLookBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{ENTER}")

        End If

    End Sub

    ''' <summary>
    ''' Applies the same new-item-row-only typing rule to the main grid itself.
    ''' </summary>
    Private Sub GridView1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles GridView1.KeyPress

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same typing rule to GridView2 and its own new-item row.
    ''' </summary>
    Private Sub GridView2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles GridView2.KeyPress
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = False Then

            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub PictureEdit6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit6.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub frmPOS2_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub cmdSetingHarga_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSetingHarga.Click
        ' Shown modeless with this form as owner, so the window stays above this form and closes
        ' along with it.
        frmPOS2SetingHarga.Show(Me)
    End Sub

End Class
