<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParSysGL
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLRBerjalan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLRBerjalan = New DevExpress.XtraEditors.TextEdit()
        Me.txtLRDitahan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLRDitahan = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1.SuspendLayout()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.txtLRBerjalan)
        Me.GroupControl1.Controls.Add(Me.txtNamaLRBerjalan)
        Me.GroupControl1.Controls.Add(Me.txtLRDitahan)
        Me.GroupControl1.Controls.Add(Me.txtNamaLRDitahan)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(480, 100)
        Me.GroupControl1.Text = "Perkiraan"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "L/R Berjalan"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "L/R Ditahan"
        '
        'txtLRBerjalan
        '
        Me.txtLRBerjalan.Location = New System.Drawing.Point(105, 30)
        Me.txtLRBerjalan.Name = "txtLRBerjalan"
        Me.txtLRBerjalan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLRBerjalan.Properties.ReadOnly = True
        Me.txtLRBerjalan.Size = New System.Drawing.Size(100, 20)
        Me.txtLRBerjalan.TabIndex = 0
        '
        'txtNamaLRBerjalan
        '
        Me.txtNamaLRBerjalan.Location = New System.Drawing.Point(210, 30)
        Me.txtNamaLRBerjalan.Name = "txtNamaLRBerjalan"
        Me.txtNamaLRBerjalan.Properties.ReadOnly = True
        Me.txtNamaLRBerjalan.Size = New System.Drawing.Size(250, 20)
        Me.txtNamaLRBerjalan.TabIndex = 1
        '
        'txtLRDitahan
        '
        Me.txtLRDitahan.Location = New System.Drawing.Point(105, 56)
        Me.txtLRDitahan.Name = "txtLRDitahan"
        Me.txtLRDitahan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLRDitahan.Properties.ReadOnly = True
        Me.txtLRDitahan.Size = New System.Drawing.Size(100, 20)
        Me.txtLRDitahan.TabIndex = 2
        '
        'txtNamaLRDitahan
        '
        Me.txtNamaLRDitahan.Location = New System.Drawing.Point(210, 56)
        Me.txtNamaLRDitahan.Name = "txtNamaLRDitahan"
        Me.txtNamaLRDitahan.Properties.ReadOnly = True
        Me.txtNamaLRDitahan.Size = New System.Drawing.Size(250, 20)
        Me.txtNamaLRDitahan.TabIndex = 3
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdSimpan)
        Me.PanelControl1.Controls.Add(Me.cmdKeluar)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(480, 45)
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Location = New System.Drawing.Point(8, 8)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(95, 30)
        Me.cmdSimpan.TabIndex = 0
        Me.cmdSimpan.Text = "Simpan (F12)"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Location = New System.Drawing.Point(109, 8)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(85, 30)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.Text = "Keluar"
        '
        'frmParSysGL
        '
        Me.ClientSize = New System.Drawing.Size(480, 150)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmParSysGL"
        Me.Text = "Parameter System GL"
        Me.GroupControl1.ResumeLayout(False)
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLRBerjalan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaLRBerjalan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLRDitahan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaLRDitahan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
End Class
