Partial Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTukarTambah))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NOTA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KLP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reLookNama = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GUDANG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repLookGD = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.QTY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UNIT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HARGA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repHarga = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.DISC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NILAI_DISC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TOTAL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TRACKING = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.txtRecnum = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reLookNama2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repLookGD2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repHarga2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repSN2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDelete2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ROW_NO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.txtRecnum2 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelSearch = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSearch = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtKet = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.txtBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtTerima = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNilaiBayar = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNilaiTerima = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalKeluar = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalMasuk = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNetto = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblCetak = New DevExpress.XtraEditors.TextEdit()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaSupp = New DevExpress.XtraEditors.TextEdit()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.panelSN = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.AutoRefresh = New DevExpress.XtraEditors.PictureEdit()
        Me.cmdPrev = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdNext = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLocked = New DevExpress.XtraEditors.LabelControl()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reLookNama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookGD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repHarga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reLookNama2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookGD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repHarga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.txtRecnum2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSearch.SuspendLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiTerima.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalKeluar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMasuk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSN.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.AutoRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.PanelControl1.Controls.Add(Me.panelSearch)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1258, 505)
        Me.PanelControl1.TabIndex = 40
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 176)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1254, 204)
        Me.XtraTabControl1.TabIndex = 34
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.grdGrid)
        Me.XtraTabPage1.Controls.Add(Me.PanelControl8)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1248, 176)
        Me.XtraTabPage1.Text = "Barang Masuk : [Ctrl+M]"
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(0, 0)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reLookNama, Me.repLookGD, Me.repHarga, Me.repSN, Me.repEdit, Me.repDelete})
        Me.grdGrid.Size = New System.Drawing.Size(1248, 156)
        Me.grdGrid.TabIndex = 6
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NOTA, Me.KLP, Me.KODE, Me.NAMA, Me.GUDANG, Me.QTY, Me.UNIT, Me.HARGA, Me.DISC, Me.NILAI_DISC, Me.TOTAL, Me.TRACKING, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.ROW_NO, Me.GridColumn19})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click disini"
        Me.GridView1.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView1.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'NOTA
        '
        Me.NOTA.Caption = "No Faktur"
        Me.NOTA.FieldName = "NO_FAKTUR"
        Me.NOTA.Name = "NOTA"
        Me.NOTA.Width = 104
        '
        'KLP
        '
        Me.KLP.Caption = "Kelompok"
        Me.KLP.FieldName = "KLP"
        Me.KLP.Name = "KLP"
        Me.KLP.Width = 68
        '
        'KODE
        '
        Me.KODE.Caption = "Kode"
        Me.KODE.FieldName = "KODE"
        Me.KODE.Name = "KODE"
        Me.KODE.Width = 66
        '
        'NAMA
        '
        Me.NAMA.Caption = "Perincian"
        Me.NAMA.ColumnEdit = Me.reLookNama
        Me.NAMA.FieldName = "NAMA"
        Me.NAMA.Name = "NAMA"
        Me.NAMA.OptionsColumn.ReadOnly = True
        Me.NAMA.Visible = True
        Me.NAMA.VisibleIndex = 1
        Me.NAMA.Width = 539
        '
        'reLookNama
        '
        Me.reLookNama.AutoHeight = False
        Me.reLookNama.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reLookNama.Name = "reLookNama"
        Me.reLookNama.NullText = "Cari Data Barang dahulu..."
        '
        'GUDANG
        '
        Me.GUDANG.AppearanceCell.Options.UseTextOptions = True
        Me.GUDANG.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GUDANG.AppearanceHeader.Options.UseTextOptions = True
        Me.GUDANG.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GUDANG.Caption = "Gudang"
        Me.GUDANG.ColumnEdit = Me.repLookGD
        Me.GUDANG.FieldName = "GD"
        Me.GUDANG.Name = "GUDANG"
        Me.GUDANG.OptionsColumn.FixedWidth = True
        Me.GUDANG.Visible = True
        Me.GUDANG.VisibleIndex = 2
        Me.GUDANG.Width = 60
        '
        'repLookGD
        '
        Me.repLookGD.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD.Appearance.Options.UseFont = True
        Me.repLookGD.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD.AppearanceDropDown.Options.UseFont = True
        Me.repLookGD.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD.AppearanceDropDownHeader.Options.UseFont = True
        Me.repLookGD.AutoHeight = False
        Me.repLookGD.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookGD.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.repLookGD.Name = "repLookGD"
        Me.repLookGD.NullText = ""
        '
        'QTY
        '
        Me.QTY.AppearanceCell.Options.UseTextOptions = True
        Me.QTY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.AppearanceHeader.Options.UseTextOptions = True
        Me.QTY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.Caption = "Qty"
        Me.QTY.DisplayFormat.FormatString = "#,##0"
        Me.QTY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.QTY.FieldName = "QTY"
        Me.QTY.Name = "QTY"
        Me.QTY.OptionsColumn.FixedWidth = True
        Me.QTY.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.QTY.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTY", "{0:#,##0}")})
        Me.QTY.Visible = True
        Me.QTY.VisibleIndex = 3
        Me.QTY.Width = 80
        '
        'UNIT
        '
        Me.UNIT.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.UNIT.AppearanceCell.Options.UseBackColor = True
        Me.UNIT.Caption = " "
        Me.UNIT.FieldName = "SATUAN"
        Me.UNIT.Name = "UNIT"
        Me.UNIT.OptionsColumn.AllowEdit = False
        Me.UNIT.OptionsColumn.AllowFocus = False
        Me.UNIT.OptionsColumn.FixedWidth = True
        Me.UNIT.OptionsColumn.ReadOnly = True
        Me.UNIT.Visible = True
        Me.UNIT.VisibleIndex = 4
        Me.UNIT.Width = 40
        '
        'HARGA
        '
        Me.HARGA.AppearanceCell.Options.UseTextOptions = True
        Me.HARGA.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HARGA.AppearanceHeader.Options.UseTextOptions = True
        Me.HARGA.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.HARGA.Caption = "Harga"
        Me.HARGA.ColumnEdit = Me.repHarga
        Me.HARGA.DisplayFormat.FormatString = "#,##0.00"
        Me.HARGA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.HARGA.FieldName = "HARGA"
        Me.HARGA.Name = "HARGA"
        Me.HARGA.OptionsColumn.FixedWidth = True
        Me.HARGA.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.HARGA.Visible = True
        Me.HARGA.VisibleIndex = 5
        Me.HARGA.Width = 120
        '
        'repHarga
        '
        Me.repHarga.AutoHeight = False
        Me.repHarga.DisplayFormat.FormatString = "#,##0.00"
        Me.repHarga.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.repHarga.EditFormat.FormatString = "#,##0.00"
        Me.repHarga.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.repHarga.Name = "repHarga"
        Me.repHarga.NullText = "0"
        '
        'DISC
        '
        Me.DISC.AppearanceCell.Options.UseTextOptions = True
        Me.DISC.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.DISC.AppearanceHeader.Options.UseTextOptions = True
        Me.DISC.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.DISC.Caption = "Diskon"
        Me.DISC.ColumnEdit = Me.repHarga
        Me.DISC.DisplayFormat.FormatString = "#,##0.00"
        Me.DISC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.DISC.FieldName = "DISC"
        Me.DISC.Name = "DISC"
        Me.DISC.OptionsColumn.FixedWidth = True
        Me.DISC.Width = 72
        '
        'NILAI_DISC
        '
        Me.NILAI_DISC.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.NILAI_DISC.AppearanceCell.Options.UseBackColor = True
        Me.NILAI_DISC.AppearanceCell.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.AppearanceHeader.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.Caption = "Nilai Diskon"
        Me.NILAI_DISC.DisplayFormat.FormatString = "#,##0.00"
        Me.NILAI_DISC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.NILAI_DISC.FieldName = "NILAI_DISC"
        Me.NILAI_DISC.Name = "NILAI_DISC"
        Me.NILAI_DISC.OptionsColumn.AllowEdit = False
        Me.NILAI_DISC.OptionsColumn.AllowFocus = False
        Me.NILAI_DISC.OptionsColumn.FixedWidth = True
        Me.NILAI_DISC.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_DISC", "{0:#,##0.00}")})
        Me.NILAI_DISC.Width = 114
        '
        'TOTAL
        '
        Me.TOTAL.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.TOTAL.AppearanceCell.Options.UseBackColor = True
        Me.TOTAL.AppearanceCell.Options.UseTextOptions = True
        Me.TOTAL.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TOTAL.AppearanceHeader.Options.UseTextOptions = True
        Me.TOTAL.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.TOTAL.Caption = "Total"
        Me.TOTAL.DisplayFormat.FormatString = "#,##0.00"
        Me.TOTAL.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TOTAL.FieldName = "TOTAL"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.OptionsColumn.AllowEdit = False
        Me.TOTAL.OptionsColumn.AllowFocus = False
        Me.TOTAL.OptionsColumn.FixedWidth = True
        Me.TOTAL.OptionsColumn.ReadOnly = True
        Me.TOTAL.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.TOTAL.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TOTAL", "{0:#,##0.00}")})
        Me.TOTAL.Visible = True
        Me.TOTAL.VisibleIndex = 6
        Me.TOTAL.Width = 120
        '
        'TRACKING
        '
        Me.TRACKING.Caption = "TRACKING"
        Me.TRACKING.FieldName = "TRACKING"
        Me.TRACKING.Name = "TRACKING"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "SN"
        Me.GridColumn1.ColumnEdit = Me.repSN
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.Width = 50
        '
        'repSN
        '
        Me.repSN.AutoHeight = False
        Me.repSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repSN.Name = "repSN"
        Me.repSN.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Edit"
        Me.GridColumn2.ColumnEdit = Me.repEdit
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.FixedWidth = True
        Me.GridColumn2.Width = 50
        '
        'repEdit
        '
        Me.repEdit.AutoHeight = False
        Me.repEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repEdit.Name = "repEdit"
        Me.repEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Del"
        Me.GridColumn3.ColumnEdit = Me.repDelete
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.Width = 50
        '
        'repDelete
        '
        Me.repDelete.AutoHeight = False
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Name = "repDelete"
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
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
        Me.ROW_NO.Width = 30
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Tipe Barang"
        Me.GridColumn19.FieldName = "TIPE_BARANG"
        Me.GridColumn19.Name = "GridColumn19"
        '
        'PanelControl8
        '
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.txtRecnum)
        Me.PanelControl8.Controls.Add(Me.SimpleButton12)
        Me.PanelControl8.Controls.Add(Me.SimpleButton11)
        Me.PanelControl8.Controls.Add(Me.SimpleButton10)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl8.Location = New System.Drawing.Point(0, 156)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(1248, 20)
        Me.PanelControl8.TabIndex = 37
        '
        'txtRecnum
        '
        Me.txtRecnum.EditValue = ""
        Me.txtRecnum.Location = New System.Drawing.Point(475, -2)
        Me.txtRecnum.Name = "txtRecnum"
        Me.txtRecnum.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecnum.Properties.Appearance.Options.UseFont = True
        Me.txtRecnum.Properties.MaxLength = 2
        Me.txtRecnum.Properties.ReadOnly = True
        Me.txtRecnum.Size = New System.Drawing.Size(71, 24)
        Me.txtRecnum.TabIndex = 25
        Me.txtRecnum.TabStop = False
        Me.txtRecnum.Visible = False
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton12.Appearance.Options.UseFont = True
        Me.SimpleButton12.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton12.Location = New System.Drawing.Point(1044, 0)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton12.TabIndex = 20
        Me.SimpleButton12.Text = "SN"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton11.Appearance.Options.UseFont = True
        Me.SimpleButton11.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton11.Location = New System.Drawing.Point(1112, 0)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton11.TabIndex = 19
        Me.SimpleButton11.Text = "Disc"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton10.Appearance.Options.UseFont = True
        Me.SimpleButton10.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton10.Location = New System.Drawing.Point(1180, 0)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton10.TabIndex = 18
        Me.SimpleButton10.Text = "Del"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GridControl1)
        Me.XtraTabPage2.Controls.Add(Me.PanelControl6)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1021, 176)
        Me.XtraTabPage2.Text = "Barang Keluar : [Ctrl+K]"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView2
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reLookNama2, Me.repLookGD2, Me.repHarga2, Me.repSN2, Me.repEdit2, Me.repDelete2})
        Me.GridControl1.Size = New System.Drawing.Size(1021, 156)
        Me.GridControl1.TabIndex = 7
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.ROW_NO2, Me.GridColumn20})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView2.GridControl = Me.GridControl1
        Me.GridView2.Name = "GridView2"
        Me.GridView2.NewItemRowText = "Click disini"
        Me.GridView2.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView2.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView2.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "No Faktur"
        Me.GridColumn4.FieldName = "NO_FAKTUR"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Width = 104
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Kelompok"
        Me.GridColumn5.FieldName = "KLP"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Width = 68
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Kode"
        Me.GridColumn6.FieldName = "KODE"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 66
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Perincian"
        Me.GridColumn7.ColumnEdit = Me.reLookNama2
        Me.GridColumn7.FieldName = "NAMA"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.ReadOnly = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        Me.GridColumn7.Width = 502
        '
        'reLookNama2
        '
        Me.reLookNama2.AutoHeight = False
        Me.reLookNama2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reLookNama2.Name = "reLookNama2"
        Me.reLookNama2.NullText = "Cari Data Barang dahulu..."
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Gudang"
        Me.GridColumn8.ColumnEdit = Me.repLookGD2
        Me.GridColumn8.FieldName = "GD"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 2
        Me.GridColumn8.Width = 60
        '
        'repLookGD2
        '
        Me.repLookGD2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD2.Appearance.Options.UseFont = True
        Me.repLookGD2.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD2.AppearanceDropDown.Options.UseFont = True
        Me.repLookGD2.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD2.AppearanceDropDownHeader.Options.UseFont = True
        Me.repLookGD2.AutoHeight = False
        Me.repLookGD2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookGD2.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.repLookGD2.Name = "repLookGD2"
        Me.repLookGD2.NullText = ""
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn9.Caption = "Qty"
        Me.GridColumn9.DisplayFormat.FormatString = "#,##0"
        Me.GridColumn9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn9.FieldName = "QTY"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.FixedWidth = True
        Me.GridColumn9.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn9.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTY", "{0:#,##0}")})
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        Me.GridColumn9.Width = 80
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn10.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn10.Caption = " "
        Me.GridColumn10.FieldName = "SATUAN"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        Me.GridColumn10.OptionsColumn.ReadOnly = True
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 4
        Me.GridColumn10.Width = 40
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn11.Caption = "Harga"
        Me.GridColumn11.ColumnEdit = Me.repHarga2
        Me.GridColumn11.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn11.FieldName = "HARGA"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 5
        Me.GridColumn11.Width = 120
        '
        'repHarga2
        '
        Me.repHarga2.AutoHeight = False
        Me.repHarga2.DisplayFormat.FormatString = "#,##0.00"
        Me.repHarga2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.repHarga2.EditFormat.FormatString = "#,##0.00"
        Me.repHarga2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.repHarga2.Name = "repHarga2"
        Me.repHarga2.NullText = "0"
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn12.Caption = "Diskon"
        Me.GridColumn12.ColumnEdit = Me.repHarga2
        Me.GridColumn12.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn12.FieldName = "DISC"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.FixedWidth = True
        Me.GridColumn12.Width = 71
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn13.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn13.Caption = "Nilai Diskon"
        Me.GridColumn13.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "NILAI_DISC"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowFocus = False
        Me.GridColumn13.OptionsColumn.FixedWidth = True
        Me.GridColumn13.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_DISC", "{0:#,##0.00}")})
        Me.GridColumn13.Width = 112
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn14.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn14.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn14.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn14.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn14.Caption = "Total"
        Me.GridColumn14.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn14.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn14.FieldName = "TOTAL"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.FixedWidth = True
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn14.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TOTAL", "{0:#,##0.00}")})
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 6
        Me.GridColumn14.Width = 120
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "TRACKING"
        Me.GridColumn15.FieldName = "TRACKING"
        Me.GridColumn15.Name = "GridColumn15"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn16.Caption = "SN"
        Me.GridColumn16.ColumnEdit = Me.repSN2
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.FixedWidth = True
        Me.GridColumn16.Width = 50
        '
        'repSN2
        '
        Me.repSN2.AutoHeight = False
        Me.repSN2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repSN2.Name = "repSN2"
        Me.repSN2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn17.Caption = "Edit"
        Me.GridColumn17.ColumnEdit = Me.repEdit2
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.FixedWidth = True
        Me.GridColumn17.Width = 50
        '
        'repEdit2
        '
        Me.repEdit2.AutoHeight = False
        Me.repEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repEdit2.Name = "repEdit2"
        Me.repEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn18.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn18.Caption = "Del"
        Me.GridColumn18.ColumnEdit = Me.repDelete2
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.FixedWidth = True
        Me.GridColumn18.Width = 50
        '
        'repDelete2
        '
        Me.repDelete2.AutoHeight = False
        Me.repDelete2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete2.Name = "repDelete2"
        Me.repDelete2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ROW_NO2
        '
        Me.ROW_NO2.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.ROW_NO2.AppearanceCell.Options.UseBackColor = True
        Me.ROW_NO2.Caption = "No"
        Me.ROW_NO2.Name = "ROW_NO2"
        Me.ROW_NO2.OptionsColumn.AllowEdit = False
        Me.ROW_NO2.OptionsColumn.AllowFocus = False
        Me.ROW_NO2.OptionsColumn.FixedWidth = True
        Me.ROW_NO2.OptionsColumn.ReadOnly = True
        Me.ROW_NO2.Visible = True
        Me.ROW_NO2.VisibleIndex = 0
        Me.ROW_NO2.Width = 30
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Tipe Barang"
        Me.GridColumn20.FieldName = "TIPE_BARANG"
        Me.GridColumn20.Name = "GridColumn20"
        '
        'PanelControl6
        '
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.txtRecnum2)
        Me.PanelControl6.Controls.Add(Me.SimpleButton6)
        Me.PanelControl6.Controls.Add(Me.SimpleButton7)
        Me.PanelControl6.Controls.Add(Me.SimpleButton8)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl6.Location = New System.Drawing.Point(0, 156)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(1021, 20)
        Me.PanelControl6.TabIndex = 37
        '
        'txtRecnum2
        '
        Me.txtRecnum2.EditValue = ""
        Me.txtRecnum2.Location = New System.Drawing.Point(475, -2)
        Me.txtRecnum2.Name = "txtRecnum2"
        Me.txtRecnum2.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecnum2.Properties.Appearance.Options.UseFont = True
        Me.txtRecnum2.Properties.MaxLength = 2
        Me.txtRecnum2.Properties.ReadOnly = True
        Me.txtRecnum2.Size = New System.Drawing.Size(71, 24)
        Me.txtRecnum2.TabIndex = 25
        Me.txtRecnum2.TabStop = False
        Me.txtRecnum2.Visible = False
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton6.Location = New System.Drawing.Point(817, 0)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton6.TabIndex = 20
        Me.SimpleButton6.Text = "SN"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton7.Location = New System.Drawing.Point(885, 0)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton7.TabIndex = 19
        Me.SimpleButton7.Text = "Disc"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton8.Appearance.Options.UseFont = True
        Me.SimpleButton8.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton8.Location = New System.Drawing.Point(953, 0)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton8.TabIndex = 18
        Me.SimpleButton8.Text = "Del"
        '
        'panelSearch
        '
        Me.panelSearch.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelSearch.Controls.Add(Me.PictureEdit2)
        Me.panelSearch.Controls.Add(Me.PictureEdit1)
        Me.panelSearch.Controls.Add(Me.LabelControl7)
        Me.panelSearch.Controls.Add(Me.LabelControl6)
        Me.panelSearch.Controls.Add(Me.txtSearch)
        Me.panelSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSearch.Location = New System.Drawing.Point(2, 149)
        Me.panelSearch.Name = "panelSearch"
        Me.panelSearch.Size = New System.Drawing.Size(1254, 27)
        Me.panelSearch.TabIndex = 33
        Me.panelSearch.Visible = False
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(597, 4)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(28, 18)
        Me.PictureEdit2.TabIndex = 38
        Me.PictureEdit2.ToolTip = "  Clear  "
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(628, 3)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit1.Size = New System.Drawing.Size(24, 20)
        Me.PictureEdit1.TabIndex = 37
        Me.PictureEdit1.ToolTip = "  Close  "
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(113, 6)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 34
        Me.LabelControl7.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(12, 6)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl6.TabIndex = 33
        Me.LabelControl6.Text = "Perincian"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(123, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSearch.Properties.Appearance.Options.UseFont = True
        Me.txtSearch.Properties.Appearance.Options.UseForeColor = True
        Me.txtSearch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSearch.Properties.MaxLength = 20
        Me.txtSearch.Size = New System.Drawing.Size(503, 20)
        Me.txtSearch.TabIndex = 32
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.GroupControl1)
        Me.PanelControl3.Controls.Add(Me.PanelControl5)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 380)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1254, 123)
        Me.PanelControl3.TabIndex = 7
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(945, 123)
        Me.GroupControl1.TabIndex = 26
        Me.GroupControl1.Text = "Keterangan :"
        '
        'txtKet
        '
        Me.txtKet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtKet.EditValue = ""
        Me.txtKet.Location = New System.Drawing.Point(2, 20)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(941, 101)
        Me.txtKet.TabIndex = 0
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.txtBayar)
        Me.PanelControl5.Controls.Add(Me.txtTerima)
        Me.PanelControl5.Controls.Add(Me.txtNilaiBayar)
        Me.PanelControl5.Controls.Add(Me.txtNilaiTerima)
        Me.PanelControl5.Controls.Add(Me.LabelControl24)
        Me.PanelControl5.Controls.Add(Me.LabelControl25)
        Me.PanelControl5.Controls.Add(Me.LabelControl26)
        Me.PanelControl5.Controls.Add(Me.LabelControl27)
        Me.PanelControl5.Controls.Add(Me.LabelControl23)
        Me.PanelControl5.Controls.Add(Me.LabelControl18)
        Me.PanelControl5.Controls.Add(Me.LabelControl16)
        Me.PanelControl5.Controls.Add(Me.txtTotalKeluar)
        Me.PanelControl5.Controls.Add(Me.LabelControl13)
        Me.PanelControl5.Controls.Add(Me.txtTotalMasuk)
        Me.PanelControl5.Controls.Add(Me.LabelControl4)
        Me.PanelControl5.Controls.Add(Me.txtNetto)
        Me.PanelControl5.Controls.Add(Me.LabelControl17)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl5.Location = New System.Drawing.Point(945, 0)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(309, 123)
        Me.PanelControl5.TabIndex = 25
        '
        'txtBayar
        '
        Me.txtBayar.EditValue = ""
        Me.txtBayar.Location = New System.Drawing.Point(102, 98)
        Me.txtBayar.Name = "txtBayar"
        Me.txtBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBayar.Properties.Appearance.Options.UseFont = True
        Me.txtBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBayar.Properties.MaxLength = 2
        Me.txtBayar.Properties.ReadOnly = True
        Me.txtBayar.Size = New System.Drawing.Size(43, 20)
        Me.txtBayar.TabIndex = 50
        Me.txtBayar.TabStop = False
        '
        'txtTerima
        '
        Me.txtTerima.EditValue = ""
        Me.txtTerima.Location = New System.Drawing.Point(102, 75)
        Me.txtTerima.Name = "txtTerima"
        Me.txtTerima.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerima.Properties.Appearance.Options.UseFont = True
        Me.txtTerima.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTerima.Properties.MaxLength = 2
        Me.txtTerima.Properties.ReadOnly = True
        Me.txtTerima.Size = New System.Drawing.Size(43, 20)
        Me.txtTerima.TabIndex = 49
        Me.txtTerima.TabStop = False
        '
        'txtNilaiBayar
        '
        Me.txtNilaiBayar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiBayar.Location = New System.Drawing.Point(148, 98)
        Me.txtNilaiBayar.Name = "txtNilaiBayar"
        Me.txtNilaiBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilaiBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNilaiBayar.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiBayar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiBayar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNilaiBayar.Properties.MaxLength = 20
        Me.txtNilaiBayar.Properties.NullText = "0"
        Me.txtNilaiBayar.Properties.ReadOnly = True
        Me.txtNilaiBayar.Size = New System.Drawing.Size(150, 20)
        Me.txtNilaiBayar.TabIndex = 48
        '
        'txtNilaiTerima
        '
        Me.txtNilaiTerima.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiTerima.Location = New System.Drawing.Point(148, 75)
        Me.txtNilaiTerima.Name = "txtNilaiTerima"
        Me.txtNilaiTerima.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilaiTerima.Properties.Appearance.Options.UseFont = True
        Me.txtNilaiTerima.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiTerima.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiTerima.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNilaiTerima.Properties.MaxLength = 20
        Me.txtNilaiTerima.Properties.NullText = "0"
        Me.txtNilaiTerima.Properties.ReadOnly = True
        Me.txtNilaiTerima.Size = New System.Drawing.Size(150, 20)
        Me.txtNilaiTerima.TabIndex = 47
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(92, 101)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 42
        Me.LabelControl24.Text = ":"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(92, 78)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 41
        Me.LabelControl25.Text = ":"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl26.Location = New System.Drawing.Point(6, 99)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl26.TabIndex = 40
        Me.LabelControl26.Text = "Bayar"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl27.Location = New System.Drawing.Point(6, 76)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl27.TabIndex = 39
        Me.LabelControl27.Text = "Terima"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(92, 55)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl23.TabIndex = 38
        Me.LabelControl23.Text = ":"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(92, 32)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl18.TabIndex = 37
        Me.LabelControl18.Text = ":"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(92, 9)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 36
        Me.LabelControl16.Text = ":"
        '
        'txtTotalKeluar
        '
        Me.txtTotalKeluar.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalKeluar.Location = New System.Drawing.Point(102, 29)
        Me.txtTotalKeluar.Name = "txtTotalKeluar"
        Me.txtTotalKeluar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalKeluar.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTotalKeluar.Properties.Appearance.Options.UseFont = True
        Me.txtTotalKeluar.Properties.Appearance.Options.UseForeColor = True
        Me.txtTotalKeluar.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTotalKeluar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalKeluar.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTotalKeluar.Properties.MaxLength = 20
        Me.txtTotalKeluar.Properties.NullText = "0"
        Me.txtTotalKeluar.Properties.ReadOnly = True
        Me.txtTotalKeluar.Size = New System.Drawing.Size(196, 20)
        Me.txtTotalKeluar.TabIndex = 26
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(6, 30)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl13.TabIndex = 27
        Me.LabelControl13.Text = "Total Keluar"
        '
        'txtTotalMasuk
        '
        Me.txtTotalMasuk.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTotalMasuk.Location = New System.Drawing.Point(102, 6)
        Me.txtTotalMasuk.Name = "txtTotalMasuk"
        Me.txtTotalMasuk.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalMasuk.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTotalMasuk.Properties.Appearance.Options.UseFont = True
        Me.txtTotalMasuk.Properties.Appearance.Options.UseForeColor = True
        Me.txtTotalMasuk.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtTotalMasuk.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtTotalMasuk.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTotalMasuk.Properties.MaxLength = 20
        Me.txtTotalMasuk.Properties.NullText = "0"
        Me.txtTotalMasuk.Properties.ReadOnly = True
        Me.txtTotalMasuk.Size = New System.Drawing.Size(196, 20)
        Me.txtTotalMasuk.TabIndex = 24
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(6, 7)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl4.TabIndex = 25
        Me.LabelControl4.Text = "Total Masuk"
        '
        'txtNetto
        '
        Me.txtNetto.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNetto.Location = New System.Drawing.Point(102, 52)
        Me.txtNetto.Name = "txtNetto"
        Me.txtNetto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNetto.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNetto.Properties.Appearance.Options.UseFont = True
        Me.txtNetto.Properties.Appearance.Options.UseForeColor = True
        Me.txtNetto.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNetto.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNetto.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNetto.Properties.MaxLength = 20
        Me.txtNetto.Properties.NullText = "0"
        Me.txtNetto.Properties.ReadOnly = True
        Me.txtNetto.Size = New System.Drawing.Size(196, 20)
        Me.txtNetto.TabIndex = 19
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl17.Location = New System.Drawing.Point(6, 53)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl17.TabIndex = 23
        Me.LabelControl17.Text = "Netto (+/-)"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LabelControl28)
        Me.PanelControl4.Controls.Add(Me.LabelControl15)
        Me.PanelControl4.Controls.Add(Me.LabelControl14)
        Me.PanelControl4.Controls.Add(Me.txtPelanggan)
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl4.Controls.Add(Me.txtNamaPelanggan)
        Me.PanelControl4.Controls.Add(Me.LabelControl12)
        Me.PanelControl4.Controls.Add(Me.txtSalesman)
        Me.PanelControl4.Controls.Add(Me.LabelControl10)
        Me.PanelControl4.Controls.Add(Me.LabelControl9)
        Me.PanelControl4.Controls.Add(Me.LabelControl8)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Controls.Add(Me.LabelControl22)
        Me.PanelControl4.Controls.Add(Me.txtSupp)
        Me.PanelControl4.Controls.Add(Me.lblCetak)
        Me.PanelControl4.Controls.Add(Me.dtTgl)
        Me.PanelControl4.Controls.Add(Me.LabelControl21)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.txtNamaToko)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.lblToko)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.txtToko)
        Me.PanelControl4.Controls.Add(Me.txtRef)
        Me.PanelControl4.Controls.Add(Me.txtFaktur)
        Me.PanelControl4.Controls.Add(Me.txtNamaSupp)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1254, 147)
        Me.PanelControl4.TabIndex = 31
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(113, 32)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 46
        Me.LabelControl28.Text = ":"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(113, 124)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl15.TabIndex = 45
        Me.LabelControl15.Text = ":"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(113, 101)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl14.TabIndex = 44
        Me.LabelControl14.Text = ":"
        '
        'txtPelanggan
        '
        Me.txtPelanggan.Location = New System.Drawing.Point(123, 98)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 5
        Me.txtPelanggan.Size = New System.Drawing.Size(91, 20)
        Me.txtPelanggan.TabIndex = 39
        Me.txtPelanggan.TabStop = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(12, 101)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl11.TabIndex = 38
        Me.LabelControl11.Text = "Pelanggan"
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(217, 121)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.MaxLength = 20
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(416, 20)
        Me.txtNamaSalesman.TabIndex = 43
        Me.txtNamaSalesman.TabStop = False
        '
        'txtNamaPelanggan
        '
        Me.txtNamaPelanggan.Location = New System.Drawing.Point(217, 98)
        Me.txtNamaPelanggan.Name = "txtNamaPelanggan"
        Me.txtNamaPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan.Properties.MaxLength = 20
        Me.txtNamaPelanggan.Properties.ReadOnly = True
        Me.txtNamaPelanggan.Size = New System.Drawing.Size(416, 20)
        Me.txtNamaPelanggan.TabIndex = 40
        Me.txtNamaPelanggan.TabStop = False
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(12, 124)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl12.TabIndex = 41
        Me.LabelControl12.Text = "Salesman"
        '
        'txtSalesman
        '
        Me.txtSalesman.Location = New System.Drawing.Point(123, 121)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(91, 20)
        Me.txtSalesman.TabIndex = 42
        Me.txtSalesman.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(113, 9)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 37
        Me.LabelControl10.Text = ":"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(113, 55)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 36
        Me.LabelControl9.Text = ":"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(113, 78)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 35
        Me.LabelControl8.Text = ":"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 9)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "No. Faktur "
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(393, 9)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(6, 14)
        Me.LabelControl22.TabIndex = 30
        Me.LabelControl22.Text = "x"
        '
        'txtSupp
        '
        Me.txtSupp.Location = New System.Drawing.Point(123, 75)
        Me.txtSupp.Name = "txtSupp"
        Me.txtSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp.Properties.Appearance.Options.UseFont = True
        Me.txtSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp.Properties.MaxLength = 5
        Me.txtSupp.Size = New System.Drawing.Size(91, 20)
        Me.txtSupp.TabIndex = 5
        Me.txtSupp.TabStop = False
        '
        'lblCetak
        '
        Me.lblCetak.EditValue = ""
        Me.lblCetak.Location = New System.Drawing.Point(354, 6)
        Me.lblCetak.Name = "lblCetak"
        Me.lblCetak.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCetak.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCetak.Properties.Appearance.Options.UseFont = True
        Me.lblCetak.Properties.Appearance.Options.UseForeColor = True
        Me.lblCetak.Properties.Appearance.Options.UseTextOptions = True
        Me.lblCetak.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCetak.Properties.MaxLength = 2
        Me.lblCetak.Properties.ReadOnly = True
        Me.lblCetak.Size = New System.Drawing.Size(35, 20)
        Me.lblCetak.TabIndex = 29
        Me.lblCetak.TabStop = False
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(123, 52)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Size = New System.Drawing.Size(180, 20)
        Me.dtTgl.TabIndex = 2
        Me.dtTgl.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(309, 9)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl21.TabIndex = 28
        Me.LabelControl21.Text = "Cetak :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(12, 78)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Supplier "
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(458, 29)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(175, 20)
        Me.txtNamaToko.TabIndex = 21
        Me.txtNamaToko.TabStop = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(12, 55)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Tanggal "
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(416, 9)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 19
        Me.lblToko.Text = "Toko :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(12, 32)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Ref. "
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(458, 6)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtToko.Properties.MaxLength = 5
        Me.txtToko.Size = New System.Drawing.Size(118, 20)
        Me.txtToko.TabIndex = 20
        Me.txtToko.TabStop = False
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(123, 29)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRef.Properties.MaxLength = 20
        Me.txtRef.Size = New System.Drawing.Size(266, 20)
        Me.txtRef.TabIndex = 1
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(123, 6)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur.Properties.MaxLength = 2
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtFaktur.TabIndex = 0
        Me.txtFaktur.TabStop = False
        '
        'txtNamaSupp
        '
        Me.txtNamaSupp.Location = New System.Drawing.Point(217, 75)
        Me.txtNamaSupp.Name = "txtNamaSupp"
        Me.txtNamaSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp.Properties.MaxLength = 20
        Me.txtNamaSupp.Properties.ReadOnly = True
        Me.txtNamaSupp.Size = New System.Drawing.Size(416, 20)
        Me.txtNamaSupp.TabIndex = 10
        Me.txtNamaSupp.TabStop = False
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Controls.Add(Me.panelSN)
        Me.PanelCetak.Location = New System.Drawing.Point(672, 15)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(330, 102)
        Me.PanelCetak.TabIndex = 18
        Me.PanelCetak.Visible = False
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton2)
        Me.panelMedia.Controls.Add(Me.SimpleButton1)
        Me.panelMedia.Controls.Add(Me.LabelControl19)
        Me.panelMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMedia.Location = New System.Drawing.Point(2, 20)
        Me.panelMedia.Name = "panelMedia"
        Me.panelMedia.Size = New System.Drawing.Size(326, 80)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(50, 33)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(102, 37)
        Me.SimpleButton2.TabIndex = 3
        Me.SimpleButton2.Text = "Printer"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(154, 33)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(102, 37)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Layar"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(97, 8)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "Media Pencetakan"
        '
        'panelSN
        '
        Me.panelSN.Controls.Add(Me.SimpleButton3)
        Me.panelSN.Controls.Add(Me.SimpleButton4)
        Me.panelSN.Controls.Add(Me.SimpleButton5)
        Me.panelSN.Controls.Add(Me.LabelControl20)
        Me.panelSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSN.Location = New System.Drawing.Point(2, 20)
        Me.panelSN.Name = "panelSN"
        Me.panelSN.Size = New System.Drawing.Size(326, 80)
        Me.panelSN.TabIndex = 4
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(216, 33)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(102, 37)
        Me.SimpleButton3.TabIndex = 4
        Me.SimpleButton3.Text = "Blank"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(112, 33)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(102, 37)
        Me.SimpleButton4.TabIndex = 3
        Me.SimpleButton4.Text = "Listing"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(8, 33)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(102, 37)
        Me.SimpleButton5.TabIndex = 2
        Me.SimpleButton5.Text = "Standard"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(111, 7)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(104, 18)
        Me.LabelControl20.TabIndex = 1
        Me.LabelControl20.Text = "Pencetakan S/N"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.PanelControl7)
        Me.PanelControl2.Controls.Add(Me.lblLocked)
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 505)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1258, 50)
        Me.PanelControl2.TabIndex = 41
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.AutoRefresh)
        Me.PanelControl7.Controls.Add(Me.cmdPrev)
        Me.PanelControl7.Controls.Add(Me.cmdNext)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(1118, 0)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(140, 50)
        Me.PanelControl7.TabIndex = 26
        '
        'AutoRefresh
        '
        Me.AutoRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.AutoRefresh.EditValue = CType(resources.GetObject("AutoRefresh.EditValue"), Object)
        Me.AutoRefresh.Location = New System.Drawing.Point(8, 10)
        Me.AutoRefresh.Name = "AutoRefresh"
        Me.AutoRefresh.Properties.ZoomAccelerationFactor = 1.0R
        Me.AutoRefresh.Size = New System.Drawing.Size(31, 29)
        Me.AutoRefresh.TabIndex = 22
        Me.AutoRefresh.Visible = False
        '
        'cmdPrev
        '
        Me.cmdPrev.ImageOptions.Image = CType(resources.GetObject("cmdPrev.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.cmdPrev.Location = New System.Drawing.Point(44, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(43, 40)
        Me.cmdPrev.TabIndex = 1
        '
        'cmdNext
        '
        Me.cmdNext.ImageOptions.Image = CType(resources.GetObject("cmdNext.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNext.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopLeft
        Me.cmdNext.Location = New System.Drawing.Point(89, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(43, 40)
        Me.cmdNext.TabIndex = 0
        '
        'lblLocked
        '
        Me.lblLocked.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocked.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLocked.Appearance.Options.UseFont = True
        Me.lblLocked.Appearance.Options.UseForeColor = True
        Me.lblLocked.Location = New System.Drawing.Point(798, 9)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(110, 33)
        Me.lblLocked.TabIndex = 20
        Me.lblLocked.Text = "LOCKED"
        Me.lblLocked.Visible = False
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
        'Timer2
        '
        Me.Timer2.Interval = 600000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmTukarTambah
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1258, 555)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmTukarTambah"
        Me.Text = "Tukar Barang"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reLookNama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookGD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repHarga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        CType(Me.txtRecnum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reLookNama2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookGD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repHarga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.txtRecnum2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSearch.ResumeLayout(False)
        Me.panelSearch.PerformLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiTerima.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalKeluar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMasuk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSN.ResumeLayout(False)
        Me.panelSN.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.AutoRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
