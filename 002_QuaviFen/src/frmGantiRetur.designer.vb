Partial Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGantiRetur))
        Me.panelPelangganUmum = New DevExpress.XtraEditors.GroupControl()
        Me.cmdOkUmum = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTelpUmum = New DevExpress.XtraEditors.TextEdit()
        Me.txtAL2Umum = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAL1Umum = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaUmum = New DevExpress.XtraEditors.TextEdit()
        Me.PanelCetak = New DevExpress.XtraEditors.GroupControl()
        Me.PanelTipeCetak = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelMedia = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelSN = New DevExpress.XtraEditors.PanelControl()
        Me.cboTipeKertas = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NOTA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KLP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reLookNama = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelSearch = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSearch = New DevExpress.XtraEditors.TextEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.txtKet = New DevExpress.XtraEditors.MemoEdit()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDiscPersen = New DevExpress.XtraEditors.SpinEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtDisc = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPpnPersen = New DevExpress.XtraEditors.SpinEdit()
        Me.txtOngkos = New DevExpress.XtraEditors.SpinEdit()
        Me.txtNetto = New DevExpress.XtraEditors.SpinEdit()
        Me.txtPpn = New DevExpress.XtraEditors.SpinEdit()
        Me.txtLain2 = New DevExpress.XtraEditors.SpinEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelanggan = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblCetak = New DevExpress.XtraEditors.TextEdit()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl2 = New DevExpress.XtraEditors.DateEdit()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtJTGL = New DevExpress.XtraEditors.DateEdit()
        Me.txtTerm = New DevExpress.XtraEditors.SpinEdit()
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
        CType(Me.panelPelangganUmum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPelangganUmum.SuspendLayout()
        CType(Me.txtTelpUmum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL2Umum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAL1Umum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaUmum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCetak.SuspendLayout()
        CType(Me.PanelTipeCetak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTipeCetak.SuspendLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelMedia.SuspendLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSN.SuspendLayout()
        CType(Me.cboTipeKertas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reLookNama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookGD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repHarga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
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
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.txtDiscPersen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPpnPersen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOngkos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNetto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLain2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.AutoRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelPelangganUmum
        '
        Me.panelPelangganUmum.AppearanceCaption.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelPelangganUmum.AppearanceCaption.ForeColor = System.Drawing.Color.Navy
        Me.panelPelangganUmum.AppearanceCaption.Options.UseFont = True
        Me.panelPelangganUmum.AppearanceCaption.Options.UseForeColor = True
        Me.panelPelangganUmum.Controls.Add(Me.cmdOkUmum)
        Me.panelPelangganUmum.Controls.Add(Me.LabelControl9)
        Me.panelPelangganUmum.Controls.Add(Me.txtTelpUmum)
        Me.panelPelangganUmum.Controls.Add(Me.txtAL2Umum)
        Me.panelPelangganUmum.Controls.Add(Me.LabelControl8)
        Me.panelPelangganUmum.Controls.Add(Me.txtAL1Umum)
        Me.panelPelangganUmum.Controls.Add(Me.LabelControl7)
        Me.panelPelangganUmum.Controls.Add(Me.txtNamaUmum)
        Me.panelPelangganUmum.Location = New System.Drawing.Point(211, 79)
        Me.panelPelangganUmum.Name = "panelPelangganUmum"
        Me.panelPelangganUmum.Size = New System.Drawing.Size(342, 155)
        Me.panelPelangganUmum.TabIndex = 34
        Me.panelPelangganUmum.Visible = False
        '
        'cmdOkUmum
        '
        Me.cmdOkUmum.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOkUmum.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmdOkUmum.Appearance.Options.UseFont = True
        Me.cmdOkUmum.Appearance.Options.UseForeColor = True
        Me.cmdOkUmum.Location = New System.Drawing.Point(261, 125)
        Me.cmdOkUmum.Name = "cmdOkUmum"
        Me.cmdOkUmum.Size = New System.Drawing.Size(65, 21)
        Me.cmdOkUmum.TabIndex = 17
        Me.cmdOkUmum.Text = "OK"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(13, 103)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl9.TabIndex = 15
        Me.LabelControl9.Text = "Telp :"
        '
        'txtTelpUmum
        '
        Me.txtTelpUmum.Location = New System.Drawing.Point(85, 99)
        Me.txtTelpUmum.Name = "txtTelpUmum"
        Me.txtTelpUmum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelpUmum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTelpUmum.Properties.Appearance.Options.UseFont = True
        Me.txtTelpUmum.Properties.Appearance.Options.UseForeColor = True
        Me.txtTelpUmum.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelpUmum.Properties.MaxLength = 20
        Me.txtTelpUmum.Size = New System.Drawing.Size(241, 20)
        Me.txtTelpUmum.TabIndex = 14
        '
        'txtAL2Umum
        '
        Me.txtAL2Umum.Location = New System.Drawing.Point(85, 76)
        Me.txtAL2Umum.Name = "txtAL2Umum"
        Me.txtAL2Umum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL2Umum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAL2Umum.Properties.Appearance.Options.UseFont = True
        Me.txtAL2Umum.Properties.Appearance.Options.UseForeColor = True
        Me.txtAL2Umum.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAL2Umum.Properties.MaxLength = 20
        Me.txtAL2Umum.Size = New System.Drawing.Size(241, 20)
        Me.txtAL2Umum.TabIndex = 13
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(13, 57)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl8.TabIndex = 12
        Me.LabelControl8.Text = "Alamat :"
        '
        'txtAL1Umum
        '
        Me.txtAL1Umum.Location = New System.Drawing.Point(85, 53)
        Me.txtAL1Umum.Name = "txtAL1Umum"
        Me.txtAL1Umum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL1Umum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtAL1Umum.Properties.Appearance.Options.UseFont = True
        Me.txtAL1Umum.Properties.Appearance.Options.UseForeColor = True
        Me.txtAL1Umum.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAL1Umum.Properties.MaxLength = 20
        Me.txtAL1Umum.Size = New System.Drawing.Size(241, 20)
        Me.txtAL1Umum.TabIndex = 11
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(13, 34)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(38, 14)
        Me.LabelControl7.TabIndex = 10
        Me.LabelControl7.Text = "Nama :"
        '
        'txtNamaUmum
        '
        Me.txtNamaUmum.Location = New System.Drawing.Point(85, 30)
        Me.txtNamaUmum.Name = "txtNamaUmum"
        Me.txtNamaUmum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaUmum.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaUmum.Properties.Appearance.Options.UseFont = True
        Me.txtNamaUmum.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaUmum.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNamaUmum.Properties.MaxLength = 20
        Me.txtNamaUmum.Size = New System.Drawing.Size(241, 20)
        Me.txtNamaUmum.TabIndex = 9
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.PanelTipeCetak)
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Controls.Add(Me.panelSN)
        Me.PanelCetak.Location = New System.Drawing.Point(990, 3)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(306, 102)
        Me.PanelCetak.TabIndex = 41
        Me.PanelCetak.Visible = False
        '
        'PanelTipeCetak
        '
        Me.PanelTipeCetak.Controls.Add(Me.SimpleButton13)
        Me.PanelTipeCetak.Controls.Add(Me.SimpleButton6)
        Me.PanelTipeCetak.Controls.Add(Me.SimpleButton8)
        Me.PanelTipeCetak.Controls.Add(Me.LabelControl6)
        Me.PanelTipeCetak.Controls.Add(Me.SimpleButton9)
        Me.PanelTipeCetak.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTipeCetak.Location = New System.Drawing.Point(2, 20)
        Me.PanelTipeCetak.Name = "PanelTipeCetak"
        Me.PanelTipeCetak.Size = New System.Drawing.Size(302, 80)
        Me.PanelTipeCetak.TabIndex = 5
        '
        'SimpleButton13
        '
        Me.SimpleButton13.Location = New System.Drawing.Point(72, 50)
        Me.SimpleButton13.Name = "SimpleButton13"
        Me.SimpleButton13.Size = New System.Drawing.Size(81, 24)
        Me.SimpleButton13.TabIndex = 5
        Me.SimpleButton13.Text = "Tanda Terima"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(156, 50)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(81, 24)
        Me.SimpleButton6.TabIndex = 4
        Me.SimpleButton6.Text = "Struct"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(156, 23)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(81, 24)
        Me.SimpleButton8.TabIndex = 2
        Me.SimpleButton8.Text = "Surat Jalan"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(100, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(108, 18)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "Tipe Pencetakan"
        '
        'SimpleButton9
        '
        Me.SimpleButton9.Location = New System.Drawing.Point(72, 23)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(81, 24)
        Me.SimpleButton9.TabIndex = 3
        Me.SimpleButton9.Text = "Faktur"
        '
        'panelMedia
        '
        Me.panelMedia.Controls.Add(Me.SimpleButton1)
        Me.panelMedia.Controls.Add(Me.LabelControl19)
        Me.panelMedia.Controls.Add(Me.SimpleButton2)
        Me.panelMedia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMedia.Location = New System.Drawing.Point(2, 20)
        Me.panelMedia.Name = "panelMedia"
        Me.panelMedia.Size = New System.Drawing.Size(302, 80)
        Me.panelMedia.TabIndex = 3
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(160, 35)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(101, 33)
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "Layar"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(98, 11)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl19.TabIndex = 1
        Me.LabelControl19.Text = "Media Pencetakan"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(55, 35)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(101, 33)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "Printer"
        '
        'panelSN
        '
        Me.panelSN.Controls.Add(Me.cboTipeKertas)
        Me.panelSN.Controls.Add(Me.SimpleButton3)
        Me.panelSN.Controls.Add(Me.SimpleButton4)
        Me.panelSN.Controls.Add(Me.SimpleButton5)
        Me.panelSN.Controls.Add(Me.CheckEdit1)
        Me.panelSN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSN.Location = New System.Drawing.Point(2, 20)
        Me.panelSN.Name = "panelSN"
        Me.panelSN.Size = New System.Drawing.Size(302, 80)
        Me.panelSN.TabIndex = 4
        '
        'cboTipeKertas
        '
        Me.cboTipeKertas.EditValue = "1/2 Continous Form"
        Me.cboTipeKertas.Location = New System.Drawing.Point(28, 13)
        Me.cboTipeKertas.Name = "cboTipeKertas"
        Me.cboTipeKertas.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipeKertas.Properties.Appearance.Options.UseFont = True
        Me.cboTipeKertas.Properties.Appearance.Options.UseTextOptions = True
        Me.cboTipeKertas.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cboTipeKertas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTipeKertas.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboTipeKertas.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.cboTipeKertas.Properties.Items.AddRange(New Object() {"1/2 Continous Form", "Full Continous Form"})
        Me.cboTipeKertas.Size = New System.Drawing.Size(250, 20)
        Me.cboTipeKertas.TabIndex = 6
        Me.cboTipeKertas.TabStop = False
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(196, 39)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(82, 28)
        Me.SimpleButton3.TabIndex = 2
        Me.SimpleButton3.Text = "Blank"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(112, 39)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(82, 28)
        Me.SimpleButton4.TabIndex = 1
        Me.SimpleButton4.Text = "Listing"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(28, 39)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(82, 28)
        Me.SimpleButton5.TabIndex = 0
        Me.SimpleButton5.Text = "Standard"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(85, 26)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = "No. Faktur Perusahaan"
        Me.CheckEdit1.Size = New System.Drawing.Size(198, 19)
        Me.CheckEdit1.TabIndex = 5
        Me.CheckEdit1.Visible = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.panelPelangganUmum)
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.PanelControl1.Controls.Add(Me.GridControl1)
        Me.PanelControl1.Controls.Add(Me.PanelControl8)
        Me.PanelControl1.Controls.Add(Me.panelSearch)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1306, 683)
        Me.PanelControl1.TabIndex = 39
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(2, 157)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reLookNama, Me.repLookGD, Me.repHarga, Me.repSN, Me.repEdit, Me.repDelete})
        Me.grdGrid.Size = New System.Drawing.Size(1098, 376)
        Me.grdGrid.TabIndex = 6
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.NOTA, Me.KLP, Me.KODE, Me.NAMA, Me.GridColumn5, Me.GUDANG, Me.QTY, Me.UNIT, Me.HARGA, Me.DISC, Me.NILAI_DISC, Me.TOTAL, Me.TRACKING, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4})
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
        Me.NAMA.Width = 467
        '
        'reLookNama
        '
        Me.reLookNama.AutoHeight = False
        Me.reLookNama.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reLookNama.Name = "reLookNama"
        Me.reLookNama.NullText = "Cari Data Barang dahulu..."
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn5.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn5.Caption = "Poin"
        Me.GridColumn5.DisplayFormat.FormatString = "#,##0"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "POIN"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 70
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
        Me.GUDANG.VisibleIndex = 3
        Me.GUDANG.Width = 80
        '
        'repLookGD
        '
        Me.repLookGD.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookGD.AppearanceDropDown.Options.UseFont = True
        Me.repLookGD.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.QTY.VisibleIndex = 4
        Me.QTY.Width = 100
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
        Me.UNIT.VisibleIndex = 5
        Me.UNIT.Width = 80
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
        Me.HARGA.VisibleIndex = 6
        Me.HARGA.Width = 150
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
        Me.DISC.Width = 74
        '
        'NILAI_DISC
        '
        Me.NILAI_DISC.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.NILAI_DISC.AppearanceCell.Options.UseBackColor = True
        Me.NILAI_DISC.AppearanceCell.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.AppearanceHeader.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.Caption = "Total Diskon"
        Me.NILAI_DISC.DisplayFormat.FormatString = "#,##0.00"
        Me.NILAI_DISC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.NILAI_DISC.FieldName = "NILAI_DISC"
        Me.NILAI_DISC.Name = "NILAI_DISC"
        Me.NILAI_DISC.OptionsColumn.AllowEdit = False
        Me.NILAI_DISC.OptionsColumn.AllowFocus = False
        Me.NILAI_DISC.OptionsColumn.FixedWidth = True
        Me.NILAI_DISC.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_DISC", "{0:#,##0.00}")})
        Me.NILAI_DISC.Visible = True
        Me.NILAI_DISC.VisibleIndex = 7
        Me.NILAI_DISC.Width = 150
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
        Me.TOTAL.VisibleIndex = 8
        Me.TOTAL.Width = 150
        '
        'TRACKING
        '
        Me.TRACKING.Caption = "TRACKING"
        Me.TRACKING.FieldName = "TRACKING"
        Me.TRACKING.Name = "TRACKING"
        '
        'GridColumn1
        '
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
        Me.repSN.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.repEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "INPOS"
        Me.GridColumn4.FieldName = "INPOS"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GridControl1.Location = New System.Drawing.Point(1100, 157)
        Me.GridControl1.MainView = Me.GridView2
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemButtonEdit2, Me.RepositoryItemButtonEdit3, Me.RepositoryItemButtonEdit4, Me.RepositoryItemSpinEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(204, 376)
        Me.GridControl1.TabIndex = 50
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO2, Me.GridColumn15})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.GridView2.GridControl = Me.GridControl1
        Me.GridView2.Name = "GridView2"
        Me.GridView2.NewItemRowText = "Click disini"
        Me.GridView2.OptionsBehavior.ReadOnly = True
        Me.GridView2.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView2.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView2.OptionsSelection.EnableAppearanceHideSelection = False
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'ROW_NO2
        '
        Me.ROW_NO2.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.ROW_NO2.AppearanceCell.Options.UseBackColor = True
        Me.ROW_NO2.AppearanceCell.Options.UseTextOptions = True
        Me.ROW_NO2.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ROW_NO2.AppearanceHeader.Options.UseTextOptions = True
        Me.ROW_NO2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ROW_NO2.Caption = "No"
        Me.ROW_NO2.Name = "ROW_NO2"
        Me.ROW_NO2.OptionsColumn.AllowEdit = False
        Me.ROW_NO2.OptionsColumn.AllowFocus = False
        Me.ROW_NO2.OptionsColumn.FixedWidth = True
        Me.ROW_NO2.OptionsColumn.ReadOnly = True
        Me.ROW_NO2.Visible = True
        Me.ROW_NO2.VisibleIndex = 0
        Me.ROW_NO2.Width = 25
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn15.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn15.Caption = "IMEI"
        Me.GridColumn15.FieldName = "SN"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowFocus = False
        Me.GridColumn15.OptionsColumn.FixedWidth = True
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "SN", "Total : {0:#0} unit")})
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        Me.GridColumn15.Width = 150
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.NullText = "Cari Data Barang dahulu..."
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AppearanceDropDown.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemLookUpEdit1.AppearanceDropDown.Options.UseFont = True
        Me.RepositoryItemLookUpEdit1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemLookUpEdit1.AppearanceDropDownHeader.Options.UseFont = True
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1)
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.NullText = ""
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        Me.RepositoryItemButtonEdit3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemButtonEdit4
        '
        Me.RepositoryItemButtonEdit4.AutoHeight = False
        Me.RepositoryItemButtonEdit4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit4.Name = "RepositoryItemButtonEdit4"
        Me.RepositoryItemButtonEdit4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.DisplayFormat.FormatString = "#,##0.00"
        Me.RepositoryItemSpinEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemSpinEdit1.EditFormat.FormatString = "#,##0.00"
        Me.RepositoryItemSpinEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'PanelControl8
        '
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.SimpleButton12)
        Me.PanelControl8.Controls.Add(Me.SimpleButton11)
        Me.PanelControl8.Controls.Add(Me.SimpleButton10)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl8.Location = New System.Drawing.Point(2, 533)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(1302, 20)
        Me.PanelControl8.TabIndex = 36
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton12.Appearance.Options.UseFont = True
        Me.SimpleButton12.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton12.Location = New System.Drawing.Point(1098, 0)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton12.TabIndex = 18
        Me.SimpleButton12.Text = "SN"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton11.Appearance.Options.UseFont = True
        Me.SimpleButton11.Dock = System.Windows.Forms.DockStyle.Right
        Me.SimpleButton11.Location = New System.Drawing.Point(1166, 0)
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
        Me.SimpleButton10.Location = New System.Drawing.Point(1234, 0)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(68, 20)
        Me.SimpleButton10.TabIndex = 20
        Me.SimpleButton10.Text = "Del"
        '
        'panelSearch
        '
        Me.panelSearch.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelSearch.Controls.Add(Me.PictureEdit2)
        Me.panelSearch.Controls.Add(Me.PictureEdit1)
        Me.panelSearch.Controls.Add(Me.LabelControl10)
        Me.panelSearch.Controls.Add(Me.LabelControl11)
        Me.panelSearch.Controls.Add(Me.txtSearch)
        Me.panelSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSearch.Location = New System.Drawing.Point(2, 129)
        Me.panelSearch.Name = "panelSearch"
        Me.panelSearch.Size = New System.Drawing.Size(1302, 28)
        Me.panelSearch.TabIndex = 35
        Me.panelSearch.Visible = False
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(565, 5)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(28, 17)
        Me.PictureEdit2.TabIndex = 38
        Me.PictureEdit2.ToolTip = "  Clear  "
        '
        'PictureEdit1
        '
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(599, 3)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit1.Size = New System.Drawing.Size(24, 21)
        Me.PictureEdit1.TabIndex = 37
        Me.PictureEdit1.ToolTip = "  Close  "
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(104, 6)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 34
        Me.LabelControl10.Text = ":"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(14, 6)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(48, 14)
        Me.LabelControl11.TabIndex = 33
        Me.LabelControl11.Text = "Perincian"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(114, 4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSearch.Properties.Appearance.Options.UseFont = True
        Me.txtSearch.Properties.Appearance.Options.UseForeColor = True
        Me.txtSearch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSearch.Properties.MaxLength = 20
        Me.txtSearch.Size = New System.Drawing.Size(480, 20)
        Me.txtSearch.TabIndex = 32
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.GroupControl1)
        Me.PanelControl3.Controls.Add(Me.PanelControl6)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 553)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1302, 128)
        Me.PanelControl3.TabIndex = 7
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.txtKet)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(994, 128)
        Me.GroupControl1.TabIndex = 26
        Me.GroupControl1.Text = "Keterangan :"
        '
        'txtKet
        '
        Me.txtKet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtKet.EditValue = ""
        Me.txtKet.Location = New System.Drawing.Point(2, 20)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.MaxLength = 100
        Me.txtKet.Size = New System.Drawing.Size(990, 106)
        Me.txtKet.TabIndex = 0
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.LabelControl30)
        Me.PanelControl6.Controls.Add(Me.txtDiscPersen)
        Me.PanelControl6.Controls.Add(Me.LabelControl4)
        Me.PanelControl6.Controls.Add(Me.LabelControl17)
        Me.PanelControl6.Controls.Add(Me.LabelControl18)
        Me.PanelControl6.Controls.Add(Me.LabelControl16)
        Me.PanelControl6.Controls.Add(Me.LabelControl14)
        Me.PanelControl6.Controls.Add(Me.LabelControl15)
        Me.PanelControl6.Controls.Add(Me.txtDisc)
        Me.PanelControl6.Controls.Add(Me.txtPpnPersen)
        Me.PanelControl6.Controls.Add(Me.txtOngkos)
        Me.PanelControl6.Controls.Add(Me.txtNetto)
        Me.PanelControl6.Controls.Add(Me.txtPpn)
        Me.PanelControl6.Controls.Add(Me.txtLain2)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl6.Location = New System.Drawing.Point(994, 0)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(308, 128)
        Me.PanelControl6.TabIndex = 25
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Appearance.Options.UseTextOptions = True
        Me.LabelControl30.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl30.Location = New System.Drawing.Point(165, 10)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(12, 14)
        Me.LabelControl30.TabIndex = 26
        Me.LabelControl30.Text = "%"
        '
        'txtDiscPersen
        '
        Me.txtDiscPersen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDiscPersen.Location = New System.Drawing.Point(104, 7)
        Me.txtDiscPersen.Name = "txtDiscPersen"
        Me.txtDiscPersen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscPersen.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDiscPersen.Properties.Appearance.Options.UseFont = True
        Me.txtDiscPersen.Properties.Appearance.Options.UseForeColor = True
        Me.txtDiscPersen.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDiscPersen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDiscPersen.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDiscPersen.Properties.MaxLength = 20
        Me.txtDiscPersen.Properties.NullText = "0"
        Me.txtDiscPersen.Size = New System.Drawing.Size(57, 20)
        Me.txtDiscPersen.TabIndex = 14
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(79, 18)
        Me.LabelControl4.TabIndex = 13
        Me.LabelControl4.Text = "Diskon :"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Appearance.Options.UseTextOptions = True
        Me.LabelControl17.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl17.Location = New System.Drawing.Point(14, 102)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(79, 18)
        Me.LabelControl17.TabIndex = 23
        Me.LabelControl17.Text = "Netto :"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Appearance.Options.UseTextOptions = True
        Me.LabelControl18.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl18.Location = New System.Drawing.Point(165, 56)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(12, 14)
        Me.LabelControl18.TabIndex = 24
        Me.LabelControl18.Text = "%"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Appearance.Options.UseTextOptions = True
        Me.LabelControl16.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl16.Location = New System.Drawing.Point(14, 79)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(79, 18)
        Me.LabelControl16.TabIndex = 22
        Me.LabelControl16.Text = "Lain2 :"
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
        Me.LabelControl14.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(79, 18)
        Me.LabelControl14.TabIndex = 14
        Me.LabelControl14.Text = "Ongkos :"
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
        Me.LabelControl15.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(79, 18)
        Me.LabelControl15.TabIndex = 21
        Me.LabelControl15.Text = "PPN :"
        '
        'txtDisc
        '
        Me.txtDisc.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDisc.Location = New System.Drawing.Point(183, 7)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisc.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtDisc.Properties.Appearance.Options.UseFont = True
        Me.txtDisc.Properties.Appearance.Options.UseForeColor = True
        Me.txtDisc.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtDisc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtDisc.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtDisc.Properties.MaxLength = 20
        Me.txtDisc.Properties.NullText = "0"
        Me.txtDisc.Size = New System.Drawing.Size(117, 20)
        Me.txtDisc.TabIndex = 15
        '
        'txtPpnPersen
        '
        Me.txtPpnPersen.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPpnPersen.Location = New System.Drawing.Point(104, 53)
        Me.txtPpnPersen.Name = "txtPpnPersen"
        Me.txtPpnPersen.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPpnPersen.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPpnPersen.Properties.Appearance.Options.UseFont = True
        Me.txtPpnPersen.Properties.Appearance.Options.UseForeColor = True
        Me.txtPpnPersen.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPpnPersen.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPpnPersen.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPpnPersen.Properties.MaxLength = 20
        Me.txtPpnPersen.Properties.NullText = "0"
        Me.txtPpnPersen.Size = New System.Drawing.Size(57, 20)
        Me.txtPpnPersen.TabIndex = 17
        '
        'txtOngkos
        '
        Me.txtOngkos.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOngkos.Location = New System.Drawing.Point(104, 30)
        Me.txtOngkos.Name = "txtOngkos"
        Me.txtOngkos.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOngkos.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtOngkos.Properties.Appearance.Options.UseFont = True
        Me.txtOngkos.Properties.Appearance.Options.UseForeColor = True
        Me.txtOngkos.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtOngkos.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtOngkos.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtOngkos.Properties.MaxLength = 20
        Me.txtOngkos.Properties.NullText = "0"
        Me.txtOngkos.Size = New System.Drawing.Size(196, 20)
        Me.txtOngkos.TabIndex = 16
        '
        'txtNetto
        '
        Me.txtNetto.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNetto.Location = New System.Drawing.Point(104, 99)
        Me.txtNetto.Name = "txtNetto"
        Me.txtNetto.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.txtNetto.TabIndex = 20
        Me.txtNetto.TabStop = False
        '
        'txtPpn
        '
        Me.txtPpn.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPpn.Location = New System.Drawing.Point(183, 53)
        Me.txtPpn.Name = "txtPpn"
        Me.txtPpn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPpn.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPpn.Properties.Appearance.Options.UseFont = True
        Me.txtPpn.Properties.Appearance.Options.UseForeColor = True
        Me.txtPpn.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtPpn.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPpn.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPpn.Properties.MaxLength = 20
        Me.txtPpn.Properties.NullText = "0"
        Me.txtPpn.Properties.ReadOnly = True
        Me.txtPpn.Size = New System.Drawing.Size(117, 20)
        Me.txtPpn.TabIndex = 18
        Me.txtPpn.TabStop = False
        '
        'txtLain2
        '
        Me.txtLain2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLain2.Location = New System.Drawing.Point(104, 76)
        Me.txtLain2.Name = "txtLain2"
        Me.txtLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLain2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtLain2.Properties.Appearance.Options.UseFont = True
        Me.txtLain2.Properties.Appearance.Options.UseForeColor = True
        Me.txtLain2.Properties.DisplayFormat.FormatString = "#,##0.00"
        Me.txtLain2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtLain2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtLain2.Properties.MaxLength = 20
        Me.txtLain2.Properties.NullText = "0"
        Me.txtLain2.Size = New System.Drawing.Size(196, 20)
        Me.txtLain2.TabIndex = 19
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.LabelControl12)
        Me.PanelControl5.Controls.Add(Me.LabelControl29)
        Me.PanelControl5.Controls.Add(Me.LabelControl28)
        Me.PanelControl5.Controls.Add(Me.LabelControl27)
        Me.PanelControl5.Controls.Add(Me.LabelControl26)
        Me.PanelControl5.Controls.Add(Me.txtFaktur)
        Me.PanelControl5.Controls.Add(Me.LabelControl22)
        Me.PanelControl5.Controls.Add(Me.txtPelanggan)
        Me.PanelControl5.Controls.Add(Me.lblCetak)
        Me.PanelControl5.Controls.Add(Me.dtTgl)
        Me.PanelControl5.Controls.Add(Me.LabelControl23)
        Me.PanelControl5.Controls.Add(Me.LabelControl3)
        Me.PanelControl5.Controls.Add(Me.PanelControl4)
        Me.PanelControl5.Controls.Add(Me.LabelControl2)
        Me.PanelControl5.Controls.Add(Me.txtNamaToko)
        Me.PanelControl5.Controls.Add(Me.LabelControl5)
        Me.PanelControl5.Controls.Add(Me.lblToko)
        Me.PanelControl5.Controls.Add(Me.LabelControl1)
        Me.PanelControl5.Controls.Add(Me.txtToko)
        Me.PanelControl5.Controls.Add(Me.txtRef)
        Me.PanelControl5.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl5.Controls.Add(Me.txtNamaPelanggan)
        Me.PanelControl5.Controls.Add(Me.LabelControl21)
        Me.PanelControl5.Controls.Add(Me.dtTgl2)
        Me.PanelControl5.Controls.Add(Me.txtSalesman)
        Me.PanelControl5.Controls.Add(Me.dtJTGL)
        Me.PanelControl5.Controls.Add(Me.txtTerm)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl5.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(1302, 127)
        Me.PanelControl5.TabIndex = 34
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(104, 34)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl12.TabIndex = 38
        Me.LabelControl12.Text = ":"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(104, 102)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl29.TabIndex = 37
        Me.LabelControl29.Text = ":"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(104, 80)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl28.TabIndex = 36
        Me.LabelControl28.Text = ":"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(104, 57)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl27.TabIndex = 35
        Me.LabelControl27.Text = ":"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(104, 11)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl26.TabIndex = 34
        Me.LabelControl26.Text = ":"
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(114, 8)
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
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(385, 11)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(6, 14)
        Me.LabelControl22.TabIndex = 33
        Me.LabelControl22.Text = "x"
        '
        'txtPelanggan
        '
        Me.txtPelanggan.Location = New System.Drawing.Point(114, 77)
        Me.txtPelanggan.Name = "txtPelanggan"
        Me.txtPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan.Properties.MaxLength = 5
        Me.txtPelanggan.Size = New System.Drawing.Size(91, 20)
        Me.txtPelanggan.TabIndex = 4
        '
        'lblCetak
        '
        Me.lblCetak.EditValue = ""
        Me.lblCetak.Location = New System.Drawing.Point(346, 8)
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
        Me.lblCetak.TabIndex = 32
        Me.lblCetak.TabStop = False
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(114, 54)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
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
        Me.dtTgl.Size = New System.Drawing.Size(180, 20)
        Me.dtTgl.TabIndex = 2
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(300, 11)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl23.TabIndex = 31
        Me.LabelControl23.Text = "Cetak :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 79)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Pelanggan "
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.lblInfo)
        Me.PanelControl4.Location = New System.Drawing.Point(626, 100)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(321, 20)
        Me.PanelControl4.TabIndex = 25
        '
        'lblInfo
        '
        Me.lblInfo.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Appearance.Options.UseFont = True
        Me.lblInfo.Appearance.Options.UseForeColor = True
        Me.lblInfo.Appearance.Options.UseTextOptions = True
        Me.lblInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Location = New System.Drawing.Point(2, 2)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(317, 16)
        Me.lblInfo.TabIndex = 23
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Tanggal   "
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(462, 31)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(296, 20)
        Me.txtNamaToko.TabIndex = 24
        Me.txtNamaToko.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Ref."
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(404, 11)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(48, 14)
        Me.lblToko.TabIndex = 22
        Me.lblToko.Text = "Cabang :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "No. Faktur "
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(462, 8)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtToko.Properties.MaxLength = 5
        Me.txtToko.Size = New System.Drawing.Size(111, 20)
        Me.txtToko.TabIndex = 6
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(114, 31)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRef.Properties.MaxLength = 20
        Me.txtRef.Size = New System.Drawing.Size(267, 20)
        Me.txtRef.TabIndex = 1
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(209, 100)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.MaxLength = 20
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(414, 20)
        Me.txtNamaSalesman.TabIndex = 21
        Me.txtNamaSalesman.TabStop = False
        '
        'txtNamaPelanggan
        '
        Me.txtNamaPelanggan.Location = New System.Drawing.Point(209, 77)
        Me.txtNamaPelanggan.Name = "txtNamaPelanggan"
        Me.txtNamaPelanggan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan.Properties.MaxLength = 20
        Me.txtNamaPelanggan.Properties.ReadOnly = True
        Me.txtNamaPelanggan.Size = New System.Drawing.Size(414, 20)
        Me.txtNamaPelanggan.TabIndex = 10
        Me.txtNamaPelanggan.TabStop = False
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(14, 101)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl21.TabIndex = 19
        Me.LabelControl21.Text = "Salesman  "
        '
        'dtTgl2
        '
        Me.dtTgl2.EditValue = Nothing
        Me.dtTgl2.Location = New System.Drawing.Point(513, 54)
        Me.dtTgl2.Name = "dtTgl2"
        Me.dtTgl2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl2.Properties.Appearance.Options.UseFont = True
        Me.dtTgl2.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl2.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl2.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTgl2.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl2.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl2.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl2.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTgl2.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl2.Properties.Mask.BeepOnError = True
        Me.dtTgl2.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl2.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl2.Properties.MaxLength = 30
        Me.dtTgl2.Size = New System.Drawing.Size(110, 20)
        Me.dtTgl2.TabIndex = 3
        Me.dtTgl2.TabStop = False
        Me.dtTgl2.Visible = False
        '
        'txtSalesman
        '
        Me.txtSalesman.Location = New System.Drawing.Point(114, 100)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(91, 20)
        Me.txtSalesman.TabIndex = 5
        '
        'dtJTGL
        '
        Me.dtJTGL.EditValue = Nothing
        Me.dtJTGL.Location = New System.Drawing.Point(346, 54)
        Me.dtJTGL.Name = "dtJTGL"
        Me.dtJTGL.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtJTGL.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtJTGL.Properties.Appearance.Options.UseFont = True
        Me.dtJTGL.Properties.Appearance.Options.UseForeColor = True
        Me.dtJTGL.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtJTGL.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtJTGL.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtJTGL.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtJTGL.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtJTGL.Properties.Mask.BeepOnError = True
        Me.dtJTGL.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtJTGL.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtJTGL.Properties.MaxLength = 30
        Me.dtJTGL.Properties.ReadOnly = True
        Me.dtJTGL.Size = New System.Drawing.Size(161, 20)
        Me.dtJTGL.TabIndex = 18
        Me.dtJTGL.TabStop = False
        Me.dtJTGL.Visible = False
        '
        'txtTerm
        '
        Me.txtTerm.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTerm.Location = New System.Drawing.Point(297, 54)
        Me.txtTerm.Name = "txtTerm"
        Me.txtTerm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtTerm.Properties.Appearance.Options.UseFont = True
        Me.txtTerm.Properties.Appearance.Options.UseForeColor = True
        Me.txtTerm.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtTerm.Properties.MaxLength = 20
        Me.txtTerm.Properties.NullText = "0"
        Me.txtTerm.Size = New System.Drawing.Size(46, 20)
        Me.txtTerm.TabIndex = 3
        Me.txtTerm.Visible = False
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
        Me.PanelControl2.Location = New System.Drawing.Point(0, 683)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1306, 50)
        Me.PanelControl2.TabIndex = 40
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.AutoRefresh)
        Me.PanelControl7.Controls.Add(Me.cmdPrev)
        Me.PanelControl7.Controls.Add(Me.cmdNext)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(1166, 0)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(140, 50)
        Me.PanelControl7.TabIndex = 25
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
        Me.cmdPrev.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdPrev.Location = New System.Drawing.Point(44, 5)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(43, 40)
        Me.cmdPrev.TabIndex = 1
        '
        'cmdNext
        '
        Me.cmdNext.ImageOptions.Image = CType(resources.GetObject("cmdNext.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdNext.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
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
        Me.lblLocked.Location = New System.Drawing.Point(796, 8)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(110, 33)
        Me.lblLocked.TabIndex = 23
        Me.lblLocked.Text = "LOCKED"
        Me.lblLocked.Visible = False
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdKeluar.Location = New System.Drawing.Point(677, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(110, 40)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar-Esc"
        '
        'cmdTabel
        '
        Me.cmdTabel.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabel.Appearance.Options.UseFont = True
        Me.cmdTabel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTabel.Location = New System.Drawing.Point(341, 5)
        Me.cmdTabel.Name = "cmdTabel"
        Me.cmdTabel.Size = New System.Drawing.Size(110, 40)
        Me.cmdTabel.TabIndex = 4
        Me.cmdTabel.Text = "&Tabel-F7"
        '
        'cmdCetak
        '
        Me.cmdCetak.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCetak.Appearance.Options.UseFont = True
        Me.cmdCetak.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdCetak.Location = New System.Drawing.Point(453, 5)
        Me.cmdCetak.Name = "cmdCetak"
        Me.cmdCetak.Size = New System.Drawing.Size(110, 40)
        Me.cmdCetak.TabIndex = 5
        Me.cmdCetak.Text = "&Cetak-F8"
        '
        'cmdSimpan
        '
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdSimpan.Location = New System.Drawing.Point(565, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(110, 40)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan-F12"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHapus.Location = New System.Drawing.Point(229, 5)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(110, 40)
        Me.cmdHapus.TabIndex = 3
        Me.cmdHapus.Text = "&Hapus-F6"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdUbah.Location = New System.Drawing.Point(117, 5)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(110, 40)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah-F5"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTambah.Location = New System.Drawing.Point(5, 5)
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
        'frmGantiRetur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1306, 733)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmGantiRetur"
        Me.Text = "Ganti Retur"
        CType(Me.panelPelangganUmum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPelangganUmum.ResumeLayout(False)
        Me.panelPelangganUmum.PerformLayout()
        CType(Me.txtTelpUmum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL2Umum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAL1Umum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaUmum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.PanelTipeCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTipeCetak.ResumeLayout(False)
        Me.PanelTipeCetak.PerformLayout()
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSN.ResumeLayout(False)
        CType(Me.cboTipeKertas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reLookNama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookGD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repHarga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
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
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.txtDiscPersen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPpnPersen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOngkos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNetto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLain2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl2.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtJTGL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.AutoRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
