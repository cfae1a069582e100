Partial Class frMBARANG
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frMBARANG))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.cboDetil = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cboQtyNol = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.rbKriteria = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblPersenDisc = New DevExpress.XtraEditors.LabelControl()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl55 = New DevExpress.XtraEditors.LabelControl()
        Me.rbDisc = New DevExpress.XtraEditors.RadioGroup()
        Me.panelHGrosirEcer = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl51 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl52 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHEceran = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl50 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHGrosir = New DevExpress.XtraEditors.SpinEdit()
        Me.panelHargaJual = New DevExpress.XtraEditors.PanelControl()
        Me.txtHJual = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHJual2 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHJual3 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHJual4 = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPoin = New DevExpress.XtraEditors.SpinEdit()
        Me.lblPersenMarkUp = New DevExpress.XtraEditors.LabelControl()
        Me.txtMarkUp = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.rbMarkUp = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl32 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.chkAktif = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.txtBarcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTracking = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.txtKlp = New DevExpress.XtraEditors.ButtonEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.txtStn = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtMinJual = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaStn = New DevExpress.XtraEditors.TextEdit()
        Me.txtStdJual = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPN = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtStdBeli = New DevExpress.XtraEditors.SpinEdit()
        Me.txtMinStock = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtMaxStock = New DevExpress.XtraEditors.SpinEdit()
        Me.txtKlpKode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaKlp = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.panelPecahan = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDeletePecahan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.txtInisial = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtHPP = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNilaiPecahan = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefreshStock = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdPrev = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdNext = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCetak = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSimpan = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelRefreshStock = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaKodeBrg = New DevExpress.XtraEditors.TextEdit()
        Me.txtKodeBrg = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKelBrg = New DevExpress.XtraEditors.TextEdit()
        Me.txtKelBrg = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.ImageComboBoxEdit1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.cboDetil.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboQtyNol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbKriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelHGrosirEcer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelHGrosirEcer.SuspendLayout()
        CType(Me.txtHEceran.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHGrosir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelHargaJual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelHargaJual.SuspendLayout()
        CType(Me.txtHJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHJual2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHJual3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHJual4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPoin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMarkUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbMarkUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAktif.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaStn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinStock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxStock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKlp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelPecahan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPecahan.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDeletePecahan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHPP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNilaiPecahan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRefreshStock.SuspendLayout()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.PanelCetak)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1265, 488)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Master Barang"
        '
        'PanelCetak
        '
        Me.PanelCetak.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelCetak.AppearanceCaption.Options.UseFont = True
        Me.PanelCetak.Controls.Add(Me.cboDetil)
        Me.PanelCetak.Controls.Add(Me.LabelControl10)
        Me.PanelCetak.Controls.Add(Me.cboQtyNol)
        Me.PanelCetak.Controls.Add(Me.LabelControl9)
        Me.PanelCetak.Controls.Add(Me.SimpleButton1)
        Me.PanelCetak.Controls.Add(Me.rbKriteria)
        Me.PanelCetak.Controls.Add(Me.LabelControl8)
        Me.PanelCetak.Controls.Add(Me.txtKlpBarang)
        Me.PanelCetak.Location = New System.Drawing.Point(499, 72)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(239, 167)
        Me.PanelCetak.TabIndex = 4
        Me.PanelCetak.Text = "Kriteria Cetak :"
        Me.PanelCetak.Visible = False
        '
        'cboDetil
        '
        Me.cboDetil.EditValue = "1. Dengan Gudang"
        Me.cboDetil.Location = New System.Drawing.Point(103, 108)
        Me.cboDetil.Name = "cboDetil"
        Me.cboDetil.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDetil.Properties.Appearance.Options.UseFont = True
        Me.cboDetil.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDetil.Properties.DisplayFormat.FormatString = "d"
        Me.cboDetil.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboDetil.Properties.EditFormat.FormatString = "d"
        Me.cboDetil.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboDetil.Properties.Items.AddRange(New Object() {"1. Dengan Gudang", "2. Tanpa Gudang"})
        Me.cboDetil.Properties.MaxLength = 5
        Me.cboDetil.Size = New System.Drawing.Size(130, 20)
        Me.cboDetil.TabIndex = 61
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(6, 108)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl10.TabIndex = 60
        Me.LabelControl10.Text = "Detil :"
        '
        'cboQtyNol
        '
        Me.cboQtyNol.EditValue = "1. Tidak"
        Me.cboQtyNol.Location = New System.Drawing.Point(103, 85)
        Me.cboQtyNol.Name = "cboQtyNol"
        Me.cboQtyNol.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboQtyNol.Properties.Appearance.Options.UseFont = True
        Me.cboQtyNol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboQtyNol.Properties.DisplayFormat.FormatString = "d"
        Me.cboQtyNol.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboQtyNol.Properties.EditFormat.FormatString = "d"
        Me.cboQtyNol.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboQtyNol.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboQtyNol.Properties.MaxLength = 5
        Me.cboQtyNol.Size = New System.Drawing.Size(130, 20)
        Me.cboQtyNol.TabIndex = 59
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(6, 85)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl9.TabIndex = 58
        Me.LabelControl9.Text = "Tampil Qty Nol :"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(148, 131)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(85, 29)
        Me.SimpleButton1.TabIndex = 57
        Me.SimpleButton1.Text = "Cetak"
        '
        'rbKriteria
        '
        Me.rbKriteria.Location = New System.Drawing.Point(6, 28)
        Me.rbKriteria.Name = "rbKriteria"
        Me.rbKriteria.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Semua Barang"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Kelompok Barang")})
        Me.rbKriteria.Size = New System.Drawing.Size(227, 30)
        Me.rbKriteria.TabIndex = 56
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(6, 62)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl8.TabIndex = 55
        Me.LabelControl8.Text = "Klp. Barang :"
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(103, 62)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(130, 20)
        Me.txtKlpBarang.TabIndex = 54
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 20)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1261, 440)
        Me.PanelControl1.TabIndex = 0
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.SimpleButton4.Appearance.Options.UseFont = True
        Me.SimpleButton4.Location = New System.Drawing.Point(988, 407)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(90, 20)
        Me.SimpleButton4.TabIndex = 42
        Me.SimpleButton4.Text = "Hapus Pecahan"
        Me.SimpleButton4.Visible = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.TextEdit2)
        Me.PanelControl3.Controls.Add(Me.TextEdit1)
        Me.PanelControl3.Controls.Add(Me.LookUpEdit1)
        Me.PanelControl3.Controls.Add(Me.lblPersenDisc)
        Me.PanelControl3.Controls.Add(Me.txtDisc)
        Me.PanelControl3.Controls.Add(Me.LabelControl54)
        Me.PanelControl3.Controls.Add(Me.LabelControl55)
        Me.PanelControl3.Controls.Add(Me.rbDisc)
        Me.PanelControl3.Controls.Add(Me.panelHGrosirEcer)
        Me.PanelControl3.Controls.Add(Me.panelHargaJual)
        Me.PanelControl3.Controls.Add(Me.LabelControl47)
        Me.PanelControl3.Controls.Add(Me.LabelControl48)
        Me.PanelControl3.Controls.Add(Me.txtPoin)
        Me.PanelControl3.Controls.Add(Me.lblPersenMarkUp)
        Me.PanelControl3.Controls.Add(Me.txtMarkUp)
        Me.PanelControl3.Controls.Add(Me.LabelControl21)
        Me.PanelControl3.Controls.Add(Me.LabelControl23)
        Me.PanelControl3.Controls.Add(Me.rbMarkUp)
        Me.PanelControl3.Controls.Add(Me.LabelControl12)
        Me.PanelControl3.Controls.Add(Me.LabelControl39)
        Me.PanelControl3.Controls.Add(Me.LabelControl38)
        Me.PanelControl3.Controls.Add(Me.LabelControl36)
        Me.PanelControl3.Controls.Add(Me.LabelControl35)
        Me.PanelControl3.Controls.Add(Me.LabelControl34)
        Me.PanelControl3.Controls.Add(Me.LabelControl33)
        Me.PanelControl3.Controls.Add(Me.LabelControl32)
        Me.PanelControl3.Controls.Add(Me.LabelControl31)
        Me.PanelControl3.Controls.Add(Me.LabelControl30)
        Me.PanelControl3.Controls.Add(Me.LabelControl29)
        Me.PanelControl3.Controls.Add(Me.LabelControl28)
        Me.PanelControl3.Controls.Add(Me.LabelControl27)
        Me.PanelControl3.Controls.Add(Me.LabelControl26)
        Me.PanelControl3.Controls.Add(Me.LabelControl25)
        Me.PanelControl3.Controls.Add(Me.LabelControl24)
        Me.PanelControl3.Controls.Add(Me.chkAktif)
        Me.PanelControl3.Controls.Add(Me.LabelControl6)
        Me.PanelControl3.Controls.Add(Me.txtHBeli)
        Me.PanelControl3.Controls.Add(Me.txtBarcode)
        Me.PanelControl3.Controls.Add(Me.LabelControl1)
        Me.PanelControl3.Controls.Add(Me.LabelControl20)
        Me.PanelControl3.Controls.Add(Me.txtTracking)
        Me.PanelControl3.Controls.Add(Me.PictureEdit2)
        Me.PanelControl3.Controls.Add(Me.txtKlp)
        Me.PanelControl3.Controls.Add(Me.PictureEdit1)
        Me.PanelControl3.Controls.Add(Me.txtStn)
        Me.PanelControl3.Controls.Add(Me.LabelControl5)
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Controls.Add(Me.LabelControl19)
        Me.PanelControl3.Controls.Add(Me.txtNama)
        Me.PanelControl3.Controls.Add(Me.txtMinJual)
        Me.PanelControl3.Controls.Add(Me.LabelControl16)
        Me.PanelControl3.Controls.Add(Me.LabelControl17)
        Me.PanelControl3.Controls.Add(Me.txtNamaStn)
        Me.PanelControl3.Controls.Add(Me.txtStdJual)
        Me.PanelControl3.Controls.Add(Me.txtPN)
        Me.PanelControl3.Controls.Add(Me.LabelControl18)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Controls.Add(Me.txtStdBeli)
        Me.PanelControl3.Controls.Add(Me.txtMinStock)
        Me.PanelControl3.Controls.Add(Me.LabelControl15)
        Me.PanelControl3.Controls.Add(Me.LabelControl11)
        Me.PanelControl3.Controls.Add(Me.LabelControl4)
        Me.PanelControl3.Controls.Add(Me.txtMaxStock)
        Me.PanelControl3.Controls.Add(Me.txtKlpKode)
        Me.PanelControl3.Controls.Add(Me.LabelControl14)
        Me.PanelControl3.Controls.Add(Me.txtKode)
        Me.PanelControl3.Controls.Add(Me.txtKet)
        Me.PanelControl3.Controls.Add(Me.txtNamaKlp)
        Me.PanelControl3.Location = New System.Drawing.Point(6, 5)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(475, 429)
        Me.PanelControl3.TabIndex = 0
        '
        'TextEdit2
        '
        Me.TextEdit2.EditValue = ""
        Me.TextEdit2.Location = New System.Drawing.Point(340, 70)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit2.Properties.Appearance.Options.UseFont = True
        Me.TextEdit2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit2.Properties.MaxLength = 5
        Me.TextEdit2.Properties.ReadOnly = True
        Me.TextEdit2.Size = New System.Drawing.Size(73, 20)
        Me.TextEdit2.TabIndex = 101
        Me.TextEdit2.TabStop = False
        Me.TextEdit2.Visible = False
        '
        'TextEdit1
        '
        Me.TextEdit1.EditValue = ""
        Me.TextEdit1.Location = New System.Drawing.Point(261, 70)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit1.Properties.MaxLength = 5
        Me.TextEdit1.Properties.ReadOnly = True
        Me.TextEdit1.Size = New System.Drawing.Size(73, 20)
        Me.TextEdit1.TabIndex = 100
        Me.TextEdit1.TabStop = False
        Me.TextEdit1.Visible = False
        '
        'LookUpEdit1
        '
        Me.LookUpEdit1.Location = New System.Drawing.Point(260, 4)
        Me.LookUpEdit1.Name = "LookUpEdit1"
        Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEdit1.Properties.ImmediatePopup = True
        Me.LookUpEdit1.Properties.NullText = ""
        Me.LookUpEdit1.Size = New System.Drawing.Size(205, 20)
        Me.LookUpEdit1.TabIndex = 3
        Me.LookUpEdit1.Visible = False
        '
        'lblPersenDisc
        '
        Me.lblPersenDisc.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersenDisc.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblPersenDisc.Appearance.Options.UseFont = True
        Me.lblPersenDisc.Appearance.Options.UseForeColor = True
        Me.lblPersenDisc.Location = New System.Drawing.Point(451, 410)
        Me.lblPersenDisc.Name = "lblPersenDisc"
        Me.lblPersenDisc.Size = New System.Drawing.Size(12, 14)
        Me.lblPersenDisc.TabIndex = 99
        Me.lblPersenDisc.Text = "%"
        '
        'txtDisc
        '
        Me.txtDisc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDisc.Location = New System.Drawing.Point(317, 407)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisc.Properties.Appearance.Options.UseFont = True
        Me.txtDisc.Properties.DisplayFormat.FormatString = "n"
        Me.txtDisc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDisc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDisc.Properties.MaxLength = 20
        Me.txtDisc.Size = New System.Drawing.Size(128, 20)
        Me.txtDisc.TabIndex = 96
        '
        'LabelControl54
        '
        Me.LabelControl54.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl54.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl54.Appearance.Options.UseFont = True
        Me.LabelControl54.Appearance.Options.UseForeColor = True
        Me.LabelControl54.Location = New System.Drawing.Point(102, 409)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl54.TabIndex = 98
        Me.LabelControl54.Text = ":"
        '
        'LabelControl55
        '
        Me.LabelControl55.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl55.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl55.Appearance.Options.UseFont = True
        Me.LabelControl55.Appearance.Options.UseForeColor = True
        Me.LabelControl55.Location = New System.Drawing.Point(10, 409)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl55.TabIndex = 97
        Me.LabelControl55.Text = "Disc. Jual"
        '
        'rbDisc
        '
        Me.rbDisc.Location = New System.Drawing.Point(114, 407)
        Me.rbDisc.Name = "rbDisc"
        Me.rbDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDisc.Properties.Appearance.Options.UseFont = True
        Me.rbDisc.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Persen"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Nilai")})
        Me.rbDisc.Size = New System.Drawing.Size(199, 20)
        Me.rbDisc.TabIndex = 95
        '
        'panelHGrosirEcer
        '
        Me.panelHGrosirEcer.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelHGrosirEcer.Controls.Add(Me.LabelControl51)
        Me.panelHGrosirEcer.Controls.Add(Me.LabelControl52)
        Me.panelHGrosirEcer.Controls.Add(Me.txtHEceran)
        Me.panelHGrosirEcer.Controls.Add(Me.LabelControl49)
        Me.panelHGrosirEcer.Controls.Add(Me.LabelControl50)
        Me.panelHGrosirEcer.Controls.Add(Me.txtHGrosir)
        Me.panelHGrosirEcer.Location = New System.Drawing.Point(2, 249)
        Me.panelHGrosirEcer.Name = "panelHGrosirEcer"
        Me.panelHGrosirEcer.Size = New System.Drawing.Size(316, 47)
        Me.panelHGrosirEcer.TabIndex = 3
        Me.panelHGrosirEcer.Visible = False
        '
        'LabelControl51
        '
        Me.LabelControl51.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl51.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl51.Appearance.Options.UseFont = True
        Me.LabelControl51.Appearance.Options.UseForeColor = True
        Me.LabelControl51.Location = New System.Drawing.Point(100, 28)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl51.TabIndex = 81
        Me.LabelControl51.Text = ":"
        '
        'LabelControl52
        '
        Me.LabelControl52.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl52.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl52.Appearance.Options.UseFont = True
        Me.LabelControl52.Appearance.Options.UseForeColor = True
        Me.LabelControl52.Location = New System.Drawing.Point(8, 28)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl52.TabIndex = 80
        Me.LabelControl52.Text = "Harga Eceran"
        '
        'txtHEceran
        '
        Me.txtHEceran.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHEceran.Location = New System.Drawing.Point(112, 25)
        Me.txtHEceran.Name = "txtHEceran"
        Me.txtHEceran.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHEceran.Properties.Appearance.Options.UseFont = True
        Me.txtHEceran.Properties.DisplayFormat.FormatString = "n"
        Me.txtHEceran.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHEceran.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHEceran.Properties.MaxLength = 20
        Me.txtHEceran.Size = New System.Drawing.Size(199, 20)
        Me.txtHEceran.TabIndex = 19
        '
        'LabelControl49
        '
        Me.LabelControl49.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl49.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl49.Appearance.Options.UseFont = True
        Me.LabelControl49.Appearance.Options.UseForeColor = True
        Me.LabelControl49.Location = New System.Drawing.Point(100, 5)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl49.TabIndex = 78
        Me.LabelControl49.Text = ":"
        '
        'LabelControl50
        '
        Me.LabelControl50.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl50.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl50.Appearance.Options.UseFont = True
        Me.LabelControl50.Appearance.Options.UseForeColor = True
        Me.LabelControl50.Location = New System.Drawing.Point(8, 5)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl50.TabIndex = 77
        Me.LabelControl50.Text = "Harga Grosir"
        '
        'txtHGrosir
        '
        Me.txtHGrosir.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHGrosir.Location = New System.Drawing.Point(112, 2)
        Me.txtHGrosir.Name = "txtHGrosir"
        Me.txtHGrosir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHGrosir.Properties.Appearance.Options.UseFont = True
        Me.txtHGrosir.Properties.DisplayFormat.FormatString = "n"
        Me.txtHGrosir.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHGrosir.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHGrosir.Properties.MaxLength = 20
        Me.txtHGrosir.Size = New System.Drawing.Size(199, 20)
        Me.txtHGrosir.TabIndex = 18
        '
        'panelHargaJual
        '
        Me.panelHargaJual.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelHargaJual.Controls.Add(Me.txtHJual)
        Me.panelHargaJual.Controls.Add(Me.LabelControl7)
        Me.panelHargaJual.Controls.Add(Me.LabelControl37)
        Me.panelHargaJual.Controls.Add(Me.txtHJual2)
        Me.panelHargaJual.Controls.Add(Me.LabelControl42)
        Me.panelHargaJual.Controls.Add(Me.txtHJual3)
        Me.panelHargaJual.Controls.Add(Me.LabelControl41)
        Me.panelHargaJual.Controls.Add(Me.txtHJual4)
        Me.panelHargaJual.Controls.Add(Me.LabelControl40)
        Me.panelHargaJual.Location = New System.Drawing.Point(2, 249)
        Me.panelHargaJual.Name = "panelHargaJual"
        Me.panelHargaJual.Size = New System.Drawing.Size(316, 47)
        Me.panelHargaJual.TabIndex = 94
        '
        'txtHJual
        '
        Me.txtHJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHJual.Location = New System.Drawing.Point(112, 2)
        Me.txtHJual.Name = "txtHJual"
        Me.txtHJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHJual.Properties.Appearance.Options.UseFont = True
        Me.txtHJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtHJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHJual.Properties.MaxLength = 20
        Me.txtHJual.Size = New System.Drawing.Size(90, 20)
        Me.txtHJual.TabIndex = 14
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(8, 5)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl7.TabIndex = 34
        Me.LabelControl7.Text = "Std. Jual "
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl37.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl37.Appearance.Options.UseFont = True
        Me.LabelControl37.Appearance.Options.UseForeColor = True
        Me.LabelControl37.Location = New System.Drawing.Point(97, 5)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl37.TabIndex = 76
        Me.LabelControl37.Text = "1."
        '
        'txtHJual2
        '
        Me.txtHJual2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHJual2.Location = New System.Drawing.Point(221, 2)
        Me.txtHJual2.Name = "txtHJual2"
        Me.txtHJual2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHJual2.Properties.Appearance.Options.UseFont = True
        Me.txtHJual2.Properties.DisplayFormat.FormatString = "n"
        Me.txtHJual2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHJual2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHJual2.Properties.MaxLength = 20
        Me.txtHJual2.Size = New System.Drawing.Size(90, 20)
        Me.txtHJual2.TabIndex = 15
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl42.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl42.Appearance.Options.UseFont = True
        Me.LabelControl42.Appearance.Options.UseForeColor = True
        Me.LabelControl42.Location = New System.Drawing.Point(97, 28)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl42.TabIndex = 90
        Me.LabelControl42.Text = "3."
        '
        'txtHJual3
        '
        Me.txtHJual3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHJual3.Location = New System.Drawing.Point(112, 25)
        Me.txtHJual3.Name = "txtHJual3"
        Me.txtHJual3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHJual3.Properties.Appearance.Options.UseFont = True
        Me.txtHJual3.Properties.DisplayFormat.FormatString = "n"
        Me.txtHJual3.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHJual3.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHJual3.Properties.MaxLength = 20
        Me.txtHJual3.Size = New System.Drawing.Size(90, 20)
        Me.txtHJual3.TabIndex = 16
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl41.Appearance.Options.UseFont = True
        Me.LabelControl41.Appearance.Options.UseForeColor = True
        Me.LabelControl41.Location = New System.Drawing.Point(207, 28)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl41.TabIndex = 89
        Me.LabelControl41.Text = "4."
        '
        'txtHJual4
        '
        Me.txtHJual4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHJual4.Location = New System.Drawing.Point(221, 25)
        Me.txtHJual4.Name = "txtHJual4"
        Me.txtHJual4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHJual4.Properties.Appearance.Options.UseFont = True
        Me.txtHJual4.Properties.DisplayFormat.FormatString = "n"
        Me.txtHJual4.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHJual4.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHJual4.Properties.MaxLength = 20
        Me.txtHJual4.Size = New System.Drawing.Size(90, 20)
        Me.txtHJual4.TabIndex = 17
        '
        'LabelControl40
        '
        Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl40.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl40.Appearance.Options.UseFont = True
        Me.LabelControl40.Appearance.Options.UseForeColor = True
        Me.LabelControl40.Location = New System.Drawing.Point(207, 5)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(11, 14)
        Me.LabelControl40.TabIndex = 88
        Me.LabelControl40.Text = "2."
        '
        'LabelControl47
        '
        Me.LabelControl47.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl47.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl47.Appearance.Options.UseFont = True
        Me.LabelControl47.Appearance.Options.UseForeColor = True
        Me.LabelControl47.Location = New System.Drawing.Point(102, 366)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl47.TabIndex = 93
        Me.LabelControl47.Text = ":"
        '
        'LabelControl48
        '
        Me.LabelControl48.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl48.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl48.Appearance.Options.UseFont = True
        Me.LabelControl48.Appearance.Options.UseForeColor = True
        Me.LabelControl48.Location = New System.Drawing.Point(10, 366)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(23, 14)
        Me.LabelControl48.TabIndex = 92
        Me.LabelControl48.Text = "Poin"
        '
        'txtPoin
        '
        Me.txtPoin.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPoin.Location = New System.Drawing.Point(114, 363)
        Me.txtPoin.Name = "txtPoin"
        Me.txtPoin.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoin.Properties.Appearance.Options.UseFont = True
        Me.txtPoin.Properties.DisplayFormat.FormatString = "n"
        Me.txtPoin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPoin.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPoin.Properties.MaxLength = 20
        Me.txtPoin.Size = New System.Drawing.Size(199, 20)
        Me.txtPoin.TabIndex = 23
        '
        'lblPersenMarkUp
        '
        Me.lblPersenMarkUp.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersenMarkUp.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblPersenMarkUp.Appearance.Options.UseFont = True
        Me.lblPersenMarkUp.Appearance.Options.UseForeColor = True
        Me.lblPersenMarkUp.Location = New System.Drawing.Point(451, 388)
        Me.lblPersenMarkUp.Name = "lblPersenMarkUp"
        Me.lblPersenMarkUp.Size = New System.Drawing.Size(12, 14)
        Me.lblPersenMarkUp.TabIndex = 84
        Me.lblPersenMarkUp.Text = "%"
        '
        'txtMarkUp
        '
        Me.txtMarkUp.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMarkUp.Location = New System.Drawing.Point(317, 385)
        Me.txtMarkUp.Name = "txtMarkUp"
        Me.txtMarkUp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMarkUp.Properties.Appearance.Options.UseFont = True
        Me.txtMarkUp.Properties.DisplayFormat.FormatString = "n"
        Me.txtMarkUp.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMarkUp.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMarkUp.Properties.MaxLength = 20
        Me.txtMarkUp.Size = New System.Drawing.Size(128, 20)
        Me.txtMarkUp.TabIndex = 25
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(102, 387)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl21.TabIndex = 82
        Me.LabelControl21.Text = ":"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(10, 387)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(44, 14)
        Me.LabelControl23.TabIndex = 81
        Me.LabelControl23.Text = "Mark Up"
        '
        'rbMarkUp
        '
        Me.rbMarkUp.Location = New System.Drawing.Point(114, 385)
        Me.rbMarkUp.Name = "rbMarkUp"
        Me.rbMarkUp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMarkUp.Properties.Appearance.Options.UseFont = True
        Me.rbMarkUp.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Persen"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Nilai")})
        Me.rbMarkUp.Size = New System.Drawing.Size(199, 20)
        Me.rbMarkUp.TabIndex = 24
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(102, 344)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 79
        Me.LabelControl12.Text = ":"
        '
        'LabelControl39
        '
        Me.LabelControl39.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl39.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl39.Appearance.Options.UseFont = True
        Me.LabelControl39.Appearance.Options.UseForeColor = True
        Me.LabelControl39.Location = New System.Drawing.Point(102, 322)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl39.TabIndex = 78
        Me.LabelControl39.Text = ":"
        '
        'LabelControl38
        '
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl38.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl38.Appearance.Options.UseFont = True
        Me.LabelControl38.Appearance.Options.UseForeColor = True
        Me.LabelControl38.Location = New System.Drawing.Point(102, 300)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl38.TabIndex = 77
        Me.LabelControl38.Text = ":"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl36.Appearance.Options.UseFont = True
        Me.LabelControl36.Appearance.Options.UseForeColor = True
        Me.LabelControl36.Location = New System.Drawing.Point(102, 231)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl36.TabIndex = 75
        Me.LabelControl36.Text = ":"
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl35.Appearance.Options.UseFont = True
        Me.LabelControl35.Appearance.Options.UseForeColor = True
        Me.LabelControl35.Location = New System.Drawing.Point(581, 234)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl35.TabIndex = 74
        Me.LabelControl35.Text = ":"
        Me.LabelControl35.Visible = False
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl34.Appearance.Options.UseFont = True
        Me.LabelControl34.Appearance.Options.UseForeColor = True
        Me.LabelControl34.Location = New System.Drawing.Point(581, 257)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl34.TabIndex = 73
        Me.LabelControl34.Text = ":"
        Me.LabelControl34.Visible = False
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl33.Appearance.Options.UseFont = True
        Me.LabelControl33.Appearance.Options.UseForeColor = True
        Me.LabelControl33.Location = New System.Drawing.Point(102, 208)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl33.TabIndex = 72
        Me.LabelControl33.Text = ":"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseForeColor = True
        Me.LabelControl32.Location = New System.Drawing.Point(102, 185)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl32.TabIndex = 71
        Me.LabelControl32.Text = ":"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Appearance.Options.UseForeColor = True
        Me.LabelControl31.Location = New System.Drawing.Point(102, 162)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl31.TabIndex = 70
        Me.LabelControl31.Text = ":"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Location = New System.Drawing.Point(102, 117)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl30.TabIndex = 69
        Me.LabelControl30.Text = ":"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(102, 95)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl29.TabIndex = 67
        Me.LabelControl29.Text = ":"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(102, 139)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 68
        Me.LabelControl28.Text = ":"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(102, 73)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl27.TabIndex = 66
        Me.LabelControl27.Text = ":"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(102, 51)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl26.TabIndex = 65
        Me.LabelControl26.Text = ":"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(102, 29)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl25.TabIndex = 64
        Me.LabelControl25.Text = ":"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(102, 7)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl24.TabIndex = 63
        Me.LabelControl24.Text = ":"
        '
        'chkAktif
        '
        Me.chkAktif.Location = New System.Drawing.Point(193, 4)
        Me.chkAktif.Name = "chkAktif"
        Me.chkAktif.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAktif.Properties.Appearance.Options.UseFont = True
        Me.chkAktif.Properties.Caption = "AKTIF"
        Me.chkAktif.Size = New System.Drawing.Size(76, 19)
        Me.chkAktif.TabIndex = 35
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(10, 231)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl6.TabIndex = 33
        Me.LabelControl6.Text = "Std. Beli "
        '
        'txtHBeli
        '
        Me.txtHBeli.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHBeli.Location = New System.Drawing.Point(114, 228)
        Me.txtHBeli.Name = "txtHBeli"
        Me.txtHBeli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHBeli.Properties.Appearance.Options.UseFont = True
        Me.txtHBeli.Properties.DisplayFormat.FormatString = "n"
        Me.txtHBeli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHBeli.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHBeli.Properties.MaxLength = 20
        Me.txtHBeli.Size = New System.Drawing.Size(199, 20)
        Me.txtHBeli.TabIndex = 13
        '
        'txtBarcode
        '
        Me.txtBarcode.EditValue = ""
        Me.txtBarcode.Location = New System.Drawing.Point(114, 182)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Properties.Appearance.Options.UseFont = True
        Me.txtBarcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBarcode.Properties.MaxLength = 20
        Me.txtBarcode.Size = New System.Drawing.Size(351, 20)
        Me.txtBarcode.TabIndex = 9
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(10, 7)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Group Barang"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(10, 185)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl20.TabIndex = 30
        Me.LabelControl20.Text = "Barcode "
        '
        'txtTracking
        '
        Me.txtTracking.EditValue = ""
        Me.txtTracking.Location = New System.Drawing.Point(114, 136)
        Me.txtTracking.Name = "txtTracking"
        Me.txtTracking.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTracking.Properties.Appearance.Options.UseFont = True
        Me.txtTracking.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtTracking.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.txtTracking.Properties.Items.AddRange(New Object() {"1. Dengan SN", "2. Tanpa SN", "3. Jasa", "4. Elektrik"})
        Me.txtTracking.Properties.MaxLength = 20
        Me.txtTracking.Size = New System.Drawing.Size(351, 20)
        Me.txtTracking.TabIndex = 6
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(393, 228)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit2.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(39, 41)
        Me.PictureEdit2.TabIndex = 28
        Me.PictureEdit2.Visible = False
        '
        'txtKlp
        '
        Me.txtKlp.EditValue = ""
        Me.txtKlp.Location = New System.Drawing.Point(114, 4)
        Me.txtKlp.Name = "txtKlp"
        Me.txtKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlp.Properties.Appearance.Options.UseFont = True
        Me.txtKlp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlp.Properties.MaxLength = 3
        Me.txtKlp.Size = New System.Drawing.Size(73, 20)
        Me.txtKlp.TabIndex = 0
        Me.txtKlp.TabStop = False
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit1.Location = New System.Drawing.Point(317, 228)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit1.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit1.Size = New System.Drawing.Size(148, 154)
        Me.PictureEdit1.TabIndex = 22
        '
        'txtStn
        '
        Me.txtStn.Location = New System.Drawing.Point(114, 159)
        Me.txtStn.Name = "txtStn"
        Me.txtStn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStn.Properties.Appearance.Options.UseFont = True
        Me.txtStn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtStn.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtStn.Properties.MaxLength = 3
        Me.txtStn.Size = New System.Drawing.Size(73, 20)
        Me.txtStn.TabIndex = 7
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(489, 232)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Avg. Beli "
        Me.LabelControl5.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(10, 162)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Satuan "
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(10, 208)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(67, 14)
        Me.LabelControl19.TabIndex = 26
        Me.LabelControl19.Text = "Keterangan "
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(114, 92)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNama.Properties.MaxLength = 50
        Me.txtNama.Size = New System.Drawing.Size(351, 20)
        Me.txtNama.TabIndex = 4
        '
        'txtMinJual
        '
        Me.txtMinJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinJual.Location = New System.Drawing.Point(114, 297)
        Me.txtMinJual.Name = "txtMinJual"
        Me.txtMinJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinJual.Properties.Appearance.Options.UseFont = True
        Me.txtMinJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtMinJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMinJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMinJual.Properties.MaxLength = 20
        Me.txtMinJual.Size = New System.Drawing.Size(199, 20)
        Me.txtMinJual.TabIndex = 20
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(10, 139)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl16.TabIndex = 20
        Me.LabelControl16.Text = "Tracking "
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(10, 344)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl17.TabIndex = 24
        Me.LabelControl17.Text = "Max. Stock "
        '
        'txtNamaStn
        '
        Me.txtNamaStn.Location = New System.Drawing.Point(190, 159)
        Me.txtNamaStn.Name = "txtNamaStn"
        Me.txtNamaStn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaStn.Properties.Appearance.Options.UseFont = True
        Me.txtNamaStn.Properties.MaxLength = 50
        Me.txtNamaStn.Properties.ReadOnly = True
        Me.txtNamaStn.Size = New System.Drawing.Size(275, 20)
        Me.txtNamaStn.TabIndex = 8
        Me.txtNamaStn.TabStop = False
        '
        'txtStdJual
        '
        Me.txtStdJual.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdJual.Location = New System.Drawing.Point(593, 254)
        Me.txtStdJual.Name = "txtStdJual"
        Me.txtStdJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdJual.Properties.Appearance.Options.UseFont = True
        Me.txtStdJual.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdJual.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdJual.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdJual.Properties.MaxLength = 20
        Me.txtStdJual.Properties.ReadOnly = True
        Me.txtStdJual.Size = New System.Drawing.Size(199, 20)
        Me.txtStdJual.TabIndex = 12
        Me.txtStdJual.TabStop = False
        Me.txtStdJual.Visible = False
        '
        'txtPN
        '
        Me.txtPN.EditValue = ""
        Me.txtPN.Location = New System.Drawing.Point(114, 114)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN.Properties.Appearance.Options.UseFont = True
        Me.txtPN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN.Properties.MaxLength = 50
        Me.txtPN.Size = New System.Drawing.Size(351, 20)
        Me.txtPN.TabIndex = 5
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(10, 322)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl18.TabIndex = 23
        Me.LabelControl18.Text = "Min. Stock "
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(10, 95)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(34, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Nama "
        '
        'txtStdBeli
        '
        Me.txtStdBeli.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStdBeli.Location = New System.Drawing.Point(593, 231)
        Me.txtStdBeli.Name = "txtStdBeli"
        Me.txtStdBeli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStdBeli.Properties.Appearance.Options.UseFont = True
        Me.txtStdBeli.Properties.DisplayFormat.FormatString = "n"
        Me.txtStdBeli.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtStdBeli.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtStdBeli.Properties.MaxLength = 20
        Me.txtStdBeli.Properties.ReadOnly = True
        Me.txtStdBeli.Size = New System.Drawing.Size(199, 20)
        Me.txtStdBeli.TabIndex = 11
        Me.txtStdBeli.TabStop = False
        Me.txtStdBeli.Visible = False
        '
        'txtMinStock
        '
        Me.txtMinStock.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinStock.Location = New System.Drawing.Point(114, 319)
        Me.txtMinStock.Name = "txtMinStock"
        Me.txtMinStock.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinStock.Properties.Appearance.Options.UseFont = True
        Me.txtMinStock.Properties.DisplayFormat.FormatString = "n"
        Me.txtMinStock.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMinStock.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMinStock.Properties.MaxLength = 20
        Me.txtMinStock.Size = New System.Drawing.Size(199, 20)
        Me.txtMinStock.TabIndex = 21
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(10, 117)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(24, 14)
        Me.LabelControl15.TabIndex = 18
        Me.LabelControl15.Text = "P/N "
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(489, 255)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl11.TabIndex = 12
        Me.LabelControl11.Text = "Avg. Jual "
        Me.LabelControl11.Visible = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(10, 73)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Kode"
        '
        'txtMaxStock
        '
        Me.txtMaxStock.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMaxStock.Location = New System.Drawing.Point(114, 341)
        Me.txtMaxStock.Name = "txtMaxStock"
        Me.txtMaxStock.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxStock.Properties.Appearance.Options.UseFont = True
        Me.txtMaxStock.Properties.DisplayFormat.FormatString = "n"
        Me.txtMaxStock.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtMaxStock.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtMaxStock.Properties.MaxLength = 20
        Me.txtMaxStock.Size = New System.Drawing.Size(199, 20)
        Me.txtMaxStock.TabIndex = 22
        '
        'txtKlpKode
        '
        Me.txtKlpKode.Location = New System.Drawing.Point(114, 48)
        Me.txtKlpKode.Name = "txtKlpKode"
        Me.txtKlpKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpKode.Properties.Appearance.Options.UseFont = True
        Me.txtKlpKode.Properties.MaxLength = 50
        Me.txtKlpKode.Properties.ReadOnly = True
        Me.txtKlpKode.Size = New System.Drawing.Size(351, 20)
        Me.txtKlpKode.TabIndex = 2
        Me.txtKlpKode.TabStop = False
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(10, 300)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Min. Jual "
        '
        'txtKode
        '
        Me.txtKode.EditValue = ""
        Me.txtKode.Location = New System.Drawing.Point(114, 70)
        Me.txtKode.Name = "txtKode"
        Me.txtKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKode.Properties.Appearance.Options.UseFont = True
        Me.txtKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKode.Properties.MaxLength = 5
        Me.txtKode.Properties.ReadOnly = True
        Me.txtKode.Size = New System.Drawing.Size(73, 20)
        Me.txtKode.TabIndex = 3
        Me.txtKode.TabStop = False
        '
        'txtKet
        '
        Me.txtKet.EditValue = ""
        Me.txtKet.Location = New System.Drawing.Point(114, 205)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(351, 20)
        Me.txtKet.TabIndex = 10
        '
        'txtNamaKlp
        '
        Me.txtNamaKlp.Location = New System.Drawing.Point(114, 26)
        Me.txtNamaKlp.Name = "txtNamaKlp"
        Me.txtNamaKlp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKlp.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKlp.Properties.MaxLength = 50
        Me.txtNamaKlp.Properties.ReadOnly = True
        Me.txtNamaKlp.Size = New System.Drawing.Size(351, 20)
        Me.txtNamaKlp.TabIndex = 1
        Me.txtNamaKlp.TabStop = False
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.grdGrid)
        Me.PanelControl4.Controls.Add(Me.panelPecahan)
        Me.PanelControl4.Location = New System.Drawing.Point(485, 5)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(497, 429)
        Me.PanelControl4.TabIndex = 1
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(2, 2)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit5})
        Me.grdGrid.Size = New System.Drawing.Size(493, 285)
        Me.grdGrid.TabIndex = 0
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsPrint.ExpandAllDetails = True
        Me.GridView1.OptionsPrint.PrintDetails = True
        Me.GridView1.OptionsPrint.PrintFilterInfo = True
        Me.GridView1.OptionsPrint.PrintPreview = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'ROW_NO
        '
        Me.ROW_NO.Caption = "No"
        Me.ROW_NO.Name = "ROW_NO"
        Me.ROW_NO.OptionsColumn.FixedWidth = True
        Me.ROW_NO.OptionsColumn.ReadOnly = True
        Me.ROW_NO.Visible = True
        Me.ROW_NO.VisibleIndex = 0
        Me.ROW_NO.Width = 30
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Kode"
        Me.GridColumn1.FieldName = "KODE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 50
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Nama"
        Me.GridColumn2.FieldName = "NAMA"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Custom, "NAMA", "Total Persediaan {0:}:")})
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 265
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.Caption = "Persediaan"
        Me.GridColumn3.DisplayFormat.FormatString = "#,#0"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "STOCK"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "STOCK", "{0:#,#}")})
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 80
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'panelPecahan
        '
        Me.panelPecahan.Controls.Add(Me.GridControl1)
        Me.panelPecahan.Controls.Add(Me.PanelControl5)
        Me.panelPecahan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelPecahan.Location = New System.Drawing.Point(2, 287)
        Me.panelPecahan.Name = "panelPecahan"
        Me.panelPecahan.Size = New System.Drawing.Size(493, 140)
        Me.panelPecahan.TabIndex = 1
        Me.panelPecahan.Text = "Pecahan Elektrik :"
        Me.panelPecahan.Visible = False
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 20)
        Me.GridControl1.MainView = Me.GridView2
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.repDeletePecahan})
        Me.GridControl1.Size = New System.Drawing.Size(489, 92)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO2, Me.GridColumn6, Me.GridColumn5, Me.GridColumn7, Me.GridColumn8, Me.GridColumn4})
        Me.GridView2.GridControl = Me.GridControl1
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsPrint.ExpandAllDetails = True
        Me.GridView2.OptionsPrint.PrintDetails = True
        Me.GridView2.OptionsPrint.PrintFilterInfo = True
        Me.GridView2.OptionsPrint.PrintPreview = True
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'ROW_NO2
        '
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
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Inisial"
        Me.GridColumn6.FieldName = "INISIAL"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        Me.GridColumn6.Width = 204
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Nilai Pecahan"
        Me.GridColumn5.FieldName = "PECAHAN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.OptionsColumn.FixedWidth = True
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 100
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn7.Caption = "HPP"
        Me.GridColumn7.DisplayFormat.FormatString = "#,##0"
        Me.GridColumn7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn7.FieldName = "HPP"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.OptionsColumn.AllowFocus = False
        Me.GridColumn7.OptionsColumn.FixedWidth = True
        Me.GridColumn7.OptionsColumn.ReadOnly = True
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 100
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Del"
        Me.GridColumn8.ColumnEdit = Me.repDeletePecahan
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.FixedWidth = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        Me.GridColumn8.Width = 40
        '
        'repDeletePecahan
        '
        Me.repDeletePecahan.AutoHeight = False
        Me.repDeletePecahan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDeletePecahan.Name = "repDeletePecahan"
        Me.repDeletePecahan.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Recnum"
        Me.GridColumn4.FieldName = "RECNUM"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.txtInisial)
        Me.PanelControl5.Controls.Add(Me.LabelControl43)
        Me.PanelControl5.Controls.Add(Me.SimpleButton3)
        Me.PanelControl5.Controls.Add(Me.LabelControl22)
        Me.PanelControl5.Controls.Add(Me.txtHPP)
        Me.PanelControl5.Controls.Add(Me.LabelControl13)
        Me.PanelControl5.Controls.Add(Me.txtNilaiPecahan)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl5.Location = New System.Drawing.Point(2, 112)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(489, 26)
        Me.PanelControl5.TabIndex = 3
        '
        'txtInisial
        '
        Me.txtInisial.Location = New System.Drawing.Point(47, 3)
        Me.txtInisial.Name = "txtInisial"
        Me.txtInisial.Properties.MaxLength = 30
        Me.txtInisial.Size = New System.Drawing.Size(127, 20)
        Me.txtInisial.TabIndex = 43
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Appearance.Options.UseForeColor = True
        Me.LabelControl43.Location = New System.Drawing.Point(5, 6)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl43.TabIndex = 42
        Me.LabelControl43.Text = "Inisial :"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 6.75!)
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.Location = New System.Drawing.Point(396, 3)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(90, 20)
        Me.SimpleButton3.TabIndex = 41
        Me.SimpleButton3.Text = "Tambah Pecahan"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(279, 6)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(30, 14)
        Me.LabelControl22.TabIndex = 40
        Me.LabelControl22.Text = "HPP :"
        '
        'txtHPP
        '
        Me.txtHPP.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHPP.Location = New System.Drawing.Point(315, 3)
        Me.txtHPP.Name = "txtHPP"
        Me.txtHPP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHPP.Properties.Appearance.Options.UseFont = True
        Me.txtHPP.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtHPP.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtHPP.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtHPP.Properties.MaxLength = 20
        Me.txtHPP.Size = New System.Drawing.Size(75, 20)
        Me.txtHPP.TabIndex = 39
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(180, 6)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl13.TabIndex = 37
        Me.LabelControl13.Text = "Pecahan :"
        '
        'txtNilaiPecahan
        '
        Me.txtNilaiPecahan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNilaiPecahan.Location = New System.Drawing.Point(240, 3)
        Me.txtNilaiPecahan.Name = "txtNilaiPecahan"
        Me.txtNilaiPecahan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNilaiPecahan.Properties.Appearance.Options.UseFont = True
        Me.txtNilaiPecahan.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtNilaiPecahan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiPecahan.Properties.EditFormat.FormatString = "#,##0"
        Me.txtNilaiPecahan.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtNilaiPecahan.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNilaiPecahan.Properties.Mask.EditMask = "#,##0"
        Me.txtNilaiPecahan.Properties.MaxLength = 20
        Me.txtNilaiPecahan.Size = New System.Drawing.Size(33, 20)
        Me.txtNilaiPecahan.TabIndex = 36
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.SimpleButton6)
        Me.PanelControl2.Controls.Add(Me.cmdRefreshStock)
        Me.PanelControl2.Controls.Add(Me.PanelControl7)
        Me.PanelControl2.Controls.Add(Me.cmdKeluar)
        Me.PanelControl2.Controls.Add(Me.cmdTabel)
        Me.PanelControl2.Controls.Add(Me.cmdCetak)
        Me.PanelControl2.Controls.Add(Me.cmdSimpan)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdUbah)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 488)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1265, 50)
        Me.PanelControl2.TabIndex = 1
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.ImageOptions.Image = CType(resources.GetObject("SimpleButton6.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton6.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.SimpleButton6.Location = New System.Drawing.Point(800, 5)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(132, 40)
        Me.SimpleButton6.TabIndex = 28
        Me.SimpleButton6.Text = "Upload Barang"
        '
        'cmdRefreshStock
        '
        Me.cmdRefreshStock.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefreshStock.Appearance.Options.UseFont = True
        Me.cmdRefreshStock.ImageOptions.Image = CType(resources.GetObject("cmdRefreshStock.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefreshStock.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdRefreshStock.Location = New System.Drawing.Point(678, 5)
        Me.cmdRefreshStock.Name = "cmdRefreshStock"
        Me.cmdRefreshStock.Size = New System.Drawing.Size(120, 40)
        Me.cmdRefreshStock.TabIndex = 27
        Me.cmdRefreshStock.Text = "Refresh Stock"
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.cmdPrev)
        Me.PanelControl7.Controls.Add(Me.cmdNext)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(1125, 0)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(140, 50)
        Me.PanelControl7.TabIndex = 26
        '
        'cmdPrev
        '
        Me.cmdPrev.Appearance.Options.UseFont = True
        Me.cmdPrev.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPrev.Location = New System.Drawing.Point(46, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(43, 40)
        Me.cmdPrev.TabIndex = 1
        Me.cmdPrev.Text = "<<"
        '
        'cmdNext
        '
        Me.cmdNext.Appearance.Options.UseFont = True
        Me.cmdNext.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdNext.Location = New System.Drawing.Point(91, 5)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(43, 40)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = ">>"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdKeluar.Location = New System.Drawing.Point(934, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 40)
        Me.cmdKeluar.TabIndex = 6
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
        Me.cmdTabel.TabIndex = 3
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
        Me.cmdCetak.TabIndex = 4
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
        Me.cmdSimpan.TabIndex = 5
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
        Me.cmdHapus.TabIndex = 2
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
        Me.cmdUbah.TabIndex = 1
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
        Me.cmdTambah.TabIndex = 0
        Me.cmdTambah.Text = "&Tambah-F4"
        '
        'PanelRefreshStock
        '
        Me.PanelRefreshStock.Controls.Add(Me.SimpleButton5)
        Me.PanelRefreshStock.Controls.Add(Me.SimpleButton2)
        Me.PanelRefreshStock.Controls.Add(Me.txtNamaKodeBrg)
        Me.PanelRefreshStock.Controls.Add(Me.txtKodeBrg)
        Me.PanelRefreshStock.Controls.Add(Me.LabelControl46)
        Me.PanelRefreshStock.Controls.Add(Me.txtNamaKelBrg)
        Me.PanelRefreshStock.Controls.Add(Me.txtKelBrg)
        Me.PanelRefreshStock.Controls.Add(Me.LabelControl45)
        Me.PanelRefreshStock.Controls.Add(Me.ImageComboBoxEdit1)
        Me.PanelRefreshStock.Controls.Add(Me.LabelControl44)
        Me.PanelRefreshStock.Location = New System.Drawing.Point(487, 0)
        Me.PanelRefreshStock.Name = "PanelRefreshStock"
        Me.PanelRefreshStock.Size = New System.Drawing.Size(300, 137)
        Me.PanelRefreshStock.TabIndex = 2
        Me.PanelRefreshStock.Text = "Refresh Stock"
        Me.PanelRefreshStock.Visible = False
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(217, 100)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton5.TabIndex = 9
        Me.SimpleButton5.Text = "Cancel"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(140, 100)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton2.TabIndex = 8
        Me.SimpleButton2.Text = "Proses"
        '
        'txtNamaKodeBrg
        '
        Me.txtNamaKodeBrg.Location = New System.Drawing.Point(150, 74)
        Me.txtNamaKodeBrg.Name = "txtNamaKodeBrg"
        Me.txtNamaKodeBrg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKodeBrg.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKodeBrg.Properties.MaxLength = 50
        Me.txtNamaKodeBrg.Properties.ReadOnly = True
        Me.txtNamaKodeBrg.Size = New System.Drawing.Size(142, 20)
        Me.txtNamaKodeBrg.TabIndex = 7
        Me.txtNamaKodeBrg.TabStop = False
        '
        'txtKodeBrg
        '
        Me.txtKodeBrg.EditValue = ""
        Me.txtKodeBrg.Location = New System.Drawing.Point(90, 74)
        Me.txtKodeBrg.Name = "txtKodeBrg"
        Me.txtKodeBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKodeBrg.TabIndex = 6
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(12, 78)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl46.TabIndex = 5
        Me.LabelControl46.Text = "Nama Barang :"
        '
        'txtNamaKelBrg
        '
        Me.txtNamaKelBrg.Location = New System.Drawing.Point(150, 51)
        Me.txtNamaKelBrg.Name = "txtNamaKelBrg"
        Me.txtNamaKelBrg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKelBrg.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKelBrg.Properties.MaxLength = 50
        Me.txtNamaKelBrg.Properties.ReadOnly = True
        Me.txtNamaKelBrg.Size = New System.Drawing.Size(142, 20)
        Me.txtNamaKelBrg.TabIndex = 4
        Me.txtNamaKelBrg.TabStop = False
        '
        'txtKelBrg
        '
        Me.txtKelBrg.EditValue = ""
        Me.txtKelBrg.Location = New System.Drawing.Point(90, 51)
        Me.txtKelBrg.Name = "txtKelBrg"
        Me.txtKelBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKelBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKelBrg.TabIndex = 3
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(12, 55)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(73, 13)
        Me.LabelControl45.TabIndex = 2
        Me.LabelControl45.Text = "Group Barang :"
        '
        'ImageComboBoxEdit1
        '
        Me.ImageComboBoxEdit1.EditValue = CType(0S, Short)
        Me.ImageComboBoxEdit1.Location = New System.Drawing.Point(90, 28)
        Me.ImageComboBoxEdit1.Name = "ImageComboBoxEdit1"
        Me.ImageComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. Per Barang", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. Hanya Barang dengan Stock Minus", CType(1S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3. Semua Barang", CType(2S, Short), -1)})
        Me.ImageComboBoxEdit1.Size = New System.Drawing.Size(202, 20)
        Me.ImageComboBoxEdit1.TabIndex = 1
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(12, 32)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl44.TabIndex = 0
        Me.LabelControl44.Text = "Tipe Barang : "
        '
        'frMBARANG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1265, 538)
        Me.Controls.Add(Me.PanelRefreshStock)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frMBARANG"
        Me.Text = "Master Barang"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        Me.PanelCetak.PerformLayout()
        CType(Me.cboDetil.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboQtyNol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbKriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelHGrosirEcer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHGrosirEcer.ResumeLayout(False)
        Me.panelHGrosirEcer.PerformLayout()
        CType(Me.txtHEceran.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHGrosir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelHargaJual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelHargaJual.ResumeLayout(False)
        Me.panelHargaJual.PerformLayout()
        CType(Me.txtHJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHJual2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHJual3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHJual4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPoin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMarkUp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbMarkUp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAktif.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBarcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTracking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNama.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaStn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdJual.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStdBeli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinStock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxStock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKlp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelPecahan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPecahan.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDeletePecahan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtInisial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHPP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNilaiPecahan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRefreshStock.ResumeLayout(False)
        Me.PanelRefreshStock.PerformLayout()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
