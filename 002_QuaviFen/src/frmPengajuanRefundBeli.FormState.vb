' Sets the toolbar and edit button icons and switches the refund request form between a browsing
' state and an editing state. setTombol and LockedControl each take a Boolean, but with opposite
' effects: True in setTombol favours browsing buttons, while True in LockedControl opens the
' inputs for editing. ClearForm empties the header fields and resets the grid.
Imports System.Data.DataTable
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Icons come from image lists on frmUtama, so each index depends on the order of that list.
    ''' The three SimpleButtons use a separate list, ImageEditForm.
    ''' </summary>
    Private Sub SetIconToolbar()

        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1

        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2

        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3

        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4

        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5

        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6

        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0

        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1

        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2

    End Sub

    ''' <summary>
    ''' True enables add and table and disables edit, delete and save. False does the reverse, so
    ''' the two groups are never enabled together.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub


    ''' <summary>
    ''' Despite the name, True makes the inputs editable. The nota, store name, dTBELI_s and
    ''' supplier name fields stay read-only either way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtNota.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True

        dtTgl.Enabled = bLocked
        rbTipe.Properties.ReadOnly = Not bLocked

        dTBELI_d.Enabled = bLocked
        dTBELI_s.Properties.ReadOnly = True

        txtSupp.Properties.ReadOnly = Not bLocked
        ' Hiding the lookup button while the fields are locked leaves no way to pick a supplier
        ' from it.
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True

        txtKet.Properties.ReadOnly = Not bLocked

        Dim i As Integer
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next i

        ' The new-item row appears only when editing is allowed, in step with the per-column
        ' AllowEdit above.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        lblLocked.Visible = False
        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked

    End Sub

    Private Sub ClearForm()
        txtNota.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        ' The type selector returns to its first option rather than to having no selection.
        rbTipe.SelectedIndex = 0
        dTBELI_d.Text = ""
        dTBELI_s.Text = ""
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        RefreshGrid("", "")
    End Sub

End Class
