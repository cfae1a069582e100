Partial Class frMPERKIRAAN
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUpload = New DevExpress.XtraEditors.ButtonEdit()
        Me.PB1 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cboLevel = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSubPerkiraan = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.cboSaldoNormal = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboKeuangan = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtLevel6 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtLevel1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaLevel1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTipe = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.cboLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSubPerkiraan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSaldoNormal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKeuangan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLevel1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaLevel1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTipe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.GroupControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(844, 411)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Daftar Perkiraan"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.LabelControl21)
        Me.GroupControl2.Controls.Add(Me.txtUpload)
        Me.GroupControl2.Controls.Add(Me.PB1)
        Me.GroupControl2.Controls.Add(Me.SimpleButton1)
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 467)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(640, 82)
        Me.GroupControl2.TabIndex = 158
        Me.GroupControl2.Text = "Upload Perkiraaan"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(117, 30)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl21.TabIndex = 163
        Me.LabelControl21.Text = ":"
        '
        'txtUpload
        '
        Me.txtUpload.EditValue = ""
        Me.txtUpload.Location = New System.Drawing.Point(130, 27)
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpload.Properties.Appearance.Options.UseFont = True
        Me.txtUpload.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtUpload.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUpload.Properties.MaxLength = 5
        Me.txtUpload.Size = New System.Drawing.Size(450, 20)
        Me.txtUpload.TabIndex = 6
        '
        'PB1
        '
        Me.PB1.EditValue = "0"
        Me.PB1.Location = New System.Drawing.Point(130, 50)
        Me.PB1.Name = "PB1"
        Me.PB1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PB1.Properties.ShowTitle = True
        Me.PB1.Size = New System.Drawing.Size(369, 23)
        Me.PB1.TabIndex = 157
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(505, 50)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Upload Excel"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(22, 30)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(29, 14)
        Me.LabelControl13.TabIndex = 156
        Me.LabelControl13.Text = "Path "
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cboLevel)
        Me.PanelControl1.Controls.Add(Me.LabelControl20)
        Me.PanelControl1.Controls.Add(Me.LabelControl19)
        Me.PanelControl1.Controls.Add(Me.LabelControl18)
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.cboSubPerkiraan)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.cboSaldoNormal)
        Me.PanelControl1.Controls.Add(Me.cboKeuangan)
        Me.PanelControl1.Controls.Add(Me.LabelControl11)
        Me.PanelControl1.Controls.Add(Me.LabelControl10)
        Me.PanelControl1.Controls.Add(Me.LabelControl9)
        Me.PanelControl1.Controls.Add(Me.LabelControl8)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.txtLevel6)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel6)
        Me.PanelControl1.Controls.Add(Me.txtLevel5)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel5)
        Me.PanelControl1.Controls.Add(Me.txtLevel4)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel4)
        Me.PanelControl1.Controls.Add(Me.txtLevel3)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel3)
        Me.PanelControl1.Controls.Add(Me.txtLevel2)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel2)
        Me.PanelControl1.Controls.Add(Me.txtLevel1)
        Me.PanelControl1.Controls.Add(Me.txtNamaLevel1)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.cboTipe)
        Me.PanelControl1.Controls.Add(Me.lblToko)
        Me.PanelControl1.Controls.Add(Me.txtKode)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.txtKet)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Location = New System.Drawing.Point(8, 28)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(640, 266)
        Me.PanelControl1.TabIndex = 0
        '
        'cboLevel
        '
        Me.cboLevel.Location = New System.Drawing.Point(130, 54)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevel.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("4", CType(3, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("5", CType(4, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("6", CType(5, Short), -1)})
        Me.cboLevel.Size = New System.Drawing.Size(45, 20)
        Me.cboLevel.TabIndex = 9
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(117, 241)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl20.TabIndex = 162
        Me.LabelControl20.Text = ":"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(117, 218)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl19.TabIndex = 161
        Me.LabelControl19.Text = ":"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(117, 195)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl18.TabIndex = 160
        Me.LabelControl18.Text = ":"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(117, 57)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl17.TabIndex = 159
        Me.LabelControl17.Text = ":"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(433, 218)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 158
        Me.LabelControl16.Text = ":"
        Me.LabelControl16.Visible = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(117, 34)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl15.TabIndex = 157
        Me.LabelControl15.Text = ":"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(117, 11)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl14.TabIndex = 156
        Me.LabelControl14.Text = ":"
        '
        'cboSubPerkiraan
        '
        Me.cboSubPerkiraan.EditValue = CType(0S, Short)
        Me.cboSubPerkiraan.Location = New System.Drawing.Point(130, 238)
        Me.cboSubPerkiraan.Name = "cboSubPerkiraan"
        Me.cboSubPerkiraan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSubPerkiraan.Properties.Appearance.Options.UseFont = True
        Me.cboSubPerkiraan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSubPerkiraan.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", CType(1, Short), -1)})
        Me.cboSubPerkiraan.Size = New System.Drawing.Size(171, 20)
        Me.cboSubPerkiraan.TabIndex = 12
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(15, 241)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl12.TabIndex = 155
        Me.LabelControl12.Text = "Sub Perkiraan"
        '
        'cboSaldoNormal
        '
        Me.cboSaldoNormal.EditValue = CType(0S, Short)
        Me.cboSaldoNormal.Location = New System.Drawing.Point(130, 215)
        Me.cboSaldoNormal.Name = "cboSaldoNormal"
        Me.cboSaldoNormal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSaldoNormal.Properties.Appearance.Options.UseFont = True
        Me.cboSaldoNormal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSaldoNormal.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Debet", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Kredit", CType(1, Short), -1)})
        Me.cboSaldoNormal.Size = New System.Drawing.Size(171, 20)
        Me.cboSaldoNormal.TabIndex = 11
        '
        'cboKeuangan
        '
        Me.cboKeuangan.EditValue = CType(0S, Short)
        Me.cboKeuangan.Location = New System.Drawing.Point(130, 192)
        Me.cboKeuangan.Name = "cboKeuangan"
        Me.cboKeuangan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKeuangan.Properties.Appearance.Options.UseFont = True
        Me.cboKeuangan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboKeuangan.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Neraca", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Laba/Rugi", CType(1, Short), -1)})
        Me.cboKeuangan.Size = New System.Drawing.Size(171, 20)
        Me.cboKeuangan.TabIndex = 10
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(181, 172)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl11.TabIndex = 152
        Me.LabelControl11.Text = "6."
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(181, 149)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl10.TabIndex = 151
        Me.LabelControl10.Text = "5."
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(181, 126)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl9.TabIndex = 150
        Me.LabelControl9.Text = "4."
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(181, 103)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl8.TabIndex = 149
        Me.LabelControl8.Text = "3."
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(181, 80)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl7.TabIndex = 148
        Me.LabelControl7.Text = "2."
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(181, 56)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl6.TabIndex = 147
        Me.LabelControl6.Text = "1."
        '
        'txtLevel6
        '
        Me.txtLevel6.EditValue = ""
        Me.txtLevel6.Location = New System.Drawing.Point(201, 169)
        Me.txtLevel6.Name = "txtLevel6"
        Me.txtLevel6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel6.Properties.Appearance.Options.UseFont = True
        Me.txtLevel6.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel6.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel6.Properties.MaxLength = 8
        Me.txtLevel6.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel6.TabIndex = 9
        '
        'txtNamaLevel6
        '
        Me.txtNamaLevel6.Location = New System.Drawing.Point(305, 169)
        Me.txtNamaLevel6.Name = "txtNamaLevel6"
        Me.txtNamaLevel6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel6.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel6.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel6.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel6.Properties.ReadOnly = True
        Me.txtNamaLevel6.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel6.TabIndex = 146
        Me.txtNamaLevel6.TabStop = False
        '
        'txtLevel5
        '
        Me.txtLevel5.EditValue = ""
        Me.txtLevel5.Location = New System.Drawing.Point(201, 146)
        Me.txtLevel5.Name = "txtLevel5"
        Me.txtLevel5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel5.Properties.Appearance.Options.UseFont = True
        Me.txtLevel5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel5.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel5.Properties.MaxLength = 8
        Me.txtLevel5.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel5.TabIndex = 8
        '
        'txtNamaLevel5
        '
        Me.txtNamaLevel5.Location = New System.Drawing.Point(305, 146)
        Me.txtNamaLevel5.Name = "txtNamaLevel5"
        Me.txtNamaLevel5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel5.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel5.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel5.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel5.Properties.ReadOnly = True
        Me.txtNamaLevel5.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel5.TabIndex = 144
        Me.txtNamaLevel5.TabStop = False
        '
        'txtLevel4
        '
        Me.txtLevel4.EditValue = ""
        Me.txtLevel4.Location = New System.Drawing.Point(201, 123)
        Me.txtLevel4.Name = "txtLevel4"
        Me.txtLevel4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel4.Properties.Appearance.Options.UseFont = True
        Me.txtLevel4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel4.Properties.MaxLength = 8
        Me.txtLevel4.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel4.TabIndex = 7
        '
        'txtNamaLevel4
        '
        Me.txtNamaLevel4.Location = New System.Drawing.Point(305, 123)
        Me.txtNamaLevel4.Name = "txtNamaLevel4"
        Me.txtNamaLevel4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel4.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel4.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel4.Properties.ReadOnly = True
        Me.txtNamaLevel4.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel4.TabIndex = 142
        Me.txtNamaLevel4.TabStop = False
        '
        'txtLevel3
        '
        Me.txtLevel3.EditValue = ""
        Me.txtLevel3.Location = New System.Drawing.Point(201, 100)
        Me.txtLevel3.Name = "txtLevel3"
        Me.txtLevel3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel3.Properties.Appearance.Options.UseFont = True
        Me.txtLevel3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel3.Properties.MaxLength = 8
        Me.txtLevel3.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel3.TabIndex = 6
        '
        'txtNamaLevel3
        '
        Me.txtNamaLevel3.Location = New System.Drawing.Point(305, 100)
        Me.txtNamaLevel3.Name = "txtNamaLevel3"
        Me.txtNamaLevel3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel3.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel3.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel3.Properties.ReadOnly = True
        Me.txtNamaLevel3.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel3.TabIndex = 140
        Me.txtNamaLevel3.TabStop = False
        '
        'txtLevel2
        '
        Me.txtLevel2.EditValue = ""
        Me.txtLevel2.Location = New System.Drawing.Point(201, 77)
        Me.txtLevel2.Name = "txtLevel2"
        Me.txtLevel2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel2.Properties.Appearance.Options.UseFont = True
        Me.txtLevel2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel2.Properties.MaxLength = 8
        Me.txtLevel2.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel2.TabIndex = 5
        '
        'txtNamaLevel2
        '
        Me.txtNamaLevel2.Location = New System.Drawing.Point(305, 77)
        Me.txtNamaLevel2.Name = "txtNamaLevel2"
        Me.txtNamaLevel2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel2.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel2.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel2.Properties.ReadOnly = True
        Me.txtNamaLevel2.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel2.TabIndex = 138
        Me.txtNamaLevel2.TabStop = False
        '
        'txtLevel1
        '
        Me.txtLevel1.EditValue = ""
        Me.txtLevel1.Location = New System.Drawing.Point(201, 54)
        Me.txtLevel1.Name = "txtLevel1"
        Me.txtLevel1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel1.Properties.Appearance.Options.UseFont = True
        Me.txtLevel1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLevel1.Properties.MaxLength = 8
        Me.txtLevel1.Size = New System.Drawing.Size(100, 20)
        Me.txtLevel1.TabIndex = 4
        '
        'txtNamaLevel1
        '
        Me.txtNamaLevel1.Location = New System.Drawing.Point(305, 54)
        Me.txtNamaLevel1.Name = "txtNamaLevel1"
        Me.txtNamaLevel1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaLevel1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaLevel1.Properties.Appearance.Options.UseFont = True
        Me.txtNamaLevel1.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaLevel1.Properties.ReadOnly = True
        Me.txtNamaLevel1.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaLevel1.TabIndex = 136
        Me.txtNamaLevel1.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(15, 57)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl4.TabIndex = 12
        Me.LabelControl4.Text = "Level [1-6]"
        '
        'cboTipe
        '
        Me.cboTipe.EditValue = CType(0S, Short)
        Me.cboTipe.Location = New System.Drawing.Point(446, 215)
        Me.cboTipe.Name = "cboTipe"
        Me.cboTipe.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipe.Properties.Appearance.Options.UseFont = True
        Me.cboTipe.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTipe.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Header (Non Jurnal)", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Detail", CType(1, Short), -1)})
        Me.cboTipe.Size = New System.Drawing.Size(171, 20)
        Me.cboTipe.TabIndex = 2
        Me.cboTipe.Visible = False
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(15, 218)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(70, 14)
        Me.lblToko.TabIndex = 10
        Me.lblToko.Text = "Saldo Normal"
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(130, 8)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKode.Properties.DisplayFormat.FormatString = "####.####"
        Me.txtKode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtKode.Properties.MaxLength = 8
        Me.txtKode.Size = New System.Drawing.Size(171, 20)
        Me.txtKode.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 11)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Perkiraaan"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(15, 195)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(81, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Lap. Keuangan"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(15, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Keterangan"
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(130, 31)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet.Properties.MaxLength = 50
        Me.txtKet.Size = New System.Drawing.Size(450, 20)
        Me.txtKet.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(331, 218)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(24, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Tipe"
        Me.LabelControl3.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 411)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(844, 50)
        Me.PanelControl2.TabIndex = 5
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdKeluar.Location = New System.Drawing.Point(678, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 40)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdTabel.Location = New System.Drawing.Point(342, 5)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 40)
        Me.cmdTabel.TabIndex = 4
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdCetak.Location = New System.Drawing.Point(454, 5)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 40)
        Me.cmdCetak.TabIndex = 5
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSimpan.Location = New System.Drawing.Point(566, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 40)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdHapus.Location = New System.Drawing.Point(230, 5)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 40)
        Me.cmdHapus.TabIndex = 3
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdUbah.Location = New System.Drawing.Point(118, 5)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 40)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdTambah.Location = New System.Drawing.Point(6, 5)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 40)
        Me.cmdTambah.TabIndex = 1
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frMPERKIRAAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 461)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frMPERKIRAAN"
        Me.Text = "Daftar Perkiraan"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.cboLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSubPerkiraan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSaldoNormal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboKeuangan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLevel1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaLevel1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTipe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
