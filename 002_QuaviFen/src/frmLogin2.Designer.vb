<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.panelLogin = New DevExpress.XtraEditors.PanelControl()
        Me.panelLicense = New DevExpress.XtraEditors.PanelControl()
        Me.panelDatabase = New DevExpress.XtraEditors.PanelControl()
        Me.txtServer = New DevExpress.XtraEditors.TextEdit()
        Me.txtPort = New DevExpress.XtraEditors.TextEdit()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.txtPass = New DevExpress.XtraEditors.TextEdit()
        Me.txtDatabase = New DevExpress.XtraEditors.TextEdit()
        Me.SuspendLayout()
        Dim txts As DevExpress.XtraEditors.TextEdit() = {Me.txtServer, Me.txtPort, Me.txtUser, Me.txtPass, Me.txtDatabase}
        For i As Integer = 0 To txts.Length - 1
            txts(i).Location = New System.Drawing.Point(12, 12 + i * 28)
            txts(i).Size = New System.Drawing.Size(220, 20)
            Me.panelDatabase.Controls.Add(txts(i))
        Next
        Me.txtPass.Properties.PasswordChar = "*"c
        For Each pnl As DevExpress.XtraEditors.PanelControl In New DevExpress.XtraEditors.PanelControl() {Me.panelLogin, Me.panelLicense, Me.panelDatabase}
            pnl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Controls.Add(pnl)
        Next
        Me.panelLicense.Visible = False
        Me.panelDatabase.Visible = False
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Name = "frmLogin2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelLogin As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelLicense As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelDatabase As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPass As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDatabase As DevExpress.XtraEditors.TextEdit
End Class
