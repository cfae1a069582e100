' Gives the purchase form's toolbar and edit buttons their icons from image lists held on
' frmUtama, and switches the toolbar between two enabled states. SetIconToolbar only assigns
' images. setTombol toggles which toolbar buttons can be clicked.
Imports DevExpress.XtraEditors
Partial Public Class frmPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Public WithEvents GridControl3 As DevExpress.XtraGrid.GridControl

    Private Sub SetIconToolbar()
        With Me
            'masukkan satu persatu untuk sebanyak 7 tombol yang ada di panel atas di bawah menu bar utama
            .cmdTambah.ImageList = frmUtama.ToolbarImageList2
            ' Toolbar buttons take indices 1 through 7 of ToolbarImageList2 in order, so index 0
            ' of that list goes unused here.
            .cmdTambah.ImageIndex = 1
            .cmdUbah.ImageList = frmUtama.ToolbarImageList2
            .cmdUbah.ImageIndex = 2
            .cmdHapus.ImageList = frmUtama.ToolbarImageList2
            .cmdHapus.ImageIndex = 3
            .cmdTabel.ImageList = frmUtama.ToolbarImageList2
            .cmdTabel.ImageIndex = 4
            .cmdCetak.ImageList = frmUtama.ToolbarImageList2
            .cmdCetak.ImageIndex = 5
            .cmdSimpan.ImageList = frmUtama.ToolbarImageList2
            .cmdSimpan.ImageIndex = 6
            .cmdKeluar.ImageList = frmUtama.ToolbarImageList2
            .cmdKeluar.ImageIndex = 7

            ' These three buttons draw from a separate list, ImageEditForm, starting at index 0.
            .SimpleButton10.ImageList = frmUtama.ImageEditForm
            .SimpleButton10.ImageIndex = 0
            .SimpleButton11.ImageList = frmUtama.ImageEditForm
            .SimpleButton11.ImageIndex = 1
            .SimpleButton12.ImageList = frmUtama.ImageEditForm
            .SimpleButton12.ImageIndex = 2

        End With
    End Sub
    ''' <summary>
    ''' True enables cmdTambah and cmdTabel while disabling cmdUbah, cmdHapus and cmdSimpan; False
    ''' swaps them, so the two groups are never enabled together. cmdCetak and cmdKeluar are not
    ''' touched and keep whatever state they had.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not (bCheck)
        cmdHapus.Enabled = Not (bCheck)
        cmdSimpan.Enabled = Not (bCheck)
    End Sub

End Class
