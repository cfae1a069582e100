<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormLabaRugi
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
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel = New DevExpress.XtraEditors.SpinEdit()
        Me.txtDari = New DevExpress.XtraEditors.TextEdit()
        Me.txtSampai = New DevExpress.XtraEditors.TextEdit()
        Me.cmdTotal = New DevExpress.XtraEditors.SimpleButton()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colUrut1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colUrut2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKet = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLevel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDari = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSampai = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdPerkiraan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSeparator = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1.SuspendLayout()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Controls.Add(Me.txtLevel)
        Me.GroupControl1.Controls.Add(Me.txtDari)
        Me.GroupControl1.Controls.Add(Me.txtSampai)
        Me.GroupControl1.Controls.Add(Me.cmdTotal)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(760, 95)
        Me.GroupControl1.Text = "Total"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 33)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Keterangan"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 59)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Level"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(180, 59)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Dari"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(335, 59)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Sampai"
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(105, 30)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Size = New System.Drawing.Size(300, 20)
        Me.txtKet.TabIndex = 0
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(105, 56)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.Properties.MaxValue = New Decimal(New Integer() {6, 0, 0, 0})
        Me.txtLevel.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLevel.Size = New System.Drawing.Size(50, 20)
        Me.txtLevel.TabIndex = 1
        '
        'txtDari
        '
        Me.txtDari.Location = New System.Drawing.Point(220, 56)
        Me.txtDari.Name = "txtDari"
        Me.txtDari.Size = New System.Drawing.Size(100, 20)
        Me.txtDari.TabIndex = 2
        '
        'txtSampai
        '
        Me.txtSampai.Location = New System.Drawing.Point(380, 56)
        Me.txtSampai.Name = "txtSampai"
        Me.txtSampai.Size = New System.Drawing.Size(100, 20)
        Me.txtSampai.TabIndex = 3
        '
        'cmdTotal
        '
        Me.cmdTotal.Location = New System.Drawing.Point(500, 52)
        Me.cmdTotal.Name = "cmdTotal"
        Me.cmdTotal.Text = "Tambah Total"
        Me.cmdTotal.Size = New System.Drawing.Size(110, 28)
        Me.cmdTotal.TabIndex = 4
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colUrut1, Me.colUrut2, Me.colKode, Me.colKet, Me.colLevel, Me.colDari, Me.colSampai})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        '
        'colUrut1
        '
        Me.colUrut1.Caption = "Grup"
        Me.colUrut1.FieldName = "URUT1"
        Me.colUrut1.Name = "colUrut1"
        Me.colUrut1.Visible = True
        Me.colUrut1.VisibleIndex = 0
        Me.colUrut1.Width = 50
        '
        'colUrut2
        '
        Me.colUrut2.Caption = "Urut"
        Me.colUrut2.FieldName = "URUT2"
        Me.colUrut2.Name = "colUrut2"
        Me.colUrut2.Visible = True
        Me.colUrut2.VisibleIndex = 1
        Me.colUrut2.Width = 50
        '
        'colKode
        '
        Me.colKode.Caption = "Perkiraan"
        Me.colKode.FieldName = "KODE"
        Me.colKode.Name = "colKode"
        Me.colKode.Visible = True
        Me.colKode.VisibleIndex = 2
        Me.colKode.Width = 100
        '
        'colKet
        '
        Me.colKet.Caption = "Keterangan"
        Me.colKet.FieldName = "KET"
        Me.colKet.Name = "colKet"
        Me.colKet.Visible = True
        Me.colKet.VisibleIndex = 3
        Me.colKet.Width = 300
        '
        'colLevel
        '
        Me.colLevel.Caption = "Level"
        Me.colLevel.FieldName = "I_LEVEL"
        Me.colLevel.Name = "colLevel"
        Me.colLevel.Visible = True
        Me.colLevel.VisibleIndex = 4
        Me.colLevel.Width = 50
        '
        'colDari
        '
        Me.colDari.Caption = "Dari"
        Me.colDari.FieldName = "DARI"
        Me.colDari.Name = "colDari"
        Me.colDari.Visible = True
        Me.colDari.VisibleIndex = 5
        Me.colDari.Width = 90
        '
        'colSampai
        '
        Me.colSampai.Caption = "Sampai"
        Me.colSampai.FieldName = "SAMPAI"
        Me.colSampai.Name = "colSampai"
        Me.colSampai.Visible = True
        Me.colSampai.VisibleIndex = 6
        Me.colSampai.Width = 90
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdPerkiraan)
        Me.PanelControl1.Controls.Add(Me.cmdSeparator)
        Me.PanelControl1.Controls.Add(Me.cmdHapus)
        Me.PanelControl1.Controls.Add(Me.cmdKeluar)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(760, 45)
        '
        'cmdPerkiraan
        '
        Me.cmdPerkiraan.Location = New System.Drawing.Point(8, 8)
        Me.cmdPerkiraan.Name = "cmdPerkiraan"
        Me.cmdPerkiraan.Size = New System.Drawing.Size(120, 30)
        Me.cmdPerkiraan.TabIndex = 0
        Me.cmdPerkiraan.Text = "Tambah Perkiraan"
        '
        'cmdSeparator
        '
        Me.cmdSeparator.Location = New System.Drawing.Point(134, 8)
        Me.cmdSeparator.Name = "cmdSeparator"
        Me.cmdSeparator.Size = New System.Drawing.Size(120, 30)
        Me.cmdSeparator.TabIndex = 1
        Me.cmdSeparator.Text = "Tambah Pemisah"
        '
        'cmdHapus
        '
        Me.cmdHapus.Location = New System.Drawing.Point(260, 8)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(85, 30)
        Me.cmdHapus.TabIndex = 2
        Me.cmdHapus.Text = "Hapus"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Location = New System.Drawing.Point(351, 8)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(85, 30)
        Me.cmdKeluar.TabIndex = 3
        Me.cmdKeluar.Text = "Keluar"
        '
        'frmFormLabaRugi
        '
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmFormLabaRugi"
        Me.Text = "Format Laba Rugi"
        Me.GroupControl1.ResumeLayout(False)
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLevel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtDari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSampai As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdTotal As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colUrut1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUrut2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLevel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDari As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSampai As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdPerkiraan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSeparator As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
End Class
