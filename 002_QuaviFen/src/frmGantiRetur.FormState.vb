' Sets up the form's editing states: toolbar and edit buttons take their icons from image lists
' held by frmUtama, the toolbar switches between two mutually exclusive button sets, and the
' fields and grid toggle between read-only and editable. LockedControl also resets the print
' panel, the locked label and bJatuhTempo on every call. ClearForm empties the header fields and
' then reloads the grid through RefreshGrid.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
#End Region


Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared WithEvents so event handlers with Handles clauses can attach to this grid.
    ''' </summary>
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Icons are chosen by position in the shared lists, so reordering frmUtama's image lists
    ''' changes which icon each button shows.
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
    ''' True enables only Tambah and Tabel, and False enables only Ubah, Hapus and Simpan, so the
    ''' two groups are never enabled together.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True makes the entry fields editable and False makes them read-only. Faktur, the name
    ''' fields, dtJTGL, Ppn and Netto stay read-only in both cases.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked : txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        ' Hiding the first button while read-only stops the lookup from changing the customer, and
        ' the same applies to the salesman.
        txtPelanggan.Properties.ReadOnly = Not bLocked : txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        txtSalesman.Properties.ReadOnly = Not bLocked : txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtDiscPersen.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        ' Each grid column follows the same editable flag as the header fields.
        For X As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(X).OptionsColumn.AllowEdit = bLocked
        Next
        ' The bottom new-item row appears only while editable, so no rows can be added when
        ' read-only.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ' These are reset on every call, so a caller must set them again afterwards if they are
        ' needed.
        PanelCetak.Visible = False
        lblLocked.Visible = False
        bJatuhTempo = False

        lblCetak.Properties.ReadOnly = True
        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub


    ''' <summary>
    ''' Text fields become empty strings and numeric editors become 0 through Value.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        txtDiscPersen.Value = 0
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""
        txtNamaUmum.Text = ""
        txtAL1Umum.Text = ""
        txtAL2Umum.Text = ""
        txtTelpUmum.Text = ""

        ' The grid is reloaded with two empty arguments after the fields are cleared.
        RefreshGrid("", "")
    End Sub


End Class
