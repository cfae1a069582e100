<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConnectDB
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.txtServer = New DevExpress.XtraEditors.TextEdit()
        Me.txtPort = New DevExpress.XtraEditors.TextEdit()
        Me.txtUser = New DevExpress.XtraEditors.TextEdit()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.txtDatabase = New DevExpress.XtraEditors.TextEdit()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Dim sLabels As String() = {"Server", "Port", "User", "Password", "Database"}
        Dim txts As DevExpress.XtraEditors.TextEdit() = {Me.txtServer, Me.txtPort, Me.txtUser, Me.txtPassword, Me.txtDatabase}
        For i As Integer = 0 To txts.Length - 1
            Dim lbl As New DevExpress.XtraEditors.LabelControl()
            lbl.Location = New System.Drawing.Point(12, 15 + i * 28)
            lbl.Text = sLabels(i)
            txts(i).Location = New System.Drawing.Point(90, 12 + i * 28)
            txts(i).Size = New System.Drawing.Size(220, 20)
            Me.Controls.Add(lbl)
            Me.Controls.Add(txts(i))
        Next
        Me.txtPassword.Properties.PasswordChar = "*"c
        Me.cmdSimpan.Location = New System.Drawing.Point(154, 155)
        Me.cmdSimpan.Size = New System.Drawing.Size(75, 25)
        Me.cmdSimpan.Text = "&Simpan"
        Me.cmdBatal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdBatal.Location = New System.Drawing.Point(235, 155)
        Me.cmdBatal.Size = New System.Drawing.Size(75, 25)
        Me.cmdBatal.Text = "&Batal"
        Me.Controls.Add(Me.cmdSimpan)
        Me.Controls.Add(Me.cmdBatal)
        Me.AcceptButton = Me.cmdSimpan
        Me.CancelButton = Me.cmdBatal
        Me.ClientSize = New System.Drawing.Size(324, 192)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConnectDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Koneksi Database"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDatabase As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
End Class
