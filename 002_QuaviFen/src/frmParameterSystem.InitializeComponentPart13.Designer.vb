Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameterSystem))
        Me.LabelControl312.Size = New System.Drawing.Size(171, 16)
        Me.LabelControl312.TabIndex = 33
        Me.LabelControl312.Text = "3. MAPPING MASTER BARANG"
        Me.cboSINK_MAP_CUST.EditValue = CType(0S, Short)
        Me.cboSINK_MAP_CUST.Location = New System.Drawing.Point(261, 50)
        Me.cboSINK_MAP_CUST.Name = "cboSINK_MAP_CUST"
        Me.cboSINK_MAP_CUST.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSINK_MAP_CUST.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. BUAT BARU DI DATABASE SERVER KALAU TIDAK DITEMUKAN ADA NAMA PELANGGAN YANG SAMA", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. MAPPING PELANGGAN DI CABANG DENGAN SERVER", CType(1S, Short), -1)})
        Me.cboSINK_MAP_CUST.Size = New System.Drawing.Size(621, 20)
        Me.cboSINK_MAP_CUST.TabIndex = 32
        '
        'LabelControl313
        '
        Me.LabelControl313.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl313.Appearance.Options.UseFont = True
        Me.LabelControl313.Location = New System.Drawing.Point(250, 51)
        Me.LabelControl313.Name = "LabelControl313"
        Me.LabelControl313.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl313.TabIndex = 31
        Me.LabelControl313.Text = ":"
        '
        'LabelControl314
        '
        Me.LabelControl314.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl314.Appearance.Options.UseFont = True
        Me.LabelControl314.Location = New System.Drawing.Point(12, 51)
        Me.LabelControl314.Name = "LabelControl314"
        Me.LabelControl314.Size = New System.Drawing.Size(192, 16)
        Me.LabelControl314.TabIndex = 30
        Me.LabelControl314.Text = "2. MAPPING MASTER PELANGGAN"
        '
        'cboSINK_MAP_SUPP
        '
        Me.cboSINK_MAP_SUPP.EditValue = CType(0S, Short)
        Me.cboSINK_MAP_SUPP.Location = New System.Drawing.Point(261, 27)
        Me.cboSINK_MAP_SUPP.Name = "cboSINK_MAP_SUPP"
        Me.cboSINK_MAP_SUPP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSINK_MAP_SUPP.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. BUAT BARU DI DATABASE SERVER KALAU TIDAK DITEMUKAN ADA NAMA SUPPLIER YANG SAMA", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. MAPPING SUPPLIER DI CABANG DENGAN SERVER", CType(1S, Short), -1)})
        Me.cboSINK_MAP_SUPP.Size = New System.Drawing.Size(621, 20)
        Me.cboSINK_MAP_SUPP.TabIndex = 29
        '
        'LabelControl315
        '
        Me.LabelControl315.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl315.Appearance.Options.UseFont = True
        Me.LabelControl315.Location = New System.Drawing.Point(250, 28)
        Me.LabelControl315.Name = "LabelControl315"
        Me.LabelControl315.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl315.TabIndex = 28
        Me.LabelControl315.Text = ":"
        '
        'LabelControl316
        '
        Me.LabelControl316.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl316.Appearance.Options.UseFont = True
        Me.LabelControl316.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl316.Name = "LabelControl316"
        Me.LabelControl316.Size = New System.Drawing.Size(180, 16)
        Me.LabelControl316.TabIndex = 27
        Me.LabelControl316.Text = "1. MAPPING MASTER SUPPLIER"
        '
        'GroupControl25
        '
        Me.GroupControl25.Controls.Add(Me.txtServer)
        Me.GroupControl25.Controls.Add(Me.LabelControl297)
        Me.GroupControl25.Controls.Add(Me.LabelControl298)
        Me.GroupControl25.Controls.Add(Me.LabelControl299)
        Me.GroupControl25.Controls.Add(Me.LabelControl300)
        Me.GroupControl25.Controls.Add(Me.LabelControl301)
        Me.GroupControl25.Controls.Add(Me.SimpleButton4)
        Me.GroupControl25.Controls.Add(Me.txtPassword)
        Me.GroupControl25.Controls.Add(Me.LabelControl302)
        Me.GroupControl25.Controls.Add(Me.txtUserName)
        Me.GroupControl25.Controls.Add(Me.txtDatabase)
        Me.GroupControl25.Controls.Add(Me.LabelControl303)
        Me.GroupControl25.Controls.Add(Me.LabelControl304)
        Me.GroupControl25.Controls.Add(Me.txtPort)
        Me.GroupControl25.Controls.Add(Me.LabelControl305)
        Me.GroupControl25.Controls.Add(Me.LabelControl306)
        Me.GroupControl25.Controls.Add(Me.LabelControl307)
        Me.GroupControl25.Controls.Add(Me.LabelControl308)
        Me.GroupControl25.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl25.Name = "GroupControl25"
        Me.GroupControl25.Size = New System.Drawing.Size(327, 217)
        Me.GroupControl25.TabIndex = 10
        Me.GroupControl25.Text = "Koneksi Database Server"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(115, 31)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(180, 20)
        Me.txtServer.TabIndex = 38
        Me.txtServer.ToolTip = "Server Name"
        '
        'LabelControl297
        '
        Me.LabelControl297.Location = New System.Drawing.Point(28, 58)
        Me.LabelControl297.Name = "LabelControl297"
        Me.LabelControl297.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl297.TabIndex = 52
        Me.LabelControl297.Text = "Port"
        '
        'LabelControl298
        '
        Me.LabelControl298.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl298.LineVisible = True
        Me.LabelControl298.Location = New System.Drawing.Point(1, 157)
        Me.LabelControl298.LookAndFeel.SkinName = "DevExpress Dark Style"
        Me.LabelControl298.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl298.Name = "LabelControl298"
        Me.LabelControl298.Size = New System.Drawing.Size(322, 14)
        Me.LabelControl298.TabIndex = 55
        '
        'LabelControl299
        '
        Me.LabelControl299.Location = New System.Drawing.Point(28, 130)
        Me.LabelControl299.Name = "LabelControl299"
        Me.LabelControl299.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl299.TabIndex = 47
        Me.LabelControl299.Text = "Password"
        '
        'LabelControl300
        '
        Me.LabelControl300.Location = New System.Drawing.Point(164, 58)
        Me.LabelControl300.Name = "LabelControl300"
        Me.LabelControl300.Size = New System.Drawing.Size(69, 13)
        Me.LabelControl300.TabIndex = 54
        Me.LabelControl300.Text = "Default : 3306"
        '
        'LabelControl301
        '
        Me.LabelControl301.Location = New System.Drawing.Point(28, 82)
        Me.LabelControl301.Name = "LabelControl301"
        Me.LabelControl301.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl301.TabIndex = 42
        Me.LabelControl301.Text = "Database"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton4.Appearance.Options.UseFont = True
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(9, 174)
        Me.SimpleButton4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton4.LookAndFeel.UseWindowsXPTheme = True
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(105, 35)
        Me.SimpleButton4.TabIndex = 46
        Me.SimpleButton4.Text = "&Test Connect"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(115, 127)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(180, 20)
        Me.txtPassword.TabIndex = 44
        Me.txtPassword.ToolTip = "Password"
        '
        'LabelControl302
        '
        Me.LabelControl302.Location = New System.Drawing.Point(102, 58)
        Me.LabelControl302.Name = "LabelControl302"
        Me.LabelControl302.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl302.TabIndex = 53
        Me.LabelControl302.Text = ":"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(115, 103)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(180, 20)
        Me.txtUserName.TabIndex = 43
        Me.txtUserName.ToolTip = "User ID"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(115, 79)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(180, 20)
        Me.txtDatabase.TabIndex = 41
        Me.txtDatabase.ToolTip = "Database"
        '
        'LabelControl303
        '
        Me.LabelControl303.Location = New System.Drawing.Point(102, 34)
        Me.LabelControl303.Name = "LabelControl303"
        Me.LabelControl303.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl303.TabIndex = 48
        Me.LabelControl303.Text = ":"
        '
        'LabelControl304
        '
        Me.LabelControl304.Location = New System.Drawing.Point(28, 106)
        Me.LabelControl304.Name = "LabelControl304"
        Me.LabelControl304.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl304.TabIndex = 45
        Me.LabelControl304.Text = "User Name"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(115, 55)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(43, 20)
        Me.txtPort.TabIndex = 40
        Me.txtPort.ToolTip = "Port"
        '
        'LabelControl305
        '
        Me.LabelControl305.Location = New System.Drawing.Point(102, 82)
        Me.LabelControl305.Name = "LabelControl305"
        Me.LabelControl305.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl305.TabIndex = 49
        Me.LabelControl305.Text = ":"
        '
        'LabelControl306
        '
        Me.LabelControl306.Location = New System.Drawing.Point(28, 34)
        Me.LabelControl306.Name = "LabelControl306"
        Me.LabelControl306.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl306.TabIndex = 39
        Me.LabelControl306.Text = "Server Name"
        '
        'LabelControl307
        '
        Me.LabelControl307.Location = New System.Drawing.Point(102, 130)
        Me.LabelControl307.Name = "LabelControl307"
        Me.LabelControl307.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl307.TabIndex = 51
        Me.LabelControl307.Text = ":"
        '
        'LabelControl308
        '
        Me.LabelControl308.Location = New System.Drawing.Point(102, 106)
        Me.LabelControl308.Name = "LabelControl308"
        Me.LabelControl308.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl308.TabIndex = 50
        Me.LabelControl308.Text = ":"
        '
        'BackstageViewTabItem1
        '
        Me.BackstageViewTabItem1.Caption = "Perusahaan"
        Me.BackstageViewTabItem1.ContentControl = Me.BackstageViewClientControl1
        Me.BackstageViewTabItem1.Name = "BackstageViewTabItem1"
        '
        'BackstageViewTabItem5
        '
        Me.BackstageViewTabItem5.Caption = "Gudang Default"
        Me.BackstageViewTabItem5.ContentControl = Me.BackstageViewClientControl6
        Me.BackstageViewTabItem5.Name = "BackstageViewTabItem5"
        '
        'BackstageViewTabItem2
        '
        Me.BackstageViewTabItem2.Caption = "Default"
        Me.BackstageViewTabItem2.ContentControl = Me.BackstageViewClientControl2
        Me.BackstageViewTabItem2.Name = "BackstageViewTabItem2"
        Me.BackstageViewTabItem2.Selected = True
        '
        'BackstageViewTabItem3
        '
        Me.BackstageViewTabItem3.Caption = "E-Mail"
        Me.BackstageViewTabItem3.ContentControl = Me.BackstageViewClientControl3
        Me.BackstageViewTabItem3.Name = "BackstageViewTabItem3"
        Me.BackstageViewTabItem3.Visible = False
        '
        'BackstageViewTabItem6
        '
        Me.BackstageViewTabItem6.Caption = "Logistik"
        Me.BackstageViewTabItem6.ContentControl = Me.BackstageViewClientControl7
        Me.BackstageViewTabItem6.Name = "BackstageViewTabItem6"
        Me.BackstageViewTabItem6.Visible = False
        '
        'BackstageViewItemSeparator1
        '
        Me.BackstageViewItemSeparator1.Name = "BackstageViewItemSeparator1"
        '
        'menuRandom
        '
        Me.menuRandom.Caption = "Random Code"
        Me.menuRandom.ContentControl = Me.BackstageViewClientControl5
        Me.menuRandom.Name = "menuRandom"
        '
        'BackstageViewTabItem4
        '
        Me.BackstageViewTabItem4.Caption = "Judul Faktur"
        Me.BackstageViewTabItem4.ContentControl = Me.BackstageViewClientControl4
        Me.BackstageViewTabItem4.Name = "BackstageViewTabItem4"
        '
        'BackstageViewTabItem7
        '
        Me.BackstageViewTabItem7.Caption = "Sinkronisasi"
        Me.BackstageViewTabItem7.ContentControl = Me.BackstageViewClientControl8
        Me.BackstageViewTabItem7.Name = "BackstageViewTabItem7"
        '
        'GroupControl15
        '
        Me.GroupControl15.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl15.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl15.AppearanceCaption.Options.UseFont = True
        Me.GroupControl15.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl15.Controls.Add(Me.GroupBox1)
        Me.GroupControl15.Controls.Add(Me.LabelControl90)
        Me.GroupControl15.Controls.Add(Me.LabelControl89)
        Me.GroupControl15.Controls.Add(Me.LabelControl88)
        Me.GroupControl15.Controls.Add(Me.LabelControl87)
        Me.GroupControl15.Controls.Add(Me.LabelControl85)
        Me.GroupControl15.Controls.Add(Me.cboPD_stopbits)
        Me.GroupControl15.Controls.Add(Me.LabelControl86)
        Me.GroupControl15.Controls.Add(Me.LabelControl83)
        Me.GroupControl15.Controls.Add(Me.LabelControl84)
        Me.GroupControl15.Controls.Add(Me.txtPD_databits)
        Me.GroupControl15.Controls.Add(Me.LabelControl81)
        Me.GroupControl15.Controls.Add(Me.cboPD_parity)
        Me.GroupControl15.Controls.Add(Me.LabelControl82)
        Me.GroupControl15.Controls.Add(Me.LabelControl79)
        Me.GroupControl15.Controls.Add(Me.LabelControl80)
        Me.GroupControl15.Controls.Add(Me.txtPD_baudrate)
        Me.GroupControl15.Controls.Add(Me.LabelControl76)
        Me.GroupControl15.Controls.Add(Me.cboPD_portname)
        Me.GroupControl15.Controls.Add(Me.LabelControl74)
        Me.GroupControl15.Location = New System.Drawing.Point(7, 178)
        Me.GroupControl15.Name = "GroupControl15"
        Me.GroupControl15.Size = New System.Drawing.Size(651, 264)
        Me.GroupControl15.TabIndex = 1
        Me.GroupControl15.Text = "Pole Display"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelControl94)
        Me.GroupBox1.Controls.Add(Me.LabelControl93)
        Me.GroupBox1.Controls.Add(Me.LabelControl92)
        Me.GroupBox1.Controls.Add(Me.LabelControl91)
        Me.GroupBox1.Controls.Add(Me.txtPD_line1)
        Me.GroupBox1.Controls.Add(Me.txtPD_line2)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(11, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(626, 95)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Pole Display Standby "
        '
        'LabelControl94
        '
        Me.LabelControl94.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl94.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl94.Appearance.Options.UseFont = True
        Me.LabelControl94.Appearance.Options.UseForeColor = True
        Me.LabelControl94.Location = New System.Drawing.Point(86, 56)
        Me.LabelControl94.Name = "LabelControl94"
        Me.LabelControl94.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl94.TabIndex = 103
        Me.LabelControl94.Text = ":"
        '
        'LabelControl93
        '
        Me.LabelControl93.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl93.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl93.Appearance.Options.UseFont = True
        Me.LabelControl93.Appearance.Options.UseForeColor = True
        Me.LabelControl93.Location = New System.Drawing.Point(86, 28)
        Me.LabelControl93.Name = "LabelControl93"
        Me.LabelControl93.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl93.TabIndex = 102
        Me.LabelControl93.Text = ":"
        '
        'LabelControl92
        '
        Me.LabelControl92.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl92.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl92.Appearance.Options.UseFont = True
        Me.LabelControl92.Appearance.Options.UseForeColor = True
        Me.LabelControl92.Location = New System.Drawing.Point(13, 56)
        Me.LabelControl92.Name = "LabelControl92"
        Me.LabelControl92.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl92.TabIndex = 101
        Me.LabelControl92.Text = "Line 2 "
        '
        'LabelControl91
        '
        Me.LabelControl91.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl91.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl91.Appearance.Options.UseFont = True
        Me.LabelControl91.Appearance.Options.UseForeColor = True
        Me.LabelControl91.Location = New System.Drawing.Point(13, 28)
        Me.LabelControl91.Name = "LabelControl91"
        Me.LabelControl91.Size = New System.Drawing.Size(31, 13)
        Me.LabelControl91.TabIndex = 100
        Me.LabelControl91.Text = "Line 1 "
        '
        'txtPD_line1
        '
        Me.txtPD_line1.Location = New System.Drawing.Point(105, 25)
        Me.txtPD_line1.Name = "txtPD_line1"
        Me.txtPD_line1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD_line1.Properties.Appearance.Options.UseFont = True
        Me.txtPD_line1.Properties.MaxLength = 50
        Me.txtPD_line1.Size = New System.Drawing.Size(507, 20)
        Me.txtPD_line1.TabIndex = 98
        '
        'txtPD_line2
        '
        Me.txtPD_line2.Location = New System.Drawing.Point(105, 53)
        Me.txtPD_line2.Name = "txtPD_line2"
        Me.txtPD_line2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD_line2.Properties.Appearance.Options.UseFont = True
        Me.txtPD_line2.Properties.MaxLength = 50
        Me.txtPD_line2.Size = New System.Drawing.Size(507, 20)
        Me.txtPD_line2.TabIndex = 99
        '
        'LabelControl90
        '
        Me.LabelControl90.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl90.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl90.Appearance.Options.UseFont = True
        Me.LabelControl90.Appearance.Options.UseForeColor = True
        Me.LabelControl90.Location = New System.Drawing.Point(217, 62)
        Me.LabelControl90.Name = "LabelControl90"
        Me.LabelControl90.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl90.TabIndex = 97
        Me.LabelControl90.Text = "default : 9600"
        '
        'LabelControl89
        '
        Me.LabelControl89.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl89.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl89.Appearance.Options.UseFont = True
        Me.LabelControl89.Appearance.Options.UseForeColor = True
        Me.LabelControl89.Location = New System.Drawing.Point(217, 110)
        Me.LabelControl89.Name = "LabelControl89"
        Me.LabelControl89.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl89.TabIndex = 96
        Me.LabelControl89.Text = "default : 8"
        '
        'LabelControl88
        '
        Me.LabelControl88.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl88.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl88.Appearance.Options.UseFont = True
        Me.LabelControl88.Appearance.Options.UseForeColor = True
        Me.LabelControl88.Location = New System.Drawing.Point(287, 134)
        Me.LabelControl88.Name = "LabelControl88"
        Me.LabelControl88.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl88.TabIndex = 95
        Me.LabelControl88.Text = "default : ONE"
        '
        'LabelControl87
        '
        Me.LabelControl87.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl87.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl87.Appearance.Options.UseFont = True
        Me.LabelControl87.Appearance.Options.UseForeColor = True
        Me.LabelControl87.Location = New System.Drawing.Point(217, 86)
        Me.LabelControl87.Name = "LabelControl87"
        Me.LabelControl87.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl87.TabIndex = 94
        Me.LabelControl87.Text = "default : NONE"
        '
        'LabelControl85
        '
        Me.LabelControl85.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl85.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl85.Appearance.Options.UseFont = True
        Me.LabelControl85.Appearance.Options.UseForeColor = True
        Me.LabelControl85.Location = New System.Drawing.Point(98, 134)
        Me.LabelControl85.Name = "LabelControl85"
        Me.LabelControl85.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl85.TabIndex = 93
        Me.LabelControl85.Text = ":"
        '
        'cboPD_stopbits
        '
        Me.cboPD_stopbits.EditValue = CType(0S, Short)
        Me.cboPD_stopbits.Location = New System.Drawing.Point(117, 131)
        Me.cboPD_stopbits.Name = "cboPD_stopbits"
        Me.cboPD_stopbits.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPD_stopbits.Properties.Appearance.Options.UseFont = True
        Me.cboPD_stopbits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPD_stopbits.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NONE", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ONE", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("TWO", CType(2S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ONE POINT FIVE", CType(3S, Short), -1)})
        Me.cboPD_stopbits.Size = New System.Drawing.Size(164, 20)
        Me.cboPD_stopbits.TabIndex = 91
        '
        'LabelControl86
        '
        Me.LabelControl86.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl86.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl86.Appearance.Options.UseFont = True
        Me.LabelControl86.Appearance.Options.UseForeColor = True
        Me.LabelControl86.Location = New System.Drawing.Point(12, 134)
        Me.LabelControl86.Name = "LabelControl86"
        Me.LabelControl86.Size = New System.Drawing.Size(39, 13)
        Me.LabelControl86.TabIndex = 92
        Me.LabelControl86.Text = "Stopbits"
        '
        'LabelControl83
        '
        Me.LabelControl83.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl83.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl83.Appearance.Options.UseFont = True
        Me.LabelControl83.Appearance.Options.UseForeColor = True
        Me.LabelControl83.Location = New System.Drawing.Point(98, 110)
        Me.LabelControl83.Name = "LabelControl83"
        Me.LabelControl83.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl83.TabIndex = 90
        Me.LabelControl83.Text = ":"
        '
        'LabelControl84
        '
        Me.LabelControl84.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl84.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl84.Appearance.Options.UseFont = True
        Me.LabelControl84.Appearance.Options.UseForeColor = True
        Me.LabelControl84.Location = New System.Drawing.Point(12, 110)
        Me.LabelControl84.Name = "LabelControl84"
        Me.LabelControl84.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl84.TabIndex = 89
        Me.LabelControl84.Text = "Databits"
        '
        'txtPD_databits
        '
        Me.txtPD_databits.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPD_databits.Location = New System.Drawing.Point(117, 107)
        Me.txtPD_databits.Name = "txtPD_databits"
        Me.txtPD_databits.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD_databits.Properties.Appearance.Options.UseFont = True
        Me.txtPD_databits.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPD_databits.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPD_databits.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPD_databits.Properties.MaxLength = 20
        Me.txtPD_databits.Properties.NullText = "0"
        Me.txtPD_databits.Size = New System.Drawing.Size(94, 20)
        Me.txtPD_databits.TabIndex = 88
        '
        'LabelControl81
        '
        Me.LabelControl81.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl81.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl81.Appearance.Options.UseFont = True
        Me.LabelControl81.Appearance.Options.UseForeColor = True
        Me.LabelControl81.Location = New System.Drawing.Point(98, 86)
        Me.LabelControl81.Name = "LabelControl81"
        Me.LabelControl81.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl81.TabIndex = 87
        Me.LabelControl81.Text = ":"
        '
        'cboPD_parity
        '
        Me.cboPD_parity.EditValue = CType(0S, Short)
        Me.cboPD_parity.Location = New System.Drawing.Point(117, 83)
        Me.cboPD_parity.Name = "cboPD_parity"
        Me.cboPD_parity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPD_parity.Properties.Appearance.Options.UseFont = True
        Me.cboPD_parity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPD_parity.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NONE", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ODD", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("EVEN", CType(2S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("MARK", CType(3S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SPACE", CType(4S, Short), -1)})
        Me.cboPD_parity.Size = New System.Drawing.Size(94, 20)
        Me.cboPD_parity.TabIndex = 85
        '
        'LabelControl82
        '
        Me.LabelControl82.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl82.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl82.Appearance.Options.UseFont = True
        Me.LabelControl82.Appearance.Options.UseForeColor = True
        Me.LabelControl82.Location = New System.Drawing.Point(12, 86)
        Me.LabelControl82.Name = "LabelControl82"
        Me.LabelControl82.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl82.TabIndex = 86
        Me.LabelControl82.Text = "Parity"
        '
        'LabelControl79
        '
        Me.LabelControl79.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl79.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl79.Appearance.Options.UseFont = True
        Me.LabelControl79.Appearance.Options.UseForeColor = True
        Me.LabelControl79.Location = New System.Drawing.Point(98, 62)
        Me.LabelControl79.Name = "LabelControl79"
        Me.LabelControl79.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl79.TabIndex = 84
        Me.LabelControl79.Text = ":"
        '
        'LabelControl80
        '
        Me.LabelControl80.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl80.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl80.Appearance.Options.UseFont = True
        Me.LabelControl80.Appearance.Options.UseForeColor = True
        Me.LabelControl80.Location = New System.Drawing.Point(12, 62)
        Me.LabelControl80.Name = "LabelControl80"
        Me.LabelControl80.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl80.TabIndex = 83
        Me.LabelControl80.Text = "Baud Rate"
        '
        'txtPD_baudrate
        '
        Me.txtPD_baudrate.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPD_baudrate.Location = New System.Drawing.Point(117, 59)
        Me.txtPD_baudrate.Name = "txtPD_baudrate"
        Me.txtPD_baudrate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD_baudrate.Properties.Appearance.Options.UseFont = True
        Me.txtPD_baudrate.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPD_baudrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPD_baudrate.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPD_baudrate.Properties.MaxLength = 20
        Me.txtPD_baudrate.Properties.NullText = "0"
        Me.txtPD_baudrate.Size = New System.Drawing.Size(94, 20)
        Me.txtPD_baudrate.TabIndex = 82
        '
        'LabelControl76
        '
        Me.LabelControl76.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl76.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl76.Appearance.Options.UseFont = True
        Me.LabelControl76.Appearance.Options.UseForeColor = True
        Me.LabelControl76.Location = New System.Drawing.Point(98, 38)
        Me.LabelControl76.Name = "LabelControl76"
        Me.LabelControl76.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl76.TabIndex = 81
        Me.LabelControl76.Text = ":"
        '
        'cboPD_portname
        '
        Me.cboPD_portname.EditValue = CType(0S, Short)
        Me.cboPD_portname.Location = New System.Drawing.Point(117, 35)
        Me.cboPD_portname.Name = "cboPD_portname"
        Me.cboPD_portname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPD_portname.Properties.Appearance.Options.UseFont = True
        Me.cboPD_portname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPD_portname.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM1", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM2", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM3", CType(2S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM4", CType(3S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM5", CType(4S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM6", CType(5S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM7", CType(6S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM8", CType(7S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM9", CType(8S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM10", CType(9S, Short), -1)})
        Me.cboPD_portname.Size = New System.Drawing.Size(94, 20)
        Me.cboPD_portname.TabIndex = 79
        '
        'LabelControl74
        '
        Me.LabelControl74.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl74.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl74.Appearance.Options.UseFont = True
        Me.LabelControl74.Appearance.Options.UseForeColor = True
        Me.LabelControl74.Location = New System.Drawing.Point(12, 38)
        Me.LabelControl74.Name = "LabelControl74"
        Me.LabelControl74.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl74.TabIndex = 80
        Me.LabelControl74.Text = "Port Name"
        '
        'GroupControl14
        '
        Me.GroupControl14.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl14.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl14.AppearanceCaption.Options.UseFont = True
        Me.GroupControl14.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl14.Controls.Add(Me.LabelControl77)
        Me.GroupControl14.Controls.Add(Me.cboCashDrawerPort)
        Me.GroupControl14.Controls.Add(Me.LabelControl78)
        Me.GroupControl14.Location = New System.Drawing.Point(7, 116)
        Me.GroupControl14.Name = "GroupControl14"
        Me.GroupControl14.Size = New System.Drawing.Size(651, 58)
        Me.GroupControl14.TabIndex = 1
        Me.GroupControl14.Text = "Cash Drawer"
        '
        'LabelControl77
        '
        Me.LabelControl77.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl77.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl77.Appearance.Options.UseFont = True
        Me.LabelControl77.Appearance.Options.UseForeColor = True
        Me.LabelControl77.Location = New System.Drawing.Point(98, 34)
        Me.LabelControl77.Name = "LabelControl77"
        Me.LabelControl77.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl77.TabIndex = 84
        Me.LabelControl77.Text = ":"
        '
        'cboCashDrawerPort
        '
        Me.cboCashDrawerPort.EditValue = CType(0S, Short)
        Me.cboCashDrawerPort.Location = New System.Drawing.Point(117, 31)
        Me.cboCashDrawerPort.Name = "cboCashDrawerPort"
        Me.cboCashDrawerPort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCashDrawerPort.Properties.Appearance.Options.UseFont = True
        Me.cboCashDrawerPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCashDrawerPort.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("COM1", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("LPT1", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("USB", CType(2S, Short), -1)})
        Me.cboCashDrawerPort.Size = New System.Drawing.Size(94, 20)
        Me.cboCashDrawerPort.TabIndex = 82
        '
        'LabelControl78
        '
        Me.LabelControl78.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl78.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl78.Appearance.Options.UseFont = True
        Me.LabelControl78.Appearance.Options.UseForeColor = True
        Me.LabelControl78.Location = New System.Drawing.Point(12, 34)
        Me.LabelControl78.Name = "LabelControl78"
        Me.LabelControl78.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl78.TabIndex = 83
        Me.LabelControl78.Text = "Port Type"
        '
        'GroupControl13
        '
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl13.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl13.Controls.Add(Me.LabelControl75)
        Me.GroupControl13.Controls.Add(Me.LabelControl73)
        Me.GroupControl13.Controls.Add(Me.txtFooterPOS)
        Me.GroupControl13.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.Size = New System.Drawing.Size(651, 106)
        Me.GroupControl13.TabIndex = 0
        Me.GroupControl13.Text = "Print Faktur"
        '
        'LabelControl75
        '
        Me.LabelControl75.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl75.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl75.Appearance.Options.UseFont = True
        Me.LabelControl75.Appearance.Options.UseForeColor = True
        Me.LabelControl75.Location = New System.Drawing.Point(98, 40)
        Me.LabelControl75.Name = "LabelControl75"
        Me.LabelControl75.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl75.TabIndex = 25
        Me.LabelControl75.Text = ":"
        '
        'LabelControl73
        '
        Me.LabelControl73.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl73.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl73.Appearance.Options.UseFont = True
        Me.LabelControl73.Appearance.Options.UseForeColor = True
        Me.LabelControl73.Location = New System.Drawing.Point(12, 40)
        Me.LabelControl73.Name = "LabelControl73"
        Me.LabelControl73.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl73.TabIndex = 24
        Me.LabelControl73.Text = "Footer"
        '
        'txtFooterPOS
        '
        Me.txtFooterPOS.Location = New System.Drawing.Point(117, 37)
        Me.txtFooterPOS.Name = "txtFooterPOS"
        Me.txtFooterPOS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterPOS.Properties.Appearance.Options.UseFont = True
        Me.txtFooterPOS.Properties.MaxLength = 500
        Me.txtFooterPOS.Size = New System.Drawing.Size(521, 57)
        Me.txtFooterPOS.TabIndex = 23
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.cmdUbah)
        Me.PanelControl5.Controls.Add(Me.cmdKeluar)
        Me.PanelControl5.Controls.Add(Me.cmdSimpan)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl5.Location = New System.Drawing.Point(0, 690)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(1350, 40)
        Me.PanelControl5.TabIndex = 9
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelControl330
        '
        Me.LabelControl330.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl330.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl330.Appearance.Options.UseFont = True
        Me.LabelControl330.Appearance.Options.UseForeColor = True
        Me.LabelControl330.Location = New System.Drawing.Point(179, 100)
        Me.LabelControl330.Name = "LabelControl330"
        Me.LabelControl330.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl330.TabIndex = 175
        Me.LabelControl330.Text = ":"
        '
        'txtNamaGD_Pusat
        '
        Me.txtNamaGD_Pusat.Location = New System.Drawing.Point(244, 97)
        Me.txtNamaGD_Pusat.Name = "txtNamaGD_Pusat"
        Me.txtNamaGD_Pusat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_Pusat.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_Pusat.Properties.MaxLength = 20
        Me.txtNamaGD_Pusat.Properties.ReadOnly = True
        Me.txtNamaGD_Pusat.Size = New System.Drawing.Size(280, 20)
        Me.txtNamaGD_Pusat.TabIndex = 174
        Me.txtNamaGD_Pusat.TabStop = False
        '
        'txtGD_Pusat
        '
        Me.txtGD_Pusat.Location = New System.Drawing.Point(189, 97)
        Me.txtGD_Pusat.Name = "txtGD_Pusat"

    End Sub

End Class
