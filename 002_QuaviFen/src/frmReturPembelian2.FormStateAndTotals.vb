' Loads, clears, locks and recalculates records kept in a header table, TRETURBELI2A, and a lines
' table, TRETURBELI2B, over a MySQL connection. RefreshData reads one header by NO_FAKTUR into the
' editors and then calls RefreshGrid. RefreshGrid binds the matching lines to grdGrid through the
' shared daTrading, cbTrading and dtTrading fields, then refreshes the second grid through
' RefreshGridSN for the focused line. HitungTotal and HitungHPP both work from txtFaktur.Text, and
' HitungHPP reads the txtPpn value that HitungTotal last wrote. setTombol and LockedControl switch
' the toolbar and editors between browsing and editing.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmReturPembelian2
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Takes every toolbar image from frmUtama's shared image lists, so changing an index here only
    ''' changes which picture a button shows.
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
    ''' bCheck True enables cmdTambah and cmdTabel and disables cmdUbah, cmdHapus and cmdSimpan;
    ''' False flips all five, so the two groups are never enabled together.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' bLocked True makes the form editable, since most editors get ReadOnly = Not bLocked. Fields
    ''' filled by code, such as txtPpn, txtNetto and dtJTGL, stay read-only in both states.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        txtToko.Properties.ReadOnly = Not bLocked : txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        txtSupp.Properties.ReadOnly = Not bLocked : txtSupp.Properties.Buttons(0).Visible = bLocked
        txtNamaSupp.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked

        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True

        Dim i As Integer
        For i = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowEdit = bLocked
        Next

        ' The grid offers a new-item row at the bottom only while editable, so no lines can be
        ' added in browse mode.
        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        End If
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True
        txtSearch.Properties.ReadOnly = Not bLocked : PictureEdit1.Properties.ReadOnly = Not bLocked : PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub
    ''' <summary>
    ''' Resets every header editor and the numeric totals to zero, then reloads both grids with an
    ''' empty key so no rows from the previous record remain bound.
    ''' </summary>
    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = "" : txtNamaToko.Text = "" : txtToko.Text = ""
        dtTgl.Text = "" : dtTgl2.Text = "" : txtTerm.Value = 0 : dtJTGL.Text = ""
        txtSupp.Text = "" : txtNamaSupp.Text = "" : txtKet.Text = ""

        txtPpnPersen.Value = 0 : txtPpn.Value = 0 : txtLain2.Value = 0 : txtNetto.Value = 0 : lblCetak.Text = ""

        RefreshGrid("")
        RefreshGridSN("")
    End Sub
    ''' <summary>
    ''' Fills the editors from the first row matching sKey. A key with no match clears the whole
    ''' form instead, and any exception is shown in a message box rather than raised.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TRETURBELI2A WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"
            Dim DS As DataSet = New DataSet
            DS = GetDataSet("TRETURBELI2A", sSQL)
            If DS.Tables("TRETURBELI2A").Rows.Count > 0 Then
                txtFaktur.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("REF").ToString
                txtToko.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = DS.Tables("TRETURBELI2A").Rows(0).Item("TGL")
                dtTgl2.DateTime = DS.Tables("TRETURBELI2A").Rows(0).Item("TGL2")
                txtTerm.Value = CInt(DS.Tables("TRETURBELI2A").Rows(0).Item("TERM"))
                dtJTGL.DateTime = DS.Tables("TRETURBELI2A").Rows(0).Item("JTGL")
                txtSupp.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("SUPP").ToString
                txtKet.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("KET").ToString
                txtPpnPersen.Value = CDbl(DS.Tables("TRETURBELI2A").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(DS.Tables("TRETURBELI2A").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(DS.Tables("TRETURBELI2A").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(DS.Tables("TRETURBELI2A").Rows(0).Item("NETTO"))
                lblCetak.Text = DS.Tables("TRETURBELI2A").Rows(0).Item("ICETAK").ToString
                ' lblLocked is shown only when LockTransaksi returns True for this number and
                ' date. LockedControl always hides it again.
                If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, False, True) = True Then
                    lblLocked.Visible = True
                Else : lblLocked.Visible = False
                End If

                'Karena Locked dimatikan, maka Tombol Ubah dan Hapus harus diaktifkan kembali
                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True : cmdHapus.Enabled = True
                ' GetAttributToko runs last, with the CABANG value from the loaded row rather than
                ' from the editor.
                GetAttributToko(DS.Tables("TRETURBELI2A").Rows(0).Item("CABANG").ToString)
            Else : ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
    'Combo Dan Lookup
    Private Sub SetLookUpGD()
        Try
            ' The base query ends with a space, so each appended condition can begin directly with
            ' AND.
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' Only non-ADMINISTRATOR users are filtered. In single-branch mode with MLOGIN_GD set
            ' to "0", a user without a GD='SG' row in MLOGIN_GD sees only the codes listed for
            ' them. In multi-branch mode, when bAdaToko is False, the list is limited to the sToko
            ' branch.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") = False Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "')"
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL &= "AND CABANG='" & MySqlHelper.EscapeString(If(sToko, "")) & "' "
                    End If
                End If
            End If
            Dim DS As New DataSet
            Dim DA As New MySqlDataAdapter(sSQL, CN)
            DA.Fill(DS, "GD")
            Dim BS As New BindingSource(DS, "GD")
            ' The columns are cleared before being added again, so repeated calls do not stack
            ' duplicate lookup columns.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = BS
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            Dim col As LookUpColumnInfoCollection = repLookGD.Columns
            col.Add(New LookUpColumnInfo("GD", 52, "Gud."))
            col.Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sums TOTAL over the lines of the current number, then queries the lines again only to learn
    ''' whether any exist.
    ''' </summary>
    Public Sub HitungTotal()
        Dim DS As DataSet
        Dim Total As Double
        Dim bCariAh As Boolean

        sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURBELI2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
        DS = New DataSet
        DS = GetDataSet("TRETURBELI2B", sSQL)
        If DS.Tables("TRETURBELI2B").Rows.Count > 0 Then
            Total = DS.Tables("TRETURBELI2B").Rows(0).Item("TOTAL")
        End If
        DS.Clear()

        sSQL = "SELECT * FROM TRETURBELI2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
        DS = New DataSet
        DS = GetDataSet("TRETURBELI2B", sSQL)
        ' VAT and net are recomputed when lines exist; with no lines VAT is zero and net is the
        ' other costs alone.
        If DS.Tables("TRETURBELI2B").Rows.Count > 0 Then

            Dim nPPN As Double
            ' Example: line total 1000 with txtPpnPersen 10 gives nPPN 100; with txtLain2 50,
            ' txtNetto becomes 1000 + 100 + 50 = 1150.
            nPPN = Total * txtPpnPersen.Value / 100

            txtPpn.Value = nPPN
            txtNetto.Value = Total + txtPpn.Value + txtLain2.Value
        Else
            txtPpn.Value = 0
            txtNetto.Value = txtLain2.Value
        End If

    End Sub
    ''' <summary>
    ''' Does nothing when the current number has no lines. Otherwise the MSYSTEM setting HPP_BIAYA
    ''' decides the split: when it is "0", txtPpn and txtLain2 are spread over the summed quantity;
    ''' any other value sets HPP to TOTAL.
    ''' </summary>
    Private Sub HitungHPP()
        Try
            If bValidFieldValue("TRETURBELI2B", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") = False Then Exit Sub
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                Dim DS As DataSet
                Dim nQTY As Double = 0
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURBELI2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                DS = New DataSet
                DS = GetDataSet("TRETURBELI2B", sSQL)
                If DS.Tables("TRETURBELI2B").Rows.Count > 0 Then
                    nQTY = DS.Tables("TRETURBELI2B").Rows(0).Item("QTY")
                End If

                Dim HPPN, HLAIN2 As Double
                ' Per-unit shares. Example: txtPpn 100, txtLain2 50 and summed QTY 10 give HPPN 10
                ' and HLAIN2 5.
                HPPN = IIf(txtPpn.Value > 0, txtPpn.Value / nQTY, 0)
                HLAIN2 = IIf(txtLain2.Value > 0, txtLain2.Value / nQTY, 0)

                ' Invariant-culture formatting keeps a dot as the decimal separator in the SQL
                ' text under any regional setting.
                sSQL = "UPDATE TRETURBELI2B SET HPPN=QTY * " & HPPN.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HLAIN2=QTY * " & HLAIN2.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                ' Must run after the update above, because it reads the HPPN and HLAIN2 just
                ' stored. For a line with QTY 4 and TOTAL 400 from the example, HPPN is 40, HLAIN2
                ' is 20 and HPP becomes 340.
                sSQL = "UPDATE TRETURBELI2B SET HPP=TOTAL - (HPPN + HLAIN2) WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE TRETURBELI2B SET HPP=TOTAL WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            End If
        Catch Ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' sSearch is pasted as-is between the key condition and ORDER BY, so it has to start with a
    ''' connector such as AND.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TRETURBELI2B WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(If(sKey, "")) & "' " & sSearch & " ORDER BY RECNUM", CN)
            ' The command builder derives insert, update and delete commands for daTrading from
            ' its SELECT, so changes made to dtTrading can later be written back through the same
            ' adapter.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' iLastRow restores the previously focused row after the reload.
            GridView1.FocusedRowHandle = iLastRow

            ' With no focused row, GetRowCellValue gives Nothing and ToString throws. The inner
            ' catch then reloads the second grid with an empty key, so the outer error message is
            ' not shown.
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch Ex As Exception
                RefreshGridSN("")
            End Try
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub
End Class
