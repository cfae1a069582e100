Imports System.Data.OleDb
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Partial Public Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub aSetLookUpBarang()
        Try
            ' Barcode-tracked items in the configured warehouse are combined with individually
            ' tracked IMEI units into one lookup table. UNION ALL matches columns by position, so
            ' both branches must keep the order SN, NAMA, TIPE, HARGA, BUKTI, KLP, KODE, STOCK.
            sSQL = "SELECT TBA.NAMA,MKLPBARANG.NAMA AS MERK,TBA.SN,TBA.TIPE,TBA.HARGA,TBA.BUKTI,TBA.KLP,TBA.KODE,TBA.STOCK FROM (" & vbCrLf
            ' The warehouse code comes from the MSYSTEM field GD9 and is escaped because it is
            ' concatenated into the SQL. Items with an empty barcode are excluded.
            sSQL = sSQL & "SELECT A.BARCODE AS SN,A.NAMA,'Barcode' AS TIPE,A.HJUAL AS HARGA,'-' AS BUKTI,A.KLP,A.KODE,B.STOCK AS STOCK FROM MBARANG A INNER JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE B.GD='" & MySqlHelper.EscapeString(GetFieldValue("MSYSTEM", "", "GD9", "").ToString) & "' AND A.BARCODE<>'' AND A.TRACKING='2'" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            ' Each STATUS_SN row is one unit, so its stock is fixed at 1. Barcode rows have no
            ' document and use '-' as BUKTI instead.
            sSQL = sSQL & "SELECT A.SN AS SN,B.NAMA,'Imei' AS TIPE,A.HARGA,A.BUKTI,A.KLP,A.KODE,1 AS STOCK FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.MK='M') TBA " & vbCrLf
            ' This is an inner join, so any row whose KLP has no MKLPBARANG entry drops out of the
            ' lookup.
            sSQL = sSQL & "INNER JOIN MKLPBARANG ON TBA.KLP=MKLPBARANG.KODE " & vbCrLf
            Dim dsLookUp As New DataSet
            Dim adapter As MySqlDataAdapter
            Dim bSource As BindingSource
            adapter = New MySqlDataAdapter(sSQL, CN)
            adapter.Fill(dsLookUp, "SN")
            bSource = New BindingSource(dsLookUp, "SN")
        Catch ex As Exception
            ' Errors are only shown to the user and are not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SetIconToolbar()

    End Sub
   
    ''' <summary>
    ''' Passing True enables only Tambah. Passing False enables every other button and disables
    ''' Tambah.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)        
        cmdTambah.Enabled = bCheck
        cmdUbah.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        cmdPrint.Enabled = Not bCheck
        cmdBayar.Enabled = Not bCheck
    End Sub
    ''' <summary>
    ''' Passing True makes both item grids editable, adds the new-item row at the bottom, and
    ''' enables item edit and delete. Passing False locks all of them.
    ''' </summary>
    Public Sub LockedControl(ByVal bLocked As Boolean)
        Dim iNo As Integer
        ' Both views are indexed with GridView1's column count, so GridView2 must have at least
        ' that many columns.
        For iNo = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(iNo).OptionsColumn.AllowEdit = bLocked
            GridView2.Columns(iNo).OptionsColumn.AllowEdit = bLocked
        Next

        If bLocked = False Then
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None
            cmdDeleteBarang.Enabled = False
            cmdEditBarang.Enabled = False
        Else
            GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
            cmdDeleteBarang.Enabled = True
            cmdEditBarang.Enabled = True
        End If

    End Sub
    Private Sub LockedHeader(ByVal bLocked As Boolean)
       
    End Sub
    Public Sub ClearForm()
        lblInvoice.Text = ""
        lblTgl.Text = ""
        lblStatus.Text = ""
        ' The total is reset to a fixed "0.00" rather than a formatted zero.
        lblTotal.Text = "0.00"
        lblPelanggan.Text = ""
        lblTipe.Text = ""
        RefreshGrid()
    End Sub
    Public Sub RefreshData(ByVal sKey As String)
        Try
            ' A Nothing key is turned into an empty string before escaping.
            sSQL = "SELECT * FROM TPOS2A WHERE INV='" & MySqlHelper.EscapeString(If(sKey, "")) & "'"

            Dim dsData As New DataSet
            dsData = GetDataSet("TPOS2A", sSQL)

            If dsData.Tables("TPOS2A").Rows.Count > 0 Then
                lblInvoice.Text = dsData.Tables("TPOS2A").Rows(0).Item("INV").ToString
                ' A DBNull date makes CDate throw, which lands in the Catch. The labels set before
                ' that point keep their new values.
                lblTgl.Text = CDate(dsData.Tables("TPOS2A").Rows(0).Item("TGL")).ToString("dd/MM/yyyy HH:mm")

                lblStatus.Text = dsData.Tables("TPOS2A").Rows(0).Item("STATUS").ToString
                ' The print count gets an "x" suffix, so an ICETAK of 2 shows as "2x".
                lblCetak.Text = dsData.Tables("TPOS2A").Rows(0).Item("ICETAK").ToString & "x"
                lblPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(dsData.Tables("TPOS2A").Rows(0).Item("PELANGGAN").ToString) & "'", "NAMA", "").ToString
                ' Retail and member invoices share grdGrid, and only wholesale uses grdGrid2. Any
                ' other TIPE leaves the label and grid visibility from the previously shown
                ' invoice.
                Select Case dsData.Tables("TPOS2A").Rows(0).Item("TIPE").ToString
                    Case "1"
                        lblTipe.Text = "1.RETAIL"
                        grdGrid.Visible = True
                        grdGrid2.Visible = False
                    Case "2"
                        lblTipe.Text = "2.GROSIR"
                        grdGrid.Visible = False
                        grdGrid2.Visible = True
                    Case "3"
                        lblTipe.Text = "3.MEMBER"
                        grdGrid.Visible = True
                        grdGrid2.Visible = False
                End Select
                RefreshGrid()
                ' A loaded invoice always opens with item editing locked.
                LockedControl(False)
                GetAttributToko("00")
            Else
                ' An unknown invoice number clears the form instead of keeping the previous
                ' invoice.
                ClearForm()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the lines of the invoice in lblInvoice into both grids (grdGrid for retail and member,
    ''' grdGrid2 for wholesale) and shows their summed TOTAL in lblTotal.
    ''' </summary>
    Public Sub RefreshGrid()
        Try
            daRetail = New MySqlDataAdapter("SELECT * FROM TPOS2B WHERE INV=@INV ORDER BY RECNUM", CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@INV", lblInvoice.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail

            daRetail2 = New MySqlDataAdapter(daRetail.SelectCommand.Clone())
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            grdGrid2.DataSource = dtRetail2

            Dim oTotal As Object = dtRetail.Compute("SUM(TOTAL)", "")
            lblTotal.Text = CDbl(If(IsDBNull(oTotal), 0, oTotal)).ToString("#,##0.00")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a sale from frmPOS2Tambah: a new invoice of type iTipe (1 retail, 2 wholesale,
    ''' 3 member) for the customer and salesman given is stored with status INPUT, shown, and
    ''' opened for its lines.
    ''' </summary>
    Public Sub Tambah(ByVal sPelanggan As String, ByVal sSalesman As String, ByVal iTipe As Integer)
        Dim sInv As String = GetAutoNumber(eJTrans.POS2, Now, "").ToString
        ExecuteSQLParam("INSERT INTO TPOS2A(INV,TGL,PELANGGAN,SALESMAN,TIPE,STATUS,USER_NAME) VALUES(@p0,@p1,@p2,@p3,@p4,'INPUT',@p5)",
                        sInv, Now, sPelanggan, sSalesman, iTipe.ToString, sUserName)
        RefreshData(sInv)
        setTombol(False)
        LockedControl(True)
    End Sub

    ''' <summary>
    ''' Removes the focused line of the grid shown from the sale being entered, after a
    ''' confirmation, and recounts that item's stock; goods without serials get their cost
    ''' consumption reversed as frmPOS does.
    ''' </summary>
    Private Sub DeleteBarang()
        If cmdTambah.Enabled Then Exit Sub
        Dim view As GridView = If(grdGrid2.Visible, GridView2, GridView1)
        If view.RowCount < 1 OrElse view.IsNewItemRow(view.FocusedRowHandle) Then Exit Sub
        If MsgBox("Apakah anda yakin ingin menghapus barang " & view.GetRowCellValue(view.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        Dim sKLP As String = view.GetRowCellValue(view.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = view.GetRowCellValue(view.FocusedRowHandle, "KODE").ToString
        ExecuteSQLParam("DELETE FROM TPOS2B WHERE RECNUM=@p0", view.GetRowCellValue(view.FocusedRowHandle, "RECNUM"))
        If view.GetRowCellValue(view.FocusedRowHandle, "TRACKING").ToString = "2" Then ProsesHPP_T2Edit(CDbl(view.GetRowCellValue(view.FocusedRowHandle, "QTY")), sKLP, sKode)
        ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, sKLP, sKode)
        RefreshGrid()
    End Sub
End Class
