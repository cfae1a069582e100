' Loads, clears and saves a service-return document whose header lives in TPENGEMBALIANSERVICEA
' and whose lines live in TPENGEMBALIANSERVICEB, both keyed by NO_FAKTUR. RefreshData fills the
' editors from the header row, sets the lock label and then calls RefreshGrid to bind the lines.
' If no header row is found, it falls back to ClearForm, which also calls RefreshGrid, with an
' empty key. setTombol and LockedControl switch the toolbar and editors between browsing and
' editing. daTrading, cbTrading and dtTrading are shared fields holding the grid's adapter,
' command builder and table.
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Partial Public Class frmPengembalianService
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
    End Sub

    ''' <summary>
    ''' True gives the idle state, where only adding and listing are offered; False offers edit,
    ''' delete and save, and the two sets are never enabled together.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True opens the editors for input; the invoice number, store name, PPN amount and netto stay
    ''' read-only in both states.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked

        txtToko.Properties.ReadOnly = Not bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        txtPelanggan.Properties.ReadOnly = Not bLocked
        ' The lookup buttons are visible only while the fields are editable.
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtUser.Properties.ReadOnly = Not bLocked
        txtUser.Properties.Buttons(0).Visible = bLocked
        txtKet.Properties.ReadOnly = Not bLocked

        txtDiscPersen.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtOngkos.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        ' Every grid column follows the same flag, and in edit mode a new-item row at the bottom
        ' lets lines be added.
        For n As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(n).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        ' The lock label is always hidden here, and RefreshData sets it again after loading a
        ' document.
        lblLocked.Visible = False
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = ""
        txtPelanggan.Text = ""
        txtUser.Text = ""
        txtKet.Text = ""
        txtDiscPersen.Value = 0
        txtDisc.Value = 0
        txtOngkos.Value = 0
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""

        ' An empty key keeps the grid bound to the detail table's columns, showing only rows whose
        ' NO_FAKTUR is empty.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Writes the header; a new document also gets its input time.
    ''' </summary>
    Private Sub SimpanData()
        ' CABANG takes the store textbox only when bAdaToko is set, otherwise sToko; the date is
        ' saved from dtTgl.DateTime, not from its text.
        ServiceSQL.Simpan("TPENGEMBALIANSERVICEA", "NO_FAKTUR", txtFaktur.Text, New Dictionary(Of String, Object) From {
            {"CABANG", If(bAdaToko, txtToko.Text, sToko)}, {"REF", txtRef.Text}, {"TGL", dtTgl.DateTime},
            {"PELANGGAN", txtPelanggan.Text}, {"USER_SERAH", txtUser.Text}, {"KET", txtKet.Text},
            {"DISC", txtDisc.Value}, {"ONGKOS", txtOngkos.Value}, {"PPN", txtPpnPersen.Value}, {"NILAI_PPN", txtPpn.Value},
            {"LAIN2", txtLain2.Value}, {"NETTO", txtNetto.Value}},
            Function() New Dictionary(Of String, Object) From {{"TGL_INPUT", Now}})
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' A Nothing key becomes an empty string, which normally matches no row, so the form is
            ' cleared instead.
            sSQL = "SELECT * FROM TPENGEMBALIANSERVICEA WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim myData As New DataSet
            myData = GetDataSet("TPENGEMBALIANSERVICEA", sSQL)
            If myData.Tables("TPENGEMBALIANSERVICEA").Rows.Count > 0 Then
                txtFaktur.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("NO_FAKTUR").ToString
                txtRef.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("REF").ToString
                txtToko.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("CABANG").ToString
                ' A NULL in TGL or in any numeric column makes CDate or CDbl throw; the Catch only
                ' shows the message, so fields already filled keep their new values.
                dtTgl.DateTime = CDate(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("TGL"))
                txtPelanggan.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("PELANGGAN").ToString
                txtUser.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("USER_SERAH").ToString
                txtKet.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("KET").ToString
                txtDisc.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("DISC"))
                txtOngkos.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("ONGKOS"))
                txtPpnPersen.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("PPN"))
                txtPpn.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("NILAI_PPN"))
                txtLain2.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("LAIN2"))
                txtNetto.Value = CDbl(myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("NETTO"))
                lblCetak.Text = myData.Tables("TPENGEMBALIANSERVICEA").Rows(0)("ICETAK").ToString
                ' The label shows when LockTransaksi reports this document locked for its date.
                If LockTransaksi(8, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' Lines are reloaded only after the header is in place, using the invoice number
                ' read back from the row.
                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
            Else
                ClearForm()
                cmdUbah.Enabled = False
                cmdHapus.Enabled = False
                lblLocked.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String)
        Try
            ' A new adapter and table are built on each call, so unsaved grid edits from an
            ' earlier load are discarded.
            daTrading = New MySqlDataAdapter("SELECT * FROM TPENGEMBALIANSERVICEB WHERE NO_FAKTUR=@NO_FAKTUR", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", If(sKey, ""))
            ' The command builder derives insert, update and delete commands from SELECT *, so the
            ' same adapter can later write grid changes back to TPENGEMBALIANSERVICEB.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
        Catch ex As Exception
            ' If Fill fails, the grid keeps its previous data source, while dtTrading already
            ' points to the new, empty table.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
