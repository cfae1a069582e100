<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasKeluar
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
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtSaldoTipeBayar = New DevExpress.XtraEditors.SpinEdit()
        Me.txtLinkLR = New DevExpress.XtraEditors.RadioGroup()
        Me.txtKet = New DevExpress.XtraEditors.MemoEdit()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colPerincian = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNilai = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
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
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.txtFaktur)
        Me.GroupControl1.Controls.Add(Me.txtRef)
        Me.GroupControl1.Controls.Add(Me.dtTgl)
        Me.GroupControl1.Controls.Add(Me.txtTipeBayar)
        Me.GroupControl1.Controls.Add(Me.txtSaldoTipeBayar)
        Me.GroupControl1.Controls.Add(Me.txtLinkLR)
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Controls.Add(Me.txtNamaTipeBayar)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(900, 245)
        Me.GroupControl1.Text = "Kas Keluar"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "No. Faktur"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 44)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Text = "Ref"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(15, 70)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Tanggal"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(15, 96)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Tipe Bayar"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(15, 122)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Text = "Saldo"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(15, 148)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Text = "Link L/R"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(15, 200)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Text = "Keterangan"
        '
        'txtFaktur
        '
        Me.txtFaktur.Location = New System.Drawing.Point(105, 12)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtFaktur.Size = New System.Drawing.Size(160, 20)
        Me.txtFaktur.TabIndex = 0
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(105, 38)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(250, 20)
        Me.txtRef.TabIndex = 1
        '
        'dtTgl
        '
        Me.dtTgl.Location = New System.Drawing.Point(105, 64)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy HH:mm:ss"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Size = New System.Drawing.Size(160, 20)
        Me.dtTgl.TabIndex = 2
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.Location = New System.Drawing.Point(105, 90)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTipeBayar.Properties.MaxLength = 5
        Me.txtTipeBayar.Size = New System.Drawing.Size(70, 20)
        Me.txtTipeBayar.TabIndex = 3
        '
        'txtSaldoTipeBayar
        '
        Me.txtSaldoTipeBayar.Location = New System.Drawing.Point(105, 116)
        Me.txtSaldoTipeBayar.Name = "txtSaldoTipeBayar"
        Me.txtSaldoTipeBayar.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtSaldoTipeBayar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSaldoTipeBayar.Properties.ReadOnly = True
        Me.txtSaldoTipeBayar.Size = New System.Drawing.Size(160, 20)
        Me.txtSaldoTipeBayar.TabIndex = 4
        '
        'txtLinkLR
        '
        Me.txtLinkLR.Location = New System.Drawing.Point(105, 142)
        Me.txtLinkLR.Name = "txtLinkLR"
        Me.txtLinkLR.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Ya"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Tidak")})
        Me.txtLinkLR.Size = New System.Drawing.Size(180, 48)
        Me.txtLinkLR.TabIndex = 5
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(105, 194)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Size = New System.Drawing.Size(400, 40)
        Me.txtKet.TabIndex = 6
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(180, 90)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(250, 20)
        Me.txtNamaTipeBayar.TabStop = False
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colPerincian, Me.colNilai})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.ReadOnly = True
        '
        'colPerincian
        '
        Me.colPerincian.Caption = "Perincian"
        Me.colPerincian.FieldName = "PERINCIAN"
        Me.colPerincian.Name = "colPerincian"
        Me.colPerincian.Visible = True
        Me.colPerincian.VisibleIndex = 0
        Me.colPerincian.Width = 500
        '
        'colNilai
        '
        Me.colNilai.Caption = "Nilai"
        Me.colNilai.DisplayFormat.FormatString = "#,##0.00"
        Me.colNilai.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colNilai.FieldName = "NILAI"
        Me.colNilai.Name = "colNilai"
        Me.colNilai.Visible = True
        Me.colNilai.VisibleIndex = 1
        Me.colNilai.Width = 150
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.cmdTambah)
        Me.PanelControl1.Controls.Add(Me.cmdUbah)
        Me.PanelControl1.Controls.Add(Me.cmdHapus)
        Me.PanelControl1.Controls.Add(Me.cmdTabel)
        Me.PanelControl1.Controls.Add(Me.cmdSimpan)
        Me.PanelControl1.Controls.Add(Me.cmdKeluar)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(900, 45)
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(8, 8)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(120, 30)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "Tambah Perincian"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(134, 8)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(120, 30)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "Hapus Perincian"
        '
        'cmdTambah
        '
        Me.cmdTambah.Location = New System.Drawing.Point(300, 8)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(85, 30)
        Me.cmdTambah.TabIndex = 2
        Me.cmdTambah.Text = "Tambah (F4)"
        '
        'cmdUbah
        '
        Me.cmdUbah.Location = New System.Drawing.Point(390, 8)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(85, 30)
        Me.cmdUbah.TabIndex = 3
        Me.cmdUbah.Text = "Ubah (F5)"
        '
        'cmdHapus
        '
        Me.cmdHapus.Location = New System.Drawing.Point(480, 8)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(85, 30)
        Me.cmdHapus.TabIndex = 4
        Me.cmdHapus.Text = "Hapus (F6)"
        '
        'cmdTabel
        '
        Me.cmdTabel.Location = New System.Drawing.Point(570, 8)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(85, 30)
        Me.cmdTabel.TabIndex = 5
        Me.cmdTabel.Text = "Tabel (F7)"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Location = New System.Drawing.Point(660, 8)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(85, 30)
        Me.cmdSimpan.TabIndex = 6
        Me.cmdSimpan.Text = "Simpan (F12)"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Location = New System.Drawing.Point(750, 8)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(85, 30)
        Me.cmdKeluar.TabIndex = 7
        Me.cmdKeluar.Text = "Keluar"
        '
        'frmKasKeluar
        '
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmKasKeluar"
        Me.Text = "Transaksi Kas Keluar"
        Me.GroupControl1.ResumeLayout(False)
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtSaldoTipeBayar As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtLinkLR As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtKet As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPerincian As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNilai As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
End Class
