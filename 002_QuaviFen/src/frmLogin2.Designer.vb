<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.panelLogin = New DevExpress.XtraEditors.PanelControl()
        Me.panelLicense = New DevExpress.XtraEditors.PanelControl()
        Me.panelDatabase = New DevExpress.XtraEditors.PanelControl()
        Me.txtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.cmdLogin = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdServer = New DevExpress.XtraEditors.SimpleButton()
        Me.txtServer = New DevExpress.XtraEditors.TextEdit()
        Me.txtPort = New DevExpress.XtraEditors.TextEdit()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.txtPass = New DevExpress.XtraEditors.TextEdit()
        Me.txtDatabase = New DevExpress.XtraEditors.TextEdit()
        Me.cmdSimpanDB = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        AddFields(Me.panelLogin, {"User ID", "Password"}, {Me.txtUserName, Me.txtPassword})
        Me.txtPassword.Properties.PasswordChar = "*"c
        Me.cmdLogin.Location = New System.Drawing.Point(188, 75)
        Me.cmdLogin.Text = "&Login"
        Me.cmdBatal.Location = New System.Drawing.Point(269, 75)
        Me.cmdBatal.Text = "&Batal"
        Me.cmdServer.Location = New System.Drawing.Point(12, 75)
        Me.cmdServer.Text = "&Server"
        For Each cmd As DevExpress.XtraEditors.SimpleButton In {Me.cmdLogin, Me.cmdBatal, Me.cmdServer}
            cmd.Size = New System.Drawing.Size(75, 25)
            Me.panelLogin.Controls.Add(cmd)
        Next
        AddFields(Me.panelDatabase, {"Server", "Port", "User", "Password", "Database"}, {Me.txtServer, Me.txtPort, Me.txtUser, Me.txtPass, Me.txtDatabase})
        Me.txtPass.Properties.PasswordChar = "*"c
        Me.cmdSimpanDB.Location = New System.Drawing.Point(269, 155)
        Me.cmdSimpanDB.Size = New System.Drawing.Size(75, 25)
        Me.cmdSimpanDB.Text = "&Simpan"
        Me.panelDatabase.Controls.Add(Me.cmdSimpanDB)
        For Each pnl As DevExpress.XtraEditors.PanelControl In New DevExpress.XtraEditors.PanelControl() {Me.panelLogin, Me.panelLicense, Me.panelDatabase}
            pnl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Controls.Add(pnl)
        Next
        Me.panelLicense.Visible = False
        Me.panelDatabase.Visible = False
        Me.AcceptButton = Me.cmdLogin
        Me.CancelButton = Me.cmdBatal
        Me.ClientSize = New System.Drawing.Size(360, 192)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>One labelled editor a row on a panel.</summary>
    Private Sub AddFields(ByVal pnl As DevExpress.XtraEditors.PanelControl, ByVal sLabels As String(), ByVal txts As DevExpress.XtraEditors.TextEdit())
        For i As Integer = 0 To txts.Length - 1
            Dim lbl As New DevExpress.XtraEditors.LabelControl()
            lbl.Location = New System.Drawing.Point(12, 15 + i * 28)
            lbl.Text = sLabels(i)
            txts(i).Location = New System.Drawing.Point(90, 12 + i * 28)
            txts(i).Size = New System.Drawing.Size(254, 20)
            pnl.Controls.Add(lbl)
            pnl.Controls.Add(txts(i))
        Next
    End Sub

    Friend WithEvents panelLogin As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelLicense As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelDatabase As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdServer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPass As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDatabase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdSimpanDB As DevExpress.XtraEditors.SimpleButton
End Class
