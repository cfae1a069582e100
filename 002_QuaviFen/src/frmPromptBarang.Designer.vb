<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromptBarang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.panelCari = New DevExpress.XtraEditors.PanelControl()
        Me.cboCari = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtCari = New DevExpress.XtraEditors.TextEdit()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.panelTombol = New DevExpress.XtraEditors.PanelControl()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Me.cboCari.Location = New System.Drawing.Point(8, 8)
        Me.cboCari.Size = New System.Drawing.Size(160, 20)
        Me.cboCari.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtCari.Location = New System.Drawing.Point(174, 8)
        Me.txtCari.Size = New System.Drawing.Size(400, 20)
        Me.panelCari.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelCari.Size = New System.Drawing.Size(780, 36)
        Me.panelCari.Controls.Add(Me.cboCari)
        Me.panelCari.Controls.Add(Me.txtCari)
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.ViewCollection.Add(Me.GridView1)
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(610, 6)
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Text = "&OK"
        Me.cmdBatal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdBatal.Location = New System.Drawing.Point(692, 6)
        Me.cmdBatal.Size = New System.Drawing.Size(75, 25)
        Me.cmdBatal.Text = "&Batal"
        Me.panelTombol.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelTombol.Size = New System.Drawing.Size(780, 38)
        Me.panelTombol.Controls.Add(Me.cmdOK)
        Me.panelTombol.Controls.Add(Me.cmdBatal)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.panelCari)
        Me.Controls.Add(Me.panelTombol)
        Me.CancelButton = Me.cmdBatal
        Me.ClientSize = New System.Drawing.Size(780, 500)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmPromptBarang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents panelCari As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboCari As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtCari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents panelTombol As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBatal As DevExpress.XtraEditors.SimpleButton
End Class
