<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromptKelBarang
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPromptKelBarang))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.luSatuan = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtNamaSatuan = New DevExpress.XtraEditors.TextEdit()
        Me.HyperLinkEdit1 = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.txtTracking = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtInisial = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtStdBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.txtStdJual = New DevExpress.XtraEditors.SpinEdit()
        Me.txtMinJual = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.luSatuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSatuan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.luSatuan)
        Me.PanelControl1.Controls.Add(Me.txtNamaSatuan)
        Me.PanelControl1.Controls.Add(Me.HyperLinkEdit1)
        Me.PanelControl1.Controls.Add(Me.txtTracking)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.txtInisial)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.txtKode)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtNama)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.txtStdBeli)
        Me.PanelControl1.Controls.Add(Me.txtStdJual)
        Me.PanelControl1.Controls.Add(Me.txtMinJual)
        Me.PanelControl1.Location = New System.Drawing.Point(9, 8)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(476, 125)
        Me.PanelControl1.TabIndex = 1
        '
        'luSatuan
        '
        Me.luSatuan.Location = New System.Drawing.Point(83, 98)
        Me.luSatuan.Name = "luSatuan"
        Me.luSatuan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luSatuan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.luSatuan.Properties.Appearance.Options.UseFont = True
        Me.luSatuan.Properties.Appearance.Options.UseForeColor = True
        Me.luSatuan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.luSatuan.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.luSatuan.Properties.NullText = ""
        Me.luSatuan.Size = New System.Drawing.Size(67, 20)
        Me.luSatuan.TabIndex = 43
        '
        'txtNamaSatuan
        '
        Me.txtNamaSatuan.Location = New System.Drawing.Point(154, 98)
        Me.txtNamaSatuan.Name = "txtNamaSatuan"
        Me.txtNamaSatuan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSatuan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSatuan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSatuan.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSatuan.Properties.MaxLength = 20
        Me.txtNamaSatuan.Properties.ReadOnly = True
        Me.txtNamaSatuan.Size = New System.Drawing.Size(174, 20)
        Me.txtNamaSatuan.TabIndex = 42
        Me.txtNamaSatuan.TabStop = False
        '
        'HyperLinkEdit1
        '
        Me.HyperLinkEdit1.EditValue = "Tambah Satuan - [Shift+S]"
        Me.HyperLinkEdit1.Location = New System.Drawing.Point(334, 99)
        Me.HyperLinkEdit1.Name = "HyperLinkEdit1"
        Me.HyperLinkEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.HyperLinkEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.HyperLinkEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.HyperLinkEdit1.Size = New System.Drawing.Size(141, 18)
        Me.HyperLinkEdit1.TabIndex = 40
        '
        'txtTracking
        '
        Me.txtTracking.EditValue = ""
        Me.txtTracking.Location = New System.Drawing.Point(83, 75)
        Me.txtTracking.Name = "txtTracking"
        Me.txtTracking.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTracking.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTracking.Properties.Appearance.Options.UseFont = True
        Me.txtTracking.Properties.Appearance.Options.UseForeColor = True
        Me.txtTracking.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTracking.Properties.Items.AddRange(New Object() {"1. Dengan SN", "2. Tanpa SN", "3. Jasa", "4. Elektrik"})
        Me.txtTracking.Properties.MaxLength = 20
        Me.txtTracking.Size = New System.Drawing.Size(245, 20)
        Me.txtTracking.TabIndex = 21
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(11, 78)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl16.TabIndex = 22
        Me.LabelControl16.Text = "Tracking "
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(509, 60)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(74, 17)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Min. Jual :"
        Me.LabelControl14.Visible = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(509, 32)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(73, 17)
        Me.LabelControl11.TabIndex = 12
        Me.LabelControl11.Text = "Std. Jual :"
        Me.LabelControl11.Visible = False
        '
        'txtInisial
        '
        Me.txtInisial.EditValue = ""
        Me.txtInisial.Location = New System.Drawing.Point(83, 29)
        Me.txtInisial.Name = "txtInisial"
        Me.txtInisial.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInisial.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtInisial.Properties.Appearance.Options.UseFont = True
        Me.txtInisial.Properties.Appearance.Options.UseForeColor = True
        Me.txtInisial.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInisial.Properties.MaxLength = 20
        Me.txtInisial.Size = New System.Drawing.Size(145, 20)
        Me.txtInisial.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(11, 32)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Inisial "
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(83, 6)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.Appearance.Options.UseForeColor = True
        Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKode.Properties.MaxLength = 3
        Me.txtKode.Size = New System.Drawing.Size(44, 20)
        Me.txtKode.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(11, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kode "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(509, 4)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(70, 17)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Std. Beli :"
        Me.LabelControl5.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(11, 55)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Nama "
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(83, 52)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.Appearance.Options.UseForeColor = True
        Me.txtNama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNama.Properties.MaxLength = 30
        Me.txtNama.Size = New System.Drawing.Size(245, 20)
        Me.txtNama.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(11, 101)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Satuan "
        '
        'txtStdBeli
        '
        Me.txtStdBeli.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdBeli.Location = New System.Drawing.Point(598, 1)
        Me.txtStdBeli.Name = "txtStdBeli"
        Me.txtStdBeli.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdBeli.Properties.Appearance.Options.UseFont = True
        Me.txtStdBeli.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdBeli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdBeli.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdBeli.Properties.MaxLength = 20
        Me.txtStdBeli.Size = New System.Drawing.Size(145, 24)
        Me.txtStdBeli.TabIndex = 4
        Me.txtStdBeli.Visible = False
        '
        'txtStdJual
        '
        Me.txtStdJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdJual.Location = New System.Drawing.Point(598, 29)
        Me.txtStdJual.Name = "txtStdJual"
        Me.txtStdJual.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdJual.Properties.Appearance.Options.UseFont = True
        Me.txtStdJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdJual.Properties.MaxLength = 20
        Me.txtStdJual.Size = New System.Drawing.Size(145, 24)
        Me.txtStdJual.TabIndex = 5
        Me.txtStdJual.Visible = False
        '
        'txtMinJual
        '
        Me.txtMinJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinJual.Location = New System.Drawing.Point(598, 57)
        Me.txtMinJual.Name = "txtMinJual"
        Me.txtMinJual.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinJual.Properties.Appearance.Options.UseFont = True
        Me.txtMinJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtMinJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMinJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMinJual.Properties.MaxLength = 20
        Me.txtMinJual.Size = New System.Drawing.Size(145, 24)
        Me.txtMinJual.TabIndex = 6
        Me.txtMinJual.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 324)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(862, 42)
        Me.PanelControl2.TabIndex = 4
        Me.PanelControl2.Visible = False
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTabel.Location = New System.Drawing.Point(344, 7)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 29)
        Me.cmdTabel.TabIndex = 4
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdCetak.Location = New System.Drawing.Point(456, 7)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 29)
        Me.cmdCetak.TabIndex = 5
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdHapus.Location = New System.Drawing.Point(232, 7)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 29)
        Me.cmdHapus.TabIndex = 3
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdUbah.Location = New System.Drawing.Point(120, 7)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 29)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Image = CType(resources.GetObject("cmdKeluar.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(229, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 29)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Image = CType(resources.GetObject("cmdSimpan.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSimpan.Location = New System.Drawing.Point(117, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 29)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Image = CType(resources.GetObject("cmdTambah.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTambah.Location = New System.Drawing.Point(5, 5)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 29)
        Me.cmdTambah.TabIndex = 1
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmdKeluar)
        Me.PanelControl3.Controls.Add(Me.cmdTambah)
        Me.PanelControl3.Controls.Add(Me.cmdSimpan)
        Me.PanelControl3.Location = New System.Drawing.Point(9, 139)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(475, 39)
        Me.PanelControl3.TabIndex = 5
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(73, 101)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 48
        Me.LabelControl13.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(73, 78)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 47
        Me.LabelControl12.Text = ":"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(73, 54)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 46
        Me.LabelControl10.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(73, 30)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 45
        Me.LabelControl9.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(73, 6)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 44
        Me.LabelControl8.Text = ":"
        '
        'frmPromptKelBarang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 366)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.KeyPreview = True
        Me.Name = "frmPromptKelBarang"
        Me.Text = "Input Master Kelompok Barang :"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.luSatuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSatuan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperLinkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtTracking As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtInisial As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtStdBeli As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtStdJual As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtMinJual As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents HyperLinkEdit1 As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents luSatuan As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtNamaSatuan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
End Class
