<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoLock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.PB = New DevExpress.XtraEditors.ProgressBarControl()
        Me.SuspendLayout()
        Me.lblInfo.Location = New System.Drawing.Point(13, 11)
        Me.PB.Location = New System.Drawing.Point(12, 30)
        Me.PB.Size = New System.Drawing.Size(408, 21)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.PB)
        Me.ClientSize = New System.Drawing.Size(432, 63)
        Me.ControlBox = False
        Me.Name = "frmAutoLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auto Lock"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PB As DevExpress.XtraEditors.ProgressBarControl
End Class
