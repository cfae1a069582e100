' Drives the on-screen state of a service-return document made of a header row in TKEMBALISERVICEA
' and detail rows in TKEMBALISERVICEB. It assigns toolbar icons, toggles buttons and editability,
' clears the form, saves the header and reloads it by document number. RefreshData fills the
' header fields and then calls RefreshGrid. RefreshGrid rebuilds the shared daTrading, cbTrading
' and dtTrading objects, binds the grid and recomputes totals through HitungTotal. When no header
' row is found, RefreshData falls back to ClearForm, which itself reloads the grid with an empty
' key.
Imports BELREVEX.CELLULAR
Imports BELREVEX.FUNCTION
Imports BELREVEX.MySQLConnection
Imports BELREVEX.ApplicationHandler
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Partial Public Class frmKembaliService
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Icons are picked by position, 1 through 7, from the main form's shared ToolbarImageList2, so
    ''' reordering that list changes every button's icon.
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
    ''' True gives the browsing state, with add and table enabled and edit, delete and save
    ''' disabled; False inverts all five. Print and exit are left as they are.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' Despite its name, True makes the form editable: fields become writable, lookup buttons
    ''' appear, grid columns allow editing and a new-item row shows at the bottom. Faktur, NamaToko,
    ''' Ppn and Netto stay read-only either way.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.ReadOnly = Not bLocked
        txtSupp.Properties.Buttons.Item(0).Visible = bLocked
        txtTeknisi.Properties.ReadOnly = Not bLocked
        txtTeknisi.Properties.Buttons.Item(0).Visible = bLocked
        txtKet.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        For n As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns.Item(n).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' Each call hides the lock label; RefreshData sets it again from LockTransaksi after
        ' loading a document.
        lblLocked.Visible = False
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtTerm.Value = 0
        txtSupp.Text = ""
        txtTeknisi.Text = ""
        txtKet.Text = ""
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""
        ' An empty key rebinds the grid to the detail rows matching an empty number, and totals
        ' are recomputed from them.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Writes the header; a new document also gets its input time.
    ''' </summary>
    Private Sub SimpanData()
        ' CABANG takes the typed store code only when bAdaToko is set, otherwise sToko. Now in the
        ' lambda is evaluated only when Simpan invokes it, not when this dictionary is built.
        ServiceSQL.Simpan("TKEMBALISERVICEA", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"TERM", txtTerm.Value}, {"SUPP", txtSupp.Text}, {"TEKNISI", txtTeknisi.Text}, {"KET", txtKet.Text},
            {"DISC", txtDisc.Value}, {"ONGKOS", txtOngkos.Value}, {"PPN", txtPpnPersen.Value}, {"NILAI_PPN", txtPpn.Value},
            {"LAIN2", txtLain2.Value}, {"NETTO", txtNetto.Value}},
            Function() New Dictionary(Of String, Object) From {{"TGL_INPUT", Now}})
    End Sub

    Private Sub RefreshData(sKey As String)
        Try
            ' Backslashes and single quotes are escaped so the key sits inside a MySQL string
            ' literal; for example A'1 becomes A''1.
            sSQL = "SELECT * FROM TKEMBALISERVICEA WHERE NO_FAKTUR='" & Replace(Replace(sKey, "\", "\\"), "'", "''") & "'"
            Dim Ds As New DataSet
            Ds = GetDataSet("TKEMBALISERVICEA", sSQL)
            ' Only the first returned row is read; with no row the whole form is cleared instead.
            If Ds.Tables("TKEMBALISERVICEA").Rows.Count > 0 Then
                txtFaktur.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("REF").ToString
                txtToko.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("CABANG").ToString
                ' CDate and CDbl throw on a DBNull column, which lands in the Catch below and
                ' aborts the rest of the load.
                dtTgl.DateTime = CDate(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("TGL"))

                txtTerm.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("TERM"))
                txtSupp.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("SUPP").ToString
                txtTeknisi.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("TEKNISI").ToString
                txtKet.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("KET").ToString
                txtDisc.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("DISC"))
                txtOngkos.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("ONGKOS"))
                txtPpnPersen.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("NETTO"))

                lblCetak.Text = Ds.Tables("TKEMBALISERVICEA").Rows(0).Item("ICETAK").ToString
                ' The lock label shows whatever LockTransaksi returns for this number and date.
                If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If
                ' Details load only after the header number is in txtFaktur, and edit and delete
                ' are enabled just for a found document.
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the header query, this one is parameterized. Each call replaces the shared adapter,
    ''' command builder and table. The builder derives insert, update and delete commands from this
    ''' single-table select.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TKEMBALISERVICEB WHERE NO_FAKTUR=@NO_FAKTUR", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)

            ' HitungTotal runs after binding so totals reflect the rows just loaded; on any
            ' failure the message box is the only outcome.
            grdGrid.DataSource = dtTrading
            HitungTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
