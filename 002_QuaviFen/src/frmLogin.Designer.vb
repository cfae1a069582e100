<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.tglUpdate = New DevExpress.XtraEditors.DateEdit()
        Me.SuspendLayout()
        Me.tglUpdate.Location = New System.Drawing.Point(12, 12)
        Me.tglUpdate.Name = "tglUpdate"
        Me.tglUpdate.Properties.ReadOnly = True
        Me.tglUpdate.Size = New System.Drawing.Size(150, 20)
        Me.Controls.Add(Me.tglUpdate)
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tglUpdate As DevExpress.XtraEditors.DateEdit
End Class
