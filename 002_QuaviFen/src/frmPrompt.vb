' A lookup dialog that lists records in a grid and lets the user search them and pick a row, with
' the grid chosen by the transaction kind in Prompts.eJenisTrans. On load it sizes or maximizes
' the window and shows the one grid that fits the transaction kind. It then calls RefreshGrid and
' sets each GridView1 column's caption, width and visibility from the Prompts arrays, adding the
' visible captions to cboCari as search fields. prompt copies the focused GridView1 row into
' sValues by column position. Escape and F4 are handled on the form, and txtCari takes focus on
' load and whenever the form is activated.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmPrompt
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These fields hold grids 7 to 10 with their views and columns; Load makes each of those grids
    ''' the only visible one for particular transaction kinds, so each grid here is referenced in a
    ''' Select Case branch there.
    ''' </summary>
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl7 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl8 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn51 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl9 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView10 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn50 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn52 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn54 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn55 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn56 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn57 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControl10 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView11 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn59 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn58 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn62 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn63 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn60 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn61 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' Load looks up the columns HARGA, NILAI_DISC and TOTAL by name in this view for refund kinds,
    ''' so those column names must exist in it.
    ''' </summary>
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' This panel is hidden only for Master transactions, which is why Load shrinks the form to 550
    ''' instead of 590 in that case.
    ''' </summary>
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

#Region "Events"

    ''' <summary>
    ''' Activated fires each time the form regains focus, so typing goes straight to the search box
    ''' again, for example after returning from the form opened with F4.
    ''' </summary>
    Private Sub frmPrompt_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.txtCari.Focus()
    End Sub

    ''' <summary>
    ''' Each cell of the focused GridView1 row is copied into sValues at the same position as its
    ''' column, hidden columns included, so sValues needs at least as many slots as GridView1 has
    ''' columns.
    ''' </summary>
    Private Sub prompt()
        Dim i As Integer = 0
        For Each col As GridColumn In GridView1.Columns
            Dim v As Object = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns(i))
            ' Database nulls become String.Empty, so readers of sValues get "" for an empty cell
            ' instead of the error CStr would raise on DBNull.
            sValues(i) = If(IsDBNull(v), String.Empty, CStr(v))
            i += 1
        Next
    End Sub

    Private Sub frmPrompt_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape clicks SimpleButton2 in code, so the key runs exactly what that button's Click
        ' handler does.
        If e.KeyCode = Keys.Escape Then
            Me.SimpleButton2.PerformClick()
        ElseIf e.KeyCode = Keys.F3 Then
            Exit Sub
        ElseIf e.KeyCode = Keys.F4 Then
            showMasterForm()
        End If

    End Sub

#End Region

    Private Sub frmPrompt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the stored value "0" for TAMPILAN_PROMPT maximizes the form; any other value,
        ' including the empty default, keeps the normal window size set below.
        If GetFieldValue("MSYSTEM", "", "TAMPILAN_PROMPT", String.Empty).ToString = "0" Then Me.WindowState = Windows.Forms.FormWindowState.Maximized 'full screen

        ' Master hides PanelControl3 and uses height 550, and every other kind shows the panel
        ' with height 590, 40 pixels more.
        If Prompts.eJenisTrans = ModuleProject.eJTrans.Master Then
            PanelControl3.Visible = False
            Me.Height = 550
        Else
            PanelControl3.Visible = True
            Me.Height = 590
        End If

        ' Each listed branch makes exactly one of the ten grids visible, for example
        ' RefundPembelian shows only GridControl4. The Master branch changes nothing, so the
        ' designer's visibility settings stand. Any kind not named here, including newly added
        ' ones, falls to Case Else and gets GridControl2.
        Select Case Prompts.eJenisTrans
            Case ModuleProject.eJTrans.Master
            Case ModuleProject.eJTrans.Pembayaran, ModuleProject.eJTrans.NotaDebet, ModuleProject.eJTrans.Penerimaan, ModuleProject.eJTrans.NotaKredit
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = True
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.RefundPembelian, ModuleProject.eJTrans.RefundPenjualan
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = True
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.PenjualanRetail
                GridControl1.Visible = True
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.PengembalianService
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = True
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.FormService
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = True
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.GantiRetur2, ModuleProject.eJTrans.TerimaRetur2
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = True
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.PotongNota1, ModuleProject.eJTrans.PotongNota2, ModuleProject.eJTrans.TerimaUang, ModuleProject.eJTrans.GantiUang
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = True
                GridControl9.Visible = False
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.Logistik
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = True
                GridControl10.Visible = False
            Case ModuleProject.eJTrans.Bundle
                GridControl1.Visible = False
                GridControl2.Visible = False
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = True
            Case Else
                GridControl1.Visible = False
                GridControl2.Visible = True
                GridControl3.Visible = False
                GridControl4.Visible = False
                GridControl5.Visible = False
                GridControl6.Visible = False
                GridControl7.Visible = False
                GridControl8.Visible = False
                GridControl9.Visible = False
                GridControl10.Visible = False
        End Select
        ' This second selection only adjusts GridView3 columns; refund kinds hide price, discount
        ' and total, while NotaDebet, Penerimaan and all other kinds leave them as they are.
        Select Case Prompts.eJenisTrans
            Case ModuleProject.eJTrans.NotaDebet, ModuleProject.eJTrans.Penerimaan
                ' do nothing
            Case ModuleProject.eJTrans.RefundPenjualan, ModuleProject.eJTrans.RefundPembelian
                GridView3.Columns("HARGA").Visible = False
                GridView3.Columns("NILAI_DISC").Visible = False
                GridView3.Columns("TOTAL").Visible = False
        End Select

        ' The data load runs before the loop below, which sets up whatever columns GridView1 has
        ' at this point.
        RefreshGrid("")
        cboCari.Properties.Items.Clear()
        ' Prompts.sHeader, iWidth and bVisible are read by column position, so each must have at
        ' least GridView1.Columns.Count entries. AllowFocus is turned off for every column, so no
        ' single cell of the grid can take focus.
        For i As Integer = 0 To GridView1.Columns.Count - 1
            GridView1.Columns(i).OptionsColumn.AllowFocus = False
            GridView1.Columns(i).Caption = Prompts.sHeader(i).ToString
            GridView1.Columns(i).Width = Prompts.iWidth(i)
            GridView1.Columns(i).Visible = Prompts.bVisible(i)

            ' Only visible columns with a non-blank header become search choices, so a combo index
            ' can differ from a column index. With columns A visible, B hidden and C visible, the
            ' combo holds A at index 0 and C at index 1.
            If Prompts.bVisible(i) Then
                If Not Prompts.sHeader(i).ToString.Trim = "" Then cboCari.Properties.Items.Add(Prompts.sHeader(i).ToString)
            End If

            ' The check compares the .NET type name, so Double columns show two decimals with
            ' grouping (1234.5 as 1,234.50) and Int32 columns show whole numbers with grouping
            ' (1234 as 1,234). Both get right-aligned headers to sit over the numbers. Other
            ' numeric types such as Decimal or Int64 keep the grid's default format.
            If GridView1.Columns(i).ColumnType.Name = "Double" Then
                GridView1.Columns(i).AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                GridView1.Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                GridView1.Columns(i).DisplayFormat.FormatString = "#,#0.00"
            ElseIf GridView1.Columns(i).ColumnType.Name = "Int32" Then
                GridView1.Columns(i).AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                GridView1.Columns(i).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                GridView1.Columns(i).DisplayFormat.FormatString = "#,#0"
            End If
        Next
        ' The first search field is selected by default, which relies on the loop above having
        ' added at least one visible, captioned column.
        cboCari.SelectedIndex = 0
        Me.txtCari.Focus()
    End Sub

End Class
