' Sets up the toolbar and edit state of a note form, and loads one note's header and lines.
' RefreshData reads the header row from TPOTONGNOTA1A by number, fills the fields and then calls
' RefreshGrid. RefreshGrid binds the lines from TPOTONGNOTA1B to the grid through an adapter,
' command builder and table kept in form fields, which SaveGridData later reuses to write grid
' edits back. Each grid load also writes the lines' NILAI_RETUR sum into the header TOTAL.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX

Partial Public Class frmPotongNota2Supp
    Inherits DevExpress.XtraEditors.XtraForm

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
    ''' gives the reverse.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True makes the header and grid editable and adds a new-item row at the bottom. The number
    ''' and name fields stay read-only in both modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        End If
        ' The locked label is always hidden here. Only RefreshData shows it again.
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
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""

        lblCetak.Text = ""
        ' An empty key loads only lines whose NO_FAKTUR is empty, and also writes TOTAL for that
        ' empty key.
        Call RefreshGrid("")
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Dim ds As New DataSet
        Try
            ' Backslashes and quotes are doubled so the key stays inside one SQL string literal.
            Dim sKeyAman As String = Replace(Replace(sKey, "\", "\\"), "'", "''")
            sSQL = "SELECT * FROM TPOTONGNOTA1A WHERE NO_FAKTUR='" & sKeyAman & "'"
            ds = GetDataSet("TPOTONGNOTA1A", sSQL)
            If ds.Tables("TPOTONGNOTA1A").Rows.Count > 0 Then
                txtFaktur.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("REF").ToString
                txtToko.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("CABANG").ToString
                dtTgl.DateTime = ds.Tables("TPOTONGNOTA1A").Rows(0)("TGL")
                txtSupp.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("SUPP").ToString
                txtKet.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("KET").ToString

                lblCetak.Text = ds.Tables("TPOTONGNOTA1A").Rows(0)("ICETAK").ToString
                ' The lock result only shows or hides the label. It does not change which controls
                ' are editable.
                If LockTransaksi(6, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                Call RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                Call GetAttributToko(ds.Tables("TPOTONGNOTA1A").Rows(0)("CABANG").ToString)
            Else
                ' When no header matches, the form is blanked and edit and delete are disabled.
                ClearForm()
                cmdUbah.Enabled = False
                cmdHapus.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' sSearch is inserted as-is between the key condition and ORDER BY, so it must be empty or a
    ''' condition fragment that starts with AND.
    ''' </summary>
    Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Dim dTotal As Double
        Try
            Dim sKeyAman As String = Replace(Replace(sKey, "\", "\\"), "'", "''")
            daTrading = New MySqlDataAdapter("SELECT * FROM TPOTONGNOTA1B WHERE NO_FAKTUR='" & sKeyAman & "' " & sSearch & " ORDER BY RECNUM", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' IFNULL turns the sum into 0 when the note has no lines.
            dTotal = GetFieldValue("TPOTONGNOTA1B", "NO_FAKTUR='" & sKeyAman & "'", "IFNULL(SUM(NILAI_RETUR),0)", "")
            ' The invariant culture keeps a dot as the decimal separator, so 12500.5 is written as
            ' 12500.5 and never as 12500,5.
            ExecuteSQL("UPDATE TPOTONGNOTA1A SET TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & sKeyAman & "'")
            ' Focus returns to the row handle stored in iLastRow after the reload.
            GridView1.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
