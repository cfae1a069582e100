' Manages the on-screen state of the canvasser sales form. Toolbar and serial-number panel buttons
' get their icons from image lists held by frmUtama. setTombol switches between browsing (add and
' table buttons enabled) and editing (edit, delete and save enabled). LockedControl sets which
' fields and grid columns accept input. ClearForm blanks the header, totals and general-customer
' fields and passes the grid to RefreshGrid with two empty arguments.
Partial Public Class frmPenjualanKanvaser
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Image indices follow button order: toolbar buttons use 1 to 7 of ToolbarImageList2, and the
    ''' three panel buttons use 0 to 2 of ImageEditForm.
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

        ' panel sn
        SimpleButton10.ImageList = frmUtama.ImageEditForm
        SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm
        SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm
        SimpleButton12.ImageIndex = 2
    End Sub

    
    ''' <summary>
    ''' With True, add and table are enabled and edit, delete and save are disabled; False swaps
    ''' them. Print and exit are never changed here.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)

        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

    End Sub

    ''' <summary>
    ''' Each "ReadOnly = bLocked = False" compares before assigning, so True makes the field
    ''' writable. For example, LockedControl(False) makes txtRef read-only. Name, due-date, PPN
    ''' amount and netto fields stay read-only in either case.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)

        ' on load
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = bLocked = False
        txtToko.Properties.ReadOnly = bLocked = False : txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = bLocked = False
        dtTgl2.Properties.ReadOnly = bLocked = False
        txtTerm.Properties.ReadOnly = bLocked = False
        dtJTGL.Properties.ReadOnly = True
        ' The lookup button shows only while the field is editable.
        txtPelanggan.Properties.ReadOnly = bLocked = False : txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        txtSalesman.Properties.ReadOnly = bLocked = False : txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = bLocked = False

        ' akhir
        txtDisc.Properties.ReadOnly = bLocked = False
        txtOngkos.Properties.ReadOnly = bLocked = False
        txtPpnPersen.Properties.ReadOnly = bLocked = False
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = bLocked = False
        txtNetto.Properties.ReadOnly = True

        ' grid
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        ' A blank new-item row appears at the grid bottom only in the editable state.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None

        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ' Whatever the flag, the print panel and lock label are hidden and bJatuhTempo is reset to
        ' False.
        PanelCetak.Visible = False
        lblLocked.Visible = False
        bJatuhTempo = False
        lblCetak.Properties.ReadOnly = True

        ' panel no seri
        txtSearch.Properties.ReadOnly = bLocked = False
        PictureEdit1.Properties.ReadOnly = bLocked = False
        PictureEdit2.Properties.ReadOnly = bLocked = False

    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = "" : txtToko.Text = "" : dtTgl.Text = "" : dtTgl2.Text = ""
        txtTerm.Value = 0 : dtJTGL.Text = ""
        txtPelanggan.Text = "" : txtNamaPelanggan.Text = ""
        txtSalesman.Text = "" : txtNamaSalesman.Text = ""
        txtKet.Text = ""
        ' Numeric editors are reset through Value = 0, not Text.
        txtDisc.Value = 0 : txtOngkos.Value = 0 : txtPpnPersen.Value = 0 : txtPpn.Value = 0
        txtLain2.Value = 0 : txtNetto.Value = 0
        lblCetak.Text = ""

        ' panel umum
        txtNamaUmum.Text = "" : txtAL1Umum.Text = "" : txtAL2Umum.Text = "" : txtTelpUmum.Text = ""

        ' grid
        RefreshGrid("", "")
    End Sub

End Class
