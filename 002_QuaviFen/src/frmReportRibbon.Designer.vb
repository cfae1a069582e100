<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportRibbon
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.PrintControl1 = New DevExpress.XtraPrinting.Control.PrintControl()
        Me.SuspendLayout()
        Me.PrintControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintControl1.Name = "PrintControl1"
        Me.Controls.Add(Me.PrintControl1)
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.Name = "frmReportRibbon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PrintControl1 As DevExpress.XtraPrinting.Control.PrintControl
End Class
