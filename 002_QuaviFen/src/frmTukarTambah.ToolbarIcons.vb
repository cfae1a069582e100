' Gives the form's toolbar and grid buttons icons from image lists held on frmUtama, and switches
' which toolbar commands can be used. SetIconToolbar reads every list from frmUtama at call time,
' and setTombol flips the form between two button states.
Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SetIconToolbar()
        'ToolBar Utama
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        ' Toolbar icons use indices 1 to 7 of ToolbarImageList2 in button order, so index 0 is not
        ' used here.
        Me.cmdTambah.ImageIndex = 1
        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2
        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3
        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4
        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5
        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6
        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7

        'SetIcon untuk Grid
        Me.SimpleButton10.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton10.ImageIndex = 0
        Me.SimpleButton11.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton11.ImageIndex = 1
        Me.SimpleButton12.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton12.ImageIndex = 2

        ' This second grid button group reuses indices 0 to 2, so it shows the same three icons as
        ' the first group.
        Me.SimpleButton8.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton8.ImageIndex = 0
        Me.SimpleButton7.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton7.ImageIndex = 1
        Me.SimpleButton6.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton6.ImageIndex = 2
    End Sub
    Private Sub setTombol(ByVal bCheck As Boolean)
        ' True enables add and table while disabling edit, delete and save, and False does the
        ' reverse; print and exit are left unchanged.
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
End Class
