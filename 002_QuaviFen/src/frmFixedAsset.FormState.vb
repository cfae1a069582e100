' Sets up the toolbar, button states and field editability of the fixed-asset form, and loads or
' clears one asset record with its detail rows. RefreshData reads one header row from TFIXEDULANGA
' by code and fills the editors. It shows the lock label when LockTransaksi returns True, then
' calls RefreshGrid for the matching TFIXEDULANGB rows. RefreshGrid replaces the form-level
' adapter, command builder and DataTable that back grdGrid. ClearForm resets every editor and
' reloads the grid with an empty code.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports BELREVEX
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmFixedAsset
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each toolbar button takes its picture from the main form's shared image list at a fixed
    ''' index.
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
    End Sub

    ''' <summary>
    ''' True gives the browse state, with add and table on and edit, delete and save off; False
    ''' flips all five. Print and exit buttons are left as they are.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' When bLocked is True, the fields become editable and their lookup buttons show; False makes
    ''' them read-only. The asset code, store name and both section fields stay read-only either
    ''' way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKodeAktiva.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Properties.Buttons(0).Visible = bLocked
        txtNamaToko.Properties.ReadOnly = True
        txtACCBiaya.Properties.ReadOnly = Not bLocked
        txtACCBiaya.Properties.Buttons(0).Visible = bLocked
        txtACCAkum.Properties.ReadOnly = Not bLocked
        txtACCAkum.Properties.Buttons(0).Visible = bLocked

        dtTgl.Properties.ReadOnly = Not bLocked
        txtNilaiPerolehan.Properties.ReadOnly = Not bLocked
        txtBulan.Properties.ReadOnly = Not bLocked
        dtDari.Properties.ReadOnly = Not bLocked
        txtNilaiBuku.Properties.ReadOnly = Not bLocked
        chkTglJual.Enabled = bLocked
        dtTglJual.Enabled = bLocked

        txtBagianBiaya.Properties.ReadOnly = True
        txtBagianBiaya.Properties.Buttons(0).Visible = False
        txtBagianAkum.Properties.ReadOnly = True
        txtBagianAkum.Properties.Buttons(0).Visible = False

        Dim n As Integer
        n = GridView1.Columns.Count - 1
        Dim i As Integer
        ' Every grid column follows the same flag, and the new-row line appears at the bottom only
        ' when editing is allowed.
        For i = 0 To n
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next
        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' The lock label is always hidden here; only RefreshData can show it again.
        lblLocked.Visible = False
    End Sub

    ' ----------------------------- Procedure & Function
    Private Sub ClearForm()
        txtKodeAktiva.Text = ""
        txtKet.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        txtACCBiaya.Text = ""
        txtBagianBiaya.Text = ""
        txtACCAkum.Text = ""
        txtBagianAkum.Text = ""

        dtTgl.Text = ""
        txtNilaiPerolehan.Value = 0
        txtBulan.Value = 0
        dtDari.Text = ""
        dtSampai.Text = ""
        txtNilaiBuku.Value = 0
        dtTglJual.Text = ""
        chkTglJual.Checked = False

        ' An empty code queries rows whose KODE is blank, so the grid gets a fresh table instead
        ' of keeping the last asset's rows.
        Call RefreshGrid("")
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' The key is escaped before it is joined into the SQL, and Nothing becomes an empty
            ' string.
            sSQL = "SELECT * FROM TFIXEDULANGA WHERE KODE='" + MySqlHelper.EscapeString(If(sKey, "")) + "'"

            Dim rs As New DataSet
            rs = GetDataSet("TFIXEDULANGA", sSQL)

            ' If no row matches, the form is cleared rather than left showing the previous asset.
            If rs.Tables("TFIXEDULANGA").Rows.Count > 0 Then
                txtKodeAktiva.Text = rs.Tables("TFIXEDULANGA").Rows(0)("KODE").ToString
                txtKet.Text = rs.Tables("TFIXEDULANGA").Rows(0)("KET").ToString
                txtToko.Text = rs.Tables("TFIXEDULANGA").Rows(0)("CABANG").ToString
                txtACCBiaya.Text = rs.Tables("TFIXEDULANGA").Rows(0)("ACC_DB").ToString
                txtBagianBiaya.Text = rs.Tables("TFIXEDULANGA").Rows(0)("BAG_DB").ToString
                txtACCAkum.Text = rs.Tables("TFIXEDULANGA").Rows(0)("ACC_CR").ToString
                txtBagianAkum.Text = rs.Tables("TFIXEDULANGA").Rows(0)("BAG_CR").ToString

                ' The date columns are assigned directly, so a null TGL or TGL_D throws and is
                ' reported by the Catch below.
                dtTgl.DateTime = rs.Tables("TFIXEDULANGA").Rows(0)("TGL")
                txtNilaiPerolehan.Value = CDec(CDbl(rs.Tables("TFIXEDULANGA").Rows(0)("SALDO")))
                txtBulan.Value = CDec(CDbl(rs.Tables("TFIXEDULANGA").Rows(0)("BULAN")))
                dtDari.DateTime = rs.Tables("TFIXEDULANGA").Rows(0)("TGL_D")
                txtNilaiBuku.Value = CDec(CDbl(rs.Tables("TFIXEDULANGA").Rows(0)("NILAI")))
                ' CHK_TUTUP equal to "1" ticks the box. Only then is TGL_TUTUP read, so otherwise
                ' dtTglJual keeps whatever it held before.
                chkTglJual.Checked = IIf(rs.Tables("TFIXEDULANGA").Rows(0)("CHK_TUTUP").ToString = "1", True, False)
                If chkTglJual.Checked Then
                    dtTglJual.DateTime = rs.Tables("TFIXEDULANGA").Rows(0)("TGL_TUTUP")
                End If

                ' Only the Boolean result of the lock check, made with the loaded code and date,
                ' decides whether the label shows.
                If LockTransaksi(8, txtKodeAktiva.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                Call RefreshGrid(txtKodeAktiva.Text)

                ' Edit and delete become available after a load; the other buttons keep their
                ' current state.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            ' An exception here can leave the form partly filled, because fields are set one by
            ' one.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            ' The code is passed as a parameter. The command builder derives insert, update and
            ' delete commands for this adapter from the SELECT.
            daTrading = New MySqlDataAdapter("SELECT * FROM TFIXEDULANGB WHERE KODE=@KODE", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@KODE", If(sKey, ""))
            cbTrading = New MySqlCommandBuilder(daTrading)

            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            ' The grid binds to the new table, so rows in the previous table no longer appear.
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
