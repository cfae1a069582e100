Imports System.IO

''' <summary>
''' The report layouts of the program (the Report folder beside it), from the main menu's report
''' design item: a double click or Enter previews the chosen layout through ShowReportRibbon.
''' </summary>
Public Class frmReportRibbon2

    Private Sub frmReportRibbon2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstReport.Items.Clear()
        Dim sFolder As String = Path.Combine(Application.StartupPath, "Report")
        If Not Directory.Exists(sFolder) Then Exit Sub
        For Each sFile As String In Directory.GetFiles(sFolder, "*.repx").OrderBy(Function(f) f)
            lstReport.Items.Add(Path.GetFileName(sFile))
        Next
    End Sub

    Private Sub ShowLayout()
        If lstReport.SelectedItem Is Nothing Then Exit Sub
        ShowReportRibbon(Application.StartupPath & "\Report\" & lstReport.SelectedItem.ToString, "", New String() {}, New String() {}, lstReport.SelectedItem.ToString, False)
    End Sub

    Private Sub lstReport_DoubleClick(sender As Object, e As EventArgs) Handles lstReport.DoubleClick
        ShowLayout()
    End Sub

    Private Sub lstReport_KeyDown(sender As Object, e As KeyEventArgs) Handles lstReport.KeyDown
        If e.KeyCode = Keys.Enter Then ShowLayout()
    End Sub
End Class
