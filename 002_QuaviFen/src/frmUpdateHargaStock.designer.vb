Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.chkAktif = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.txtHarga = New DevExpress.XtraEditors.SpinEdit()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHargaNol = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTgl = New DevExpress.XtraEditors.RadioGroup()
        Me.txtNamaSupp_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD_d = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtGD_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.cboTampilHarga = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtGD_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAktif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.grdGrid)
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.SimpleButton1)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(981, 596)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Form Update Harga Stock"
        '
        'grdGrid
        '
        Me.grdGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGrid.Location = New System.Drawing.Point(12, 226)
        Me.grdGrid.MainView = Me.GridView6
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit5, Me.repDelete, Me.chkAktif})
        Me.grdGrid.Size = New System.Drawing.Size(957, 312)
        Me.grdGrid.TabIndex = 112
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
        '
        'GridView6
        '
        Me.GridView6.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView6.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView6.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView6.Appearance.Row.Options.UseFont = True
        Me.GridView6.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn1, Me.GridColumn2, Me.GridColumn5, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6})
        Me.GridView6.GridControl = Me.grdGrid
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsFilter.UseNewCustomFilterDialog = True
        Me.GridView6.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView6.OptionsPrint.ExpandAllDetails = True
        Me.GridView6.OptionsPrint.PrintDetails = True
        Me.GridView6.OptionsPrint.PrintFilterInfo = True
        Me.GridView6.OptionsPrint.PrintPreview = True
        Me.GridView6.OptionsView.ColumnAutoWidth = False
        Me.GridView6.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView6.OptionsView.EnableAppearanceOddRow = True
        Me.GridView6.OptionsView.ShowFooter = True
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView6.OptionsView.ShowIndicator = False
        '
        'ROW_NO
        '
        Me.ROW_NO.Caption = "No."
        Me.ROW_NO.Name = "ROW_NO"
        Me.ROW_NO.OptionsColumn.AllowEdit = False
        Me.ROW_NO.OptionsColumn.AllowFocus = False
        Me.ROW_NO.OptionsColumn.FixedWidth = True
        Me.ROW_NO.OptionsColumn.ReadOnly = True
        Me.ROW_NO.Visible = True
        Me.ROW_NO.VisibleIndex = 0
        Me.ROW_NO.Width = 35
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Nama Barang"
        Me.GridColumn1.FieldName = "NAMA"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 350
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "IMEI"
        Me.GridColumn2.FieldName = "SN"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.FixedWidth = True
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 200
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "No Faktur"
        Me.GridColumn5.FieldName = "BUKTI"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.OptionsColumn.FixedWidth = True
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 150
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.Caption = "Harga Awal"
        Me.GridColumn3.DisplayFormat.FormatString = "#,#0"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "HARGA_AWAL"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 4
        Me.GridColumn3.Width = 120
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn4.Caption = "Harga Akhir"
        Me.GridColumn4.DisplayFormat.FormatString = "#,#0"
        Me.GridColumn4.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn4.FieldName = "HARGA_AKHIR"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 5
        Me.GridColumn4.Width = 120
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'repDelete
        '
        Me.repDelete.AutoHeight = False
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Name = "repDelete"
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'chkAktif
        '
        Me.chkAktif.AutoHeight = False
        Me.chkAktif.Name = "chkAktif"
        '
        'PanelControl2
        '
        Me.PanelControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl2.Controls.Add(Me.txtHarga)
        Me.PanelControl2.Controls.Add(Me.ComboBoxEdit2)
        Me.PanelControl2.Controls.Add(Me.LabelControl18)
        Me.PanelControl2.Controls.Add(Me.ComboBoxEdit1)
        Me.PanelControl2.Controls.Add(Me.LabelControl17)
        Me.PanelControl2.Controls.Add(Me.cboHargaNol)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.cboTgl)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupp_d)
        Me.PanelControl2.Controls.Add(Me.txtSupp_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.cboSN)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.dtTgl)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.CheckEdit7)
        Me.PanelControl2.Controls.Add(Me.txtGD_d)
        Me.PanelControl2.Controls.Add(Me.CheckEdit6)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.CheckEdit5)
        Me.PanelControl2.Controls.Add(Me.cboTampilHarga)
        Me.PanelControl2.Controls.Add(Me.CheckEdit4)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.txtGD_s)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.txtPN_d)
        Me.PanelControl2.Controls.Add(Me.CheckEdit0)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(957, 155)
        Me.PanelControl2.TabIndex = 103
        '
        'txtHarga
        '
        Me.txtHarga.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHarga.Location = New System.Drawing.Point(169, 128)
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
        Me.txtHarga.Size = New System.Drawing.Size(126, 20)
        Me.txtHarga.TabIndex = 137
        '
        'ComboBoxEdit2
        '
        Me.ComboBoxEdit2.EditValue = "+"
        Me.ComboBoxEdit2.Location = New System.Drawing.Point(114, 128)
        Me.ComboBoxEdit2.Name = "ComboBoxEdit2"
        Me.ComboBoxEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxEdit2.Properties.Appearance.Options.UseFont = True
        Me.ComboBoxEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.ComboBoxEdit2.Properties.Appearance.Options.UseTextOptions = True
        Me.ComboBoxEdit2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ComboBoxEdit2.Properties.DisplayFormat.FormatString = "d"
        Me.ComboBoxEdit2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ComboBoxEdit2.Properties.EditFormat.FormatString = "d"
        Me.ComboBoxEdit2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ComboBoxEdit2.Properties.Items.AddRange(New Object() {"+", "-"})
        Me.ComboBoxEdit2.Properties.MaxLength = 5
        Me.ComboBoxEdit2.Size = New System.Drawing.Size(51, 20)
        Me.ComboBoxEdit2.TabIndex = 136
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(14, 131)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl18.TabIndex = 135
        Me.LabelControl18.Text = "Harga :"
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.EditValue = "1. Tidak"
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(114, 460)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxEdit1.Properties.Appearance.Options.UseFont = True
        Me.ComboBoxEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ComboBoxEdit1.Properties.DisplayFormat.FormatString = "d"
        Me.ComboBoxEdit1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ComboBoxEdit1.Properties.EditFormat.FormatString = "d"
        Me.ComboBoxEdit1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.ComboBoxEdit1.Properties.MaxLength = 5
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(94, 20)
        Me.ComboBoxEdit1.TabIndex = 133
        Me.ComboBoxEdit1.Visible = False
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(14, 462)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(83, 14)
        Me.LabelControl17.TabIndex = 134
        Me.LabelControl17.Text = "Stock Kosong :"
        Me.LabelControl17.Visible = False
        '
        'cboHargaNol
        '
        Me.cboHargaNol.EditValue = "1. Tidak"
        Me.cboHargaNol.Location = New System.Drawing.Point(114, 436)
        Me.cboHargaNol.Name = "cboHargaNol"
        Me.cboHargaNol.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHargaNol.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboHargaNol.Properties.Appearance.Options.UseFont = True
        Me.cboHargaNol.Properties.Appearance.Options.UseForeColor = True
        Me.cboHargaNol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHargaNol.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboHargaNol.Properties.DisplayFormat.FormatString = "d"
        Me.cboHargaNol.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboHargaNol.Properties.EditFormat.FormatString = "d"
        Me.cboHargaNol.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboHargaNol.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboHargaNol.Properties.MaxLength = 5
        Me.cboHargaNol.Size = New System.Drawing.Size(94, 20)
        Me.cboHargaNol.TabIndex = 131
        Me.cboHargaNol.Visible = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(14, 438)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl16.TabIndex = 132
        Me.LabelControl16.Text = "Harga Nol :"
        Me.LabelControl16.Visible = False
        '
        'cboTgl
        '
        Me.cboTgl.EditValue = CType(0S, Short)
        Me.cboTgl.Location = New System.Drawing.Point(114, 236)
        Me.cboTgl.Name = "cboTgl"
        Me.cboTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTgl.Properties.Appearance.Options.UseFont = True
        Me.cboTgl.Properties.Appearance.Options.UseForeColor = True
        Me.cboTgl.Properties.Columns = 2
        Me.cboTgl.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Hari Ini"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Mundur Tanggal")})
        Me.cboTgl.Size = New System.Drawing.Size(290, 27)
        Me.cboTgl.TabIndex = 130
        Me.cboTgl.Visible = False
        '
        'txtNamaSupp_d
        '
        Me.txtNamaSupp_d.Location = New System.Drawing.Point(212, 315)
        Me.txtNamaSupp_d.Name = "txtNamaSupp_d"
        Me.txtNamaSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp_d.Properties.ReadOnly = True
        Me.txtNamaSupp_d.Size = New System.Drawing.Size(304, 20)
        Me.txtNamaSupp_d.TabIndex = 129
        Me.txtNamaSupp_d.Visible = False
        '
        'txtSupp_d
        '
        Me.txtSupp_d.EditValue = ""
        Me.txtSupp_d.Location = New System.Drawing.Point(114, 315)
        Me.txtSupp_d.Name = "txtSupp_d"
        Me.txtSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_d.Properties.MaxLength = 5
        Me.txtSupp_d.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_d.TabIndex = 127
        Me.txtSupp_d.Visible = False
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(14, 317)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl15.TabIndex = 128
        Me.LabelControl15.Text = "Supplier :"
        Me.LabelControl15.Visible = False
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(212, 8)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(304, 20)
        Me.txtNamaKel.TabIndex = 126
        '
        'txtNamaGD_s
        '
        Me.txtNamaGD_s.Location = New System.Drawing.Point(388, 80)
        Me.txtNamaGD_s.Name = "txtNamaGD_s"
        Me.txtNamaGD_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_s.Properties.ReadOnly = True
        Me.txtNamaGD_s.Size = New System.Drawing.Size(128, 20)
        Me.txtNamaGD_s.TabIndex = 102
        '
        'txtNamaGD_d
        '
        Me.txtNamaGD_d.Location = New System.Drawing.Point(169, 80)
        Me.txtNamaGD_d.Name = "txtNamaGD_d"
        Me.txtNamaGD_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_d.Properties.ReadOnly = True
        Me.txtNamaGD_d.Size = New System.Drawing.Size(126, 20)
        Me.txtNamaGD_d.TabIndex = 101
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl4.TabIndex = 42
        Me.LabelControl4.Text = "Klp. Barang :"
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 56)
        Me.txtPN_s.Name = "txtPN_s"
        Me.txtPN_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_s.Properties.Appearance.Options.UseFont = True
        Me.txtPN_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_s.Properties.MaxLength = 50
        Me.txtPN_s.Size = New System.Drawing.Size(183, 20)
        Me.txtPN_s.TabIndex = 3
        '
        'cboSN
        '
        Me.cboSN.EditValue = "1. Tidak"
        Me.cboSN.Location = New System.Drawing.Point(114, 291)
        Me.cboSN.Name = "cboSN"
        Me.cboSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboSN.Properties.Appearance.Options.UseFont = True
        Me.cboSN.Properties.Appearance.Options.UseForeColor = True
        Me.cboSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboSN.Properties.DisplayFormat.FormatString = "d"
        Me.cboSN.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.EditFormat.FormatString = "d"
        Me.cboSN.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboSN.Properties.MaxLength = 5
        Me.cboSN.Size = New System.Drawing.Size(94, 20)
        Me.cboSN.TabIndex = 7
        Me.cboSN.Visible = False
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(303, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl14.TabIndex = 98
        Me.LabelControl14.Text = "s/d"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(14, 293)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "S/N :"
        Me.LabelControl9.Visible = False
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = ""
        Me.dtTgl.Location = New System.Drawing.Point(114, 104)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Size = New System.Drawing.Size(94, 20)
        Me.dtTgl.TabIndex = 6
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 484)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 20
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 9
        Me.txtToko.Visible = False
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(14, 107)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl13.TabIndex = 96
        Me.LabelControl13.Text = "Tanggal :"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(14, 486)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        Me.lblToko.Visible = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(14, 341)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl7.TabIndex = 94
        Me.LabelControl7.Text = "Rekapitulasi  :"
        Me.LabelControl7.Visible = False
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(169, 484)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(347, 20)
        Me.txtNamaToko.TabIndex = 31
        Me.txtNamaToko.Visible = False
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(294, 411)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit7.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit7.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit7.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit7.Properties.Caption = ""
        Me.CheckEdit7.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit7.TabIndex = 17
        Me.CheckEdit7.Visible = False
        '
        'txtGD_d
        '
        Me.txtGD_d.Location = New System.Drawing.Point(114, 80)
        Me.txtGD_d.Name = "txtGD_d"
        Me.txtGD_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_d.Properties.Appearance.Options.UseFont = True
        Me.txtGD_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_d.Properties.MaxLength = 2
        Me.txtGD_d.Size = New System.Drawing.Size(51, 20)
        Me.txtGD_d.TabIndex = 4
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(294, 387)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit6.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit6.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit6.Properties.Caption = ""
        Me.CheckEdit6.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit6.TabIndex = 16
        Me.CheckEdit6.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl2.TabIndex = 35
        Me.LabelControl2.Text = "Gudang :"
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(294, 363)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit5.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit5.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit5.Properties.Caption = ""
        Me.CheckEdit5.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit5.TabIndex = 15
        Me.CheckEdit5.Visible = False
        '
        'cboTampilHarga
        '
        Me.cboTampilHarga.EditValue = "2. Ya"
        Me.cboTampilHarga.Location = New System.Drawing.Point(114, 267)
        Me.cboTampilHarga.Name = "cboTampilHarga"
        Me.cboTampilHarga.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilHarga.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTampilHarga.Properties.Appearance.Options.UseFont = True
        Me.cboTampilHarga.Properties.Appearance.Options.UseForeColor = True
        Me.cboTampilHarga.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilHarga.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboTampilHarga.Properties.DisplayFormat.FormatString = "d"
        Me.cboTampilHarga.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTampilHarga.Properties.EditFormat.FormatString = "d"
        Me.cboTampilHarga.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTampilHarga.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboTampilHarga.Properties.MaxLength = 5
        Me.cboTampilHarga.Size = New System.Drawing.Size(181, 20)
        Me.cboTampilHarga.TabIndex = 8
        Me.cboTampilHarga.Visible = False
        '
        'CheckEdit4
        '
        Me.CheckEdit4.EditValue = True
        Me.CheckEdit4.Location = New System.Drawing.Point(294, 339)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit4.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit4.Properties.Caption = ""
        Me.CheckEdit4.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit4.TabIndex = 14
        Me.CheckEdit4.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(-1, 268)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl1.TabIndex = 38
        Me.LabelControl1.Text = "Tampil Harga :"
        Me.LabelControl1.Visible = False
        '
        'CheckEdit3
        '
        Me.CheckEdit3.EditValue = True
        Me.CheckEdit3.Location = New System.Drawing.Point(112, 411)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = ""
        Me.CheckEdit3.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit3.TabIndex = 13
        Me.CheckEdit3.Visible = False
        '
        'txtGD_s
        '
        Me.txtGD_s.Location = New System.Drawing.Point(333, 80)
        Me.txtGD_s.Name = "txtGD_s"
        Me.txtGD_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_s.Properties.Appearance.Options.UseFont = True
        Me.txtGD_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_s.Properties.MaxLength = 2
        Me.txtGD_s.Size = New System.Drawing.Size(51, 20)
        Me.txtGD_s.TabIndex = 5
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(112, 387)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = ""
        Me.CheckEdit2.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit2.TabIndex = 12
        Me.CheckEdit2.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(303, 83)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl3.TabIndex = 40
        Me.LabelControl3.Text = "s/d"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(112, 363)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit1.TabIndex = 11
        Me.CheckEdit1.Visible = False
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 8)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(139, 413)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl11.TabIndex = 93
        Me.LabelControl11.Text = "Gudang"
        Me.LabelControl11.Visible = False
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 32)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(139, 389)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl10.TabIndex = 92
        Me.LabelControl10.Text = "Kel. Barang"
        Me.LabelControl10.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 44
        Me.LabelControl5.Text = "Kode Barang :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(139, 365)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(20, 14)
        Me.LabelControl8.TabIndex = 91
        Me.LabelControl8.Text = "P/N"
        Me.LabelControl8.Visible = False
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(212, 32)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(304, 20)
        Me.txtNamaBarang.TabIndex = 45
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(139, 341)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl12.TabIndex = 90
        Me.LabelControl12.Text = "Nama Barang"
        Me.LabelControl12.Visible = False
        '
        'txtPN_d
        '
        Me.txtPN_d.EditValue = ""
        Me.txtPN_d.Location = New System.Drawing.Point(114, 56)
        Me.txtPN_d.Name = "txtPN_d"
        Me.txtPN_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_d.Properties.Appearance.Options.UseFont = True
        Me.txtPN_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_d.Properties.MaxLength = 50
        Me.txtPN_d.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_d.TabIndex = 2
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(112, 339)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit0.Properties.Caption = ""
        Me.CheckEdit0.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit0.TabIndex = 10
        Me.CheckEdit0.Visible = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl6.TabIndex = 47
        Me.LabelControl6.Text = "P/N :"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(11, 191)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(296, 29)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "Show Data"
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Controls.Add(Me.SimpleButton3)
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 544)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(957, 40)
        Me.PanelControl1.TabIndex = 102
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton3.TabIndex = 2
        Me.SimpleButton3.TabStop = False
        Me.SimpleButton3.Text = "Proses"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(120, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "&Keluar"
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Status"
        Me.GridColumn6.FieldName = "SORT2"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 6
        Me.GridColumn6.Width = 60
        '
        'frmUpdateHargaStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(981, 596)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "frmUpdateHargaStock"
        Me.Text = "Form Update Harga Stock"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAktif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTampilHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
