<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejectService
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.txtInpos = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKembali = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHarga = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTeknisi = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTeknisi = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAlasan2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAlasan1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKODE = New DevExpress.XtraEditors.TextEdit()
        Me.txtKLP = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSN = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipeBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNoOrder = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.txtInpos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKembali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTeknisi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTeknisi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlasan2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAlasan1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(838, 388)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Reject Service"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 344)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(834, 42)
        Me.PanelControl2.TabIndex = 7
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdCetak.Location = New System.Drawing.Point(456, 7)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 29)
        Me.cmdCetak.TabIndex = 10
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(680, 7)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 29)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTabel.Location = New System.Drawing.Point(344, 7)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 29)
        Me.cmdTabel.TabIndex = 4
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSimpan.Location = New System.Drawing.Point(568, 7)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 29)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdHapus.Location = New System.Drawing.Point(232, 7)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 29)
        Me.cmdHapus.TabIndex = 3
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdUbah.Location = New System.Drawing.Point(120, 7)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 29)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTambah.Location = New System.Drawing.Point(8, 7)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 29)
        Me.cmdTambah.TabIndex = 1
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.txtInpos)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.txtNamaTipeBayar)
        Me.PanelControl1.Controls.Add(Me.txtTipeBayar)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.txtKembali)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.txtHarga)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.dtTgl)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtNamaTeknisi)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtTeknisi)
        Me.PanelControl1.Controls.Add(Me.LabelControl20)
        Me.PanelControl1.Controls.Add(Me.txtAlasan2)
        Me.PanelControl1.Controls.Add(Me.LabelControl21)
        Me.PanelControl1.Controls.Add(Me.LabelControl24)
        Me.PanelControl1.Controls.Add(Me.txtAlasan1)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.txtKODE)
        Me.PanelControl1.Controls.Add(Me.txtKLP)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.txtSN)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.txtTipeBarang)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.txtNamaToko)
        Me.PanelControl1.Controls.Add(Me.lblToko)
        Me.PanelControl1.Controls.Add(Me.txtToko)
        Me.PanelControl1.Controls.Add(Me.txtNoOrder)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(626, 242)
        Me.PanelControl1.TabIndex = 0
        '
        'txtInpos
        '
        Me.txtInpos.Location = New System.Drawing.Point(300, 30)
        Me.txtInpos.Name = "txtInpos"
        Me.txtInpos.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpos.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtInpos.Properties.Appearance.Options.UseFont = True
        Me.txtInpos.Properties.Appearance.Options.UseForeColor = True
        Me.txtInpos.Properties.ReadOnly = True
        Me.txtInpos.Size = New System.Drawing.Size(48, 20)
        Me.txtInpos.TabIndex = 252
        Me.txtInpos.TabStop = False
        Me.txtInpos.Visible = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(14, 171)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl11.TabIndex = 250
        Me.LabelControl11.Text = "Cara Bayar"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Location = New System.Drawing.Point(104, 171)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 251
        Me.LabelControl13.Text = ":"
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(172, 168)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(397, 20)
        Me.txtNamaTipeBayar.TabIndex = 249
        Me.txtNamaTipeBayar.TabStop = False
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.EditValue = ""
        Me.txtTipeBayar.Location = New System.Drawing.Point(114, 168)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTipeBayar.Properties.MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(54, 20)
        Me.txtTipeBayar.TabIndex = 5
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 148)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl6.TabIndex = 245
        Me.LabelControl6.Text = "Uang Kembali"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(104, 148)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 246
        Me.LabelControl10.Text = ":"
        '
        'txtKembali
        '
        Me.txtKembali.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKembali.Location = New System.Drawing.Point(114, 145)
        Me.txtKembali.Name = "txtKembali"
        Me.txtKembali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKembali.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKembali.Properties.Appearance.Options.UseFont = True
        Me.txtKembali.Properties.Appearance.Options.UseForeColor = True
        Me.txtKembali.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtKembali.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtKembali.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtKembali.Properties.MaxLength = 20
        Me.txtKembali.Properties.NullText = "0"
        Me.txtKembali.Size = New System.Drawing.Size(118, 20)
        Me.txtKembali.TabIndex = 4
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Location = New System.Drawing.Point(14, 125)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl18.TabIndex = 242
        Me.LabelControl18.Text = "Harga Service"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Location = New System.Drawing.Point(104, 125)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl19.TabIndex = 243
        Me.LabelControl19.Text = ":"
        '
        'txtHarga
        '
        Me.txtHarga.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga.Location = New System.Drawing.Point(114, 122)
        Me.txtHarga.Name = "txtHarga"
        Me.txtHarga.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHarga.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtHarga.Properties.Appearance.Options.UseFont = True
        Me.txtHarga.Properties.Appearance.Options.UseForeColor = True
        Me.txtHarga.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtHarga.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHarga.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHarga.Properties.MaxLength = 20
        Me.txtHarga.Properties.NullText = "0"
        Me.txtHarga.Properties.ReadOnly = True
        Me.txtHarga.Size = New System.Drawing.Size(118, 20)
        Me.txtHarga.TabIndex = 3
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Location = New System.Drawing.Point(104, 102)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 240
        Me.LabelControl12.Text = ":"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl4.TabIndex = 239
        Me.LabelControl4.Text = "Tanggal"
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(114, 99)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Size = New System.Drawing.Size(118, 20)
        Me.dtTgl.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(104, 79)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl2.TabIndex = 237
        Me.LabelControl2.Text = ":"
        '
        'txtNamaTeknisi
        '
        Me.txtNamaTeknisi.Location = New System.Drawing.Point(236, 76)
        Me.txtNamaTeknisi.Name = "txtNamaTeknisi"
        Me.txtNamaTeknisi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTeknisi.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaTeknisi.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTeknisi.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaTeknisi.Properties.MaxLength = 20
        Me.txtNamaTeknisi.Properties.ReadOnly = True
        Me.txtNamaTeknisi.Size = New System.Drawing.Size(333, 20)
        Me.txtNamaTeknisi.TabIndex = 236
        Me.txtNamaTeknisi.TabStop = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(14, 79)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl3.TabIndex = 235
        Me.LabelControl3.Text = "Teknisi "
        '
        'txtTeknisi
        '
        Me.txtTeknisi.EditValue = ""
        Me.txtTeknisi.Location = New System.Drawing.Point(114, 76)
        Me.txtTeknisi.Name = "txtTeknisi"
        Me.txtTeknisi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTeknisi.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTeknisi.Properties.Appearance.Options.UseFont = True
        Me.txtTeknisi.Properties.Appearance.Options.UseForeColor = True
        Me.txtTeknisi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTeknisi.Properties.MaxLength = 2
        Me.txtTeknisi.Size = New System.Drawing.Size(118, 20)
        Me.txtTeknisi.TabIndex = 1
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Location = New System.Drawing.Point(104, 217)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl20.TabIndex = 233
        Me.LabelControl20.Text = ":"
        '
        'txtAlasan2
        '
        Me.txtAlasan2.Location = New System.Drawing.Point(114, 214)
        Me.txtAlasan2.Name = "txtAlasan2"
        Me.txtAlasan2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlasan2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAlasan2.Properties.Appearance.Options.UseFont = True
        Me.txtAlasan2.Properties.Appearance.Options.UseForeColor = True
        Me.txtAlasan2.Properties.MaxLength = 20
        Me.txtAlasan2.Size = New System.Drawing.Size(455, 20)
        Me.txtAlasan2.TabIndex = 7
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Location = New System.Drawing.Point(14, 194)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl21.TabIndex = 230
        Me.LabelControl21.Text = "Alasan Batal"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Location = New System.Drawing.Point(104, 194)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 231
        Me.LabelControl24.Text = ":"
        '
        'txtAlasan1
        '
        Me.txtAlasan1.Location = New System.Drawing.Point(114, 191)
        Me.txtAlasan1.Name = "txtAlasan1"
        Me.txtAlasan1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlasan1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAlasan1.Properties.Appearance.Options.UseFont = True
        Me.txtAlasan1.Properties.Appearance.Options.UseForeColor = True
        Me.txtAlasan1.Properties.MaxLength = 20
        Me.txtAlasan1.Size = New System.Drawing.Size(455, 20)
        Me.txtAlasan1.TabIndex = 6
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Location = New System.Drawing.Point(104, 10)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 198
        Me.LabelControl8.Text = ":"
        '
        'txtKODE
        '
        Me.txtKODE.Location = New System.Drawing.Point(542, 53)
        Me.txtKODE.Name = "txtKODE"
        Me.txtKODE.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKODE.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKODE.Properties.Appearance.Options.UseFont = True
        Me.txtKODE.Properties.Appearance.Options.UseForeColor = True
        Me.txtKODE.Properties.ReadOnly = True
        Me.txtKODE.Size = New System.Drawing.Size(73, 20)
        Me.txtKODE.TabIndex = 197
        Me.txtKODE.TabStop = False
        Me.txtKODE.Visible = False
        '
        'txtKLP
        '
        Me.txtKLP.Location = New System.Drawing.Point(465, 53)
        Me.txtKLP.Name = "txtKLP"
        Me.txtKLP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKLP.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKLP.Properties.Appearance.Options.UseFont = True
        Me.txtKLP.Properties.Appearance.Options.UseForeColor = True
        Me.txtKLP.Properties.ReadOnly = True
        Me.txtKLP.Size = New System.Drawing.Size(71, 20)
        Me.txtKLP.TabIndex = 196
        Me.txtKLP.TabStop = False
        Me.txtKLP.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl9.TabIndex = 191
        Me.LabelControl9.Text = "IMEI Service"
        '
        'txtSN
        '
        Me.txtSN.EditValue = ""
        Me.txtSN.Location = New System.Drawing.Point(114, 30)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSN.Properties.Appearance.Options.UseFont = True
        Me.txtSN.Properties.Appearance.Options.UseForeColor = True
        Me.txtSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSN.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtSN.Properties.MaxLength = 20
        Me.txtSN.Size = New System.Drawing.Size(180, 20)
        Me.txtSN.TabIndex = 0
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(104, 33)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl5.TabIndex = 192
        Me.LabelControl5.Text = ":"
        '
        'txtTipeBarang
        '
        Me.txtTipeBarang.Location = New System.Drawing.Point(114, 53)
        Me.txtTipeBarang.Name = "txtTipeBarang"
        Me.txtTipeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTipeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtTipeBarang.Properties.ReadOnly = True
        Me.txtTipeBarang.Size = New System.Drawing.Size(345, 20)
        Me.txtTipeBarang.TabIndex = 194
        Me.txtTipeBarang.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(104, 56)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 195
        Me.LabelControl7.Text = ":"
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(354, 30)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(261, 20)
        Me.txtNamaToko.TabIndex = 40
        Me.txtNamaToko.TabStop = False
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(303, 10)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(48, 14)
        Me.lblToko.TabIndex = 38
        Me.lblToko.Text = "Cabang :"
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(354, 7)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.CharacterCasing = CharacterCasing.Upper
        Me.txtToko.Properties.MaxLength = 5
        Me.txtToko.Size = New System.Drawing.Size(63, 20)
        Me.txtToko.TabIndex = 8
        '
        'txtNoOrder
        '
        Me.txtNoOrder.EditValue = ""
        Me.txtNoOrder.Location = New System.Drawing.Point(114, 7)
        Me.txtNoOrder.Name = "txtNoOrder"
        Me.txtNoOrder.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoOrder.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNoOrder.Properties.Appearance.Options.UseFont = True
        Me.txtNoOrder.Properties.Appearance.Options.UseForeColor = True
        Me.txtNoOrder.Properties.MaxLength = 2
        Me.txtNoOrder.Properties.ReadOnly = True
        Me.txtNoOrder.Size = New System.Drawing.Size(180, 20)
        Me.txtNoOrder.TabIndex = 22
        Me.txtNoOrder.TabStop = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl1.TabIndex = 23
        Me.LabelControl1.Text = "No. Reject"
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Location = New System.Drawing.Point(486, 143)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(306, 102)
        Me.PanelCetak.TabIndex = 29
        Me.PanelCetak.Visible = False
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton2)
        Me.panelMedia.Controls.Add(Me.SimpleButton1)
        Me.panelMedia.Controls.Add(Me.LabelControl14)
        Me.panelMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMedia.Location = New System.Drawing.Point(2, 21)
        Me.panelMedia.Name = "panelMedia"
        Me.panelMedia.Size = New System.Drawing.Size(302, 79)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(39, 35)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(113, 28)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "Printer"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(158, 35)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(113, 28)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Layar"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Location = New System.Drawing.Point(98, 10)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl14.TabIndex = 1
        Me.LabelControl14.Text = "Media Pencetakan"
        '
        'frmRejectService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 388)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmRejectService"
        Me.Text = "Reject Service"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.txtInpos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKembali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTeknisi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTeknisi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlasan2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAlasan1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtInpos As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKembali As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtHarga As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTeknisi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTeknisi As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAlasan2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtAlasan1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKODE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKLP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSN As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNoOrder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
End Class
