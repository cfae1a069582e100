Partial Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOS))
        Me.repEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl11 = New DevExpress.XtraEditors.PanelControl()
        Me.panelTipeBayar = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaPelanggan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.INV = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HARGA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.QTY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UNIT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TOTAL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DISC1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BARCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NILAI_DISC1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDel = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.memoFaktur = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl13 = New DevExpress.XtraEditors.PanelControl()
        Me.lblTeksJalan = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.imageBarang = New DevExpress.XtraEditors.PictureEdit()
        Me.popUpCetak = New DevExpress.XtraEditors.PopupContainerControl()
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.popUpHapus = New DevExpress.XtraEditors.PopupContainerControl()
        Me.ListBoxControl2 = New DevExpress.XtraEditors.ListBoxControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.popUpHold = New DevExpress.XtraEditors.PopupContainerControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.listBox = New DevExpress.XtraEditors.ListBoxControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.lblNamaPerusahaan = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.lblTotalFaktur = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl12 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtQty = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBarcode = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdHistorisHutang = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHold = New DevExpress.XtraEditors.DropDownButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBayar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdStock = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReprint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.ToolbarImageList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl11.SuspendLayout()
        CType(Me.panelTipeBayar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTipeBayar.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl10.SuspendLayout()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.memoFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl13.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.imageBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popUpCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popUpCetak.SuspendLayout()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.popUpHapus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popUpHapus.SuspendLayout()
        CType(Me.ListBoxControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.popUpHold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popUpHold.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.listBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.lblStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelControl8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelControl6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelControl5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl12.SuspendLayout()
        CType(Me.txtQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToolbarImageList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'repEdit
        '
        Me.repEdit.AutoHeight = False
        Me.repEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repEdit.Name = "repEdit"
        Me.repEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'PanelControl11
        '
        Me.PanelControl11.Controls.Add(Me.panelTipeBayar)
        Me.PanelControl11.Controls.Add(Me.grdGrid)
        Me.PanelControl11.Controls.Add(Me.PanelControl1)
        Me.PanelControl11.Controls.Add(Me.popUpCetak)
        Me.PanelControl11.Controls.Add(Me.popUpHapus)
        Me.PanelControl11.Controls.Add(Me.popUpHold)
        Me.PanelControl11.Controls.Add(Me.GroupControl3)
        Me.PanelControl11.Controls.Add(Me.PanelControl6)
        Me.PanelControl11.Controls.Add(Me.PanelControl2)
        Me.PanelControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl11.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl11.Name = "PanelControl11"
        Me.PanelControl11.Size = New System.Drawing.Size(1366, 768)
        Me.PanelControl11.TabIndex = 41
        '
        'panelTipeBayar
        '
        Me.panelTipeBayar.Controls.Add(Me.panelMedia)
        Me.panelTipeBayar.Controls.Add(Me.PanelControl10)
        Me.panelTipeBayar.Location = New System.Drawing.Point(522, 314)
        Me.panelTipeBayar.Name = "panelTipeBayar"
        Me.panelTipeBayar.Size = New System.Drawing.Size(306, 119)
        Me.panelTipeBayar.TabIndex = 41
        Me.panelTipeBayar.Visible = False
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton4)
        Me.panelMedia.Controls.Add(Me.SimpleButton5)
        Me.panelMedia.Controls.Add(Me.LabelControl18)
        Me.panelMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMedia.Location = New System.Drawing.Point(2, 21)
        Me.panelMedia.Name = "panelMedia"
        Me.panelMedia.Size = New System.Drawing.Size(302, 96)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Image = CType(resources.GetObject("SimpleButton4.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(44, 43)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(106, 28)
        Me.SimpleButton4.TabIndex = 3
        Me.SimpleButton4.Text = "Tunai"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Image = CType(resources.GetObject("SimpleButton5.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(153, 43)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(106, 28)
        Me.SimpleButton5.TabIndex = 2
        Me.SimpleButton5.Text = "Pelanggan"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Location = New System.Drawing.Point(116, 18)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(71, 18)
        Me.LabelControl18.TabIndex = 1
        Me.LabelControl18.Text = "Tipe Bayar"
        '
        'PanelControl10
        '
        Me.PanelControl10.Controls.Add(Me.SimpleButton3)
        Me.PanelControl10.Controls.Add(Me.txtPelanggan)
        Me.PanelControl10.Controls.Add(Me.txtNamaPelanggan)
        Me.PanelControl10.Controls.Add(Me.LabelControl19)
        Me.PanelControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl10.Location = New System.Drawing.Point(2, 21)
        Me.PanelControl10.Name = "PanelControl10"
        Me.PanelControl10.Size = New System.Drawing.Size(302, 96)
        Me.PanelControl10.TabIndex = 4
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Image = CType(resources.GetObject("SimpleButton3.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(236, 63)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(58, 23)
        Me.SimpleButton3.TabIndex = 13
        Me.SimpleButton3.Text = "OK"
        '
        'txtPelanggan
        '
        Me.txtPelanggan.EditValue = ""
        Me.txtPelanggan.Location = New System.Drawing.Point(11, 33)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 5
        Me.txtPelanggan.Size = New System.Drawing.Size(71, 24)
        Me.txtPelanggan.TabIndex = 11
        Me.txtPelanggan.TabStop = False
        '
        'txtNamaPelanggan
        '
        Me.txtNamaPelanggan.Location = New System.Drawing.Point(85, 33)
        Me.txtNamaPelanggan.Name = "txtNamaPelanggan"
        Me.txtNamaPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan.Properties.MaxLength = 20
        Me.txtNamaPelanggan.Properties.ReadOnly = True
        Me.txtNamaPelanggan.Size = New System.Drawing.Size(209, 24)
        Me.txtNamaPelanggan.TabIndex = 12
        Me.txtNamaPelanggan.TabStop = False
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Location = New System.Drawing.Point(11, 11)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(76, 18)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "Pelanggan :"
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(2, 132)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repEdit, Me.repDel})
        Me.grdGrid.Size = New System.Drawing.Size(1058, 533)
        Me.grdGrid.TabIndex = 39
        Me.grdGrid.TabStop = False
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.ViewCaption.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.INV, Me.NAMA, Me.GridColumn3, Me.HARGA, Me.QTY, Me.UNIT, Me.TOTAL, Me.DISC1, Me.BARCODE, Me.NILAI_DISC1, Me.GridColumn1, Me.GridColumn2, Me.GridColumn4, Me.GridColumn6, Me.GridColumn5})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click disini"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.RowHeight = 24
        Me.GridView1.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        '
        'INV
        '
        Me.INV.AppearanceCell.Options.UseTextOptions = True
        Me.INV.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.INV.Caption = "INV"
        Me.INV.FieldName = "INV"
        Me.INV.Name = "INV"
        Me.INV.OptionsColumn.AllowEdit = False
        Me.INV.OptionsColumn.AllowFocus = False
        Me.INV.OptionsColumn.FixedWidth = True
        Me.INV.OptionsColumn.ReadOnly = True
        Me.INV.Width = 59
        '
        'NAMA
        '
        Me.NAMA.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.NAMA.AppearanceCell.Options.UseBackColor = True
        Me.NAMA.Caption = "Perincian"
        Me.NAMA.FieldName = "NAMA"
        Me.NAMA.Name = "NAMA"
        Me.NAMA.OptionsColumn.AllowEdit = False
        Me.NAMA.OptionsColumn.AllowFocus = False
        Me.NAMA.OptionsColumn.ReadOnly = True
        Me.NAMA.Visible = True
        Me.NAMA.VisibleIndex = 0
        Me.NAMA.Width = 393
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "IMEI"
        Me.GridColumn3.FieldName = "SN"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 150
        '
        'HARGA
        '
        Me.HARGA.AppearanceCell.Options.UseTextOptions = True
        Me.HARGA.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HARGA.AppearanceHeader.Options.UseTextOptions = True
        Me.HARGA.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HARGA.Caption = "Harga"
        Me.HARGA.DisplayFormat.FormatString = "#,##0.00"
        Me.HARGA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.HARGA.FieldName = "HARGA"
        Me.HARGA.Name = "HARGA"
        Me.HARGA.OptionsColumn.AllowEdit = False
        Me.HARGA.OptionsColumn.AllowFocus = False
        Me.HARGA.OptionsColumn.FixedWidth = True
        Me.HARGA.OptionsColumn.ReadOnly = True
        Me.HARGA.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.HARGA.Visible = True
        Me.HARGA.VisibleIndex = 4
        Me.HARGA.Width = 129
        '
        'QTY
        '
        Me.QTY.AppearanceCell.Options.UseTextOptions = True
        Me.QTY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.AppearanceHeader.Options.UseTextOptions = True
        Me.QTY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.Caption = "Qty"
        Me.QTY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.QTY.FieldName = "QTY"
        Me.QTY.Name = "QTY"
        Me.QTY.OptionsColumn.AllowEdit = False
        Me.QTY.OptionsColumn.AllowFocus = False
        Me.QTY.OptionsColumn.FixedWidth = True
        Me.QTY.OptionsColumn.ReadOnly = True
        Me.QTY.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.QTY.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.QTY.Visible = True
        Me.QTY.VisibleIndex = 2
        Me.QTY.Width = 52
        '
        'UNIT
        '
        Me.UNIT.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.UNIT.AppearanceCell.Options.UseBackColor = True
        Me.UNIT.Caption = "Stn"
        Me.UNIT.FieldName = "UNIT"
        Me.UNIT.Name = "UNIT"
        Me.UNIT.OptionsColumn.AllowEdit = False
        Me.UNIT.OptionsColumn.AllowFocus = False
        Me.UNIT.OptionsColumn.FixedWidth = True
        Me.UNIT.OptionsColumn.ReadOnly = True
        Me.UNIT.Visible = True
        Me.UNIT.VisibleIndex = 3
        Me.UNIT.Width = 56
        '
        'TOTAL
        '
        Me.TOTAL.AppearanceCell.BackColor = System.Drawing.Color.Transparent
        Me.TOTAL.AppearanceCell.Options.UseBackColor = True
        Me.TOTAL.AppearanceCell.Options.UseTextOptions = True
        Me.TOTAL.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TOTAL.AppearanceHeader.Options.UseTextOptions = True
        Me.TOTAL.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TOTAL.Caption = "Total"
        Me.TOTAL.DisplayFormat.FormatString = "#,##0.00"
        Me.TOTAL.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TOTAL.FieldName = "TOTAL_GRID"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.OptionsColumn.AllowEdit = False
        Me.TOTAL.OptionsColumn.AllowFocus = False
        Me.TOTAL.OptionsColumn.FixedWidth = True
        Me.TOTAL.OptionsColumn.ReadOnly = True
        Me.TOTAL.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.TOTAL.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TOTAL_GRID", "{0:#,##.00}")})
        Me.TOTAL.Visible = True
        Me.TOTAL.VisibleIndex = 5
        Me.TOTAL.Width = 150
        '
        'DISC1
        '
        Me.DISC1.Caption = "Disc"
        Me.DISC1.FieldName = "DISC1"
        Me.DISC1.Name = "DISC1"
        Me.DISC1.OptionsColumn.AllowEdit = False
        Me.DISC1.OptionsColumn.AllowFocus = False
        Me.DISC1.OptionsColumn.FixedWidth = True
        Me.DISC1.OptionsColumn.ReadOnly = True
        Me.DISC1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "DISC", "")})
        Me.DISC1.Width = 58
        '
        'BARCODE
        '
        Me.BARCODE.Caption = "Barcode"
        Me.BARCODE.FieldName = "BARCODE"
        Me.BARCODE.Name = "BARCODE"
        Me.BARCODE.OptionsColumn.AllowEdit = False
        Me.BARCODE.OptionsColumn.AllowFocus = False
        Me.BARCODE.OptionsColumn.FixedWidth = True
        Me.BARCODE.OptionsColumn.ReadOnly = True
        Me.BARCODE.Width = 100
        '
        'NILAI_DISC1
        '
        Me.NILAI_DISC1.AppearanceCell.Options.UseTextOptions = True
        Me.NILAI_DISC1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC1.AppearanceHeader.Options.UseTextOptions = True
        Me.NILAI_DISC1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC1.Caption = "Nilai Discount"
        Me.NILAI_DISC1.DisplayFormat.FormatString = "#,##0.00"
        Me.NILAI_DISC1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.NILAI_DISC1.FieldName = "NILAI_DISC1"
        Me.NILAI_DISC1.Name = "NILAI_DISC1"
        Me.NILAI_DISC1.OptionsColumn.AllowEdit = False
        Me.NILAI_DISC1.OptionsColumn.AllowFocus = False
        Me.NILAI_DISC1.OptionsColumn.FixedWidth = True
        Me.NILAI_DISC1.OptionsColumn.ReadOnly = True
        Me.NILAI_DISC1.Width = 150
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "KLP"
        Me.GridColumn1.FieldName = "KLP"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "KODE"
        Me.GridColumn2.FieldName = "KODE"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Edit"
        Me.GridColumn4.ColumnEdit = Me.repEdit
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 6
        Me.GridColumn4.Width = 50
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Del"
        Me.GridColumn6.ColumnEdit = Me.repDel
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 7
        Me.GridColumn6.Width = 50
        '
        'repDel
        '
        Me.repDel.AutoHeight = False
        Me.repDel.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDel.Name = "repDel"
        Me.repDel.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "ID"
        Me.GridColumn5.FieldName = "ID"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl1.Location = New System.Drawing.Point(1060, 132)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(304, 533)
        Me.PanelControl1.TabIndex = 40
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.memoFaktur)
        Me.GroupControl2.Controls.Add(Me.PanelControl13)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(304, 270)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Info :"
        '
        'memoFaktur
        '
        Me.memoFaktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memoFaktur.EditValue = ""
        Me.memoFaktur.Location = New System.Drawing.Point(2, 25)
        Me.memoFaktur.Name = "memoFaktur"
        Me.memoFaktur.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.memoFaktur.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memoFaktur.Properties.Appearance.Options.UseBackColor = True
        Me.memoFaktur.Properties.Appearance.Options.UseFont = True
        Me.memoFaktur.Properties.ReadOnly = True
        Me.memoFaktur.Size = New System.Drawing.Size(300, 243)
        Me.memoFaktur.TabIndex = 1
        '
        'PanelControl13
        '
        Me.PanelControl13.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl13.Controls.Add(Me.lblTeksJalan)
        Me.PanelControl13.Location = New System.Drawing.Point(39, 28)
        Me.PanelControl13.Name = "PanelControl13"
        Me.PanelControl13.Size = New System.Drawing.Size(161, 26)
        Me.PanelControl13.TabIndex = 0
        Me.PanelControl13.Visible = False
        '
        'lblTeksJalan
        '
        Me.lblTeksJalan.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeksJalan.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.lblTeksJalan.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblTeksJalan.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblTeksJalan.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblTeksJalan.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTeksJalan.Location = New System.Drawing.Point(11, 209)
        Me.lblTeksJalan.Name = "lblTeksJalan"
        Me.lblTeksJalan.Size = New System.Drawing.Size(209, 12)
        Me.lblTeksJalan.TabIndex = 9
        Me.lblTeksJalan.Text = "Test"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.imageBarang)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 270)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(304, 263)
        Me.GroupControl1.TabIndex = 32
        Me.GroupControl1.Text = "Preview :"
        Me.GroupControl1.Visible = False
        '
        'imageBarang
        '
        Me.imageBarang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imageBarang.EditValue = CType(resources.GetObject("imageBarang.EditValue"), Object)
        Me.imageBarang.Location = New System.Drawing.Point(2, 25)
        Me.imageBarang.Name = "imageBarang"
        Me.imageBarang.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.imageBarang.Size = New System.Drawing.Size(300, 236)
        Me.imageBarang.TabIndex = 0
        '
        'popUpCetak
        '
        Me.popUpCetak.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.popUpCetak.Controls.Add(Me.ListBoxControl1)
        Me.popUpCetak.Controls.Add(Me.PanelControl8)
        Me.popUpCetak.Location = New System.Drawing.Point(435, 254)
        Me.popUpCetak.Name = "popUpCetak"
        Me.popUpCetak.Size = New System.Drawing.Size(191, 173)
        Me.popUpCetak.TabIndex = 36
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxControl1.Appearance.Options.UseFont = True
        Me.ListBoxControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ListBoxControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxControl1.Location = New System.Drawing.Point(2, 24)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.Size = New System.Drawing.Size(187, 147)
        Me.ListBoxControl1.TabIndex = 0
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.LabelControl13)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl8.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(187, 22)
        Me.PanelControl8.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Location = New System.Drawing.Point(5, 4)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(140, 12)
        Me.LabelControl13.TabIndex = 0
        Me.LabelControl13.Text = "Daftar Transaksi Hari ini :"
        '
        'popUpHapus
        '
        Me.popUpHapus.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.popUpHapus.Controls.Add(Me.ListBoxControl2)
        Me.popUpHapus.Controls.Add(Me.PanelControl9)
        Me.popUpHapus.Location = New System.Drawing.Point(213, 250)
        Me.popUpHapus.Name = "popUpHapus"
        Me.popUpHapus.Size = New System.Drawing.Size(215, 173)
        Me.popUpHapus.TabIndex = 37
        '
        'ListBoxControl2
        '
        Me.ListBoxControl2.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxControl2.Appearance.Options.UseFont = True
        Me.ListBoxControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ListBoxControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxControl2.Location = New System.Drawing.Point(2, 24)
        Me.ListBoxControl2.Name = "ListBoxControl2"
        Me.ListBoxControl2.Size = New System.Drawing.Size(211, 147)
        Me.ListBoxControl2.TabIndex = 2
        '
        'PanelControl9
        '
        Me.PanelControl9.Controls.Add(Me.LabelControl14)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl9.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(211, 22)
        Me.PanelControl9.TabIndex = 1
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Location = New System.Drawing.Point(5, 4)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(89, 12)
        Me.LabelControl14.TabIndex = 0
        Me.LabelControl14.Text = "Daftar Barang - "
        '
        'popUpHold
        '
        Me.popUpHold.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.popUpHold.Controls.Add(Me.PanelControl7)
        Me.popUpHold.Controls.Add(Me.listBox)
        Me.popUpHold.Location = New System.Drawing.Point(14, 248)
        Me.popUpHold.Name = "popUpHold"
        Me.popUpHold.Size = New System.Drawing.Size(191, 173)
        Me.popUpHold.TabIndex = 1
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.LabelControl9)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl7.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(187, 22)
        Me.PanelControl7.TabIndex = 1
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(5, 4)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(126, 12)
        Me.LabelControl9.TabIndex = 0
        Me.LabelControl9.Text = "Daftar Transaksi Hold :"
        '
        'listBox
        '
        Me.listBox.Appearance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.listBox.Appearance.Options.UseFont = True
        Me.listBox.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.listBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listBox.Location = New System.Drawing.Point(2, 2)
        Me.listBox.Name = "listBox"
        Me.listBox.Size = New System.Drawing.Size(187, 169)
        Me.listBox.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl3.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl3.Controls.Add(Me.lblNamaPerusahaan)
        Me.GroupControl3.Controls.Add(Me.LabelControl7)
        Me.GroupControl3.Controls.Add(Me.PanelControl5)
        Me.GroupControl3.Controls.Add(Me.PanelControl4)
        Me.GroupControl3.Controls.Add(Me.PanelControl3)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl3.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(1362, 130)
        Me.GroupControl3.TabIndex = 38
        Me.GroupControl3.Text = "POINT OF SALES"
        '
        'lblNamaPerusahaan
        '
        Me.lblNamaPerusahaan.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaPerusahaan.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaPerusahaan.Location = New System.Drawing.Point(11, 4)
        Me.lblNamaPerusahaan.Name = "lblNamaPerusahaan"
        Me.lblNamaPerusahaan.Size = New System.Drawing.Size(147, 23)
        Me.lblNamaPerusahaan.TabIndex = 35
        Me.lblNamaPerusahaan.Text = "NamaPerusahaan"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(948, 7)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(86, 18)
        Me.LabelControl7.TabIndex = 7
        Me.LabelControl7.Text = "LabelControl7"
        '
        'PanelControl5
        '
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Controls.Add(Me.lblTotalFaktur)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl5.Location = New System.Drawing.Point(539, 31)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(821, 69)
        Me.PanelControl5.TabIndex = 7
        '
        'lblTotalFaktur
        '
        Me.lblTotalFaktur.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.lblTotalFaktur.Appearance.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFaktur.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblTotalFaktur.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalFaktur.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotalFaktur.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lblTotalFaktur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotalFaktur.Location = New System.Drawing.Point(0, 0)
        Me.lblTotalFaktur.Name = "lblTotalFaktur"
        Me.lblTotalFaktur.Size = New System.Drawing.Size(821, 69)
        Me.lblTotalFaktur.TabIndex = 6
        Me.lblTotalFaktur.Text = "0.00"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LabelControl16)
        Me.PanelControl4.Controls.Add(Me.LabelControl15)
        Me.PanelControl4.Controls.Add(Me.LabelControl12)
        Me.PanelControl4.Controls.Add(Me.LabelControl10)
        Me.PanelControl4.Controls.Add(Me.lblStatus)
        Me.PanelControl4.Controls.Add(Me.LabelControl8)
        Me.PanelControl4.Controls.Add(Me.LabelControl6)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.LabelControl17)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl4.Location = New System.Drawing.Point(2, 31)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(537, 69)
        Me.PanelControl4.TabIndex = 6
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Location = New System.Drawing.Point(94, 40)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(5, 18)
        Me.LabelControl16.TabIndex = 15
        Me.LabelControl16.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Location = New System.Drawing.Point(94, 13)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(5, 18)
        Me.LabelControl15.TabIndex = 14
        Me.LabelControl15.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Location = New System.Drawing.Point(344, 40)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(5, 18)
        Me.LabelControl12.TabIndex = 13
        Me.LabelControl12.Text = ":"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(344, 13)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(5, 18)
        Me.LabelControl10.TabIndex = 12
        Me.LabelControl10.Text = ":"
        '
        'lblStatus
        '
        Me.lblStatus.EditValue = ""
        Me.lblStatus.Location = New System.Drawing.Point(355, 37)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Properties.Appearance.Options.UseFont = True
        Me.lblStatus.Properties.MaxLength = 2
        Me.lblStatus.Properties.ReadOnly = True
        Me.lblStatus.Size = New System.Drawing.Size(170, 24)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.EditValue = ""
        Me.LabelControl8.Location = New System.Drawing.Point(355, 10)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Properties.Appearance.Options.UseFont = True
        Me.LabelControl8.Properties.MaxLength = 2
        Me.LabelControl8.Properties.ReadOnly = True
        Me.LabelControl8.Size = New System.Drawing.Size(170, 24)
        Me.LabelControl8.TabIndex = 10
        Me.LabelControl8.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.EditValue = ""
        Me.LabelControl6.Location = New System.Drawing.Point(107, 10)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Properties.Appearance.Options.UseFont = True
        Me.LabelControl6.Properties.MaxLength = 2
        Me.LabelControl6.Properties.ReadOnly = True
        Me.LabelControl6.Size = New System.Drawing.Size(170, 24)
        Me.LabelControl6.TabIndex = 9
        Me.LabelControl6.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.EditValue = ""
        Me.LabelControl5.Location = New System.Drawing.Point(107, 37)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Properties.Appearance.Options.UseFont = True
        Me.LabelControl5.Properties.MaxLength = 2
        Me.LabelControl5.Properties.ReadOnly = True
        Me.LabelControl5.Size = New System.Drawing.Size(170, 24)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.TabStop = False
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Location = New System.Drawing.Point(290, 40)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(41, 18)
        Me.LabelControl17.TabIndex = 7
        Me.LabelControl17.Text = "Status"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(290, 13)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(31, 18)
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "Kasir"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(10, 13)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(69, 18)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "No. Faktur"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(9, 40)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 18)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Tanggal "
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl3.Appearance.BackColor2 = System.Drawing.Color.White
        Me.PanelControl3.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 100)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1358, 28)
        Me.PanelControl3.TabIndex = 34
        '
        'PanelControl6
        '
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.lblInfo)
        Me.PanelControl6.Controls.Add(Me.PanelControl12)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl6.Location = New System.Drawing.Point(2, 665)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(1362, 43)
        Me.PanelControl6.TabIndex = 35
        '
        'lblInfo
        '
        Me.lblInfo.Appearance.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.lblInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Location = New System.Drawing.Point(610, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(752, 43)
        Me.lblInfo.TabIndex = 0
        '
        'PanelControl12
        '
        Me.PanelControl12.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl12.Controls.Add(Me.SimpleButton7)
        Me.PanelControl12.Controls.Add(Me.SimpleButton6)
        Me.PanelControl12.Controls.Add(Me.txtQty)
        Me.PanelControl12.Controls.Add(Me.LabelControl4)
        Me.PanelControl12.Controls.Add(Me.LabelControl11)
        Me.PanelControl12.Controls.Add(Me.txtBarcode)
        Me.PanelControl12.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl12.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl12.Name = "PanelControl12"
        Me.PanelControl12.Size = New System.Drawing.Size(610, 43)
        Me.PanelControl12.TabIndex = 10
        '
        'SimpleButton7
        '
        Me.SimpleButton7.AllowFocus = False
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.Location = New System.Drawing.Point(469, 6)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(32, 32)
        Me.SimpleButton7.TabIndex = 19
        Me.SimpleButton7.Text = "F2"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.AllowFocus = False
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.Location = New System.Drawing.Point(435, 6)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(32, 32)
        Me.SimpleButton6.TabIndex = 18
        Me.SimpleButton6.Text = "F1"
        '
        'txtQty
        '
        Me.txtQty.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtQty.Location = New System.Drawing.Point(557, 6)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Properties.Appearance.Options.UseFont = True
        Me.txtQty.Properties.DisplayFormat.FormatString = "#,#0"
        Me.txtQty.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtQty.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtQty.Properties.MaxLength = 20
        Me.txtQty.Size = New System.Drawing.Size(45, 32)
        Me.txtQty.TabIndex = 17
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(507, 8)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(46, 25)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Qty :"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(12, 8)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(140, 25)
        Me.LabelControl11.TabIndex = 5
        Me.LabelControl11.Text = "Barcode/Imei :"
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(162, 6)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.txtBarcode.Size = New System.Drawing.Size(271, 32)
        Me.txtBarcode.TabIndex = 1
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.RoyalBlue
        Me.PanelControl2.Appearance.BackColor2 = System.Drawing.Color.White
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.Controls.Add(Me.SimpleButton2)
        Me.PanelControl2.Controls.Add(Me.cmdHistorisHutang)
        Me.PanelControl2.Controls.Add(Me.SimpleButton1)
        Me.PanelControl2.Controls.Add(Me.cmdFind)
        Me.PanelControl2.Controls.Add(Me.cmdHold)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdBayar)
        Me.PanelControl2.Controls.Add(Me.cmdStock)
        Me.PanelControl2.Controls.Add(Me.cmdBatal)
        Me.PanelControl2.Controls.Add(Me.cmdReprint)
        Me.PanelControl2.Controls.Add(Me.cmdVoid)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Controls.Add(Me.cmdClose)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(2, 708)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1362, 58)
        Me.PanelControl2.TabIndex = 1
        '
        'SimpleButton2
        '
        Me.SimpleButton2.AllowFocus = False
        Me.SimpleButton2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.SimpleButton2.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseBackColor = True
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ImageIndex = 10
        Me.SimpleButton2.ImageList = Me.ImageCollection1
        Me.SimpleButton2.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton2.Location = New System.Drawing.Point(649, 6)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(116, 47)
        Me.SimpleButton2.TabIndex = 20
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "Cek Harga - (Alt+H)"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "add.png")
        Me.ImageCollection1.Images.SetKeyName(1, "remove.png")
        Me.ImageCollection1.Images.SetKeyName(2, "print.png")
        Me.ImageCollection1.Images.SetKeyName(3, "lock.png")
        Me.ImageCollection1.Images.SetKeyName(4, "empty_calendar.png")
        Me.ImageCollection1.Images.SetKeyName(5, "trash.png")
        Me.ImageCollection1.Images.SetKeyName(6, "refresh.png")
        Me.ImageCollection1.Images.SetKeyName(7, "folder.png")
        Me.ImageCollection1.Images.SetKeyName(8, "puzzle.png")
        Me.ImageCollection1.Images.SetKeyName(9, "laptop.png")
        Me.ImageCollection1.Images.SetKeyName(10, "accept.png")
        Me.ImageCollection1.Images.SetKeyName(11, "delete.png")
        Me.ImageCollection1.Images.SetKeyName(12, "shut_down.png")
        '
        'cmdHistorisHutang
        '
        Me.cmdHistorisHutang.AllowFocus = False
        Me.cmdHistorisHutang.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdHistorisHutang.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdHistorisHutang.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistorisHutang.Appearance.Options.UseBackColor = True
        Me.cmdHistorisHutang.Appearance.Options.UseFont = True
        Me.cmdHistorisHutang.ImageIndex = 8
        Me.cmdHistorisHutang.ImageList = Me.ImageCollection1
        Me.cmdHistorisHutang.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHistorisHutang.Location = New System.Drawing.Point(942, 6)
        Me.cmdHistorisHutang.Name = "cmdHistorisHutang"
        Me.cmdHistorisHutang.Size = New System.Drawing.Size(128, 47)
        Me.cmdHistorisHutang.TabIndex = 18
        Me.cmdHistorisHutang.TabStop = False
        Me.cmdHistorisHutang.Text = "Historis Hutang - F11"
        Me.cmdHistorisHutang.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.AllowFocus = False
        Me.SimpleButton1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.SimpleButton1.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseBackColor = True
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageIndex = 6
        Me.SimpleButton1.ImageList = Me.ImageCollection1
        Me.SimpleButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(1164, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(90, 47)
        Me.SimpleButton1.TabIndex = 17
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "&Edit Item - F9"
        Me.SimpleButton1.Visible = False
        '
        'cmdFind
        '
        Me.cmdFind.AllowFocus = False
        Me.cmdFind.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdFind.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.Appearance.Options.UseBackColor = True
        Me.cmdFind.Appearance.Options.UseFont = True
        Me.cmdFind.ImageIndex = 7
        Me.cmdFind.ImageList = Me.ImageCollection1
        Me.cmdFind.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdFind.Location = New System.Drawing.Point(465, 6)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(90, 47)
        Me.cmdFind.TabIndex = 16
        Me.cmdFind.TabStop = False
        Me.cmdFind.Text = "&Table - F10"
        '
        'cmdHold
        '
        Me.cmdHold.AllowDrop = True
        Me.cmdHold.AllowFocus = False
        Me.cmdHold.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdHold.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdHold.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHold.Appearance.Options.UseBackColor = True
        Me.cmdHold.Appearance.Options.UseFont = True
        Me.cmdHold.ImageIndex = 3
        Me.cmdHold.ImageList = Me.ImageCollection1
        Me.cmdHold.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHold.Location = New System.Drawing.Point(281, 6)
        Me.cmdHold.Name = "cmdHold"
        Me.cmdHold.Size = New System.Drawing.Size(90, 47)
        Me.cmdHold.TabIndex = 15
        Me.cmdHold.TabStop = False
        Me.cmdHold.Text = "&Hold - F5/F6"
        '
        'cmdHapus
        '
        Me.cmdHapus.AllowFocus = False
        Me.cmdHapus.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdHapus.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseBackColor = True
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageIndex = 5
        Me.cmdHapus.ImageList = Me.ImageCollection1
        Me.cmdHapus.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHapus.Location = New System.Drawing.Point(1072, 6)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(90, 47)
        Me.cmdHapus.TabIndex = 14
        Me.cmdHapus.TabStop = False
        Me.cmdHapus.Text = "&Del Item - F8"
        Me.cmdHapus.Visible = False
        '
        'cmdBayar
        '
        Me.cmdBayar.AllowFocus = False
        Me.cmdBayar.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdBayar.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdBayar.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBayar.Appearance.Options.UseBackColor = True
        Me.cmdBayar.Appearance.Options.UseFont = True
        Me.cmdBayar.ImageIndex = 9
        Me.cmdBayar.ImageList = Me.ImageCollection1
        Me.cmdBayar.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdBayar.Location = New System.Drawing.Point(557, 6)
        Me.cmdBayar.Name = "cmdBayar"
        Me.cmdBayar.Size = New System.Drawing.Size(90, 47)
        Me.cmdBayar.TabIndex = 13
        Me.cmdBayar.TabStop = False
        Me.cmdBayar.Text = "Ba&yar - F12"
        '
        'cmdStock
        '
        Me.cmdStock.AllowFocus = False
        Me.cmdStock.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdStock.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdStock.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStock.Appearance.Options.UseBackColor = True
        Me.cmdStock.Appearance.Options.UseFont = True
        Me.cmdStock.ImageIndex = 4
        Me.cmdStock.ImageList = Me.ImageCollection1
        Me.cmdStock.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdStock.Location = New System.Drawing.Point(373, 6)
        Me.cmdStock.Name = "cmdStock"
        Me.cmdStock.Size = New System.Drawing.Size(90, 47)
        Me.cmdStock.TabIndex = 12
        Me.cmdStock.TabStop = False
        Me.cmdStock.Text = "&Stock - F7"
        '
        'cmdBatal
        '
        Me.cmdBatal.AllowFocus = False
        Me.cmdBatal.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdBatal.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdBatal.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBatal.Appearance.Options.UseBackColor = True
        Me.cmdBatal.Appearance.Options.UseFont = True
        Me.cmdBatal.ImageIndex = 11
        Me.cmdBatal.ImageList = Me.ImageCollection1
        Me.cmdBatal.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdBatal.Location = New System.Drawing.Point(767, 6)
        Me.cmdBatal.Name = "cmdBatal"
        Me.cmdBatal.Size = New System.Drawing.Size(90, 47)
        Me.cmdBatal.TabIndex = 11
        Me.cmdBatal.TabStop = False
        Me.cmdBatal.Text = "&Batal - Esc"
        '
        'cmdReprint
        '
        Me.cmdReprint.AllowFocus = False
        Me.cmdReprint.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdReprint.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdReprint.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReprint.Appearance.Options.UseBackColor = True
        Me.cmdReprint.Appearance.Options.UseFont = True
        Me.cmdReprint.ImageIndex = 2
        Me.cmdReprint.ImageList = Me.ImageCollection1
        Me.cmdReprint.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdReprint.Location = New System.Drawing.Point(189, 6)
        Me.cmdReprint.Name = "cmdReprint"
        Me.cmdReprint.Size = New System.Drawing.Size(90, 47)
        Me.cmdReprint.TabIndex = 9
        Me.cmdReprint.TabStop = False
        Me.cmdReprint.Text = "&RePrint - F4"
        '
        'cmdVoid
        '
        Me.cmdVoid.AllowFocus = False
        Me.cmdVoid.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdVoid.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdVoid.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVoid.Appearance.Options.UseBackColor = True
        Me.cmdVoid.Appearance.Options.UseFont = True
        Me.cmdVoid.ImageIndex = 1
        Me.cmdVoid.ImageList = Me.ImageCollection1
        Me.cmdVoid.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdVoid.Location = New System.Drawing.Point(97, 6)
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Size = New System.Drawing.Size(90, 47)
        Me.cmdVoid.TabIndex = 8
        Me.cmdVoid.TabStop = False
        Me.cmdVoid.Text = "&Void - F3"
        '
        'cmdTambah
        '
        Me.cmdTambah.AllowFocus = False
        Me.cmdTambah.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdTambah.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseBackColor = True
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageIndex = 0
        Me.cmdTambah.ImageList = Me.ImageCollection1
        Me.cmdTambah.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTambah.Location = New System.Drawing.Point(5, 6)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(90, 47)
        Me.cmdTambah.TabIndex = 0
        Me.cmdTambah.Text = "&Add - F2"
        '
        'cmdClose
        '
        Me.cmdClose.AllowFocus = False
        Me.cmdClose.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.Appearance.BackColor2 = System.Drawing.Color.Transparent
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseBackColor = True
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.ImageIndex = 12
        Me.cmdClose.ImageList = Me.ImageCollection1
        Me.cmdClose.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdClose.Location = New System.Drawing.Point(1260, 6)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(94, 47)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.TabStop = False
        Me.cmdClose.Text = "E&xit - (Alt+X)"
        '
        'ToolbarImageList
        '
        Me.ToolbarImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.ToolbarImageList.ImageStream = CType(resources.GetObject("ToolbarImageList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ToolbarImageList.Images.SetKeyName(0, "add.png")
        Me.ToolbarImageList.Images.SetKeyName(1, "control_repeat_blue.png")
        Me.ToolbarImageList.Images.SetKeyName(2, "bin.png")
        Me.ToolbarImageList.Images.SetKeyName(3, "disk.png")
        Me.ToolbarImageList.Images.SetKeyName(4, "report_magnify.png")
        Me.ToolbarImageList.Images.SetKeyName(5, "Dialog-Apply-32.png")
        Me.ToolbarImageList.Images.SetKeyName(6, "delete.png")
        Me.ToolbarImageList.Images.SetKeyName(7, "printer.png")
        Me.ToolbarImageList.Images.SetKeyName(8, "lock.png")
        Me.ToolbarImageList.Images.SetKeyName(9, "box.png")
        Me.ToolbarImageList.Images.SetKeyName(10, "bin.png")
        Me.ToolbarImageList.Images.SetKeyName(11, "cross.png")
        Me.ToolbarImageList.Images.SetKeyName(12, "money.png")
        Me.ToolbarImageList.Images.SetKeyName(13, "door_out.png")
        Me.ToolbarImageList.Images.SetKeyName(14, "Gnome-Accessories-Text-Editor-32.png")
        Me.ToolbarImageList.Images.SetKeyName(15, "credit-card-icon.png")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 50
        '
        'frmPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1366, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelControl11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmPOS"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Point Of Sales"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl11.ResumeLayout(False)
        CType(Me.panelTipeBayar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTipeBayar.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl10.ResumeLayout(False)
        Me.PanelControl10.PerformLayout()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.memoFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl13.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.imageBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popUpCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popUpCetak.ResumeLayout(False)
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.popUpHapus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popUpHapus.ResumeLayout(False)
        CType(Me.ListBoxControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        Me.PanelControl9.PerformLayout()
        CType(Me.popUpHold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popUpHold.ResumeLayout(False)
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.PanelControl7.PerformLayout()
        CType(Me.listBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.lblStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelControl8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelControl6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelControl5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl12.ResumeLayout(False)
        Me.PanelControl12.PerformLayout()
        CType(Me.txtQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToolbarImageList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
