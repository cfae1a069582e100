' Handles toolbar icons, field locking and record loading for a form that edits a TPOTONGNOTA2A
' header row alongside a detail grid. setTombol switches the toolbar between browse and edit
' states, and LockedControl turns field and grid editing on or off for the same modes. RefreshData
' looks up one row by NO_FAKTUR, fills the header fields, checks the transaction lock and reloads
' the grid. When no row matches, it falls back to ClearForm.
Imports System.Data
Imports System.Data.SqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Partial Public Class frmPotongNota2Pelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Each image index is a position in frmUtama's shared image lists, so reordering those lists
    ''' changes the icons shown here.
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
    ''' True gives browse mode, with add and table enabled and edit, delete and save disabled. False
    ''' inverts all five buttons. cmdCetak and cmdKeluar are left as they are.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)

        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck

        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck

    End Sub

    ''' <summary>
    ''' True makes the fields and grid editable. txtFaktur, txtNamaToko and txtNamaPelanggan stay
    ''' read-only in both modes, while txtNamaSalesman follows bLocked.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)

        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True

        dtTgl.Properties.ReadOnly = Not bLocked

        txtPelanggan.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True

        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = Not bLocked

        txtKet.Properties.ReadOnly = Not bLocked

        Dim a As Integer
        For a = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(a).OptionsColumn.AllowEdit = bLocked
        Next

        ' The grid's new-item row appears at the bottom only in editable mode, so detail rows can
        ' be added only there.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        ' This always hides the lock label. RefreshData shows it again for locked records, so
        ' calling this after RefreshData hides that indicator.
        lblLocked.Visible = False
        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked

    End Sub

    Private Sub ClearForm()

        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""
        ' Empty keys reload the detail grid so it no longer shows the previous record's rows.
        RefreshGrid("", "")

    End Sub


    Private Sub RefreshData(ByVal sKey As String)
        Try

            ' Single quotes are doubled so the key stays inside the SQL literal, so O'B becomes
            ' O''B.
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM TPOTONGNOTA2A WHERE NO_FAKTUR='" & Replace(sKey, "'", "''") & "'"
            Dim ds As New DataSet

            ds = GetDataSet("TPOTONGNOTA2A", sSQL)
            If ds.Tables("TPOTONGNOTA2A").Rows.Count > 0 Then

                txtFaktur.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("REF").ToString
                txtToko.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("CABANG").ToString
                ' A TGL value that cannot convert to a date raises an exception, which is caught
                ' below, leaving the fields filled so far on screen.
                dtTgl.DateTime = CDate(ds.Tables("TPOTONGNOTA2A").Rows(0)("TGL"))

                txtPelanggan.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("PELANGGAN").ToString
                txtSalesman.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("SALESMAN").ToString

                txtKet.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("KET").ToString
                lblCetak.Text = ds.Tables("TPOTONGNOTA2A").Rows(0)("ICETAK").ToString

                ' A True result from the lock check only shows the label. It does not change which
                ' controls are editable.
                If ModuleProject.LockTransaksi(7, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtFaktur.Text, "")
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                ' The branch code comes straight from the loaded row rather than from txtToko.
                ModuleProject.GetAttributToko(ds.Tables("TPOTONGNOTA2A").Rows(0)("CABANG").ToString)

            Else
                ' With no match, the form is emptied and edit and delete are disabled, so nothing
                ' can act on a missing record.
                ClearForm()
                cmdUbah.Enabled = False
                cmdHapus.Enabled = False
            End If

        Catch ex As Exception
            ' Every failure shows only a message box and leaves the form in whatever state it had
            ' reached.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

End Class
