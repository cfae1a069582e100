' Switches the item form between a browse state and an edit state. At load, each toolbar button is
' given an icon from the main form's image list. setTombol is the single switch: it sets which
' buttons are enabled and then passes the inverted flag to LockedControl, which sets the editors,
' lookup buttons, a panel and the grid columns to read-only or editable. ClearForm reloads both
' grids and puts focus back on the add button.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports System.Drawing.Imaging
Imports System.Data.OleDb


Partial Public Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every button takes its image from the same ToolbarImageList2 on the main form's default
    ''' instance, at indexes 1 through 7 in toolbar order.
    ''' </summary>
    Private Sub SetIconToolbar()
        With Me
            .cmdTambah.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdTambah.ImageIndex = 1

            .cmdUbah.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdUbah.ImageIndex = 2

            .cmdHapus.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdHapus.ImageIndex = 3

            .cmdTabel.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdTabel.ImageIndex = 4

            .cmdCetak.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdCetak.ImageIndex = 5

            .cmdSimpan.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdSimpan.ImageIndex = 6

            .cmdKeluar.ImageList = My.Forms.frmUtama.ToolbarImageList2
            .cmdKeluar.ImageIndex = 7
        End With
    End Sub

    ''' <summary>
    ''' bCheck True is the browse state: only add is enabled and LockedControl(False) makes the
    ''' fields read-only. False enables edit, delete and save and unlocks the fields.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    Private Sub ClearForm()
        ' The main grid is refreshed with two empty string arguments before the second grid is
        ' refreshed.
        RefreshGrid("", "")
        RefreshGridPecahan()

        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' bLocked True means the fields are editable, so each ReadOnly property takes the inverse of
    ''' the flag.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        With Me
            .txtKlp.Properties.ReadOnly = Not bLocked
            ' The lookup button is shown only in the editable state.
            .txtKlp.Properties.Buttons(0).Visible = bLocked
            ' Name and code display fields stay read-only in both states.
            .txtNamaKlp.Properties.ReadOnly = True
            .txtKlpKode.Properties.ReadOnly = True
            .txtNama.Properties.ReadOnly = Not bLocked
            .txtPN.Properties.ReadOnly = Not bLocked
            .txtTracking.Properties.ReadOnly = Not bLocked
            .txtStn.Properties.ReadOnly = Not bLocked
            .txtStn.Properties.Buttons(0).Visible = bLocked
            .txtNamaStn.Properties.ReadOnly = True
            .txtHBeli.Properties.ReadOnly = Not bLocked
            .txtHJual.Properties.ReadOnly = Not bLocked
            .txtHJual2.Properties.ReadOnly = Not bLocked
            .txtHJual3.Properties.ReadOnly = Not bLocked
            .txtHJual4.Properties.ReadOnly = Not bLocked

            .txtHGrosir.Properties.ReadOnly = Not bLocked
            .txtHEceran.Properties.ReadOnly = Not bLocked

            .txtStdBeli.Properties.ReadOnly = True
            .txtStdJual.Properties.ReadOnly = True
            .txtMinJual.Properties.ReadOnly = Not bLocked
            .txtMinStock.Properties.ReadOnly = Not bLocked
            .txtMaxStock.Properties.ReadOnly = Not bLocked
            .txtBarcode.Properties.ReadOnly = Not bLocked
            .txtKet.Properties.ReadOnly = Not bLocked

            .rbMarkUp.Properties.ReadOnly = Not bLocked
            .txtMarkUp.Properties.ReadOnly = Not bLocked
            ' This panel is disabled as a whole rather than set read-only control by control.
            .PanelControl5.Enabled = bLocked

            .chkAktif.Properties.ReadOnly = Not bLocked
            .txtPoin.Properties.ReadOnly = Not bLocked
            .rbDisc.Properties.ReadOnly = Not bLocked
            .txtDisc.Properties.ReadOnly = Not bLocked

            Dim ic As Integer
            With Me.GridView1
                ' Every grid column gets edit and focus rights together, so read-only cells cannot
                ' even be focused.
                For ic = 0 To .Columns.Count - 1
                    .Columns(ic).OptionsColumn.AllowEdit = bLocked
                    .Columns(ic).OptionsColumn.AllowFocus = bLocked

                Next
            End With

            .PictureEdit1.Properties.ReadOnly = Not bLocked
        End With
    End Sub

End Class
