Partial Class frmSNJual
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSNJual))
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.txtInpos = New DevExpress.XtraEditors.TextEdit()
        Me.cmdPrompt = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSerial = New DevExpress.XtraEditors.TextEdit()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.memoInfo = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdUpload = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUpload = New DevExpress.XtraEditors.ButtonEdit()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PBAutoloadRefund = New DevExpress.XtraEditors.ProgressBarControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cboValidasiAutoloadRefund = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturAutoloadRefund = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboTransaksiAutoloadRefund = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.PBRange = New DevExpress.XtraEditors.ProgressBarControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit2 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.txtPrefiksRange = New DevExpress.XtraEditors.TextEdit()
        Me.txtSampaiRange = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDariRange = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.PBAutoloadF9 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit3 = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdAutoloadF9 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturF9 = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboTransaksiF9 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.cmdStop = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.PBDeleteALL = New DevExpress.XtraEditors.ProgressBarControl()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit4 = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdDeleteAll = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlp = New DevExpress.XtraEditors.TextEdit()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.lblNamaBarang = New DevExpress.XtraEditors.LabelControl()
        Me.txtRecnumBarang = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtCariSN = New DevExpress.XtraEditors.TextEdit()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtInpos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.memoInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.PBAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.cboValidasiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.PBRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtPrefiksRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSampaiRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDariRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.PBAutoloadF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.txtFakturF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksiF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.PBDeleteALL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.MemoEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecnumBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtCariSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.XtraTabControl1)
        Me.GroupControl1.Controls.Add(Me.txtNama)
        Me.GroupControl1.Controls.Add(Me.txtKlp)
        Me.GroupControl1.Controls.Add(Me.txtKode)
        Me.GroupControl1.Controls.Add(Me.lblNamaBarang)
        Me.GroupControl1.Controls.Add(Me.txtRecnumBarang)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(294, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(479, 482)
        Me.GroupControl1.TabIndex = 35
        Me.GroupControl1.Text = "Perincian :"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 26)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(475, 454)
        Me.XtraTabControl1.TabIndex = 34
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelControl2)
        Me.XtraTabPage1.Controls.Add(Me.cmdClose)
        Me.XtraTabPage1.Controls.Add(Me.cmdOK)
        Me.XtraTabPage1.Controls.Add(Me.cmdDelete)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage1.Text = "F5 - Serial Number"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.txtInpos)
        Me.PanelControl2.Controls.Add(Me.cmdPrompt)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.txtSerial)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(469, 96)
        Me.PanelControl2.TabIndex = 23
        '
        'txtInpos
        '
        Me.txtInpos.Location = New System.Drawing.Point(341, 7)
        Me.txtInpos.Name = "txtInpos"
        Me.txtInpos.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInpos.Properties.Appearance.Options.UseFont = True
        Me.txtInpos.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInpos.Properties.MaxLength = 20
        Me.txtInpos.Size = New System.Drawing.Size(125, 24)
        Me.txtInpos.TabIndex = 25
        Me.txtInpos.TabStop = False
        Me.txtInpos.Visible = False
        '
        'cmdPrompt
        '
        Me.cmdPrompt.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrompt.Appearance.Options.UseFont = True
        Me.cmdPrompt.Image = CType(resources.GetObject("cmdPrompt.Image"), System.Drawing.Image)
        Me.cmdPrompt.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdPrompt.Location = New System.Drawing.Point(380, 64)
        Me.cmdPrompt.Name = "cmdPrompt"
        Me.cmdPrompt.Size = New System.Drawing.Size(86, 24)
        Me.cmdPrompt.TabIndex = 24
        Me.cmdPrompt.Text = "F1 - Lihat SN"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(12, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(102, 16)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "F4 - Input Serial :"
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(12, 34)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerial.Properties.Appearance.Options.UseFont = True
        Me.txtSerial.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial.Properties.MaxLength = 20
        Me.txtSerial.Size = New System.Drawing.Size(454, 24)
        Me.txtSerial.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(380, 102)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(86, 36)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "&Close"
        '
        'cmdOK
        '
        Me.cmdOK.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Appearance.Options.UseFont = True
        Me.cmdOK.Location = New System.Drawing.Point(292, 102)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(86, 36)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "&OK"
        '
        'cmdDelete
        '
        Me.cmdDelete.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Appearance.Options.UseFont = True
        Me.cmdDelete.Location = New System.Drawing.Point(204, 102)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(86, 36)
        Me.cmdDelete.TabIndex = 20
        Me.cmdDelete.Text = "&Delete"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GroupControl3)
        Me.XtraTabPage2.Controls.Add(Me.cmdUpload)
        Me.XtraTabPage2.Controls.Add(Me.PanelControl4)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage2.Text = "F6 - Upload Excel"
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.memoInfo)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl3.Location = New System.Drawing.Point(0, 125)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(469, 301)
        Me.GroupControl3.TabIndex = 28
        Me.GroupControl3.Text = "Informasi Upload :"
        '
        'memoInfo
        '
        Me.memoInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memoInfo.Location = New System.Drawing.Point(2, 21)
        Me.memoInfo.Name = "memoInfo"
        Me.memoInfo.Size = New System.Drawing.Size(465, 278)
        Me.memoInfo.TabIndex = 27
        '
        'cmdUpload
        '
        Me.cmdUpload.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpload.Appearance.Options.UseFont = True
        Me.cmdUpload.Location = New System.Drawing.Point(378, 81)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(86, 36)
        Me.cmdUpload.TabIndex = 26
        Me.cmdUpload.Text = "&Upload"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.txtUpload)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(469, 75)
        Me.PanelControl4.TabIndex = 25
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(12, 10)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(77, 18)
        Me.LabelControl11.TabIndex = 17
        Me.LabelControl11.Text = "Excel Path :"
        '
        'txtUpload
        '
        Me.txtUpload.Location = New System.Drawing.Point(12, 34)
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpload.Properties.Appearance.Options.UseFont = True
        Me.txtUpload.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtUpload.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUpload.Properties.MaxLength = 5
        Me.txtUpload.Size = New System.Drawing.Size(452, 24)
        Me.txtUpload.TabIndex = 6
        Me.txtUpload.TabStop = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.LabelControl8)
        Me.XtraTabPage3.Controls.Add(Me.PBAutoloadRefund)
        Me.XtraTabPage3.Controls.Add(Me.GroupControl4)
        Me.XtraTabPage3.Controls.Add(Me.SimpleButton1)
        Me.XtraTabPage3.Controls.Add(Me.PanelControl3)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage3.Text = "Autoload Refund Beli"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl8.Location = New System.Drawing.Point(10, 107)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl8.TabIndex = 33
        Me.LabelControl8.Text = "1"
        '
        'PBAutoloadRefund
        '
        Me.PBAutoloadRefund.Location = New System.Drawing.Point(10, 128)
        Me.PBAutoloadRefund.Name = "PBAutoloadRefund"
        Me.PBAutoloadRefund.Properties.ShowTitle = True
        Me.PBAutoloadRefund.Properties.Step = 1
        Me.PBAutoloadRefund.Size = New System.Drawing.Size(345, 15)
        Me.PBAutoloadRefund.TabIndex = 32
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.MemoEdit1)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl4.Location = New System.Drawing.Point(0, 151)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(469, 275)
        Me.GroupControl4.TabIndex = 31
        Me.GroupControl4.Text = "Informasi Autoload :"
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit1.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Size = New System.Drawing.Size(465, 252)
        Me.MemoEdit1.TabIndex = 27
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(361, 107)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(105, 36)
        Me.SimpleButton1.TabIndex = 30
        Me.SimpleButton1.Text = "&Autoload"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cboValidasiAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.LabelControl6)
        Me.PanelControl3.Controls.Add(Me.LabelControl7)
        Me.PanelControl3.Controls.Add(Me.LabelControl4)
        Me.PanelControl3.Controls.Add(Me.LabelControl5)
        Me.PanelControl3.Controls.Add(Me.txtFakturAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.cboTransaksiAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(469, 101)
        Me.PanelControl3.TabIndex = 29
        '
        'cboValidasiAutoloadRefund
        '
        Me.cboValidasiAutoloadRefund.EditValue = CType(1S, Short)
        Me.cboValidasiAutoloadRefund.Location = New System.Drawing.Point(108, 66)
        Me.cboValidasiAutoloadRefund.Name = "cboValidasiAutoloadRefund"
        Me.cboValidasiAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboValidasiAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.cboValidasiAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cboValidasiAutoloadRefund.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ambil semua SN", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Jangan ambil SN yang sudah terjual", CType(1S, Short), -1)})
        Me.cboValidasiAutoloadRefund.Size = New System.Drawing.Size(358, 24)
        Me.cboValidasiAutoloadRefund.TabIndex = 26
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(97, 69)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(5, 17)
        Me.LabelControl6.TabIndex = 25
        Me.LabelControl6.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(10, 69)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(57, 17)
        Me.LabelControl7.TabIndex = 24
        Me.LabelControl7.Text = "Validasi"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(97, 41)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(5, 17)
        Me.LabelControl4.TabIndex = 23
        Me.LabelControl4.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(10, 41)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(72, 17)
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "No Faktur"
        '
        'txtFakturAutoloadRefund
        '
        Me.txtFakturAutoloadRefund.Location = New System.Drawing.Point(108, 38)
        Me.txtFakturAutoloadRefund.Name = "txtFakturAutoloadRefund"
        Me.txtFakturAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.txtFakturAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturAutoloadRefund.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturAutoloadRefund.Properties.MaxLength = 5
        Me.txtFakturAutoloadRefund.Size = New System.Drawing.Size(207, 24)
        Me.txtFakturAutoloadRefund.TabIndex = 21
        Me.txtFakturAutoloadRefund.TabStop = False
        '
        'cboTransaksiAutoloadRefund
        '
        Me.cboTransaksiAutoloadRefund.EditValue = CType(1S, Short)
        Me.cboTransaksiAutoloadRefund.Location = New System.Drawing.Point(108, 10)
        Me.cboTransaksiAutoloadRefund.Name = "cboTransaksiAutoloadRefund"
        Me.cboTransaksiAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransaksiAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.cboTransaksiAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cboTransaksiAutoloadRefund.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Persediaan Awal", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pembelian", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Terima Retur", CType(2S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Stock Persediaan Akhir", CType(3S, Short), -1)})
        Me.cboTransaksiAutoloadRefund.Size = New System.Drawing.Size(207, 24)
        Me.cboTransaksiAutoloadRefund.TabIndex = 20
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(97, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(5, 17)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(10, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(72, 17)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Transaksi"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.LabelControl13)
        Me.XtraTabPage4.Controls.Add(Me.PBRange)
        Me.XtraTabPage4.Controls.Add(Me.GroupControl5)
        Me.XtraTabPage4.Controls.Add(Me.PanelControl5)
        Me.XtraTabPage4.Controls.Add(Me.SimpleButton2)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage4.Text = "F7 - Input Range"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl13.Location = New System.Drawing.Point(10, 107)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl13.TabIndex = 35
        Me.LabelControl13.Text = "1"
        '
        'PBRange
        '
        Me.PBRange.Location = New System.Drawing.Point(10, 128)
        Me.PBRange.Name = "PBRange"
        Me.PBRange.Properties.ShowTitle = True
        Me.PBRange.Properties.Step = 1
        Me.PBRange.Size = New System.Drawing.Size(345, 15)
        Me.PBRange.TabIndex = 34
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.MemoEdit2)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl5.Location = New System.Drawing.Point(0, 151)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(469, 275)
        Me.GroupControl5.TabIndex = 32
        Me.GroupControl5.Text = "Informasi Input Range :"
        '
        'MemoEdit2
        '
        Me.MemoEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit2.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit2.Name = "MemoEdit2"
        Me.MemoEdit2.Size = New System.Drawing.Size(465, 252)
        Me.MemoEdit2.TabIndex = 27
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.txtPrefiksRange)
        Me.PanelControl5.Controls.Add(Me.txtSampaiRange)
        Me.PanelControl5.Controls.Add(Me.LabelControl9)
        Me.PanelControl5.Controls.Add(Me.txtDariRange)
        Me.PanelControl5.Controls.Add(Me.LabelControl10)
        Me.PanelControl5.Controls.Add(Me.LabelControl12)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(469, 101)
        Me.PanelControl5.TabIndex = 25
        '
        'txtPrefiksRange
        '
        Me.txtPrefiksRange.Location = New System.Drawing.Point(88, 11)
        Me.txtPrefiksRange.Name = "txtPrefiksRange"
        Me.txtPrefiksRange.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefiksRange.Properties.Appearance.Options.UseFont = True
        Me.txtPrefiksRange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrefiksRange.Size = New System.Drawing.Size(170, 24)
        Me.txtPrefiksRange.TabIndex = 0
        '
        'txtSampaiRange
        '
        Me.txtSampaiRange.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSampaiRange.Location = New System.Drawing.Point(88, 67)
        Me.txtSampaiRange.Name = "txtSampaiRange"
        Me.txtSampaiRange.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampaiRange.Properties.Appearance.Options.UseFont = True
        Me.txtSampaiRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "", Nothing, Nothing, True)})
        Me.txtSampaiRange.Properties.DisplayFormat.FormatString = "#,###"
        Me.txtSampaiRange.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSampaiRange.Properties.EditFormat.FormatString = "#,###"
        Me.txtSampaiRange.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSampaiRange.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtSampaiRange.Properties.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSampaiRange.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtSampaiRange.Properties.MaxLength = 18
        Me.txtSampaiRange.Size = New System.Drawing.Size(365, 24)
        Me.txtSampaiRange.TabIndex = 2
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(13, 14)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(61, 17)
        Me.LabelControl9.TabIndex = 22
        Me.LabelControl9.Text = "Prefiks :"
        '
        'txtDariRange
        '
        Me.txtDariRange.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDariRange.Location = New System.Drawing.Point(88, 39)
        Me.txtDariRange.Name = "txtDariRange"
        Me.txtDariRange.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDariRange.Properties.Appearance.Options.UseFont = True
        Me.txtDariRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject10, "", Nothing, Nothing, True)})
        Me.txtDariRange.Properties.DisplayFormat.FormatString = "#,###"
        Me.txtDariRange.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDariRange.Properties.EditFormat.FormatString = "#,###"
        Me.txtDariRange.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDariRange.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDariRange.Properties.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDariRange.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtDariRange.Properties.MaxLength = 18
        Me.txtDariRange.Size = New System.Drawing.Size(365, 24)
        Me.txtDariRange.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(13, 42)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(40, 17)
        Me.LabelControl10.TabIndex = 15
        Me.LabelControl10.Text = "Dari :"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Location = New System.Drawing.Point(13, 70)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(63, 17)
        Me.LabelControl12.TabIndex = 17
        Me.LabelControl12.Text = "Sampai :"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(361, 107)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(105, 36)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "&Input"
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.LabelControl14)
        Me.XtraTabPage5.Controls.Add(Me.PBAutoloadF9)
        Me.XtraTabPage5.Controls.Add(Me.GroupControl6)
        Me.XtraTabPage5.Controls.Add(Me.cmdAutoloadF9)
        Me.XtraTabPage5.Controls.Add(Me.PanelControl6)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage5.Text = "F9 - Autoload"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl14.Location = New System.Drawing.Point(10, 107)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl14.TabIndex = 38
        Me.LabelControl14.Text = "1"
        '
        'PBAutoloadF9
        '
        Me.PBAutoloadF9.Location = New System.Drawing.Point(10, 128)
        Me.PBAutoloadF9.Name = "PBAutoloadF9"
        Me.PBAutoloadF9.Properties.ShowTitle = True
        Me.PBAutoloadF9.Properties.Step = 1
        Me.PBAutoloadF9.Size = New System.Drawing.Size(345, 15)
        Me.PBAutoloadF9.TabIndex = 37
        '
        'GroupControl6
        '
        Me.GroupControl6.Controls.Add(Me.MemoEdit3)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl6.Location = New System.Drawing.Point(0, 151)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(469, 275)
        Me.GroupControl6.TabIndex = 36
        Me.GroupControl6.Text = "Informasi Autoload :"
        '
        'MemoEdit3
        '
        Me.MemoEdit3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit3.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit3.Name = "MemoEdit3"
        Me.MemoEdit3.Size = New System.Drawing.Size(465, 252)
        Me.MemoEdit3.TabIndex = 27
        '
        'cmdAutoloadF9
        '
        Me.cmdAutoloadF9.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAutoloadF9.Appearance.Options.UseFont = True
        Me.cmdAutoloadF9.Location = New System.Drawing.Point(361, 107)
        Me.cmdAutoloadF9.Name = "cmdAutoloadF9"
        Me.cmdAutoloadF9.Size = New System.Drawing.Size(105, 36)
        Me.cmdAutoloadF9.TabIndex = 35
        Me.cmdAutoloadF9.Text = "&Autoload"
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.LabelControl17)
        Me.PanelControl6.Controls.Add(Me.LabelControl18)
        Me.PanelControl6.Controls.Add(Me.txtFakturF9)
        Me.PanelControl6.Controls.Add(Me.cboTransaksiF9)
        Me.PanelControl6.Controls.Add(Me.LabelControl19)
        Me.PanelControl6.Controls.Add(Me.LabelControl20)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl6.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(469, 101)
        Me.PanelControl6.TabIndex = 34
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Location = New System.Drawing.Point(97, 55)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(5, 17)
        Me.LabelControl17.TabIndex = 23
        Me.LabelControl17.Text = ":"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Location = New System.Drawing.Point(10, 55)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(72, 17)
        Me.LabelControl18.TabIndex = 22
        Me.LabelControl18.Text = "No Faktur"
        '
        'txtFakturF9
        '
        Me.txtFakturF9.Location = New System.Drawing.Point(108, 52)
        Me.txtFakturF9.Name = "txtFakturF9"
        Me.txtFakturF9.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturF9.Properties.Appearance.Options.UseFont = True
        Me.txtFakturF9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturF9.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturF9.Properties.MaxLength = 5
        Me.txtFakturF9.Size = New System.Drawing.Size(207, 24)
        Me.txtFakturF9.TabIndex = 21
        Me.txtFakturF9.TabStop = False
        '
        'cboTransaksiF9
        '
        Me.cboTransaksiF9.EditValue = CType(1S, Short)
        Me.cboTransaksiF9.Location = New System.Drawing.Point(108, 24)
        Me.cboTransaksiF9.Name = "cboTransaksiF9"
        Me.cboTransaksiF9.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransaksiF9.Properties.Appearance.Options.UseFont = True
        Me.cboTransaksiF9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cboTransaksiF9.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Persediaan Awal", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pembelian", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transfer Gudang", CType(2S, Short), -1)})
        Me.cboTransaksiF9.Size = New System.Drawing.Size(207, 24)
        Me.cboTransaksiF9.TabIndex = 20
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Location = New System.Drawing.Point(97, 27)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(5, 17)
        Me.LabelControl19.TabIndex = 19
        Me.LabelControl19.Text = ":"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Location = New System.Drawing.Point(10, 27)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(72, 17)
        Me.LabelControl20.TabIndex = 18
        Me.LabelControl20.Text = "Transaksi"
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.cmdStop)
        Me.XtraTabPage6.Controls.Add(Me.LabelControl15)
        Me.XtraTabPage6.Controls.Add(Me.PBDeleteALL)
        Me.XtraTabPage6.Controls.Add(Me.GroupControl7)
        Me.XtraTabPage6.Controls.Add(Me.cmdDeleteAll)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(469, 426)
        Me.XtraTabPage6.Text = "Delete ALL SN"
        '
        'cmdStop
        '
        Me.cmdStop.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.Appearance.Options.UseFont = True
        Me.cmdStop.Enabled = False
        Me.cmdStop.Location = New System.Drawing.Point(115, 6)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(105, 36)
        Me.cmdStop.TabIndex = 43
        Me.cmdStop.Text = "Stop"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl15.Location = New System.Drawing.Point(226, 6)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(238, 18)
        Me.LabelControl15.TabIndex = 42
        Me.LabelControl15.Text = "1"
        '
        'PBDeleteALL
        '
        Me.PBDeleteALL.Location = New System.Drawing.Point(226, 27)
        Me.PBDeleteALL.Name = "PBDeleteALL"
        Me.PBDeleteALL.Properties.ShowTitle = True
        Me.PBDeleteALL.Properties.Step = 1
        Me.PBDeleteALL.Size = New System.Drawing.Size(238, 15)
        Me.PBDeleteALL.TabIndex = 41
        '
        'GroupControl7
        '
        Me.GroupControl7.Controls.Add(Me.MemoEdit4)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl7.Location = New System.Drawing.Point(0, 50)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(469, 376)
        Me.GroupControl7.TabIndex = 40
        Me.GroupControl7.Text = "Informasi Autoload :"
        '
        'MemoEdit4
        '
        Me.MemoEdit4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit4.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit4.Name = "MemoEdit4"
        Me.MemoEdit4.Size = New System.Drawing.Size(465, 353)
        Me.MemoEdit4.TabIndex = 27
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteAll.Appearance.Options.UseFont = True
        Me.cmdDeleteAll.Location = New System.Drawing.Point(8, 6)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(105, 36)
        Me.cmdDeleteAll.TabIndex = 39
        Me.cmdDeleteAll.Text = "Delete ALL SN"
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(414, 32)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.MaxLength = 20
        Me.txtNama.Properties.ReadOnly = True
        Me.txtNama.Size = New System.Drawing.Size(62, 24)
        Me.txtNama.TabIndex = 26
        Me.txtNama.Visible = False
        '
        'txtKlp
        '
        Me.txtKlp.Location = New System.Drawing.Point(293, 32)
        Me.txtKlp.Name = "txtKlp"
        Me.txtKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlp.Properties.Appearance.Options.UseFont = True
        Me.txtKlp.Properties.MaxLength = 20
        Me.txtKlp.Properties.ReadOnly = True
        Me.txtKlp.Size = New System.Drawing.Size(41, 24)
        Me.txtKlp.TabIndex = 24
        Me.txtKlp.Visible = False
        '
        'txtKode
        '
        Me.txtKode.Location = New System.Drawing.Point(340, 32)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.MaxLength = 20
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(70, 24)
        Me.txtKode.TabIndex = 25
        Me.txtKode.Visible = False
        '
        'lblNamaBarang
        '
        Me.lblNamaBarang.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaBarang.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaBarang.Location = New System.Drawing.Point(13, 36)
        Me.lblNamaBarang.Name = "lblNamaBarang"
        Me.lblNamaBarang.Size = New System.Drawing.Size(0, 20)
        Me.lblNamaBarang.TabIndex = 18
        '
        'txtRecnumBarang
        '
        Me.txtRecnumBarang.Location = New System.Drawing.Point(293, 62)
        Me.txtRecnumBarang.Name = "txtRecnumBarang"
        Me.txtRecnumBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecnumBarang.Properties.Appearance.Options.UseFont = True
        Me.txtRecnumBarang.Properties.MaxLength = 20
        Me.txtRecnumBarang.Properties.ReadOnly = True
        Me.txtRecnumBarang.Size = New System.Drawing.Size(41, 24)
        Me.txtRecnumBarang.TabIndex = 35
        Me.txtRecnumBarang.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(294, 482)
        Me.PanelControl1.TabIndex = 34
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdGrid.Location = New System.Drawing.Point(0, 49)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repSN, Me.repSN2})
        Me.grdGrid.Size = New System.Drawing.Size(294, 433)
        Me.grdGrid.TabIndex = 31
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn7, Me.ROW_NO, Me.GridColumn5})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click disini"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "NO_NOTA"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "GridColumn2"
        Me.GridColumn2.FieldName = "KLP"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "GridColumn3"
        Me.GridColumn3.FieldName = "KODE"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Serial Number"
        Me.GridColumn4.ColumnEdit = Me.repSN2
        Me.GridColumn4.FieldName = "SN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SN", "Jumlah : {0:#,##0}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 242
        '
        'repSN2
        '
        Me.repSN2.AutoHeight = False
        Me.repSN2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repSN2.MaxLength = 20
        Me.repSN2.Name = "repSN2"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "DOE"
        Me.GridColumn7.DisplayFormat.FormatString = "MM/dd/yyyy HH:mm:ss"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "DOE"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'ROW_NO
        '
        Me.ROW_NO.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.ROW_NO.AppearanceCell.Options.UseBackColor = True
        Me.ROW_NO.Caption = "No"
        Me.ROW_NO.Name = "ROW_NO"
        Me.ROW_NO.OptionsColumn.AllowEdit = False
        Me.ROW_NO.OptionsColumn.AllowFocus = False
        Me.ROW_NO.OptionsColumn.FixedWidth = True
        Me.ROW_NO.OptionsColumn.ReadOnly = True
        Me.ROW_NO.Visible = True
        Me.ROW_NO.VisibleIndex = 0
        Me.ROW_NO.Width = 50
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "GridColumn5"
        Me.GridColumn5.FieldName = "INPOS"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'repSN
        '
        Me.repSN.AutoHeight = False
        Me.repSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repSN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repSN.Name = "repSN"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.txtCariSN)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(294, 49)
        Me.GroupControl2.TabIndex = 34
        Me.GroupControl2.Text = "F3 - Cari SN :"
        '
        'txtCariSN
        '
        Me.txtCariSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCariSN.Location = New System.Drawing.Point(2, 26)
        Me.txtCariSN.Name = "txtCariSN"
        Me.txtCariSN.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCariSN.Properties.Appearance.Options.UseFont = True
        Me.txtCariSN.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtCariSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCariSN.Properties.MaxLength = 20
        Me.txtCariSN.Size = New System.Drawing.Size(290, 22)
        Me.txtCariSN.TabIndex = 22
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmSNJual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 482)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSNJual"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Number - Penjualan :"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtInpos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.memoInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.PBAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.cboValidasiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.PBRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtPrefiksRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSampaiRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDariRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.PBAutoloadF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.txtFakturF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksiF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.PBDeleteALL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        CType(Me.MemoEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecnumBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.txtCariSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
