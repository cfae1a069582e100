''' <summary>
''' Shows a chart whose source settings are held in the public fields, which the caller fills before
''' any redraw. Each view button passes one DevExpress view type to RefreshData. RefreshData hands
''' every field, that view type and the state of BarCheckItem1 to ShowChart in a single call. On
''' load the header label is set from a system table value joined with sToko, and the ribbon is
''' minimized each time the form is activated.
''' </summary>
Public Class frmChart
    ''' <summary>
    ''' Only RefreshData reads these fields, passing them unchanged to ShowChart, so a change to any
    ''' of them takes effect on the next button press.
    ''' </summary>
    Public sFormTitle As String
    Public sJudul() As String
    Public sJudulAxisX As String
    Public sJudulAxisY As String
    Public sTable As String
    Public sStatement As String
    Public sNamaField() As String
    Public sField(,) As String

    Private Sub frmChart_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Runs on every activation, not just the first, so the ribbon collapses again whenever the
        ' form regains focus.
        RibbonControl.Minimized = True
    End Sub

    Private Sub frmChart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form the same way BarButtonItem2 does.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmChart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caption is the looked-up value, then " - ", then sToko; for example, value A with
        ' sToko B gives "A - B".
        lblNamaPerusahaan.Caption = BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString & " - " & sToko
    End Sub

    ''' <summary>
    ''' Called with no view type, this draws a Bar chart. The check item is read at call time, so
    ''' every view switch keeps its current setting.
    ''' </summary>
    Private Sub RefreshData(Optional sView As DevExpress.XtraCharts.ViewType = DevExpress.XtraCharts.ViewType.Bar)
        ShowChart(sFormTitle, sJudul, sJudulAxisX, sJudulAxisY, sTable, sStatement, sNamaField, sField, sView, BarCheckItem1.Checked)
    End Sub
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        CC.ShowPrintPreview()
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Close()
    End Sub
    Private Sub BarButtonItem8_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Area)
    End Sub

    Private Sub BarButtonItem9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Area3D)
    End Sub
    Private Sub BarButtonItem6_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Bar)
    End Sub

    Private Sub BarButtonItem7_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Bar3D)
    End Sub
    Private Sub BarButtonItem10_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Doughnut)
    End Sub

    Private Sub BarButtonItem11_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Doughnut3D)
    End Sub
    Private Sub BarButtonItem12_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Line)
    End Sub
    Private Sub BarButtonItem13_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        Call RefreshData(DevExpress.XtraCharts.ViewType.Line3D)
    End Sub
    Private Sub BarCheckItem1_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarCheckItem1.CheckedChanged
        ' Redraws with dumView instead of a fixed view type, so the toggle applies to whatever
        ' view that value holds.
        Call RefreshData(dumView)
    End Sub
End Class
