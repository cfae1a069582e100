' Loads, shows and recalculates a return transaction whose header is in TRETURJUAL2A and whose
' lines are in TRETURJUAL2B, both keyed by NO_FAKTUR. setTombol and LockedControl switch the
' buttons and fields between browse and edit modes. RefreshData fills the header and then calls
' RefreshGrid and GetAttributToko for the lines and the branch, and ClearForm empties the form.
' HitungTotal and HitungHPP use the current txtFaktur.Text, txtPpn and txtLain2, so those must
' hold current values first. Each query is built in the shared sSQL field.
Imports System.Data.DataRowCollection
Imports System.Data.SqlClient
Imports BELREVEX.CELLULAR
Imports BELREVEX.CELLULAR.FUNC
Imports BELREVEX.CELLULAR.FUNCSISTEM
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString before it is placed between single quotes in
    ''' SQL text. Nothing becomes an empty string, so EscapeString never gets a null.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    ''' <summary>
    ''' Icons are picked by position in the main form's shared image lists, so reordering those
    ''' lists changes the icons here.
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
    ''' True is browse mode, with add and table list on and change, delete and save off. False is
    ''' the reverse, for an open record.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
  
    End Sub

    ''' <summary>
    ''' True opens the editable header fields and the grid for input, and False makes them
    ''' read-only. Number, store name, due date, tax amount and net total stay read-only in both
    ''' modes.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked
        ' Outside edit mode the branch field is disabled as well as read-only.
        txtToko.Properties.ReadOnly = Not bLocked : txtToko.Enabled = bLocked
        txtNamaToko.Properties.ReadOnly = True
        dtTgl.Properties.ReadOnly = Not bLocked
        dtTgl2.Properties.ReadOnly = Not bLocked
        txtTerm.Properties.ReadOnly = Not bLocked
        dtJTGL.Properties.ReadOnly = True
        txtPelanggan.Properties.ReadOnly = Not bLocked
        ' Hiding the lookup button stops a customer from being picked while the form is locked.
        txtPelanggan.Properties.Buttons(0).Visible = bLocked
        txtNamaPelanggan.Properties.ReadOnly = True
        txtSalesman.Properties.ReadOnly = Not bLocked
        txtSalesman.Properties.Buttons(0).Visible = bLocked
        txtNamaSalesman.Properties.ReadOnly = True
        txtKet.Properties.ReadOnly = Not bLocked
        txtPpnPersen.Properties.ReadOnly = Not bLocked
        txtPpn.Properties.ReadOnly = True
        txtLain2.Properties.ReadOnly = Not bLocked
        txtNetto.Properties.ReadOnly = True
        For I As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(I).OptionsColumn.AllowEdit = bLocked
        Next

        ' The grid's new-item row lets lines be added only in edit mode.
        If bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        End If
        ' The locked label is hidden here. RefreshData shows it again when LockTransaksi reports
        ' the record as locked.
        lblLocked.Visible = False
        lblCetak.Properties.ReadOnly = True
        txtSearch.Properties.ReadOnly = Not bLocked
        PictureEdit1.Properties.ReadOnly = Not bLocked
        PictureEdit2.Properties.ReadOnly = Not bLocked
    End Sub

    Private Sub ClearForm()
        txtFaktur.Text = ""
        txtRef.Text = ""
        txtNamaToko.Text = ""
        txtToko.Text = ""
        dtTgl.Text = "" : dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0 : txtNetto.Value = 0
        lblCetak.Text = ""
        ' The grid is reloaded with empty keys so that it matches the blank header.
        RefreshGrid("", "")
    End Sub

    ''' <summary>
    ''' Loads the header whose NO_FAKTUR equals sKey, and clears the form when no row matches.
    ''' CDate, CInt and CDbl throw on DBNull columns. Any exception is shown in a message box, and
    ''' fields already filled stay as they are.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TRETURJUAL2A WHERE NO_FAKTUR='" & EscapeSqlValue(sKey) & "'"
            Dim RsData As New DataSet
            RsData = GetDataSet("TRETURJUAL2A", sSQL)
            With RsData.Tables("TRETURJUAL2A")
                If .Rows.Count > 0 Then
                    txtFaktur.Text = .Rows(0).Item("NO_FAKTUR").ToString
                    txtRef.Text = .Rows(0).Item("REF").ToString
                    txtToko.Text = .Rows(0).Item("CABANG").ToString
                    dtTgl.DateTime = CDate(.Rows(0).Item("TGL"))
                    dtTgl2.DateTime = CDate(.Rows(0).Item("TGL2"))
                    txtTerm.Value = CInt(.Rows(0).Item("TERM"))
                    dtJTGL.DateTime = CDate(.Rows(0).Item("JTGL"))
                    txtPelanggan.Text = .Rows(0).Item("PELANGGAN").ToString
                    txtSalesman.Text = .Rows(0).Item("SALESMAN").ToString
                    txtKet.Text = .Rows(0).Item("KET").ToString
                    txtPpnPersen.Value = CDbl(.Rows(0).Item("PPN"))
                    txtPpn.Value = CDbl(.Rows(0).Item("NILAI_PPN"))
                    txtLain2.Value = CDbl(.Rows(0).Item("LAIN2"))
                    txtNetto.Value = CDbl(.Rows(0).Item("NETTO"))
                    lblCetak.Text = .Rows(0).Item("ICETAK").ToString
                    ' LockTransaksi is called with type 4, the number and the date, and a True
                    ' result shows the locked label.
                    If LockTransaksi(4, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                        lblLocked.Visible = True
                    Else
                        lblLocked.Visible = False
                    End If
                    ' The grid is refreshed from the loaded number, and change and delete are
                    ' enabled because a record is now shown.
                    RefreshGrid(txtFaktur.Text, "")
                    cmdUbah.Enabled = True
                    cmdHapus.Enabled = True
                    GetAttributToko(.Rows(0).Item("CABANG").ToString)
                Else
                    ClearForm()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the warehouse lookup for the grid, leaving out warehouses whose TIPE is '1' (NULL
    ''' counts as '0'). For users other than ADMINISTRATOR, single-branch mode limits the list to
    ''' the user's own MLOGIN_GD warehouses when the MLOGIN_GD setting is '0' and the user has no
    ''' 'SG' entry. Multi-branch mode without bAdaToko limits the list to the sToko branch.
    ''' </summary>
    Private Sub SetLookUpGD()
        Dim RsLook As BindingSource
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not (bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlValue(sUserName) & "'")) Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSqlValue(sUserName) & "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = sSQL & "AND CABANG='" & EscapeSqlValue(sToko) & "' "
                    End If
                End If
            End If
            Dim RsData As New DataSet
            Dim DAdapt As New MySqlDataAdapter(sSQL, CN)
            DAdapt.Fill(RsData, "GD")
            RsLook = New BindingSource(RsData, "GD")
            ' Columns are cleared before they are added, so repeated calls do not duplicate them.
            ' Both display and value use the code GD.
            repLookGD.Columns.Clear()
            repLookGD.DataSource = RsLook
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New Controls.LookUpColumnInfo("GD", 52, "Gud."))
                .Add(New Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the net total to the sum of line TOTAL for the current number, minus LAIN2, plus the
    ''' tax amount. With no lines the net total is 0. Example: totals of 500,000, LAIN2 of 20,000
    ''' and tax of 48,000 give 528,000.
    ''' </summary>
    Sub HitungTotal()
        Dim RsData As DataSet
        sSQL = "SELECT IFNULL(SUM(total),0) AS totaldata FROM TRETURJUAL2B WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
        RsData = GetDataSet("TRETURJUAL2B", sSQL)
        If RsData.Tables("TRETURJUAL2B").Rows.Count > 0 Then
            Dim dblTotal As Double
            dblTotal = RsData.Tables("TRETURJUAL2B").Rows(0).Item("totaldata")
            ' SUM with IFNULL returns a row even when there are no lines, so this existence check
            ' is what tells a real zero total apart from no lines at all.
            Dim bValid As Boolean = bValidFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'")
            If bValid Then
                txtNetto.Value = (dblTotal - txtLain2.Value + txtPpn.Value)
            Else
                txtNetto.Value = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the per-line cost HPP on the current number's lines, and returns at once when there
    ''' are none. When the HPP_BIAYA setting is '0', the tax amount and LAIN2 are spread over the
    ''' lines by quantity and subtracted from each line total. Otherwise HPP equals the line total.
    ''' </summary>
    Private Sub HitungHPP()
        Try
            If Not bValidFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'") Then Return
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                Dim dblQTY As Double = 0
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURJUAL2B WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
                Dim RsData As New DataSet
                RsData = GetDataSet("TRETURJUAL2B", sSQL)
                If RsData.Tables("TRETURJUAL2B").Rows.Count > 0 Then
                    dblQTY = RsData.Tables("TRETURJUAL2B").Rows(0).Item("QTY")
                End If
                ' Per-unit share: tax of 30,000 over a total quantity of 10 gives 3,000 per unit,
                ' so a 4-unit line gets HPPN 12,000.
                Dim dblPPN As Double = IIf(txtPpn.Value > 0, txtPpn.Value / dblQTY, 0)
                Dim dblLain2 As Double = IIf(txtLain2.Value > 0, txtLain2.Value / dblQTY, 0)
                ' InvariantCulture makes the decimal separator a dot in the SQL, whatever the
                ' user's locale.
                sSQL = "UPDATE TRETURJUAL2B SET HPPN=QTY * " & dblPPN.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HLAIN2=QTY * " & dblLain2.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
                ' Must run after the previous update because it reads the HPPN and HLAIN2 just
                ' written. Example: TOTAL 100,000, HPPN 12,000 and HLAIN2 2,000 give HPP 86,000.
                sSQL = "UPDATE TRETURJUAL2B SET HPP=TOTAL - (HPPN + HLAIN2) WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            Else
                ' With the setting not '0', tax and other charges are not deducted, so the cost is
                ' the full line total.
                sSQL = "UPDATE TRETURJUAL2B SET HPP=TOTAL WHERE NO_FAKTUR='" & EscapeSqlValue(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

End Class
