<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportRibbon2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lstReport = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        Me.lstReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstReport.Name = "lstReport"
        Me.Controls.Add(Me.lstReport)
        Me.ClientSize = New System.Drawing.Size(360, 480)
        Me.Name = "frmReportRibbon2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstReport As System.Windows.Forms.ListBox
End Class
