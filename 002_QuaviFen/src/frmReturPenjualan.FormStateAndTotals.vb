' Keeps the sales-return form's state in step with the database: setTombol and LockedControl
' switch between browsing and entry, ClearForm and RefreshData empty or fill the header, and
' RefreshGrid loads the detail lines. RefreshData calls RefreshGrid once txtFaktur holds the
' loaded number, and RefreshGrid then reloads the RefreshGridSN grid for the focused line.
' HitungTotal and HitungHPP read detail rows already written under txtFaktur, so they do nothing
' until the header and lines exist. Most queries share the form-level sSQL string and the CN
' connection.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX
Imports BELREVEX.CELLULAR

Partial Public Class frmReturPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shown or hidden in Load, depending on the MSYSTEM setting INFO_IMEI_TRANSAKSI.
    ''' </summary>
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Toolbar buttons take indexes 1 to 7 of frmUtama.ToolbarImageList2, and the three
    ''' SimpleButtons take indexes 0 to 2 of frmUtama.ImageEditForm.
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
    ''' True gives the browsing state, where add and table are on and edit, delete and save are off.
    ''' False gives exactly the reverse.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' True opens the editors for entry and False makes them read-only. Number, name, due-date, PPN
    ''' amount, netto and print-count fields stay read-only either way, because they are filled by
    ''' code.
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

        txtPelanggan.Properties.ReadOnly = Not bLocked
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

        'GRID
        Dim n As Integer
        For n = 0 To GridView1.Columns.Count - 1
            ' Every grid column follows the same switch, so no column stays editable while
            ' browsing.
            GridView1.Columns(n).OptionsColumn.AllowEdit = bLocked
        Next

        If Not bLocked Then
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
        Else
            GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        End If

        ' Always hidden here. RefreshData shows it again afterwards when the loaded invoice is
        ' locked.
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
        dtTgl.Text = ""
        dtTgl2.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtSalesman.Text = ""
        txtNamaSalesman.Text = ""
        txtKet.Text = ""
        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""

        ' Reloads the grid with an empty invoice number, which also drops the focused-line
        ' RefreshGridSN grid to an empty key.
        RefreshGrid("")
    End Sub

    ''' <summary>
    ''' Fills the header from TRETURJUALA by invoice number, or clears the form when no row matches.
    ''' A failing read or a conversion error, such as a null date, is only shown in a message box.
    ''' </summary>
    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TRETURJUALA WHERE NO_FAKTUR=@p0"
            Dim rs As New DataSet
            rs = GetDataSetParam("TRETURJUALA", sSQL, If(sKey, ""))

            If rs.Tables("TRETURJUALA").Rows.Count > 0 Then
                txtFaktur.Text = rs.Tables("TRETURJUALA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = rs.Tables("TRETURJUALA").Rows(0).Item("REF").ToString
                txtToko.Text = rs.Tables("TRETURJUALA").Rows(0).Item("CABANG").ToString
                dtTgl.DateTime = rs.Tables("TRETURJUALA").Rows(0).Item("TGL")
                dtTgl2.DateTime = rs.Tables("TRETURJUALA").Rows(0).Item("TGL2")
                txtTerm.Value = CInt(rs.Tables("TRETURJUALA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = rs.Tables("TRETURJUALA").Rows(0).Item("JTGL")
                txtPelanggan.Text = rs.Tables("TRETURJUALA").Rows(0).Item("PELANGGAN").ToString
                txtSalesman.Text = rs.Tables("TRETURJUALA").Rows(0).Item("SALESMAN").ToString
                txtKet.Text = rs.Tables("TRETURJUALA").Rows(0).Item("KET").ToString
                txtPpnPersen.Value = CDbl(rs.Tables("TRETURJUALA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(rs.Tables("TRETURJUALA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(rs.Tables("TRETURJUALA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(rs.Tables("TRETURJUALA").Rows(0).Item("NETTO"))

                lblCetak.Text = rs.Tables("TRETURJUALA").Rows(0).Item("ICETAK").ToString

                ' The outcome of LockTransaksi decides whether the invoice is marked as locked on
                ' screen.
                If LockTransaksi(4, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                RefreshGrid(txtFaktur.Text)

                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                GetAttributToko(rs.Tables("TRETURJUALA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the warehouse lookup for the grid, leaving out warehouses whose TIPE is '1'. A null
    ''' TIPE counts as '0' and is kept.
    ''' </summary>
    Private Sub SetLookUpGD()
        Try
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' The user name is upper-cased before comparing, so ADMINISTRATOR in any letter case
            ' sees every warehouse.
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        ' With single-branch data and MLOGIN_GD set to "0", a user without a
                        ' GD='SG' login row sees only the warehouses listed for them in MLOGIN_GD.
                        If GetDataSetParam("MLOGIN_GD", "SELECT 1 FROM MLOGIN_GD WHERE GD='SG' AND UID=@p0 LIMIT 1", If(sUserName, "")).Tables("MLOGIN_GD").Rows.Count = 0 Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID=@uid)"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        ' The base query ends with a space, so each appended condition stays a
                        ' separate SQL token.
                        sSQL = sSQL & "AND CABANG=@toko "
                    End If
                End If
            End If

            Dim bs As BindingSource
            Dim rs As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)
            ' Both parameters are always added. Only the ones named in the final query take part
            ' in the filter.
            da.SelectCommand.Parameters.AddWithValue("@uid", If(sUserName, ""))
            da.SelectCommand.Parameters.AddWithValue("@toko", If(sToko, ""))

            da.Fill(rs, "GD")
            bs = New BindingSource(rs, "GD")

            repLookGD.Columns.Clear()
            repLookGD.DataSource = bs
            ' The grid stores and displays the warehouse code itself. The name column appears only
            ' in the popup.
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"

            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New LookUpColumnInfo("GD", 52, "Gud."))
                .Add(New LookUpColumnInfo("NAMA", 350, "Nama"))
            End With

            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves txtNetto unchanged until the header row exists. Netto is the sum of line TOTALs plus
    ''' the current PPN and other-cost fields. With lines of 100000 and 50000, PPN 15000 and other
    ''' costs 5000, netto becomes 170000.
    ''' </summary>
    Public Sub HitungTotal()
        If GetDataSetParam("TRETURJUALA", "SELECT 1 FROM TRETURJUALA WHERE NO_FAKTUR=@p0 LIMIT 1", txtFaktur.Text).Tables("TRETURJUALA").Rows.Count = 0 Then
            Exit Sub
        End If
        Dim rs As New DataSet
        ' IFNULL turns an invoice without lines into a total of 0 rather than null.
        rs = GetDataSetParam("TRETURJUALB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURJUALB WHERE NO_FAKTUR=@p0", txtFaktur.Text)
        Dim dblTotal As Double = CDbl(rs.Tables("TRETURJUALB").Rows(0).Item("TOTAL"))
        txtNetto.Value = dblTotal + (txtPpn.Value + txtLain2.Value)
    End Sub

    Private Sub HitungHPP()
        Try
            ' Returns when the invoice has no detail lines yet.
            If GetDataSetParam("TRETURJUALB", "SELECT 1 FROM TRETURJUALB WHERE NO_FAKTUR=@p0 LIMIT 1", txtFaktur.Text).Tables("TRETURJUALB").Rows.Count = 0 Then
                Exit Sub
            End If

            ' With HPP_BIAYA "0", PPN and other costs are spread per unit across every line. With
            ' any other value, HPP equals the line TOTAL.
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                Dim dblQTy As Double = 0
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURJUALB WHERE NO_FAKTUR=@p0"
                Dim rs As New DataSet
                rs = GetDataSetParam("TRETURJUALB", sSQL, txtFaktur.Text)
                If rs.Tables("TRETURJUALB").Rows.Count > 0 Then
                    dblQTy = rs.Tables("TRETURJUALB").Rows(0).Item("QTY")
                End If
                ' For lines with quantities 2 and 3, the total quantity is 5. A PPN of 10000 gives
                ' 2000 per unit, so the quantity-2 line gets HPPN 4000.
                Dim dblbPpn As Double = IIf(txtPpn.Value > 0, (CDbl(txtPpn.Value) / dblQTy), 0)
                Dim dblbLain2 As Double = IIf(txtLain2.Value > 0, (CDbl(txtLain2.Value) / dblQTy), 0)
                sSQL = "UPDATE TRETURJUALB SET HPPN=QTY * @p0,HLAIN2=QTY * @p1 WHERE NO_FAKTUR=@p2"
                ExecuteSQLParam(sSQL, dblbPpn, dblbLain2, txtFaktur.Text)
                ' Has to run after the HPPN and HLAIN2 update, because it reads those columns. A
                ' line TOTAL of 50000 with HPPN 4000 and HLAIN2 0 gives HPP 46000.
                sSQL = "UPDATE TRETURJUALB SET HPP=TOTAL - (HPPN + HLAIN2) WHERE NO_FAKTUR=@p0"
                ExecuteSQLParam(sSQL, txtFaktur.Text)
            Else
                sSQL = "UPDATE TRETURJUALB SET HPP=TOTAL WHERE NO_FAKTUR=@p0"
                ExecuteSQLParam(sSQL, txtFaktur.Text)
            End If
        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' sSearch is placed between the invoice filter and ORDER BY, so it must be empty or a complete
    ''' condition that starts with AND.
    ''' </summary>
    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            daTrading = New MySqlDataAdapter("SELECT * FROM TRETURJUALB WHERE NO_FAKTUR=@faktur " & sSearch & " ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@faktur", If(sKey, ""))
            ' The command builder derives write commands from the select, so edits to dtTrading
            ' can be saved through daTrading.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            ' Puts the focus back on the row kept in iLastRow after the reload.
            GridView1.FocusedRowHandle = CInt(iLastRow)

            Try
                ' When no row is focused, the RECNUM lookup gives nothing and ToString throws. The
                ' inner catch then loads RefreshGridSN with an empty key.
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
