Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Partial Class frmJurnalBerulang
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJurnalBerulang))
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PERIODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BIAYA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AKUMULASI = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NILAI_BUKU = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PERSEN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reLookFaktur = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repLookSupp = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repLookTipe = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdHitung = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBagianCR = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtBagianDB = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNilaiBuku = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.dtSampai = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.dtDari = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBulan = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNilaiPerolehan = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaACCAkum = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtACC_CR = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaACCBiaya = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtACC_DB = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeAktiva = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.chkTglJual = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTglJual = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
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
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reLookFaktur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookSupp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookTipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBagianCR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBagianDB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiBuku.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtSampai.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtSampai.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtDari.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtDari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBulan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiPerolehan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaACCAkum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtACC_CR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaACCBiaya.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtACC_DB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeAktiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.chkTglJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglJual.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTglJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Location = New System.Drawing.Point(698, 124)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(306, 102)
        Me.PanelCetak.TabIndex = 30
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
        Me.panelMedia.Size = New System.Drawing.Size(302, 80)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(39, 36)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(113, 28)
        Me.SimpleButton2.TabIndex = 3
        Me.SimpleButton2.Text = "Printer"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(158, 36)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(113, 28)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Layar"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(97, 11)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "Media Pencetakan"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1010, 445)
        Me.PanelControl1.TabIndex = 0
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(2, 197)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reLookFaktur, Me.repLookSupp, Me.repLookTipe, Me.repDelete})
        Me.grdGrid.Size = New System.Drawing.Size(1006, 214)
        Me.grdGrid.TabIndex = 35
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.PERIODE, Me.BIAYA, Me.AKUMULASI, Me.NILAI_BUKU, Me.PERSEN, Me.GridColumn1})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.NewItemRowText = "Click disini"
        Me.GridView1.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.ColumnAutoWidth = False
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView1.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedCell
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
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
        Me.ROW_NO.Width = 40
        '
        'PERIODE
        '
        Me.PERIODE.Caption = "Periode"
        Me.PERIODE.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.PERIODE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.PERIODE.FieldName = "PERIOD"
        Me.PERIODE.Name = "PERIODE"
        Me.PERIODE.OptionsColumn.AllowEdit = False
        Me.PERIODE.OptionsColumn.AllowFocus = False
        Me.PERIODE.OptionsColumn.FixedWidth = True
        Me.PERIODE.OptionsColumn.ReadOnly = True
        Me.PERIODE.Visible = True
        Me.PERIODE.VisibleIndex = 1
        Me.PERIODE.Width = 150
        '
        'BIAYA
        '
        Me.BIAYA.AppearanceCell.Options.UseTextOptions = True
        Me.BIAYA.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BIAYA.AppearanceHeader.Options.UseTextOptions = True
        Me.BIAYA.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BIAYA.Caption = "Biaya"
        Me.BIAYA.DisplayFormat.FormatString = "#,##0.00"
        Me.BIAYA.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BIAYA.FieldName = "BIAYA"
        Me.BIAYA.Name = "BIAYA"
        Me.BIAYA.OptionsColumn.AllowEdit = False
        Me.BIAYA.OptionsColumn.AllowFocus = False
        Me.BIAYA.OptionsColumn.FixedWidth = True
        Me.BIAYA.OptionsColumn.ReadOnly = True
        Me.BIAYA.Visible = True
        Me.BIAYA.VisibleIndex = 2
        Me.BIAYA.Width = 200
        '
        'AKUMULASI
        '
        Me.AKUMULASI.AppearanceCell.Options.UseTextOptions = True
        Me.AKUMULASI.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AKUMULASI.AppearanceHeader.Options.UseTextOptions = True
        Me.AKUMULASI.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.AKUMULASI.Caption = "Akumulasi"
        Me.AKUMULASI.DisplayFormat.FormatString = "#,##0.00"
        Me.AKUMULASI.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AKUMULASI.FieldName = "AKUM"
        Me.AKUMULASI.Name = "AKUMULASI"
        Me.AKUMULASI.OptionsColumn.AllowEdit = False
        Me.AKUMULASI.OptionsColumn.AllowFocus = False
        Me.AKUMULASI.OptionsColumn.FixedWidth = True
        Me.AKUMULASI.OptionsColumn.ReadOnly = True
        Me.AKUMULASI.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.AKUMULASI.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "AKUM", "{0:#,##0}")})
        Me.AKUMULASI.Visible = True
        Me.AKUMULASI.VisibleIndex = 3
        Me.AKUMULASI.Width = 200
        '
        'NILAI_BUKU
        '
        Me.NILAI_BUKU.AppearanceCell.Options.UseTextOptions = True
        Me.NILAI_BUKU.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_BUKU.AppearanceHeader.Options.UseTextOptions = True
        Me.NILAI_BUKU.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_BUKU.Caption = "Nilai Buku"
        Me.NILAI_BUKU.DisplayFormat.FormatString = "#,##0.00"
        Me.NILAI_BUKU.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.NILAI_BUKU.FieldName = "NILAI_BUKU"
        Me.NILAI_BUKU.Name = "NILAI_BUKU"
        Me.NILAI_BUKU.OptionsColumn.AllowEdit = False
        Me.NILAI_BUKU.OptionsColumn.AllowFocus = False
        Me.NILAI_BUKU.OptionsColumn.FixedWidth = True
        Me.NILAI_BUKU.OptionsColumn.ReadOnly = True
        Me.NILAI_BUKU.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_BUKU", "{0:#,##0}")})
        Me.NILAI_BUKU.Visible = True
        Me.NILAI_BUKU.VisibleIndex = 4
        Me.NILAI_BUKU.Width = 200
        '
        'PERSEN
        '
        Me.PERSEN.AppearanceCell.Options.UseTextOptions = True
        Me.PERSEN.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PERSEN.AppearanceHeader.Options.UseTextOptions = True
        Me.PERSEN.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.PERSEN.Caption = "(%)"
        Me.PERSEN.DisplayFormat.FormatString = "#,##0"
        Me.PERSEN.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PERSEN.FieldName = "PERSEN"
        Me.PERSEN.Name = "PERSEN"
        Me.PERSEN.OptionsColumn.AllowEdit = False
        Me.PERSEN.OptionsColumn.AllowFocus = False
        Me.PERSEN.OptionsColumn.FixedWidth = True
        Me.PERSEN.OptionsColumn.ReadOnly = True
        Me.PERSEN.Visible = True
        Me.PERSEN.VisibleIndex = 5
        Me.PERSEN.Width = 50
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "KODE"
        Me.GridColumn1.FieldName = "KODE"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'reLookFaktur
        '
        Me.reLookFaktur.AutoHeight = False
        Me.reLookFaktur.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reLookFaktur.Name = "reLookFaktur"
        '
        'repLookSupp
        '
        Me.repLookSupp.AutoHeight = False
        Me.repLookSupp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repLookSupp.Name = "repLookSupp"
        '
        'repLookTipe
        '
        Me.repLookTipe.AutoHeight = False
        Me.repLookTipe.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repLookTipe.Name = "repLookTipe"
        '
        'repDelete
        '
        Me.repDelete.AutoHeight = False
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Name = "repDelete"
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.TextEdit1)
        Me.PanelControl4.Controls.Add(Me.TextEdit2)
        Me.PanelControl4.Controls.Add(Me.LabelControl25)
        Me.PanelControl4.Controls.Add(Me.cmdHitung)
        Me.PanelControl4.Controls.Add(Me.LabelControl20)
        Me.PanelControl4.Controls.Add(Me.txtBagianCR)
        Me.PanelControl4.Controls.Add(Me.txtBagianDB)
        Me.PanelControl4.Controls.Add(Me.LabelControl22)
        Me.PanelControl4.Controls.Add(Me.LabelControl18)
        Me.PanelControl4.Controls.Add(Me.LabelControl21)
        Me.PanelControl4.Controls.Add(Me.txtNilaiBuku)
        Me.PanelControl4.Controls.Add(Me.LabelControl17)
        Me.PanelControl4.Controls.Add(Me.dtSampai)
        Me.PanelControl4.Controls.Add(Me.LabelControl16)
        Me.PanelControl4.Controls.Add(Me.dtDari)
        Me.PanelControl4.Controls.Add(Me.LabelControl15)
        Me.PanelControl4.Controls.Add(Me.LabelControl13)
        Me.PanelControl4.Controls.Add(Me.LabelControl14)
        Me.PanelControl4.Controls.Add(Me.txtBulan)
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.LabelControl12)
        Me.PanelControl4.Controls.Add(Me.txtNilaiPerolehan)
        Me.PanelControl4.Controls.Add(Me.LabelControl9)
        Me.PanelControl4.Controls.Add(Me.txtNamaACCAkum)
        Me.PanelControl4.Controls.Add(Me.LabelControl10)
        Me.PanelControl4.Controls.Add(Me.txtACC_CR)
        Me.PanelControl4.Controls.Add(Me.LabelControl7)
        Me.PanelControl4.Controls.Add(Me.txtNamaACCBiaya)
        Me.PanelControl4.Controls.Add(Me.LabelControl4)
        Me.PanelControl4.Controls.Add(Me.txtACC_DB)
        Me.PanelControl4.Controls.Add(Me.LabelControl8)
        Me.PanelControl4.Controls.Add(Me.txtKodeAktiva)
        Me.PanelControl4.Controls.Add(Me.LabelControl6)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.dtTgl)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.txtNamaToko)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Controls.Add(Me.lblToko)
        Me.PanelControl4.Controls.Add(Me.txtKet)
        Me.PanelControl4.Controls.Add(Me.txtToko)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1006, 195)
        Me.PanelControl4.TabIndex = 0
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(553, 76)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.MaxLength = 20
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Size = New System.Drawing.Size(217, 20)
        Me.TextEdit1.TabIndex = 74
        Me.TextEdit1.TabStop = False
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(553, 53)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit2.Properties.Appearance.Options.UseFont = True
        Me.TextEdit2.Properties.MaxLength = 20
        Me.TextEdit2.Properties.ReadOnly = True
        Me.TextEdit2.Size = New System.Drawing.Size(217, 20)
        Me.TextEdit2.TabIndex = 73
        Me.TextEdit2.TabStop = False
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(598, 10)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 72
        Me.LabelControl25.Text = ":"
        Me.LabelControl25.Visible = False
        '
        'cmdHitung
        '
        Me.cmdHitung.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHitung.Appearance.Options.UseFont = True
        Me.cmdHitung.Location = New System.Drawing.Point(369, 168)
        Me.cmdHitung.Name = "cmdHitung"
        Me.cmdHitung.Size = New System.Drawing.Size(103, 20)
        Me.cmdHitung.TabIndex = 71
        Me.cmdHitung.Text = "Hitung"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(69, 56)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl20.TabIndex = 70
        Me.LabelControl20.Text = "(Db)"
        '
        'txtBagianCR
        '
        Me.txtBagianCR.EditValue = ""
        Me.txtBagianCR.Location = New System.Drawing.Point(475, 76)
        Me.txtBagianCR.Name = "txtBagianCR"
        Me.txtBagianCR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBagianCR.Properties.Appearance.Options.UseFont = True
        Me.txtBagianCR.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, False, False, EditorButtonImageOptions1)})
        Me.txtBagianCR.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBagianCR.Properties.MaxLength = 20
        Me.txtBagianCR.Properties.ReadOnly = True
        Me.txtBagianCR.Size = New System.Drawing.Size(75, 20)
        Me.txtBagianCR.TabIndex = 5
        '
        'txtBagianDB
        '
        Me.txtBagianDB.EditValue = ""
        Me.txtBagianDB.Location = New System.Drawing.Point(475, 53)
        Me.txtBagianDB.Name = "txtBagianDB"
        Me.txtBagianDB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBagianDB.Properties.Appearance.Options.UseFont = True
        Me.txtBagianDB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, False, False, EditorButtonImageOptions2)})
        Me.txtBagianDB.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBagianDB.Properties.MaxLength = 20
        Me.txtBagianDB.Properties.ReadOnly = True
        Me.txtBagianDB.Size = New System.Drawing.Size(75, 20)
        Me.txtBagianDB.TabIndex = 3
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(475, 33)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(82, 14)
        Me.LabelControl22.TabIndex = 67
        Me.LabelControl22.Text = "Sub Perkiraan :"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(135, 171)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl18.TabIndex = 66
        Me.LabelControl18.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(14, 171)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl21.TabIndex = 65
        Me.LabelControl21.Text = "Dasar Jurnal"
        '
        'txtNilaiBuku
        '
        Me.txtNilaiBuku.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiBuku.Location = New System.Drawing.Point(148, 168)
        Me.txtNilaiBuku.Name = "txtNilaiBuku"
        Me.txtNilaiBuku.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilaiBuku.Properties.Appearance.Options.UseFont = True
        Me.txtNilaiBuku.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiBuku.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiBuku.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNilaiBuku.Properties.MaxLength = 20
        Me.txtNilaiBuku.Properties.NullText = "0"
        Me.txtNilaiBuku.Size = New System.Drawing.Size(202, 20)
        Me.txtNilaiBuku.TabIndex = 10
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(478, 147)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(5, 14)
        Me.LabelControl17.TabIndex = 63
        Me.LabelControl17.Text = "]"
        '
        'dtSampai
        '
        Me.dtSampai.EditValue = Nothing
        Me.dtSampai.Location = New System.Drawing.Point(369, 145)
        Me.dtSampai.Name = "dtSampai"
        Me.dtSampai.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtSampai.Properties.Appearance.Options.UseFont = True
        Me.dtSampai.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtSampai.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtSampai.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtSampai.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtSampai.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtSampai.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtSampai.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtSampai.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtSampai.Properties.Mask.BeepOnError = True
        Me.dtSampai.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtSampai.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtSampai.Properties.MaxLength = 30
        Me.dtSampai.Properties.ReadOnly = True
        Me.dtSampai.Size = New System.Drawing.Size(103, 20)
        Me.dtSampai.TabIndex = 62
        Me.dtSampai.TabStop = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(358, 148)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl16.TabIndex = 61
        Me.LabelControl16.Text = "-"
        '
        'dtDari
        '
        Me.dtDari.EditValue = Nothing
        Me.dtDari.Location = New System.Drawing.Point(247, 145)
        Me.dtDari.Name = "dtDari"
        Me.dtDari.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDari.Properties.Appearance.Options.UseFont = True
        Me.dtDari.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtDari.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtDari.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtDari.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtDari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtDari.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtDari.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtDari.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtDari.Properties.Mask.BeepOnError = True
        Me.dtDari.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtDari.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtDari.Properties.MaxLength = 30
        Me.dtDari.Size = New System.Drawing.Size(103, 20)
        Me.dtDari.TabIndex = 9
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(192, 147)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl15.TabIndex = 59
        Me.LabelControl15.Text = "bulan ["
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(135, 148)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl13.TabIndex = 58
        Me.LabelControl13.Text = ":"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(14, 148)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl14.TabIndex = 57
        Me.LabelControl14.Text = "Pengulangan"
        '
        'txtBulan
        '
        Me.txtBulan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBulan.Location = New System.Drawing.Point(148, 145)
        Me.txtBulan.Name = "txtBulan"
        Me.txtBulan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulan.Properties.Appearance.Options.UseFont = True
        Me.txtBulan.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtBulan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBulan.Properties.EditFormat.FormatString = "#,##0"
        Me.txtBulan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBulan.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBulan.Properties.MaxLength = 20
        Me.txtBulan.Properties.NullText = "0"
        Me.txtBulan.Size = New System.Drawing.Size(41, 20)
        Me.txtBulan.TabIndex = 8
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(135, 125)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl11.TabIndex = 55
        Me.LabelControl11.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(14, 125)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl12.TabIndex = 54
        Me.LabelControl12.Text = "Saldo Jurnal"
        '
        'txtNilaiPerolehan
        '
        Me.txtNilaiPerolehan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiPerolehan.Location = New System.Drawing.Point(148, 122)
        Me.txtNilaiPerolehan.Name = "txtNilaiPerolehan"
        Me.txtNilaiPerolehan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilaiPerolehan.Properties.Appearance.Options.UseFont = True
        Me.txtNilaiPerolehan.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtNilaiPerolehan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiPerolehan.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNilaiPerolehan.Properties.MaxLength = 20
        Me.txtNilaiPerolehan.Properties.NullText = "0"
        Me.txtNilaiPerolehan.Size = New System.Drawing.Size(202, 20)
        Me.txtNilaiPerolehan.TabIndex = 7
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(135, 79)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl9.TabIndex = 51
        Me.LabelControl9.Text = ":"
        '
        'txtNamaACCAkum
        '
        Me.txtNamaACCAkum.Location = New System.Drawing.Point(254, 76)
        Me.txtNamaACCAkum.Name = "txtNamaACCAkum"
        Me.txtNamaACCAkum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaACCAkum.Properties.Appearance.Options.UseFont = True
        Me.txtNamaACCAkum.Properties.MaxLength = 20
        Me.txtNamaACCAkum.Properties.ReadOnly = True
        Me.txtNamaACCAkum.Size = New System.Drawing.Size(218, 20)
        Me.txtNamaACCAkum.TabIndex = 50
        Me.txtNamaACCAkum.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(69, 79)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(21, 14)
        Me.LabelControl10.TabIndex = 49
        Me.LabelControl10.Text = "(Cr)"
        '
        'txtACC_CR
        '
        Me.txtACC_CR.EditValue = ""
        Me.txtACC_CR.Location = New System.Drawing.Point(148, 76)
        Me.txtACC_CR.Name = "txtACC_CR"
        Me.txtACC_CR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACC_CR.Properties.Appearance.Options.UseFont = True
        Me.txtACC_CR.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtACC_CR.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtACC_CR.Properties.MaxLength = 20
        Me.txtACC_CR.Size = New System.Drawing.Size(103, 20)
        Me.txtACC_CR.TabIndex = 4
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(135, 56)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 47
        Me.LabelControl7.Text = ":"
        '
        'txtNamaACCBiaya
        '
        Me.txtNamaACCBiaya.Location = New System.Drawing.Point(254, 53)
        Me.txtNamaACCBiaya.Name = "txtNamaACCBiaya"
        Me.txtNamaACCBiaya.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaACCBiaya.Properties.Appearance.Options.UseFont = True
        Me.txtNamaACCBiaya.Properties.MaxLength = 20
        Me.txtNamaACCBiaya.Properties.ReadOnly = True
        Me.txtNamaACCBiaya.Size = New System.Drawing.Size(218, 20)
        Me.txtNamaACCBiaya.TabIndex = 46
        Me.txtNamaACCBiaya.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl4.TabIndex = 45
        Me.LabelControl4.Text = "Perkiraan"
        '
        'txtACC_DB
        '
        Me.txtACC_DB.EditValue = ""
        Me.txtACC_DB.Location = New System.Drawing.Point(148, 53)
        Me.txtACC_DB.Name = "txtACC_DB"
        Me.txtACC_DB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACC_DB.Properties.Appearance.Options.UseFont = True
        Me.txtACC_DB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtACC_DB.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtACC_DB.Properties.MaxLength = 20
        Me.txtACC_DB.Size = New System.Drawing.Size(103, 20)
        Me.txtACC_DB.TabIndex = 2
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(135, 33)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 43
        Me.LabelControl8.Text = ":"
        '
        'txtKodeAktiva
        '
        Me.txtKodeAktiva.Location = New System.Drawing.Point(148, 7)
        Me.txtKodeAktiva.Name = "txtKodeAktiva"
        Me.txtKodeAktiva.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeAktiva.Properties.Appearance.Options.UseFont = True
        Me.txtKodeAktiva.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeAktiva.Properties.MaxLength = 20
        Me.txtKodeAktiva.Size = New System.Drawing.Size(202, 20)
        Me.txtKodeAktiva.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(135, 102)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl6.TabIndex = 40
        Me.LabelControl6.Text = ":"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(135, 10)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 39
        Me.LabelControl3.Text = ":"
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(148, 99)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.dtTgl.Size = New System.Drawing.Size(103, 20)
        Me.dtTgl.TabIndex = 6
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(43, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Tanggal"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Keterangan"
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(677, 7)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(258, 20)
        Me.txtNamaToko.TabIndex = 24
        Me.txtNamaToko.TabStop = False
        Me.txtNamaToko.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Kode Jurnal"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(477, 10)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(40, 14)
        Me.lblToko.TabIndex = 22
        Me.lblToko.Text = "Cabang"
        Me.lblToko.Visible = False
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(148, 30)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(324, 20)
        Me.txtKet.TabIndex = 1
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(611, 7)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtToko.Properties.MaxLength = 5
        Me.txtToko.Size = New System.Drawing.Size(63, 20)
        Me.txtToko.TabIndex = 9
        Me.txtToko.Visible = False
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.chkTglJual)
        Me.PanelControl3.Controls.Add(Me.LabelControl23)
        Me.PanelControl3.Controls.Add(Me.dtTglJual)
        Me.PanelControl3.Controls.Add(Me.LabelControl24)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 411)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1006, 32)
        Me.PanelControl3.TabIndex = 15
        '
        'chkTglJual
        '
        Me.chkTglJual.Location = New System.Drawing.Point(99, 7)
        Me.chkTglJual.Name = "chkTglJual"
        Me.chkTglJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTglJual.Properties.Appearance.Options.UseFont = True
        Me.chkTglJual.Properties.Caption = "CheckEdit1"
        Me.chkTglJual.Size = New System.Drawing.Size(20, 19)
        Me.chkTglJual.TabIndex = 0
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(135, 9)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl23.TabIndex = 43
        Me.LabelControl23.Text = ":"
        '
        'dtTglJual
        '
        Me.dtTglJual.EditValue = Nothing
        Me.dtTglJual.Location = New System.Drawing.Point(148, 6)
        Me.dtTglJual.Name = "dtTglJual"
        Me.dtTglJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTglJual.Properties.Appearance.Options.UseFont = True
        Me.dtTglJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTglJual.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTglJual.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTglJual.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTglJual.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglJual.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTglJual.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTglJual.Properties.Mask.BeepOnError = True
        Me.dtTglJual.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTglJual.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTglJual.Properties.MaxLength = 30
        Me.dtTglJual.Size = New System.Drawing.Size(103, 20)
        Me.dtTglJual.TabIndex = 1
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(14, 9)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl24.TabIndex = 41
        Me.LabelControl24.Text = "Tanggal Akhir"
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
        Me.PanelControl2.Location = New System.Drawing.Point(0, 445)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1010, 50)
        Me.PanelControl2.TabIndex = 29
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.cmdPrev)
        Me.PanelControl7.Controls.Add(Me.cmdNext)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(870, 0)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(140, 50)
        Me.PanelControl7.TabIndex = 34
        '
        'cmdPrev
        '
        Me.cmdPrev.ImageOptions.Image = CType(resources.GetObject("cmdPrev.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrev.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrev.Location = New System.Drawing.Point(44, 10)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(43, 29)
        Me.cmdPrev.TabIndex = 1
        '
        'cmdNext
        '
        Me.cmdNext.ImageOptions.Image = CType(resources.GetObject("cmdNext.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNext.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdNext.Location = New System.Drawing.Point(89, 10)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(43, 29)
        Me.cmdNext.TabIndex = 0
        '
        'lblLocked
        '
        Me.lblLocked.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lblLocked.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLocked.Appearance.Options.UseFont = True
        Me.lblLocked.Appearance.Options.UseForeColor = True
        Me.lblLocked.Location = New System.Drawing.Point(797, 8)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(110, 33)
        Me.lblLocked.TabIndex = 26
        Me.lblLocked.Text = "LOCKED"
        Me.lblLocked.Visible = False
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdTambah.Location = New System.Drawing.Point(6, 5)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(110, 40)
        Me.cmdTambah.TabIndex = 1
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'frmJurnalBerulang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1010, 495)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmJurnalBerulang"
        Me.Text = "Jurnal Berulang"
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reLookFaktur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookSupp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookTipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBagianCR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBagianDB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiBuku.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtSampai.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtSampai.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtDari.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtDari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBulan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiPerolehan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaACCAkum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtACC_CR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaACCBiaya.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtACC_DB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeAktiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.chkTglJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglJual.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTglJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
