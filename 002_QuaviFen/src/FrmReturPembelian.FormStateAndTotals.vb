' Manages the header fields, line grid and serial-number grid of one purchase-return document,
' reading the header from TRETURBELIA, its lines from TRETURBELIB and each line's serials from
' TRETURBELIC. RefreshData fills the header by NO_FAKTUR and then calls RefreshGrid, which rebinds
' the line grid and chains into RefreshGridSN for the focused line. ClearForm resets every field
' and reloads the grid with an empty key. LockedControl and setTombol switch the form between
' viewing and editing. HitungTotal and HitungHPP recompute totals and cost columns from saved line
' data, and both exit early when no matching row exists for txtFaktur.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.ComponentModel

Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Grid bound by RefreshGridSN to the serial numbers of the currently focused line.
    ''' </summary>
    Public WithEvents GridControl1 As DevExpress.XtraGrid.GridControl

    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2 : cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2 : cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2 : cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2 : cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2 : cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2 : cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2 : cmdKeluar.ImageIndex = 7

        SimpleButton10.ImageList = frmUtama.ImageEditForm : SimpleButton10.ImageIndex = 0
        SimpleButton11.ImageList = frmUtama.ImageEditForm : SimpleButton11.ImageIndex = 1
        SimpleButton12.ImageList = frmUtama.ImageEditForm : SimpleButton12.ImageIndex = 2
    End Sub

    ''' <summary>
    ''' True enables cmdTambah and cmdTabel and disables cmdUbah, cmdHapus and cmdSimpan; False does
    ''' the reverse, so the two groups are never enabled together.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdTabel.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdSimpan.Enabled = Not bCheck
    End Sub

    ''' <summary>
    ''' Passing True opens the user-entered fields and grid cells for editing; txtFaktur, names, due
    ''' date, PPN amount and netto stay read-only in both modes because the code fills them.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtFaktur.Properties.ReadOnly = True
        txtRef.Properties.ReadOnly = Not bLocked

        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Enabled = bLocked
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

        ' Every grid column follows the same mode; a per-column editable state would be
        ' overwritten on each call.
        For intcount As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(intcount).OptionsColumn.AllowEdit = bLocked
        Next

        ' The blank new-row line at the bottom of the grid is shown only while editing, so rows
        ' cannot be added in view mode.
        If bLocked Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
        End If
        ' The locked label is always hidden here; RefreshData shows it again after loading a
        ' document.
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
        txtSupp.Text = ""
        txtNamaSupp.Text = ""
        txtKet.Text = ""

        txtPpnPersen.Value = 0
        txtPpn.Value = 0
        txtLain2.Value = 0
        txtNetto.Value = 0
        lblCetak.Text = ""

        ' An empty key matches no NO_FAKTUR, so the line grid is emptied rather than left showing
        ' the previous document.
        RefreshGrid("")
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            sSQL = "SELECT * FROM TRETURBELIA WHERE NO_FAKTUR=@NO_FAKTUR"
            Dim ds As New DataSet

            Dim daHeader As New MySqlDataAdapter(sSQL, CN)
            daHeader.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)
            daHeader.Fill(ds, "TRETURBELIA")
            ' When no header matches sKey, the form is cleared instead of keeping stale values.
            If ds.Tables("TRETURBELIA").Rows.Count > 0 Then
                txtFaktur.Text = ds.Tables("TRETURBELIA").Rows(0).Item("NO_FAKTUR").ToString
                txtRef.Text = ds.Tables("TRETURBELIA").Rows(0).Item("REF").ToString

                txtToko.Text = ds.Tables("TRETURBELIA").Rows(0).Item("CABANG").ToString

                dtTgl.DateTime = ds.Tables("TRETURBELIA").Rows(0).Item("TGL")
                dtTgl2.DateTime = ds.Tables("TRETURBELIA").Rows(0).Item("TGL2")
                txtTerm.Value = CInt(ds.Tables("TRETURBELIA").Rows(0).Item("TERM"))
                dtJTGL.DateTime = ds.Tables("TRETURBELIA").Rows(0).Item("JTGL")
                txtSupp.Text = ds.Tables("TRETURBELIA").Rows(0).Item("SUPP").ToString
                txtKet.Text = ds.Tables("TRETURBELIA").Rows(0).Item("KET").ToString

                txtPpnPersen.Value = CDbl(ds.Tables("TRETURBELIA").Rows(0).Item("PPN"))
                txtPpn.Value = CDbl(ds.Tables("TRETURBELIA").Rows(0).Item("NILAI_PPN"))
                txtLain2.Value = CDbl(ds.Tables("TRETURBELIA").Rows(0).Item("LAIN2"))
                txtNetto.Value = CDbl(ds.Tables("TRETURBELIA").Rows(0).Item("NETTO"))
                lblCetak.Text = ds.Tables("TRETURBELIA").Rows(0).Item("ICETAK").ToString

                ' Only the label's visibility depends on this check; LockTransaksi's result does
                ' not change which controls are editable.
                If LockTransaksi(3, txtFaktur.Text, dtTgl.DateTime, False, True) Then
                    lblLocked.Visible = True
                Else
                    lblLocked.Visible = False
                End If

                ' Lines load after the header so that txtFaktur already holds the key that
                ' RefreshGrid and the serial grid depend on.
                RefreshGrid(txtFaktur.Text)
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True

                GetAttributToko(ds.Tables("TRETURBELIA").Rows(0).Item("CABANG").ToString)
            Else
                ClearForm()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub SetLookUpGD()
        Try
            ' The trailing space lets the optional filters below be appended directly, each
            ' starting with AND.
            sSQL = "SELECT KODE AS GD,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            ' ADMINISTRATOR sees every warehouse; other users are filtered either by their login
            ' warehouses (single-branch setup) or by the current branch (multi-branch without
            ' bAdaToko).
            If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If CStr(GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "")).ToString = "0" Then
                        ' A row with GD='SG' for the user in MLOGIN_GD skips the restriction, so
                        ' that user sees all warehouses.
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & MySqlHelper.EscapeString(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID=@UID)"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = sSQL & "AND CABANG=@CABANG "
                    End If
                End If
            End If

            Dim bs As BindingSource
            Dim ds As New DataSet
            Dim da As New MySqlDataAdapter(sSQL, CN)
            ' Both parameters are always added, even when the chosen SQL references one or neither
            ' of them.
            da.SelectCommand.Parameters.AddWithValue("@UID", sUserName)
            da.SelectCommand.Parameters.AddWithValue("@CABANG", sToko)
            da.Fill(ds, "GD")

            bs = New BindingSource(ds, "GD")

            repLookGD.Columns.Clear()
            repLookGD.DataSource = bs
            ' Display and value are both the code column, so a grid cell stores and shows the
            ' warehouse code, and typed input autocompletes against it.
            repLookGD.DisplayMember = "GD"
            repLookGD.ValueMember = "GD"
            repLookGD.PopupWidth = 450
            With repLookGD.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GD", 52, "Gud."))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Nama"))
            End With
            repLookGD.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            repLookGD.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub HitungTotal()
        ' Nothing is recalculated until the header row for this number exists in the database.
        If Not bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then Exit Sub

        Dim ds As New DataSet
        Dim daTotal As New MySqlDataAdapter("SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TRETURBELIB WHERE NO_FAKTUR=@NO_FAKTUR", CN)
        daTotal.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
        daTotal.Fill(ds, "TRETURBELIB")
        Dim cTotal As Double = CDbl(ds.Tables("TRETURBELIB").Rows(0).Item("TOTAL"))

        txtNetto.Value = cTotal + (txtPpn.Value + txtLain2.Value)
    End Sub

    Private Sub HitungHPP()
        Try
            If Not bValidFieldValue("TRETURBELIB", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then Exit Sub

            ' When HPP_BIAYA is "0", PPN and other costs are spread over the return's total
            ' quantity and subtracted from each line's TOTAL; otherwise HPP equals TOTAL.
            If CStr(GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "")).ToString = "0" Then
                Dim iQty As Double = 0
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TRETURBELIB WHERE NO_FAKTUR=@NO_FAKTUR"
                Dim tmp As New DataSet
                Dim daQty As New MySqlDataAdapter(sSQL, CN)
                daQty.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
                daQty.Fill(tmp, "TRETURBELIB")
                If tmp.Tables("TRETURBELIB").Rows.Count > 0 Then
                    iQty = CDbl(tmp.Tables("TRETURBELIB").Rows(0).Item("QTY"))
                End If
                ' Per-unit shares, e.g. PPN 1000 over a summed QTY of 4 gives 250; a zero quantity
                ' or amount yields 0, so HPP then equals TOTAL.
                Dim HPPPPN As Double = IIf(txtPpn.Value > 0 AndAlso iQty <> 0, txtPpn.Value / iQty, 0)
                Dim HPPLAIN2 As Double = IIf(txtLain2.Value > 0 AndAlso iQty <> 0, txtLain2.Value / iQty, 0)

                ' Invariant-culture formatting keeps a period as the decimal separator in the SQL
                ' whatever the machine locale is; a line with QTY 2 then gets HPPN 500.
                sSQL = "UPDATE TRETURBELIB SET HPPN=QTY * " & HPPPPN.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    ",HLAIN2=QTY * " & HPPLAIN2.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                    " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)

                ' This must run after the previous update because it reads the HPPN and HLAIN2
                ' just written, e.g. TOTAL 20000 − (500 + 0) = 19500.
                sSQL = "UPDATE TRETURBELIB SET HPP=TOTAL - (HPPN + HLAIN2) WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            Else
                sSQL = "UPDATE TRETURBELIB SET HPP=TOTAL WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'"
                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Sub RefreshGrid(ByVal sKey As String, Optional ByVal sSearch As String = "")
        Try
            ' sSearch is inserted verbatim between the NO_FAKTUR filter and ORDER BY, so callers
            ' must pass a fragment beginning with AND, or an empty string.
            daTrading = New MySqlDataAdapter("SELECT * FROM TRETURBELIB " & _
                                  "WHERE NO_FAKTUR=@NO_FAKTUR " & _
                                  sSearch & " " & _
                                  "ORDER BY RECNUM", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", sKey)

            ' A new adapter, command builder and table replace the shared ones on every refresh;
            ' the builder derives insert, update and delete commands from this SELECT for the same
            ' adapter.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable

            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading

            ' Focus is restored to the row index kept in iLastRow, so the serial grid follows the
            ' same position after a reload.
            GridView1.FocusedRowHandle = iLastRow
            ' If no row is focused, the cell value is Nothing and ToString throws; the fallback
            ' loads the serial grid with an empty key, leaving it empty.
            Try
                RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
            Catch ex As Exception
                RefreshGridSN("")
            End Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the serial numbers of one return line, keyed by that line's RECNUM, into GridControl1.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            ' Serials are keyed by the line's RECNUM, not by NO_FAKTUR, so the grid shows only one
            ' line's serials at a time.
            da2Trading = New MySqlDataAdapter("SELECT * FROM TRETURBELIC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            ' As with the line grid, the builder is rebuilt with each new adapter so its generated
            ' commands match the current query.
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
