Partial Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewSN))
        Dim EditorButtonImageOptions9 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions10 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.txtCariSN = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.MemoEdit5 = New DevExpress.XtraEditors.MemoEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdPrompt = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaGanti = New DevExpress.XtraEditors.TextEdit()
        Me.txtKodeGanti = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlpGanti = New DevExpress.XtraEditors.TextEdit()
        Me.chkBedaBarang = New DevExpress.XtraEditors.CheckEdit()
        Me.txtInpos = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSerial = New DevExpress.XtraEditors.TextEdit()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.memoInfo = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdUpload = New DevExpress.XtraEditors.SimpleButton()
        Me.txtUpload = New DevExpress.XtraEditors.ButtonEdit()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.cboValidasiAutoloadRefund = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.PBAutoloadRefund = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFakturAutoloadRefund = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboTransaksiAutoloadRefund = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit2 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPrefiksRange = New DevExpress.XtraEditors.TextEdit()
        Me.PBRange = New DevExpress.XtraEditors.ProgressBarControl()
        Me.txtSampaiRange = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDariRange = New DevExpress.XtraEditors.SpinEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage5 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit3 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.PBAutoloadF9 = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdAutoloadF9 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFakturF9 = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboTransaksiF9 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabPage6 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.MemoEdit4 = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdDeleteAll = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdStop = New DevExpress.XtraEditors.SimpleButton()
        Me.PBDeleteALL = New DevExpress.XtraEditors.ProgressBarControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNoFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlp = New DevExpress.XtraEditors.TextEdit()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.lblNamaBarang = New DevExpress.XtraEditors.LabelControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinqServerModeSource1 = New DevExpress.Data.Linq.LinqServerModeSource()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.txtCariSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.MemoEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGanti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeGanti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpGanti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBedaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.cboValidasiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtPrefiksRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSampaiRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDariRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage5.SuspendLayout()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PBAutoloadF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFakturF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTransaksiF9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage6.SuspendLayout()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.MemoEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.PBDeleteALL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LinqServerModeSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdGrid.Location = New System.Drawing.Point(0, 40)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repSN, Me.repSN2})
        Me.grdGrid.Size = New System.Drawing.Size(425, 417)
        Me.grdGrid.TabIndex = 31
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn4, Me.GridColumn10, Me.GridColumn6, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn7, Me.GridColumn5, Me.GridColumn8, Me.GridColumn9})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click disini"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'ROW_NO
        '
        Me.ROW_NO.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.ROW_NO.AppearanceCell.Options.UseBackColor = True
        Me.ROW_NO.Caption = "No."
        Me.ROW_NO.Name = "ROW_NO"
        Me.ROW_NO.OptionsColumn.AllowEdit = False
        Me.ROW_NO.OptionsColumn.AllowFocus = False
        Me.ROW_NO.OptionsColumn.FixedWidth = True
        Me.ROW_NO.OptionsColumn.ReadOnly = True
        Me.ROW_NO.Visible = True
        Me.ROW_NO.VisibleIndex = 0
        Me.ROW_NO.Width = 55
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Serial Number"
        Me.GridColumn4.ColumnEdit = Me.repSN2
        Me.GridColumn4.FieldName = "SN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SN", "Jumlah : {0:#,##0}")})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 150
        '
        'repSN2
        '
        Me.repSN2.AutoHeight = False
        Me.repSN2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repSN2.MaxLength = 20
        Me.repSN2.Name = "repSN2"
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Kerusakan"
        Me.GridColumn10.FieldName = "KERUSAKAN"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 210
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Barang Ganti"
        Me.GridColumn6.FieldName = "GANTI_BARANG"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        Me.GridColumn6.Width = 200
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
        'GridColumn7
        '
        Me.GridColumn7.Caption = "DOE"
        Me.GridColumn7.DisplayFormat.FormatString = "MM/dd/yyyy HH:mm:ss"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn7.FieldName = "DOE"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "GridColumn5"
        Me.GridColumn5.FieldName = "INPOS"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "GridColumn8"
        Me.GridColumn8.FieldName = "GANTI_KLP"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "GridColumn9"
        Me.GridColumn9.FieldName = "GANTI_KODE"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'repSN
        '
        Me.repSN.AutoHeight = False
        Me.repSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repSN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repSN.Name = "repSN"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.PanelControl1.Controls.Add(Me.PanelControl9)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(425, 480)
        Me.PanelControl1.TabIndex = 32
        '
        'PanelControl9
        '
        Me.PanelControl9.Controls.Add(Me.SimpleButton3)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl9.Location = New System.Drawing.Point(0, 457)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(425, 23)
        Me.PanelControl9.TabIndex = 35
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton3.Location = New System.Drawing.Point(291, 2)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(132, 19)
        Me.SimpleButton3.TabIndex = 0
        Me.SimpleButton3.Text = "Download Imei ke Excel"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.txtCariSN)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(425, 40)
        Me.GroupControl2.TabIndex = 34
        Me.GroupControl2.Text = "F3 - Cari SN :"
        '
        'txtCariSN
        '
        Me.txtCariSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCariSN.Location = New System.Drawing.Point(2, 21)
        Me.txtCariSN.Name = "txtCariSN"
        Me.txtCariSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCariSN.Properties.Appearance.Options.UseFont = True
        Me.txtCariSN.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtCariSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCariSN.Properties.MaxLength = 20
        Me.txtCariSN.Size = New System.Drawing.Size(421, 18)
        Me.txtCariSN.TabIndex = 22
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.XtraTabControl1)
        Me.GroupControl1.Controls.Add(Me.PanelControl7)
        Me.GroupControl1.Controls.Add(Me.lblNamaBarang)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(425, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(484, 480)
        Me.GroupControl1.TabIndex = 33
        Me.GroupControl1.Text = "Perincian :"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 78)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(480, 400)
        Me.XtraTabControl1.TabIndex = 34
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage5, Me.XtraTabPage6})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.LabelControl26)
        Me.XtraTabPage1.Controls.Add(Me.CheckEdit1)
        Me.XtraTabPage1.Controls.Add(Me.PanelControl2)
        Me.XtraTabPage1.Controls.Add(Me.cmdClose)
        Me.XtraTabPage1.Controls.Add(Me.cmdOK)
        Me.XtraTabPage1.Controls.Add(Me.cmdDelete)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage1.Text = "F5 - Serial Number"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Appearance.Options.UseTextOptions = True
        Me.LabelControl26.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl26.Location = New System.Drawing.Point(114, 352)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(336, 16)
        Me.LabelControl26.TabIndex = 41
        Me.LabelControl26.Text = "*Centang bila ingin data barang ditarik ulang dari semua imei disamping."
        Me.LabelControl26.Visible = False
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(3, 350)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "Reset Tipe Barang"
        Me.CheckEdit1.Size = New System.Drawing.Size(117, 19)
        Me.CheckEdit1.TabIndex = 24
        Me.CheckEdit1.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LabelControl25)
        Me.PanelControl2.Controls.Add(Me.MemoEdit5)
        Me.PanelControl2.Controls.Add(Me.LabelControl24)
        Me.PanelControl2.Controls.Add(Me.cmdPrompt)
        Me.PanelControl2.Controls.Add(Me.txtNamaGanti)
        Me.PanelControl2.Controls.Add(Me.txtKodeGanti)
        Me.PanelControl2.Controls.Add(Me.txtKlpGanti)
        Me.PanelControl2.Controls.Add(Me.chkBedaBarang)
        Me.PanelControl2.Controls.Add(Me.txtInpos)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.txtSerial)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(474, 176)
        Me.PanelControl2.TabIndex = 23
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(300, 160)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(166, 11)
        Me.LabelControl25.TabIndex = 40
        Me.LabelControl25.Text = "*gunakan ctrl+Enter untuk pindah baris."
        '
        'MemoEdit5
        '
        Me.MemoEdit5.Location = New System.Drawing.Point(8, 86)
        Me.MemoEdit5.Name = "MemoEdit5"
        Me.MemoEdit5.Properties.AcceptsReturn = False
        Me.MemoEdit5.Size = New System.Drawing.Size(458, 71)
        Me.MemoEdit5.TabIndex = 39
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(8, 64)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(68, 16)
        Me.LabelControl24.TabIndex = 38
        Me.LabelControl24.Text = "Kerusakan :"
        '
        'cmdPrompt
        '
        Me.cmdPrompt.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrompt.Appearance.Options.UseFont = True
        Me.cmdPrompt.ImageOptions.Image = CType(resources.GetObject("cmdPrompt.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrompt.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdPrompt.Location = New System.Drawing.Point(380, 33)
        Me.cmdPrompt.Name = "cmdPrompt"
        Me.cmdPrompt.Size = New System.Drawing.Size(86, 25)
        Me.cmdPrompt.TabIndex = 24
        Me.cmdPrompt.Text = "F1 - Lihat SN"
        '
        'txtNamaGanti
        '
        Me.txtNamaGanti.Location = New System.Drawing.Point(368, 199)
        Me.txtNamaGanti.Name = "txtNamaGanti"
        Me.txtNamaGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGanti.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGanti.Properties.MaxLength = 20
        Me.txtNamaGanti.Properties.ReadOnly = True
        Me.txtNamaGanti.Size = New System.Drawing.Size(30, 20)
        Me.txtNamaGanti.TabIndex = 37
        Me.txtNamaGanti.Visible = False
        '
        'txtKodeGanti
        '
        Me.txtKodeGanti.Location = New System.Drawing.Point(336, 199)
        Me.txtKodeGanti.Name = "txtKodeGanti"
        Me.txtKodeGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeGanti.Properties.Appearance.Options.UseFont = True
        Me.txtKodeGanti.Properties.MaxLength = 20
        Me.txtKodeGanti.Properties.ReadOnly = True
        Me.txtKodeGanti.Size = New System.Drawing.Size(30, 20)
        Me.txtKodeGanti.TabIndex = 36
        Me.txtKodeGanti.Visible = False
        '
        'txtKlpGanti
        '
        Me.txtKlpGanti.Location = New System.Drawing.Point(304, 199)
        Me.txtKlpGanti.Name = "txtKlpGanti"
        Me.txtKlpGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpGanti.Properties.Appearance.Options.UseFont = True
        Me.txtKlpGanti.Properties.MaxLength = 20
        Me.txtKlpGanti.Properties.ReadOnly = True
        Me.txtKlpGanti.Size = New System.Drawing.Size(30, 20)
        Me.txtKlpGanti.TabIndex = 35
        Me.txtKlpGanti.Visible = False
        '
        'chkBedaBarang
        '
        Me.chkBedaBarang.Location = New System.Drawing.Point(9, 199)
        Me.chkBedaBarang.Name = "chkBedaBarang"
        Me.chkBedaBarang.Properties.Caption = "Centang bila tipe barang yang diterima/diganti berbeda."
        Me.chkBedaBarang.Size = New System.Drawing.Size(365, 19)
        Me.chkBedaBarang.TabIndex = 34
        '
        'txtInpos
        '
        Me.txtInpos.Location = New System.Drawing.Point(337, 7)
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
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(8, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(102, 16)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "F4 - Input Serial :"
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(8, 34)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerial.Properties.Appearance.Options.UseFont = True
        Me.txtSerial.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerial.Properties.MaxLength = 20
        Me.txtSerial.Size = New System.Drawing.Size(370, 24)
        Me.txtSerial.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(380, 183)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(86, 36)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "&Close"
        '
        'cmdOK
        '
        Me.cmdOK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Appearance.Options.UseFont = True
        Me.cmdOK.Location = New System.Drawing.Point(292, 183)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(86, 36)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "&OK"
        '
        'cmdDelete
        '
        Me.cmdDelete.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Appearance.Options.UseFont = True
        Me.cmdDelete.Location = New System.Drawing.Point(204, 183)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(86, 36)
        Me.cmdDelete.TabIndex = 20
        Me.cmdDelete.Text = "&Delete"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GroupControl3)
        Me.XtraTabPage2.Controls.Add(Me.PanelControl4)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage2.Text = "F6 - Upload Excel"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.memoInfo)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 108)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(474, 264)
        Me.GroupControl3.TabIndex = 28
        Me.GroupControl3.Text = "Informasi Upload :"
        '
        'memoInfo
        '
        Me.memoInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memoInfo.Location = New System.Drawing.Point(2, 21)
        Me.memoInfo.Name = "memoInfo"
        Me.memoInfo.Size = New System.Drawing.Size(470, 241)
        Me.memoInfo.TabIndex = 27
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.cmdUpload)
        Me.PanelControl4.Controls.Add(Me.txtUpload)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(474, 108)
        Me.PanelControl4.TabIndex = 25
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(12, 14)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl11.TabIndex = 17
        Me.LabelControl11.Text = "Excel Path :"
        '
        'cmdUpload
        '
        Me.cmdUpload.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpload.Appearance.Options.UseFont = True
        Me.cmdUpload.Location = New System.Drawing.Point(378, 64)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(86, 36)
        Me.cmdUpload.TabIndex = 26
        Me.cmdUpload.Text = "&Upload"
        '
        'txtUpload
        '
        Me.txtUpload.Location = New System.Drawing.Point(12, 34)
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpload.Properties.Appearance.Options.UseFont = True
        Me.txtUpload.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtUpload.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUpload.Properties.MaxLength = 5
        Me.txtUpload.Size = New System.Drawing.Size(452, 20)
        Me.txtUpload.TabIndex = 6
        Me.txtUpload.TabStop = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GroupControl4)
        Me.XtraTabPage3.Controls.Add(Me.PanelControl3)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage3.Text = "Autoload Refund Beli"
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.MemoEdit1)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 127)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(474, 245)
        Me.GroupControl4.TabIndex = 31
        Me.GroupControl4.Text = "Informasi Autoload :"
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit1.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Size = New System.Drawing.Size(470, 222)
        Me.MemoEdit1.TabIndex = 27
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.LabelControl8)
        Me.PanelControl3.Controls.Add(Me.cboValidasiAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.PBAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.LabelControl6)
        Me.PanelControl3.Controls.Add(Me.LabelControl7)
        Me.PanelControl3.Controls.Add(Me.SimpleButton1)
        Me.PanelControl3.Controls.Add(Me.LabelControl4)
        Me.PanelControl3.Controls.Add(Me.LabelControl5)
        Me.PanelControl3.Controls.Add(Me.txtFakturAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.cboTransaksiAutoloadRefund)
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(474, 127)
        Me.PanelControl3.TabIndex = 29
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(10, 83)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl8.TabIndex = 33
        Me.LabelControl8.Text = "1"
        '
        'cboValidasiAutoloadRefund
        '
        Me.cboValidasiAutoloadRefund.EditValue = CType(0, Short)
        Me.cboValidasiAutoloadRefund.Location = New System.Drawing.Point(108, 56)
        Me.cboValidasiAutoloadRefund.Name = "cboValidasiAutoloadRefund"
        Me.cboValidasiAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboValidasiAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.cboValidasiAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboValidasiAutoloadRefund.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ambil semua SN", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Jangan ambil SN yang sudah terjual", CType(1, Short), -1)})
        Me.cboValidasiAutoloadRefund.Size = New System.Drawing.Size(358, 20)
        Me.cboValidasiAutoloadRefund.TabIndex = 26
        '
        'PBAutoloadRefund
        '
        Me.PBAutoloadRefund.Location = New System.Drawing.Point(10, 104)
        Me.PBAutoloadRefund.Name = "PBAutoloadRefund"
        Me.PBAutoloadRefund.Properties.ShowTitle = True
        Me.PBAutoloadRefund.Properties.Step = 1
        Me.PBAutoloadRefund.Size = New System.Drawing.Size(345, 15)
        Me.PBAutoloadRefund.TabIndex = 32
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(97, 59)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl6.TabIndex = 25
        Me.LabelControl6.Text = ":"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(10, 59)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl7.TabIndex = 24
        Me.LabelControl7.Text = "Validasi"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(361, 83)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(105, 36)
        Me.SimpleButton1.TabIndex = 30
        Me.SimpleButton1.Text = "&Autoload"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(97, 36)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl4.TabIndex = 23
        Me.LabelControl4.Text = ":"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(10, 36)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl5.TabIndex = 22
        Me.LabelControl5.Text = "No Faktur"
        '
        'txtFakturAutoloadRefund
        '
        Me.txtFakturAutoloadRefund.Location = New System.Drawing.Point(108, 33)
        Me.txtFakturAutoloadRefund.Name = "txtFakturAutoloadRefund"
        Me.txtFakturAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.txtFakturAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturAutoloadRefund.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturAutoloadRefund.Properties.MaxLength = 5
        Me.txtFakturAutoloadRefund.Size = New System.Drawing.Size(207, 20)
        Me.txtFakturAutoloadRefund.TabIndex = 21
        Me.txtFakturAutoloadRefund.TabStop = False
        '
        'cboTransaksiAutoloadRefund
        '
        Me.cboTransaksiAutoloadRefund.EditValue = CType(1, Short)
        Me.cboTransaksiAutoloadRefund.Location = New System.Drawing.Point(108, 10)
        Me.cboTransaksiAutoloadRefund.Name = "cboTransaksiAutoloadRefund"
        Me.cboTransaksiAutoloadRefund.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransaksiAutoloadRefund.Properties.Appearance.Options.UseFont = True
        Me.cboTransaksiAutoloadRefund.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTransaksiAutoloadRefund.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Persediaan Awal", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pembelian", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Terima Retur", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Stock Persediaan Akhir", CType(3, Short), -1)})
        Me.cboTransaksiAutoloadRefund.Size = New System.Drawing.Size(207, 20)
        Me.cboTransaksiAutoloadRefund.TabIndex = 20
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(97, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = ":"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(10, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl2.TabIndex = 18
        Me.LabelControl2.Text = "Transaksi"
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.GroupControl5)
        Me.XtraTabPage4.Controls.Add(Me.PanelControl5)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage4.Text = "F7 - Input Range"
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.MemoEdit2)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl5.Location = New System.Drawing.Point(0, 125)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(474, 247)
        Me.GroupControl5.TabIndex = 32
        Me.GroupControl5.Text = "Informasi Input Range :"
        '
        'MemoEdit2
        '
        Me.MemoEdit2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit2.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit2.Name = "MemoEdit2"
        Me.MemoEdit2.Size = New System.Drawing.Size(470, 224)
        Me.MemoEdit2.TabIndex = 27
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.LabelControl13)
        Me.PanelControl5.Controls.Add(Me.txtPrefiksRange)
        Me.PanelControl5.Controls.Add(Me.PBRange)
        Me.PanelControl5.Controls.Add(Me.txtSampaiRange)
        Me.PanelControl5.Controls.Add(Me.LabelControl9)
        Me.PanelControl5.Controls.Add(Me.txtDariRange)
        Me.PanelControl5.Controls.Add(Me.SimpleButton2)
        Me.PanelControl5.Controls.Add(Me.LabelControl10)
        Me.PanelControl5.Controls.Add(Me.LabelControl12)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(474, 125)
        Me.PanelControl5.TabIndex = 25
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Appearance.Options.UseTextOptions = True
        Me.LabelControl13.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(10, 83)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl13.TabIndex = 35
        Me.LabelControl13.Text = "1"
        '
        'txtPrefiksRange
        '
        Me.txtPrefiksRange.Location = New System.Drawing.Point(88, 11)
        Me.txtPrefiksRange.Name = "txtPrefiksRange"
        Me.txtPrefiksRange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefiksRange.Properties.Appearance.Options.UseFont = True
        Me.txtPrefiksRange.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrefiksRange.Size = New System.Drawing.Size(170, 20)
        Me.txtPrefiksRange.TabIndex = 0
        '
        'PBRange
        '
        Me.PBRange.Location = New System.Drawing.Point(10, 104)
        Me.PBRange.Name = "PBRange"
        Me.PBRange.Properties.ShowTitle = True
        Me.PBRange.Properties.Step = 1
        Me.PBRange.Size = New System.Drawing.Size(345, 15)
        Me.PBRange.TabIndex = 34
        '
        'txtSampaiRange
        '
        Me.txtSampaiRange.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSampaiRange.Location = New System.Drawing.Point(88, 57)
        Me.txtSampaiRange.Name = "txtSampaiRange"
        Me.txtSampaiRange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampaiRange.Properties.Appearance.Options.UseFont = True
        Me.txtSampaiRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions9)})
        Me.txtSampaiRange.Properties.DisplayFormat.FormatString = "#,###"
        Me.txtSampaiRange.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSampaiRange.Properties.EditFormat.FormatString = "#,###"
        Me.txtSampaiRange.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtSampaiRange.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtSampaiRange.Properties.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSampaiRange.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtSampaiRange.Properties.MaxLength = 18
        Me.txtSampaiRange.Size = New System.Drawing.Size(376, 20)
        Me.txtSampaiRange.TabIndex = 2
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(13, 14)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl9.TabIndex = 22
        Me.LabelControl9.Text = "Prefiks :"
        '
        'txtDariRange
        '
        Me.txtDariRange.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDariRange.Location = New System.Drawing.Point(88, 34)
        Me.txtDariRange.Name = "txtDariRange"
        Me.txtDariRange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDariRange.Properties.Appearance.Options.UseFont = True
        Me.txtDariRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, False, False, EditorButtonImageOptions10)})
        Me.txtDariRange.Properties.DisplayFormat.FormatString = "#,###"
        Me.txtDariRange.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDariRange.Properties.EditFormat.FormatString = "#,###"
        Me.txtDariRange.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDariRange.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDariRange.Properties.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDariRange.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtDariRange.Properties.MaxLength = 18
        Me.txtDariRange.Size = New System.Drawing.Size(376, 20)
        Me.txtDariRange.TabIndex = 1
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(361, 83)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(105, 36)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "&Input"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(13, 37)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl10.TabIndex = 15
        Me.LabelControl10.Text = "Dari :"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(13, 60)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl12.TabIndex = 17
        Me.LabelControl12.Text = "Sampai :"
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.GroupControl6)
        Me.XtraTabPage5.Controls.Add(Me.PanelControl6)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage5.Text = "F9 - Autoload"
        '
        'GroupControl6
        '
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.Controls.Add(Me.MemoEdit3)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 100)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(474, 272)
        Me.GroupControl6.TabIndex = 36
        Me.GroupControl6.Text = "Informasi Autoload :"
        '
        'MemoEdit3
        '
        Me.MemoEdit3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit3.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit3.Name = "MemoEdit3"
        Me.MemoEdit3.Size = New System.Drawing.Size(470, 249)
        Me.MemoEdit3.TabIndex = 27
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.LabelControl14)
        Me.PanelControl6.Controls.Add(Me.LabelControl17)
        Me.PanelControl6.Controls.Add(Me.PBAutoloadF9)
        Me.PanelControl6.Controls.Add(Me.LabelControl18)
        Me.PanelControl6.Controls.Add(Me.cmdAutoloadF9)
        Me.PanelControl6.Controls.Add(Me.txtFakturF9)
        Me.PanelControl6.Controls.Add(Me.cboTransaksiF9)
        Me.PanelControl6.Controls.Add(Me.LabelControl19)
        Me.PanelControl6.Controls.Add(Me.LabelControl20)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl6.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(474, 100)
        Me.PanelControl6.TabIndex = 34
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Appearance.Options.UseTextOptions = True
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.Location = New System.Drawing.Point(10, 57)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(345, 18)
        Me.LabelControl14.TabIndex = 38
        Me.LabelControl14.Text = "1"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(97, 34)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl17.TabIndex = 23
        Me.LabelControl17.Text = ":"
        '
        'PBAutoloadF9
        '
        Me.PBAutoloadF9.Location = New System.Drawing.Point(8, 78)
        Me.PBAutoloadF9.Name = "PBAutoloadF9"
        Me.PBAutoloadF9.Properties.ShowTitle = True
        Me.PBAutoloadF9.Properties.Step = 1
        Me.PBAutoloadF9.Size = New System.Drawing.Size(345, 15)
        Me.PBAutoloadF9.TabIndex = 37
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(10, 34)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl18.TabIndex = 22
        Me.LabelControl18.Text = "No Faktur"
        '
        'cmdAutoloadF9
        '
        Me.cmdAutoloadF9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAutoloadF9.Appearance.Options.UseFont = True
        Me.cmdAutoloadF9.Location = New System.Drawing.Point(359, 57)
        Me.cmdAutoloadF9.Name = "cmdAutoloadF9"
        Me.cmdAutoloadF9.Size = New System.Drawing.Size(105, 36)
        Me.cmdAutoloadF9.TabIndex = 35
        Me.cmdAutoloadF9.Text = "&Autoload"
        '
        'txtFakturF9
        '
        Me.txtFakturF9.Location = New System.Drawing.Point(108, 31)
        Me.txtFakturF9.Name = "txtFakturF9"
        Me.txtFakturF9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturF9.Properties.Appearance.Options.UseFont = True
        Me.txtFakturF9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFakturF9.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFakturF9.Properties.MaxLength = 5
        Me.txtFakturF9.Size = New System.Drawing.Size(207, 20)
        Me.txtFakturF9.TabIndex = 21
        Me.txtFakturF9.TabStop = False
        '
        'cboTransaksiF9
        '
        Me.cboTransaksiF9.EditValue = CType(1, Short)
        Me.cboTransaksiF9.Location = New System.Drawing.Point(108, 8)
        Me.cboTransaksiF9.Name = "cboTransaksiF9"
        Me.cboTransaksiF9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTransaksiF9.Properties.Appearance.Options.UseFont = True
        Me.cboTransaksiF9.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTransaksiF9.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Persediaan Awal", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pembelian", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Transfer Gudang", CType(2, Short), -1)})
        Me.cboTransaksiF9.Size = New System.Drawing.Size(207, 20)
        Me.cboTransaksiF9.TabIndex = 20
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(97, 11)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl19.TabIndex = 19
        Me.LabelControl19.Text = ":"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(10, 11)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl20.TabIndex = 18
        Me.LabelControl20.Text = "Transaksi"
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.GroupControl7)
        Me.XtraTabPage6.Controls.Add(Me.PanelControl8)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.Size = New System.Drawing.Size(474, 372)
        Me.XtraTabPage6.Text = "Delete ALL SN"
        '
        'GroupControl7
        '
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.Controls.Add(Me.MemoEdit4)
        Me.GroupControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl7.Location = New System.Drawing.Point(0, 55)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(474, 317)
        Me.GroupControl7.TabIndex = 40
        Me.GroupControl7.Text = "Informasi Autoload :"
        '
        'MemoEdit4
        '
        Me.MemoEdit4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MemoEdit4.Location = New System.Drawing.Point(2, 21)
        Me.MemoEdit4.Name = "MemoEdit4"
        Me.MemoEdit4.Size = New System.Drawing.Size(470, 294)
        Me.MemoEdit4.TabIndex = 27
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.cmdDeleteAll)
        Me.PanelControl8.Controls.Add(Me.cmdStop)
        Me.PanelControl8.Controls.Add(Me.PBDeleteALL)
        Me.PanelControl8.Controls.Add(Me.LabelControl15)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl8.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(474, 55)
        Me.PanelControl8.TabIndex = 44
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteAll.Appearance.Options.UseFont = True
        Me.cmdDeleteAll.Location = New System.Drawing.Point(7, 9)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.Size = New System.Drawing.Size(105, 36)
        Me.cmdDeleteAll.TabIndex = 39
        Me.cmdDeleteAll.Text = "Delete ALL SN"
        '
        'cmdStop
        '
        Me.cmdStop.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.Appearance.Options.UseFont = True
        Me.cmdStop.Enabled = False
        Me.cmdStop.Location = New System.Drawing.Point(114, 9)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(105, 36)
        Me.cmdStop.TabIndex = 43
        Me.cmdStop.Text = "Stop"
        '
        'PBDeleteALL
        '
        Me.PBDeleteALL.Location = New System.Drawing.Point(225, 30)
        Me.PBDeleteALL.Name = "PBDeleteALL"
        Me.PBDeleteALL.Properties.ShowTitle = True
        Me.PBDeleteALL.Properties.Step = 1
        Me.PBDeleteALL.Size = New System.Drawing.Size(238, 15)
        Me.PBDeleteALL.TabIndex = 41
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Appearance.Options.UseTextOptions = True
        Me.LabelControl15.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl15.Location = New System.Drawing.Point(225, 9)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(238, 18)
        Me.LabelControl15.TabIndex = 42
        Me.LabelControl15.Text = "1"
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PanelControl7.Controls.Add(Me.LabelControl22)
        Me.PanelControl7.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl7.Controls.Add(Me.LabelControl23)
        Me.PanelControl7.Controls.Add(Me.LabelControl21)
        Me.PanelControl7.Controls.Add(Me.txtNoFaktur)
        Me.PanelControl7.Controls.Add(Me.LabelControl16)
        Me.PanelControl7.Controls.Add(Me.txtKlp)
        Me.PanelControl7.Controls.Add(Me.txtKode)
        Me.PanelControl7.Controls.Add(Me.txtNama)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl7.Location = New System.Drawing.Point(2, 21)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(480, 57)
        Me.PanelControl7.TabIndex = 35
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(104, 33)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl22.TabIndex = 32
        Me.LabelControl22.Text = ":"
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.EditValue = ""
        Me.txtNamaBarang.Location = New System.Drawing.Point(115, 30)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(356, 20)
        Me.txtNamaBarang.TabIndex = 31
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(10, 33)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl23.TabIndex = 30
        Me.LabelControl23.Text = "Nama Barang"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(104, 9)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl21.TabIndex = 29
        Me.LabelControl21.Text = ":"
        '
        'txtNoFaktur
        '
        Me.txtNoFaktur.EditValue = ""
        Me.txtNoFaktur.Location = New System.Drawing.Point(115, 7)
        Me.txtNoFaktur.Name = "txtNoFaktur"
        Me.txtNoFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtNoFaktur.Properties.ReadOnly = True
        Me.txtNoFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtNoFaktur.TabIndex = 28
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(10, 9)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl16.TabIndex = 27
        Me.LabelControl16.Text = "No Faktur"
        '
        'txtKlp
        '
        Me.txtKlp.Location = New System.Drawing.Point(347, 6)
        Me.txtKlp.Name = "txtKlp"
        Me.txtKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlp.Properties.Appearance.Options.UseFont = True
        Me.txtKlp.Properties.MaxLength = 20
        Me.txtKlp.Properties.ReadOnly = True
        Me.txtKlp.Size = New System.Drawing.Size(30, 20)
        Me.txtKlp.TabIndex = 24
        Me.txtKlp.Visible = False
        '
        'txtKode
        '
        Me.txtKode.Location = New System.Drawing.Point(379, 6)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.MaxLength = 20
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(30, 20)
        Me.txtKode.TabIndex = 25
        Me.txtKode.Visible = False
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(411, 6)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.MaxLength = 20
        Me.txtNama.Properties.ReadOnly = True
        Me.txtNama.Size = New System.Drawing.Size(60, 20)
        Me.txtNama.TabIndex = 26
        Me.txtNama.Visible = False
        '
        'lblNamaBarang
        '
        Me.lblNamaBarang.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaBarang.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaBarang.Appearance.Options.UseFont = True
        Me.lblNamaBarang.Appearance.Options.UseForeColor = True
        Me.lblNamaBarang.Location = New System.Drawing.Point(13, 32)
        Me.lblNamaBarang.Name = "lblNamaBarang"
        Me.lblNamaBarang.Size = New System.Drawing.Size(0, 20)
        Me.lblNamaBarang.TabIndex = 18
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmNewSN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewSN"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Serial Numbers :"
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.txtCariSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.MemoEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGanti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeGanti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpGanti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBedaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.cboValidasiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksiAutoloadRefund.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtPrefiksRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSampaiRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDariRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage5.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.PBAutoloadF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFakturF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTransaksiF9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage6.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        CType(Me.MemoEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        CType(Me.PBDeleteALL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.PanelControl7.PerformLayout()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNoFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LinqServerModeSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
