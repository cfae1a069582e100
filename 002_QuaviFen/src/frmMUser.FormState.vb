' Switches the user form between a browse state and an edit state, and resets its inputs.
' setTombol drives both the toolbar buttons and, through LockedControl, whether the input fields
' can be edited. ClearForm blanks every input and then reloads the grids through RefreshGrid,
' RefreshGrid2 and RefreshGrid3. SetIconToolbar gives each toolbar button an icon from frmUtama's
' shared ToolbarImageList2.
Partial Public Class frmMUser
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Public WithEvents GridControl2 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' The indices are positions in frmUtama.ToolbarImageList2, so reordering that list changes the
    ''' icons shown here.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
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
    End Sub

    ''' <summary>
    ''' True is the browse state: only cmdTambah is enabled and the fields become read-only. False
    ''' enables cmdUbah, cmdHapus and cmdSimpan and unlocks the fields. cmdTabel, cmdCetak and
    ''' cmdKeluar are not touched.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        Me.cmdTambah.Enabled = bCheck
        Me.cmdUbah.Enabled = Not (bCheck)
        Me.cmdHapus.Enabled = Not (bCheck)
        Me.cmdSimpan.Enabled = Not (bCheck)
        LockedControl(Not (bCheck))
    End Sub

    Private Sub ClearForm()
        Me.txtUserID.Text = ""
        Me.txtNama.Text = ""
        Me.txtPass.Text = ""
        Me.PasswordTextBox.Text = ""
        Me.txtLevel.Text = ""
        ' An index of -1 leaves these combo boxes with no selection rather than on their first
        ' item.
        Me.cboTipeUser.SelectedIndex = -1
        Me.cboHargaHistorisSN.SelectedIndex = -1
        Me.txtToko.Text = ""
        Me.txtGD.Text = ""
        Me.txtTipeBayar.Text = ""
        Me.txtGD_LR.Text = ""
        Me.cboPopUp.SelectedIndex = -1
        Call RefreshGrid()
        Call RefreshGrid2()
        Call RefreshGrid3()
    End Sub

    ''' <summary>
    ''' True makes the fields editable, because ReadOnly takes the negated value. The lookup buttons
    ''' on txtLevel and txtToko show only while editing. PasswordTextBox is switched through Enabled
    ''' instead.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        Me.txtUserID.Properties.ReadOnly = Not (bLocked)
        Me.txtNama.Properties.ReadOnly = Not (bLocked)
        Me.txtPass.Properties.ReadOnly = Not (bLocked)
        Me.PasswordTextBox.Enabled = bLocked
        Me.txtLevel.Properties.ReadOnly = Not (bLocked)
        Me.txtLevel.Properties.Buttons(0).Visible = bLocked
        Me.picField.Properties.ReadOnly = Not (bLocked)
        Me.cboPopUp.Properties.ReadOnly = Not (bLocked)
        Me.cboTipeUser.Properties.ReadOnly = Not (bLocked)
        Me.cboHargaHistorisSN.Properties.ReadOnly = Not (bLocked)
        Me.txtToko.Properties.ReadOnly = Not (bLocked)
        Me.txtToko.Properties.Buttons(0).Visible = bLocked

        Me.BackstageViewControl1.Enabled = bLocked
        Me.cmdCariGambar.Enabled = bLocked
        Me.SimpleButton1.Enabled = bLocked
    End Sub

End Class
