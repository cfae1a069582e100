<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lblUserName = New DevExpress.XtraEditors.LabelControl()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.cmdLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.tglUpdate = New DevExpress.XtraEditors.DateEdit()
        Me.SuspendLayout()
        Me.lblUserName.Location = New System.Drawing.Point(12, 15)
        Me.lblUserName.Text = "User ID"
        Me.txtUserName.Location = New System.Drawing.Point(90, 12)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(200, 20)
        Me.txtUserName.TabIndex = 0
        Me.lblPassword.Location = New System.Drawing.Point(12, 43)
        Me.lblPassword.Text = "Password"
        Me.txtPassword.Location = New System.Drawing.Point(90, 40)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = "*"c
        Me.txtPassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPassword.TabIndex = 1
        Me.cmdLogin.Location = New System.Drawing.Point(134, 72)
        Me.cmdLogin.Name = "cmdLogin"
        Me.cmdLogin.Size = New System.Drawing.Size(75, 25)
        Me.cmdLogin.TabIndex = 2
        Me.cmdLogin.Text = "&Login"
        Me.cmdBatal.Location = New System.Drawing.Point(215, 72)
        Me.cmdBatal.Name = "cmdBatal"
        Me.cmdBatal.Size = New System.Drawing.Size(75, 25)
        Me.cmdBatal.TabIndex = 3
        Me.cmdBatal.Text = "&Batal"
        Me.tglUpdate.Location = New System.Drawing.Point(12, 110)
        Me.tglUpdate.Name = "tglUpdate"
        Me.tglUpdate.Properties.ReadOnly = True
        Me.tglUpdate.Size = New System.Drawing.Size(150, 20)
        Me.tglUpdate.TabStop = False
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.cmdLogin)
        Me.Controls.Add(Me.cmdBatal)
        Me.Controls.Add(Me.tglUpdate)
        Me.AcceptButton = Me.cmdLogin
        Me.CancelButton = Me.cmdBatal
        Me.ClientSize = New System.Drawing.Size(304, 142)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblUserName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPassword As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tglUpdate As DevExpress.XtraEditors.DateEdit
End Class
