<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnderConstruction
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.lblInfo.Location = New System.Drawing.Point(12, 20)
        Me.lblInfo.Text = "Menu ini masih dalam pengerjaan (under construction)."
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(233, 55)
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Text = "&OK"
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdOK)
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(320, 92)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUnderConstruction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
End Class
