' Sets the toolbar icons from shared image lists and switches the form between a browse state and
' an editing state. setTombol picks which toolbar buttons are active, and LockedControl picks
' which fields, grid columns and pictures can be edited. Despite its name, LockedControl(True)
' opens the inputs for editing and False makes them read-only.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI

Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing.Printing


Partial Public Class frmGantiUangPelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Images come from frmUtama's shared image lists by fixed index, so each index must match that
    ''' list's order.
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
    ''' With True, Tambah and Tabel are enabled while Ubah, Hapus and Simpan are disabled; False
    ''' flips all five, and cmdCetak and cmdKeluar are left alone.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    Private Sub LockedControl(ByVal bLocked As Boolean)

        ' Faktur, store name, customer name and dTBELI_s stay read-only in both states.
        txtFaktur.Properties.ReadOnly = True

        txtRef.Properties.ReadOnly = Not bLocked

        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked

        txtNamaToko.Properties.ReadOnly = True

        dtTgl.Properties.ReadOnly = Not bLocked

        rbTipe.Properties.ReadOnly = Not bLocked

        dTBELI_d.Enabled = bLocked
        dTBELI_s.Properties.ReadOnly = True

        txtNoPengajuan.Properties.ReadOnly = Not bLocked
        ' The lookup button is visible only while the field is editable.
        txtNoPengajuan.Properties.Buttons(0).Visible = bLocked

        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked

        txtNamaPelanggan.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked


        Dim i As Integer
        ' Every grid column follows bLocked, and the new-item row appears at the bottom only when
        ' editing is allowed.
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns.Item(i).OptionsColumn.AllowEdit = bLocked
        Next

        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' Hidden in both states, whatever bLocked is.
        lblLocked.Visible = False

        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked

    End Sub

End Class
