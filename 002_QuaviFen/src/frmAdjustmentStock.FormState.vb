' Drives the display state of a stock-adjustment form. It sets toolbar and edit-button icons from
' the main form's image lists, and toggles which toolbar commands are enabled. It also switches
' header fields and grid columns between editable and read-only, and clears the form. RefreshData
' looks up one record by invoice number and fills the header fields. It then reloads the grid for
' that invoice and enables edit and delete; when nothing matches, it falls back to ClearForm.
Imports BELREVEX

Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' The image indices must match positions in each image list: 1 to 7 for the toolbar, 0 to 2
    ''' for the three edit buttons.
    ''' </summary>
    Private Sub SetIconToolbar()
        ' menampilkan icon pada tombol ToolBar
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

        Me.SimpleButton10.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton10.ImageIndex = 0
        Me.SimpleButton11.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton11.ImageIndex = 1
        Me.SimpleButton12.ImageList = frmUtama.ImageEditForm
        Me.SimpleButton12.ImageIndex = 2
    End Sub

    ''' <summary>
    ''' True gives the browse state, with add and table enabled and edit, delete and save disabled;
    ''' False reverses this. Print and exit are left unchanged.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        'pengaturan toolbar navigasi
        Me.cmdTambah.Enabled = bCheck
        Me.cmdTabel.Enabled = bCheck

        Me.cmdUbah.Enabled = Not (bCheck)
        Me.cmdHapus.Enabled = Not (bCheck)
        Me.cmdSimpan.Enabled = Not (bCheck)
    End Sub

    ''' <summary>
    ''' True makes the fields editable, because ReadOnly is set to Not bLocked. The invoice number
    ''' and store name stay read-only in both modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        'mengatur kontrol agar tidak bisa dirubah
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not (bLocked)
        txtToko.Properties.ReadOnly = Not (bLocked)
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not (bLocked)

        txtKet.Properties.ReadOnly = Not (bLocked)

        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        ' Rows can be appended only in edit mode, through the bottom new-item row.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If

        txtSearch.Properties.ReadOnly = Not (bLocked)
        PictureEdit1.Properties.ReadOnly = Not (bLocked)
        PictureEdit2.Properties.ReadOnly = Not (bLocked)
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtKet.Text = ""
        lblCetak.Text = ""

        ' Empty keys are passed so the grid is reset along with the header.
        Call RefreshGrid("", "")
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' Backslashes and single quotes are doubled before the key goes into the SQL literal,
            ' so a\b'c becomes a\\b''c.
            CELLULAR.sSQL = "SELECT * FROM TADJUSTMENTSTOCKA WHERE NO_FAKTUR='" & Replace(Replace(sKey, "\", "\\"), "'", "''") & "'"

            Dim dsTemp As New DataSet
            dsTemp = CELLULAR.GetDataSet("TADJUSTMENTSTOCKA", CELLULAR.sSQL)

            ' Only the first matching row is used.
            If dsTemp.Tables("TADJUSTMENTSTOCKA").Rows.Count > 0 Then
                txtFaktur.Text = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("REF").ToString
                txtToko.Text = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("CABANG").ToString
                ' TGL is assigned without ToString, so a DBNull date throws and ends up in the
                ' Catch block.
                dtTgl.DateTime = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("TGL")
                txtKet.Text = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("KET").ToString

                lblCetak.Text = dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("ICETAK").ToString

                Call RefreshGrid(txtFaktur.Text, "")
                'tombol perintah
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                Call GetAttributToko(dsTemp.Tables("TADJUSTMENTSTOCKA").Rows(0).Item("CABANG").ToString)
            Else
                Call ClearForm()
            End If

        Catch ex As Exception
            ' The fields filled before the failure stay as they are.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
End Class
