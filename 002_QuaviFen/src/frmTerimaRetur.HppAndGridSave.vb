' Saves, costs and prints a return-receipt document and loads its detail and serial-number grids.
' All of this goes through the shared connection CN and the form-level sSQL string, with
' txtFaktur.Text as the key in almost every query. The grids are bound to adapter/table pairs
' (daTrading/dtTrading and da2Trading/dt2Trading), and the command builders attached to those
' adapters produce the write commands. Parameterized writes funnel through ExecuteParamSQL, which
' opens CN only when it is closed and closes it again only in that case.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.LookAndFeel
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Data.Filtering
Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs one non-query with the given parameters. Any error is shown in a message box and
    ''' swallowed, so a caller such as HitungHPP carries on to its next statement. bOpened leaves a
    ''' connection the caller already had open in its open state.
    ''' </summary>
    Private Sub ExecuteParamSQL(ByVal sQuery As String, ByVal ParamArray args() As MySqlParameter)
        Dim bOpened As Boolean = False
        Try
            If CN.State <> ConnectionState.Open Then
                CN.Open()
                bOpened = True
            End If
            Using cmd As New MySqlCommand(sQuery, CN)
                cmd.Parameters.AddRange(args)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If bOpened Then CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' When MSYSTEM.HPP_BIAYA is "0", the invoice's discount, shipping, tax and other costs are
    ''' spread evenly over every returned unit; the discount is subtracted from TOTAL and the others
    ''' are added. Any other setting leaves HPP equal to TOTAL.
    ''' </summary>
    Private Sub HitungHPP()
        Try
            ' Seting HPP Bruto
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                Dim dQty As Double = 0
                ' IFNULL makes an invoice with no lines sum to 0 instead of NULL.
                sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TTERIMARETURB WHERE NO_FAKTUR=@NO_FAKTUR"
                Dim dsGet As New DataSet
                Using daGet As New MySqlDataAdapter(sSQL, CN)
                    daGet.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
                    daGet.Fill(dsGet, "TTERIMARETURB")
                End Using
                ' An aggregate without GROUP BY returns one row, so the quantity is read from row
                ' 0.
                If dsGet.Tables("TTERIMARETURB").Rows.Count > 0 Then
                    dQty = dsGet.Tables("TTERIMARETURB").Rows(0).Item("QTY")
                End If

                ' Each cost becomes a per-unit amount over the invoice's total quantity, and
                ' values of zero or below give 0. Example: a discount of 100 over a total quantity
                ' of 4 gives 25 per unit.
                Dim dDisc As Double = IIf(txtDisc.Value > 0, txtDisc.Value / dQty, 0)
                Dim dOngkos As Double = IIf(txtOngkos.Value > 0, txtOngkos.Value / dQty, 0)
                Dim dPpn As Double = IIf(txtPpn.Value > 0, txtPpn.Value / dQty, 0)
                Dim dLain2 As Double = IIf(txtLain2.Value > 0, txtLain2.Value / dQty, 0)

                ' Multiplies each line's QTY by the per-unit amounts. Continuing the example,
                ' lines of qty 3 and 1 get HDISC 75 and 25, which together carry the full 100.
                ' This must run before the HPP update, which reads these columns.
                sSQL = "UPDATE TTERIMARETURB SET HDISC=QTY * @HDISC,HONGKOS=QTY * @HONGKOS,HPPN=QTY * @HPPN,HLAIN2=QTY * @HLAIN2 WHERE NO_FAKTUR=@NO_FAKTUR"
                ExecuteParamSQL(sSQL, New MySqlParameter("@HDISC", dDisc), New MySqlParameter("@HONGKOS", dOngkos), New MySqlParameter("@HPPN", dPpn), New MySqlParameter("@HLAIN2", dLain2), New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))

                ' Seting HPP Netto
                sSQL = "UPDATE TTERIMARETURB SET HPP=TOTAL - HDISC + HONGKOS + HPPN + HLAIN2 WHERE NO_FAKTUR=@NO_FAKTUR"
                ExecuteParamSQL(sSQL, New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
            Else
                ' Seting HPP Netto
                sSQL = "UPDATE TTERIMARETURB SET HPP=TOTAL WHERE NO_FAKTUR=@NO_FAKTUR"
                ' In this branch the HDISC, HONGKOS, HPPN and HLAIN2 columns are not written.
                ExecuteParamSQL(sSQL, New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
            End If
        Catch ex As Exception
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' Keeps the invoice number before the panels change, for the report filter below.
        Dim sFaktur As String = txtFaktur.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim dtUser As New DataTable
        Using daUser As New MySqlDataAdapter("SELECT USER_NAME FROM TTERIMARETURA WHERE NO_FAKTUR=@NO_FAKTUR", CN)
            daUser.SelectCommand.Parameters.AddWithValue("@NO_FAKTUR", txtFaktur.Text)
            daUser.Fill(dtUser)
        End Using
        ' Holds the creator of the document, or an empty string when no header row exists.
        Dim sUserFaktur As String = If(dtUser.Rows.Count > 0, dtUser.Rows(0).Item("USER_NAME").ToString, "")

        ' sNamaField and sValueField pair by index, so name i receives value i as a report
        ' parameter.
        Dim sNamaField As String() = New String(7) {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser joins the first three letters of the creator and of the current user, upper-cased;
        ' "admin" and "kasir" give "ADM/KAS". sKota appends day, month name and year from dtTgl to
        ' the store's city.
        Dim sValueField As String() = New String(7) {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(sUserFaktur, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ' The procedure is called with this invoice before the report is opened.
        ExecuteParamSQL("call sp_createSNTERIMA(@NO_FAKTUR,'N')", New MySqlParameter("@NO_FAKTUR", txtFaktur.Text))
        ' The report is limited to this invoice by a NO_FAKTUR equality criterion built with
        ' CriteriaOperator, and it receives the current bPrint value.
        ShowReportRibbon(Application.StartupPath & "\Report\FTerimaReturStruct.repx", CriteriaOperator.ToString(New BinaryOperator("NO_FAKTUR", sFaktur)), sNamaField, sValueField, "Print Faktur Pembelian", bPrint, True, "", "", Nothing, Nothing, eJTrans.TerimaRetur, txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Reset so the next report call starts with bPrint false.
        bPrint = False
        RefreshData(txtFaktur.Text)


    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus


    End Sub

    ''' <summary>
    ''' Loads the serial-number rows of one detail line, ordered by RECNUM, into GridControl1. Each
    ''' call replaces the adapter, builder and table. The builder lets a later da2Trading.Update
    ''' derive its commands from this SELECT.
    ''' </summary>
    Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try

            da2Trading = New MySqlDataAdapter("SELECT * FROM TTERIMARETURC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM", CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            cb2Trading = New MySqlCommandBuilder(da2Trading)

            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim col As GridColumn = e.Column
        If col.Name = "ROW_NO2" Then
            If e.ListSourceRowIndex >= 0 Then
                ' Numbers data rows from their source index; index 0 shows "1.".
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
            Else
                ' Rows without a source index show the grid's row count instead.
                e.DisplayText = GridView2.RowCount.ToString() + "."
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows the supplier's open payables in the Info Hutang panel with its credit limit and the
    ''' limit left after them, unless MSYSTEM.SHOW_HUTANG_BELI is 1 or documents are being browsed;
    ''' the panel stays hidden when nothing is open.
    ''' </summary>
    Private Sub ShowPopUpHutang()
        Try
            If GetFieldValue("MSYSTEM", "", "SHOW_HUTANG_BELI", "").ToString = "1" OrElse bDariNavigasi Then Exit Sub
            GridControl2.DataSource = GetDataSet("HUTANG", QueryPiutang()).Tables("HUTANG")
            ' IFNULL(MAX(...)) always yields one row, so an unknown supplier reads as a limit of
            ' 0.
            txtLimit.Value = CDec(GetDataSetParam("T", "SELECT IFNULL(MAX(KREDIT_LIMIT),0) FROM MSUPPLIER WHERE KODE=@p0", txtSupp.Text).Tables(0).Rows(0)(0))
            ' Example: a limit of 5,000,000 with SISA 1,200,000 leaves 3,800,000.
            txtSaldoPiutang.Value = txtLimit.Value - CDec(GetDataSet("HUTANG", QueryPiutang(True)).Tables("HUTANG").Rows(0)("SISA"))
            GroupControl2.Visible = GridView3.RowCount > 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the grid's pending line, writes it to TTERIMARETURB through the grid's adapter and
    ''' reloads the grid. True only when the line was committed and written.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            ' CloseEditor pushes the active cell's text into the row. UpdateCurrentRow then
            ' validates and posts it, and it returns False when validation fails, so nothing is
            ' written.
            View.CloseEditor()
            If Not View.UpdateCurrentRow() Then Return False
            Dim cb As New MySqlCommandBuilder(daTrading)
            ' OverwriteChanges keeps only the key in the generated UPDATE's WHERE clause, so this
            ' save overwrites changes made by others instead of raising a concurrency error.
            cb.ConflictOption = ConflictOption.OverwriteChanges
            daTrading.UpdateCommand = cb.GetUpdateCommand
            daTrading.Update(dtTrading)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            ' Finally runs on every exit, including the early False return, so the grid is always
            ' reloaded from the database.
            RefreshGrid(txtFaktur.Text, "")
        End Try
    End Function

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 opens the same prompt as the editor button.
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    ''' <summary>
    ''' Fills the new line with an item that was returned to this supplier and has not all come back
    ''' yet (SISA = returned less received on this supplier's documents), priced at its last purchase
    ''' price, quantity 1, in the user's warehouse (else MSYSTEM.GD3).
    ''' </summary>
    Private Sub PromptBRG()
        ' Acts only on the grid's new-item row.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Return
        ' ShowPrompt runs the text as it is, so the supplier code goes in escaped.
        Dim sSupp As String = SqlEsc(txtSupp.Text)
        ' T1 totals returned quantity per item, tracking and unit, and T2 totals received quantity
        ' per item. Example: 10 returned and 4 received give SISA 6. With no receipts, T2 is NULL
        ' and SISA is the full 10, while rows whose SISA is 0 or less are filtered out.
        sSQL = "SELECT T1.NAMA,T1.PN,T1.TRACKING,(T1.QTY-IFNULL(T2.QTY,0)) AS SISA,T1.HARGA,T1.KODE,T1.KLP,T1.SATUAN FROM(" & vbCrLf
        sSQL &= "SELECT SUM(B.QTY) AS QTY,B.KLP,B.KODE,M.NAMA,M.PN,B.TRACKING,AVG(B.HARGA) AS HARGA,B.SATUAN FROM TRETURBELIA A " & vbCrLf
        sSQL &= "INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MBARANG M ON B.KLP=M.KLP AND B.KODE=M.KODE" & vbCrLf
        sSQL &= "WHERE A.SUPP='" & sSupp & "' GROUP BY B.KLP,B.KODE,M.NAMA,M.PN,B.TRACKING,B.SATUAN) T1" & vbCrLf
        sSQL &= "LEFT JOIN (SELECT SUM(B.QTY) AS QTY,B.KLP,B.KODE FROM TTERIMARETURA A INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL &= "WHERE A.SUPP='" & sSupp & "' GROUP BY B.KLP,B.KODE) T2 ON T1.KLP=T2.KLP AND T1.KODE=T2.KODE" & vbCrLf
        sSQL &= "WHERE (T1.QTY-IFNULL(T2.QTY,0))>0"
        ' A width of 0 hides KODE, KLP and SATUAN. The chosen row lands in sValues in column
        ' order, which is why indices 0, 2, 5, 6 and 7 are used below. A cancelled prompt adds no
        ' row.
        If Not ShowPrompt("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Sisa", "Harga Retur", "Kode", " ", " "},
                          False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 0, 0, 0},
                          New Boolean() {True, False, False, True, True, False, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Return
        ' IFNULL(MAX(...)) returns one row even for a user with no login record.
        Dim sGD As String = GetDataSetParam("T", "SELECT IFNULL(MAX(GD),'') FROM MLOGIN WHERE UID=@p0", sUserName).Tables(0).Rows(0)(0).ToString
        If sGD = "" Then sGD = GetFieldValue("MSYSTEM", "", "GD3", "").ToString
        ' The flag is raised only while the row is being filled in code and is lowered once the
        ' fill is committed.
        bPromptGrid = True
        GridView1.AddNewRow()
        ' HARGA comes from GetHargaBeliTerakhir, not from the prompt's averaged return price.
        ' INPOS is looked up with the key "KLP.KODE", and TOTAL starts at 0 with QTY 1.
        For Each kv As KeyValuePair(Of String, Object) In New Dictionary(Of String, Object) From {
                {"NAMA", sValues(0)}, {"TRACKING", sValues(2)}, {"KODE", sValues(5)}, {"KLP", sValues(6)}, {"SATUAN", sValues(7)},
                {"HARGA", GetHargaBeliTerakhir(sValues(6), sValues(5))}, {"DISC", 0}, {"NILAI_DISC", 0}, {"TOTAL", 0}, {"QTY", 1},
                {"NO_FAKTUR", txtFaktur.Text}, {"GD", sGD}, {"INPOS", GetINPOS(sValues(6) & "." & sValues(5))}, {"POIN", 0}}
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns(kv.Key), kv.Value)
        Next
        ' Commits the filled new row to the grid's data source.
        GridView1.UpdateCurrentRow()
        GridView1.FocusedColumn = GridView1.Columns("NAMA")
        bPromptGrid = False
    End Sub
End Class
