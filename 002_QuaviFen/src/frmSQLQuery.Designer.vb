<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSQLQuery
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.txtQuery = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdExecute = New DevExpress.XtraEditors.SimpleButton()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SuspendLayout()
        Me.txtQuery.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtQuery.Name = "txtQuery"
        Me.txtQuery.Size = New System.Drawing.Size(800, 120)
        Me.cmdExecute.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdExecute.Name = "cmdExecute"
        Me.cmdExecute.Size = New System.Drawing.Size(800, 28)
        Me.cmdExecute.Text = "&Execute"
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.ViewCollection.Add(Me.GridView1)
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.cmdExecute)
        Me.Controls.Add(Me.txtQuery)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Name = "frmSQLQuery"
        Me.Text = "SQL Query"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtQuery As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdExecute As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
