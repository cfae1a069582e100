<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportRibbon
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.PrintControl1 = New DevExpress.XtraPrinting.Control.PrintControl()
        Me.RibbonControl1 = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.SuspendLayout()
        Me.PrintControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PrintControl1.Name = "PrintControl1"
        Me.BarButtonItem1.Caption = "Print"
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.RibbonControl1.Items.Add(Me.BarButtonItem1)
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.Toolbar.ItemLinks.Add(Me.BarButtonItem1)
        Me.Controls.Add(Me.PrintControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.KeyPreview = True
        Me.Name = "frmReportRibbon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents PrintControl1 As DevExpress.XtraPrinting.Control.PrintControl
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
End Class
