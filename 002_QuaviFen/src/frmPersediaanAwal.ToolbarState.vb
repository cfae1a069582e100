' Sets the form's toolbar button images from image lists on frmUtama and switches which toolbar
' buttons are enabled, with setTombol always putting cmdTambah and cmdTabel in the opposite state
' to cmdUbah, cmdHapus and cmdSimpan.
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Imports BELREVEX

Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Each button takes its image by position in the shared list, so reordering
    ''' frmUtama.ToolbarImageList2 or frmUtama.ImageEditForm changes the icons shown here.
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
    ''' For example setTombol(True) enables cmdTambah and cmdTabel and disables the other three,
    ''' while cmdCetak and cmdKeluar are left unchanged.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)

        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

    End Sub

End Class
