<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frMKARYAWAN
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
    Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
    Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
    Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
    Me.lblToko = New DevExpress.XtraEditors.LabelControl()
    Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
    Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
    Me.txtKet3 = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
    Me.txtKet2 = New DevExpress.XtraEditors.TextEdit()
    Me.txtKet1 = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
    Me.dtTglKeluar = New DevExpress.XtraEditors.DateEdit()
    Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
    Me.txtMasaKerja = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
    Me.dtTglMasuk = New DevExpress.XtraEditors.DateEdit()
    Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
    Me.txtHP = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
    Me.txtKode = New DevExpress.XtraEditors.TextEdit()
    Me.txtTelp = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
    Me.txtAL2 = New DevExpress.XtraEditors.TextEdit()
    Me.txtNama = New DevExpress.XtraEditors.TextEdit()
    Me.txtAL1 = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
    Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
    Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
    Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
    CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl1.SuspendLayout()
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl1.SuspendLayout()
    CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtKet3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtKet2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtKet1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtTglKeluar.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtTglKeluar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtMasaKerja.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtTglMasuk.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.dtTglMasuk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtHP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelControl2.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupControl1
    '
    Me.GroupControl1.Controls.Add(Me.PanelControl1)
    Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
    Me.GroupControl1.Name = "GroupControl1"
    Me.GroupControl1.Size = New System.Drawing.Size(749, 447)
    Me.GroupControl1.TabIndex = 0
    Me.GroupControl1.Text = "Master Karyawan"
    '
    'PanelControl1
    '
    Me.PanelControl1.Controls.Add(Me.LabelControl23)
    Me.PanelControl1.Controls.Add(Me.txtNamaToko)
    Me.PanelControl1.Controls.Add(Me.lblToko)
    Me.PanelControl1.Controls.Add(Me.txtToko)
    Me.PanelControl1.Controls.Add(Me.LabelControl22)
    Me.PanelControl1.Controls.Add(Me.txtKet3)
    Me.PanelControl1.Controls.Add(Me.LabelControl19)
    Me.PanelControl1.Controls.Add(Me.LabelControl20)
    Me.PanelControl1.Controls.Add(Me.txtKet2)
    Me.PanelControl1.Controls.Add(Me.txtKet1)
    Me.PanelControl1.Controls.Add(Me.LabelControl21)
    Me.PanelControl1.Controls.Add(Me.LabelControl17)
    Me.PanelControl1.Controls.Add(Me.dtTglKeluar)
    Me.PanelControl1.Controls.Add(Me.LabelControl18)
    Me.PanelControl1.Controls.Add(Me.LabelControl16)
    Me.PanelControl1.Controls.Add(Me.LabelControl14)
    Me.PanelControl1.Controls.Add(Me.txtMasaKerja)
    Me.PanelControl1.Controls.Add(Me.LabelControl15)
    Me.PanelControl1.Controls.Add(Me.LabelControl13)
    Me.PanelControl1.Controls.Add(Me.LabelControl12)
    Me.PanelControl1.Controls.Add(Me.LabelControl11)
    Me.PanelControl1.Controls.Add(Me.LabelControl10)
    Me.PanelControl1.Controls.Add(Me.LabelControl9)
    Me.PanelControl1.Controls.Add(Me.LabelControl8)
    Me.PanelControl1.Controls.Add(Me.LabelControl6)
    Me.PanelControl1.Controls.Add(Me.dtTglMasuk)
    Me.PanelControl1.Controls.Add(Me.LabelControl7)
    Me.PanelControl1.Controls.Add(Me.txtHP)
    Me.PanelControl1.Controls.Add(Me.LabelControl4)
    Me.PanelControl1.Controls.Add(Me.txtKode)
    Me.PanelControl1.Controls.Add(Me.txtTelp)
    Me.PanelControl1.Controls.Add(Me.LabelControl1)
    Me.PanelControl1.Controls.Add(Me.LabelControl5)
    Me.PanelControl1.Controls.Add(Me.LabelControl2)
    Me.PanelControl1.Controls.Add(Me.txtAL2)
    Me.PanelControl1.Controls.Add(Me.txtNama)
    Me.PanelControl1.Controls.Add(Me.txtAL1)
    Me.PanelControl1.Controls.Add(Me.LabelControl3)
    Me.PanelControl1.Location = New System.Drawing.Point(7, 27)
    Me.PanelControl1.Name = "PanelControl1"
    Me.PanelControl1.Size = New System.Drawing.Size(517, 313)
    Me.PanelControl1.TabIndex = 0
    '
    'LabelControl23
    '
    Me.LabelControl23.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl23.Location = New System.Drawing.Point(108, 287)
    Me.LabelControl23.Name = "LabelControl23"
    Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl23.TabIndex = 66
    Me.LabelControl23.Text = ":"
    '
    'txtNamaToko
    '
    Me.txtNamaToko.Location = New System.Drawing.Point(179, 284)
    Me.txtNamaToko.Name = "txtNamaToko"
    Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
    Me.txtNamaToko.Properties.MaxLength = 20
    Me.txtNamaToko.Properties.ReadOnly = True
    Me.txtNamaToko.Size = New System.Drawing.Size(325, 20)
    Me.txtNamaToko.TabIndex = 65
    Me.txtNamaToko.TabStop = False
    '
    'lblToko
    '
    Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
    Me.lblToko.Location = New System.Drawing.Point(12, 287)
    Me.lblToko.Name = "lblToko"
    Me.lblToko.Size = New System.Drawing.Size(40, 14)
    Me.lblToko.TabIndex = 64
    Me.lblToko.Text = "Cabang"
    '
    'txtToko
    '
    Me.txtToko.Location = New System.Drawing.Point(122, 284)
    Me.txtToko.Name = "txtToko"
    Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtToko.Properties.Appearance.Options.UseFont = True
    Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.txtToko.Properties.MaxLength = 20
    Me.txtToko.Size = New System.Drawing.Size(51, 20)
    Me.txtToko.TabIndex = 11
    Me.txtToko.TabStop = False
    '
    'LabelControl22
    '
    Me.LabelControl22.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl22.Location = New System.Drawing.Point(108, 264)
    Me.LabelControl22.Name = "LabelControl22"
    Me.LabelControl22.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl22.TabIndex = 62
    Me.LabelControl22.Text = ":"
    '
    'txtKet3
    '
    Me.txtKet3.Location = New System.Drawing.Point(122, 261)
    Me.txtKet3.Name = "txtKet3"
    Me.txtKet3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtKet3.Properties.Appearance.Options.UseFont = True
    Me.txtKet3.Properties.MaxLength = 50
    Me.txtKet3.Size = New System.Drawing.Size(382, 20)
    Me.txtKet3.TabIndex = 10
    '
    'LabelControl19
    '
    Me.LabelControl19.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl19.Location = New System.Drawing.Point(108, 218)
    Me.LabelControl19.Name = "LabelControl19"
    Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl19.TabIndex = 60
    Me.LabelControl19.Text = ":"
    '
    'LabelControl20
    '
    Me.LabelControl20.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl20.Location = New System.Drawing.Point(108, 241)
    Me.LabelControl20.Name = "LabelControl20"
    Me.LabelControl20.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl20.TabIndex = 59
    Me.LabelControl20.Text = ":"
    '
    'txtKet2
    '
    Me.txtKet2.Location = New System.Drawing.Point(122, 238)
    Me.txtKet2.Name = "txtKet2"
    Me.txtKet2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtKet2.Properties.Appearance.Options.UseFont = True
    Me.txtKet2.Properties.MaxLength = 50
    Me.txtKet2.Size = New System.Drawing.Size(382, 20)
    Me.txtKet2.TabIndex = 9
    '
    'txtKet1
    '
    Me.txtKet1.Location = New System.Drawing.Point(122, 215)
    Me.txtKet1.Name = "txtKet1"
    Me.txtKet1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtKet1.Properties.Appearance.Options.UseFont = True
    Me.txtKet1.Properties.MaxLength = 50
    Me.txtKet1.Size = New System.Drawing.Size(382, 20)
    Me.txtKet1.TabIndex = 8
    '
    'LabelControl21
    '
    Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl21.Location = New System.Drawing.Point(12, 218)
    Me.LabelControl21.Name = "LabelControl21"
    Me.LabelControl21.Size = New System.Drawing.Size(63, 14)
    Me.LabelControl21.TabIndex = 58
    Me.LabelControl21.Text = "Keterangan"
    '
    'LabelControl17
    '
    Me.LabelControl17.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl17.Location = New System.Drawing.Point(108, 195)
    Me.LabelControl17.Name = "LabelControl17"
    Me.LabelControl17.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl17.TabIndex = 55
    Me.LabelControl17.Text = ":"
    '
    'dtTglKeluar
    '
    Me.dtTglKeluar.EditValue = Nothing
    Me.dtTglKeluar.Location = New System.Drawing.Point(122, 192)
    Me.dtTglKeluar.Name = "dtTglKeluar"
    Me.dtTglKeluar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtTglKeluar.Properties.Appearance.Options.UseFont = True
    Me.dtTglKeluar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.dtTglKeluar.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
    Me.dtTglKeluar.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
    Me.dtTglKeluar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
    Me.dtTglKeluar.Properties.EditFormat.FormatString = "dd/MM/yyyy"
    Me.dtTglKeluar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
    Me.dtTglKeluar.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
    Me.dtTglKeluar.Properties.Mask.BeepOnError = True
    Me.dtTglKeluar.Properties.Mask.EditMask = "dd/MM/yyyy"
    Me.dtTglKeluar.Properties.Mask.UseMaskAsDisplayFormat = True
    Me.dtTglKeluar.Properties.MaxLength = 30
    Me.dtTglKeluar.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.dtTglKeluar.Size = New System.Drawing.Size(132, 20)
    Me.dtTglKeluar.TabIndex = 7
    Me.dtTglKeluar.TabStop = False
    '
    'LabelControl18
    '
    Me.LabelControl18.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl18.Location = New System.Drawing.Point(12, 195)
    Me.LabelControl18.Name = "LabelControl18"
    Me.LabelControl18.Size = New System.Drawing.Size(80, 14)
    Me.LabelControl18.TabIndex = 54
    Me.LabelControl18.Text = "Tanggal Keluar"
    '
    'LabelControl16
    '
    Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl16.Location = New System.Drawing.Point(204, 172)
    Me.LabelControl16.Name = "LabelControl16"
    Me.LabelControl16.Size = New System.Drawing.Size(49, 14)
    Me.LabelControl16.TabIndex = 52
    Me.LabelControl16.Text = "hari kerja"
    '
    'LabelControl14
    '
    Me.LabelControl14.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl14.Location = New System.Drawing.Point(108, 172)
    Me.LabelControl14.Name = "LabelControl14"
    Me.LabelControl14.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl14.TabIndex = 51
    Me.LabelControl14.Text = ":"
    '
    'txtMasaKerja
    '
    Me.txtMasaKerja.EditValue = ""
    Me.txtMasaKerja.Location = New System.Drawing.Point(122, 169)
    Me.txtMasaKerja.Name = "txtMasaKerja"
    Me.txtMasaKerja.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtMasaKerja.Properties.Appearance.Options.UseFont = True
    Me.txtMasaKerja.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtMasaKerja.Properties.MaxLength = 2
    Me.txtMasaKerja.Properties.ReadOnly = True
    Me.txtMasaKerja.Size = New System.Drawing.Size(76, 20)
    Me.txtMasaKerja.TabIndex = 50
    Me.txtMasaKerja.TabStop = False
    '
    'LabelControl15
    '
    Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl15.Location = New System.Drawing.Point(12, 172)
    Me.LabelControl15.Name = "LabelControl15"
    Me.LabelControl15.Size = New System.Drawing.Size(57, 14)
    Me.LabelControl15.TabIndex = 49
    Me.LabelControl15.Text = "Masa Kerja"
    '
    'LabelControl13
    '
    Me.LabelControl13.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl13.Location = New System.Drawing.Point(108, 34)
    Me.LabelControl13.Name = "LabelControl13"
    Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl13.TabIndex = 48
    Me.LabelControl13.Text = ":"
    '
    'LabelControl12
    '
    Me.LabelControl12.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl12.Location = New System.Drawing.Point(108, 57)
    Me.LabelControl12.Name = "LabelControl12"
    Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl12.TabIndex = 47
    Me.LabelControl12.Text = ":"
    '
    'LabelControl11
    '
    Me.LabelControl11.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl11.Location = New System.Drawing.Point(108, 11)
    Me.LabelControl11.Name = "LabelControl11"
    Me.LabelControl11.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl11.TabIndex = 47
    Me.LabelControl11.Text = ":"
    '
    'LabelControl10
    '
    Me.LabelControl10.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl10.Location = New System.Drawing.Point(108, 80)
    Me.LabelControl10.Name = "LabelControl10"
    Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl10.TabIndex = 46
    Me.LabelControl10.Text = ":"
    '
    'LabelControl9
    '
    Me.LabelControl9.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl9.Location = New System.Drawing.Point(108, 103)
    Me.LabelControl9.Name = "LabelControl9"
    Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl9.TabIndex = 45
    Me.LabelControl9.Text = ":"
    '
    'LabelControl8
    '
    Me.LabelControl8.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl8.Location = New System.Drawing.Point(108, 126)
    Me.LabelControl8.Name = "LabelControl8"
    Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl8.TabIndex = 44
    Me.LabelControl8.Text = ":"
    '
    'LabelControl6
    '
    Me.LabelControl6.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl6.Location = New System.Drawing.Point(108, 149)
    Me.LabelControl6.Name = "LabelControl6"
    Me.LabelControl6.Size = New System.Drawing.Size(4, 14)
    Me.LabelControl6.TabIndex = 43
    Me.LabelControl6.Text = ":"
    '
    'dtTglMasuk
    '
    Me.dtTglMasuk.EditValue = Nothing
    Me.dtTglMasuk.Location = New System.Drawing.Point(122, 146)
    Me.dtTglMasuk.Name = "dtTglMasuk"
    Me.dtTglMasuk.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.dtTglMasuk.Properties.Appearance.Options.UseFont = True
    Me.dtTglMasuk.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.dtTglMasuk.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
    Me.dtTglMasuk.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
    Me.dtTglMasuk.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
    Me.dtTglMasuk.Properties.EditFormat.FormatString = "dd/MM/yyyy"
    Me.dtTglMasuk.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
    Me.dtTglMasuk.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
    Me.dtTglMasuk.Properties.Mask.BeepOnError = True
    Me.dtTglMasuk.Properties.Mask.EditMask = "dd/MM/yyyy"
    Me.dtTglMasuk.Properties.Mask.UseMaskAsDisplayFormat = True
    Me.dtTglMasuk.Properties.MaxLength = 30
    Me.dtTglMasuk.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.dtTglMasuk.Size = New System.Drawing.Size(132, 20)
    Me.dtTglMasuk.TabIndex = 6
    Me.dtTglMasuk.TabStop = False
    '
    'LabelControl7
    '
    Me.LabelControl7.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl7.Location = New System.Drawing.Point(12, 149)
    Me.LabelControl7.Name = "LabelControl7"
    Me.LabelControl7.Size = New System.Drawing.Size(81, 14)
    Me.LabelControl7.TabIndex = 42
    Me.LabelControl7.Text = "Tanggal Masuk"
    '
    'txtHP
    '
    Me.txtHP.Location = New System.Drawing.Point(122, 100)
    Me.txtHP.Name = "txtHP"
    Me.txtHP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtHP.Properties.Appearance.Options.UseFont = True
    Me.txtHP.Properties.MaxLength = 20
    Me.txtHP.Size = New System.Drawing.Size(245, 20)
    Me.txtHP.TabIndex = 4
    '
    'LabelControl4
    '
    Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl4.Location = New System.Drawing.Point(12, 103)
    Me.LabelControl4.Name = "LabelControl4"
    Me.LabelControl4.Size = New System.Drawing.Size(19, 14)
    Me.LabelControl4.TabIndex = 10
    Me.LabelControl4.Text = "HP."
    '
    'txtKode
    '
    Me.txtKode.EditValue = ""
    Me.txtKode.Location = New System.Drawing.Point(122, 8)
    Me.txtKode.Name = "txtKode"
    Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtKode.Properties.Appearance.Options.UseFont = True
    Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtKode.Properties.MaxLength = 2
    Me.txtKode.Size = New System.Drawing.Size(44, 20)
    Me.txtKode.TabIndex = 0
    '
    'txtTelp
    '
    Me.txtTelp.Location = New System.Drawing.Point(122, 123)
    Me.txtTelp.Name = "txtTelp"
    Me.txtTelp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTelp.Properties.Appearance.Options.UseFont = True
    Me.txtTelp.Properties.MaxLength = 20
    Me.txtTelp.Size = New System.Drawing.Size(245, 20)
    Me.txtTelp.TabIndex = 5
    '
    'LabelControl1
    '
    Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl1.Location = New System.Drawing.Point(12, 11)
    Me.LabelControl1.Name = "LabelControl1"
    Me.LabelControl1.Size = New System.Drawing.Size(28, 14)
    Me.LabelControl1.TabIndex = 0
    Me.LabelControl1.Text = "Kode"
    '
    'LabelControl5
    '
    Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl5.Location = New System.Drawing.Point(12, 126)
    Me.LabelControl5.Name = "LabelControl5"
    Me.LabelControl5.Size = New System.Drawing.Size(28, 14)
    Me.LabelControl5.TabIndex = 8
    Me.LabelControl5.Text = "Telp."
    '
    'LabelControl2
    '
    Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl2.Location = New System.Drawing.Point(12, 34)
    Me.LabelControl2.Name = "LabelControl2"
    Me.LabelControl2.Size = New System.Drawing.Size(30, 14)
    Me.LabelControl2.TabIndex = 2
    Me.LabelControl2.Text = "Nama"
    '
    'txtAL2
    '
    Me.txtAL2.Location = New System.Drawing.Point(122, 77)
    Me.txtAL2.Name = "txtAL2"
    Me.txtAL2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtAL2.Properties.Appearance.Options.UseFont = True
    Me.txtAL2.Properties.MaxLength = 50
    Me.txtAL2.Size = New System.Drawing.Size(382, 20)
    Me.txtAL2.TabIndex = 3
    '
    'txtNama
    '
    Me.txtNama.Location = New System.Drawing.Point(122, 31)
    Me.txtNama.Name = "txtNama"
    Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtNama.Properties.Appearance.Options.UseFont = True
    Me.txtNama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtNama.Properties.MaxLength = 30
    Me.txtNama.Size = New System.Drawing.Size(245, 20)
    Me.txtNama.TabIndex = 1
    '
    'txtAL1
    '
    Me.txtAL1.Location = New System.Drawing.Point(122, 54)
    Me.txtAL1.Name = "txtAL1"
    Me.txtAL1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtAL1.Properties.Appearance.Options.UseFont = True
    Me.txtAL1.Properties.MaxLength = 50
    Me.txtAL1.Size = New System.Drawing.Size(382, 20)
    Me.txtAL1.TabIndex = 2
    '
    'LabelControl3
    '
    Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
    Me.LabelControl3.Location = New System.Drawing.Point(12, 57)
    Me.LabelControl3.Name = "LabelControl3"
    Me.LabelControl3.Size = New System.Drawing.Size(37, 14)
    Me.LabelControl3.TabIndex = 4
    Me.LabelControl3.Text = "Alamat"
    '
    'PanelControl2
    '
    Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PanelControl2.Controls.Add(Me.cmdKeluar)
    Me.PanelControl2.Controls.Add(Me.cmdTabel)
    Me.PanelControl2.Controls.Add(Me.cmdSimpan)
    Me.PanelControl2.Controls.Add(Me.cmdHapus)
    Me.PanelControl2.Controls.Add(Me.cmdUbah)
    Me.PanelControl2.Controls.Add(Me.cmdTambah)
    Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.PanelControl2.Location = New System.Drawing.Point(0, 447)
    Me.PanelControl2.Name = "PanelControl2"
    Me.PanelControl2.Size = New System.Drawing.Size(749, 42)
    Me.PanelControl2.TabIndex = 6
    '
    'cmdKeluar
    '
    Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdKeluar.Appearance.Options.UseFont = True
    Me.cmdKeluar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
    Me.cmdKeluar.Location = New System.Drawing.Point(568, 7)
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
    Me.cmdSimpan.Location = New System.Drawing.Point(456, 7)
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
    'frMKARYAWAN
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(749, 489)
    Me.Controls.Add(Me.GroupControl1)
    Me.Controls.Add(Me.PanelControl2)
    Me.KeyPreview = True
    Me.Name = "frMKARYAWAN"
    Me.Text = "Master Karyawan"
    CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl1.ResumeLayout(False)
    CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl1.ResumeLayout(False)
    Me.PanelControl1.PerformLayout()
    CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtKet3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtKet2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtKet1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtTglKeluar.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtTglKeluar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtMasaKerja.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtTglMasuk.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.dtTglMasuk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtHP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtTelp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtAL2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtAL1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelControl2.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
  Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
  Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtTelp As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtAL2 As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtAL1 As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
  Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents txtHP As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents dtTglMasuk As DevExpress.XtraEditors.DateEdit
  Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtMasaKerja As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtKet3 As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtKet2 As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtKet1 As DevExpress.XtraEditors.TextEdit
  Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents dtTglKeluar As DevExpress.XtraEditors.DateEdit
  Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
End Class
