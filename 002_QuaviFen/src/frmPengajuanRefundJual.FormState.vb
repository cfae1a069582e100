' Sets up and switches the visual state of the refund request form: toolbar icons, which toolbar
' buttons are usable, whether inputs are editable, and an empty form. SetIconToolbar only assigns
' images, while setTombol and LockedControl are independent switches that the caller combines to
' move between browsing and editing. ClearForm resets the fields and also refreshes the grid.
Imports System.Data.OleDb
Imports BELREVEX.Base
Imports BELREVEX.DB

Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

#Region "!TOMBOL!"

    ''' <summary>
    ''' Each button takes a fixed index into an image list shared from frmUtama, so reordering that
    ''' list changes these icons.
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
    ''' The two groups are always opposite: True enables add and table and disables edit, delete and
    ''' save; False does the reverse.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
    End Sub

    ''' <summary>
    ''' Passing True makes the inputs editable, and False makes them read-only. The nota, store
    ''' name, dTBELI_s and customer name fields stay read-only in both cases.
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
        txtPelanggan.Properties.ReadOnly = Not bLocked
        ' The customer lookup button is shown only when editing is allowed.
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True

        txtKet.Properties.ReadOnly = Not bLocked

        For i As Integer = 0 To GridView1.Columns.Count - 1
            Me.GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        ' The new-item row at the bottom appears only when editing is allowed, so rows cannot be
        ' added otherwise.
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ' This label is hidden whatever value is passed.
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
        ' The type selector goes back to its first option rather than to no selection.
        rbTipe.SelectedIndex = 0
        dTBELI_d.Text = ""
        dTBELI_s.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtKet.Text = ""

        lblCetak.Text = ""

        ' The grid is reloaded as part of clearing, not only the text fields.
        RefreshGrid("", "")
    End Sub

#End Region

End Class
