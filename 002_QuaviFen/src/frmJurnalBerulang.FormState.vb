' Loads one header record from TFIXEDULANGA into the form's editors, binds its detail rows from
' TFIXEDULANGB to the grid, and switches controls and toolbar buttons between viewing and editing.
' RefreshData reads the header by code, sets lblLocked from a transaction-lock check, then calls
' RefreshGrid with the loaded code. If no header matches, it falls back to ClearForm, which also
' rebinds the grid with an empty key. LockedControl and setTombol take flags of opposite sense:
' True in LockedControl makes fields editable, while True in setTombol enables only the add and
' table buttons.
Imports MySql.Data.MySqlClient
Imports BELREVEX

Partial Public Class frmJurnalBerulang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Receives a new DataTable as its DataSource on every RefreshGrid call.
    ''' </summary>
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl

    'SetIconToolbar---------------------------------------------------------------
    '   icon tombol toolbar
    '-----------------------------------------------------------------------------
    Private Sub SetIconToolbar()
        ' Indexes 1 to 7 come from the main form's shared image list in toolbar order, and index 0
        ' is not used here.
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
    End Sub

    '-----------------------------------------------------------------------------
    '   Enable tombol toolbar
    '-----------------------------------------------------------------------------
    Private Sub setTombol(ByVal bCheck As Boolean)

        ' True gives browse mode (add and table on; edit, delete and save off), and False reverses
        ' this; print and exit are left as they are.
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    'Locked---------------------------------------------------------------------
    '   locked/unlock control form
    '---------------------------------------------------------------------------
    Private Sub LockedControl(ByVal bLocked As Boolean)

        ' The code field is read-only in both modes, so an existing record's key cannot be retyped
        ' here.
        txtKodeAktiva.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked

        txtToko.Properties.ReadOnly = Not bLocked
        ' Each lookup button is shown only while the field is editable, so a lookup cannot be
        ' opened in view mode.
        txtToko.Properties.Buttons(0).Visible = bLocked
        txtNamaToko.Properties.ReadOnly = True

        txtACC_DB.Properties.ReadOnly = Not bLocked
        txtACC_DB.Properties.Buttons(0).Visible = bLocked
        txtACC_CR.Properties.ReadOnly = Not bLocked
        txtACC_CR.Properties.Buttons(0).Visible = bLocked
        dtTgl.Properties.ReadOnly = Not bLocked

        txtNilaiPerolehan.Properties.ReadOnly = Not bLocked
        txtBulan.Properties.ReadOnly = Not bLocked
        dtDari.Properties.ReadOnly = Not bLocked
        txtNilaiBuku.Properties.ReadOnly = Not bLocked

        ' These two use Enabled rather than ReadOnly, so they appear greyed out in view mode;
        ' dtSampai is not touched here.
        chkTglJual.Enabled = bLocked
        dtTglJual.Enabled = bLocked

        txtBagianDB.Properties.ReadOnly = Not bLocked
        txtBagianDB.Properties.Buttons(0).Visible = bLocked
        txtBagianCR.Properties.ReadOnly = Not bLocked
        txtBagianCR.Properties.Buttons(0).Visible = bLocked

        ' Grid cells and the new-item row at the bottom exist only in edit mode.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        End If
        ' The lock label is hidden on every mode change; RefreshData shows it again for a locked
        ' record.
        lblLocked.Visible = False
    End Sub

    '-----------------------------------------------------------------------------
    '   Clear semua textbox
    '-----------------------------------------------------------------------------
    Private Sub ClearForm()

        txtKodeAktiva.Text = ""
        txtKet.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtACC_DB.Text = ""
        txtACC_CR.Text = ""
        txtBagianDB.Text = ""
        txtBagianCR.Text = ""
        dtTgl.Text = ""
        txtNilaiPerolehan.Value = 0
        txtBulan.Value = 0
        dtDari.Text = ""
        dtSampai.Text = ""
        txtNilaiBuku.Value = 0
        dtTglJual.Text = ""
        chkTglJual.Checked = False

        ' An empty key rebinds the grid to the detail rows whose KODE is empty.
        RefreshGrid("")
    End Sub

    '-----------------------------------------------------------------------------
    '   refresh text berdasarkan kode yg di pilih
    '-----------------------------------------------------------------------------
    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' Doubling backslashes and single quotes keeps the key inside the quoted MySQL
            ' literal.
            sSQL = "SELECT * FROM TFIXEDULANGA WHERE KODE='" & Replace(Replace(sKey, "\", "\\"), "'", "''") & "'"
            Dim ds As New DataSet
            ds = GetDataSet("TFIXEDULANGA", sSQL)

            ' Only the first matching row is used, and no match clears the form.
            If ds.Tables("TFIXEDULANGA").Rows.Count > 0 Then
                txtKodeAktiva.Text = ds.Tables("TFIXEDULANGA").Rows(0)("KODE").ToString
                txtKet.Text = ds.Tables("TFIXEDULANGA").Rows(0)("KET").ToString

                txtToko.Text = ds.Tables("TFIXEDULANGA").Rows(0)("CABANG").ToString
                txtACC_DB.Text = ds.Tables("TFIXEDULANGA").Rows(0)("ACC_DB").ToString
                txtBagianDB.Text = ds.Tables("TFIXEDULANGA").Rows(0)("BAG_DB").ToString
                txtACC_CR.Text = ds.Tables("TFIXEDULANGA").Rows(0)("ACC_CR").ToString
                txtBagianCR.Text = ds.Tables("TFIXEDULANGA").Rows(0)("BAG_CR").ToString
                ' A DBNull in TGL, TGL_D or the numeric columns raises an exception that the Catch
                ' below reports, leaving the fields filled so far.
                dtTgl.DateTime = ds.Tables("TFIXEDULANGA").Rows(0)("TGL")
                txtNilaiPerolehan.Value = CDbl(ds.Tables("TFIXEDULANGA").Rows(0)("SALDO"))
                txtBulan.Value = CDbl(ds.Tables("TFIXEDULANGA").Rows(0)("BULAN"))
                dtDari.DateTime = ds.Tables("TFIXEDULANGA").Rows(0)("TGL_D")
                txtNilaiBuku.Value = CDbl(ds.Tables("TFIXEDULANGA").Rows(0)("NILAI"))
                ' Only the text "1" checks the box; anything else, including empty, unchecks it.
                ' TGL_TUTUP is read only when the box is checked, so otherwise dtTglJual keeps its
                ' earlier value.
                chkTglJual.Checked = IIf(ds.Tables("TFIXEDULANGA").Rows(0)("CHK_TUTUP").ToString = "1", True, False)
                If chkTglJual.Checked Then
                    dtTglJual.DateTime = ds.Tables("TFIXEDULANGA").Rows(0)("TGL_TUTUP")
                End If

                ' The label reflects the lock status returned for this code and date.
                If ModuleProject.LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' The grid is reloaded with the code read from the record rather than the raw
                ' sKey.
                RefreshGrid(txtKodeAktiva.Text)
                ' Edit and delete are enabled even when the record is shown as locked.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Error")
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    '   merefresh grid data
    '-----------------------------------------------------------------------------
    Public Sub RefreshGrid(ByVal sKey As String)

        Try
            ' The adapter, command builder and table are replaced on each call, so earlier unsaved
            ' grid changes are dropped.
            daTrading = New MySqlDataAdapter("SELECT * FROM TFIXEDULANGB WHERE KODE=@KODE", CN)
            ' If() turns a Nothing key into an empty string, so the parameter is never null.
            daTrading.SelectCommand.Parameters.AddWithValue("@KODE", If(sKey, ""))
            ' The builder derives insert, update and delete commands from the SELECT, which lets
            ' daTrading.Update write dtTrading edits back to TFIXEDULANGB.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            ' On failure, the grid keeps its previous data source.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
