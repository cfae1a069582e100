<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicensed
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.lblComputerID = New DevExpress.XtraEditors.LabelControl()
        Me.txtComputerID = New DevExpress.XtraEditors.TextEdit()
        Me.lblFile = New DevExpress.XtraEditors.LabelControl()
        Me.txtFile = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.lblComputerID.Location = New System.Drawing.Point(12, 15)
        Me.lblComputerID.Text = "Computer ID"
        Me.txtComputerID.Location = New System.Drawing.Point(100, 12)
        Me.txtComputerID.Properties.ReadOnly = True
        Me.txtComputerID.Size = New System.Drawing.Size(260, 20)
        Me.lblFile.Location = New System.Drawing.Point(12, 43)
        Me.lblFile.Text = "File key"
        Me.txtFile.Location = New System.Drawing.Point(100, 40)
        Me.txtFile.Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Me.txtFile.Size = New System.Drawing.Size(260, 20)
        Me.cmdOK.Location = New System.Drawing.Point(204, 75)
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Text = "&OK"
        Me.cmdBatal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdBatal.Location = New System.Drawing.Point(285, 75)
        Me.cmdBatal.Size = New System.Drawing.Size(75, 25)
        Me.cmdBatal.Text = "&Batal"
        Me.Controls.Add(Me.lblComputerID)
        Me.Controls.Add(Me.txtComputerID)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdBatal)
        Me.CancelButton = Me.cmdBatal
        Me.ClientSize = New System.Drawing.Size(374, 112)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicensed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lisensi"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblComputerID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtComputerID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFile As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
End Class
