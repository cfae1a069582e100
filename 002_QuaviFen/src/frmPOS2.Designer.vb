Partial Class frmPOS2
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOS2))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions3 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim EditorButtonImageOptions4 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Me.panelAtas = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit6 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit5 = New DevExpress.XtraEditors.PictureEdit()
        Me.lblTglJam = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl8 = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.lblAlamat2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblAlamat = New DevExpress.XtraEditors.LabelControl()
        Me.lblPerusahaan = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.panelBawah = New DevExpress.XtraEditors.PanelControl()
        Me.PictureEdit4 = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.lblUser = New DevExpress.XtraEditors.LabelControl()
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit()
        Me.lblServer = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl10 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSetingHarga = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSetingBonus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSetingPOS = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdStockBarang = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHargaBarang = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEditBarang = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDeleteBarang = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraScrollableControl2 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBayar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBatal = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTable = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUbah = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl9 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.lblTotal = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.INV = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BARCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HARGA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.QTY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.UNIT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DISC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NILAI_DISC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TOTAL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repEdit = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repBarang = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.repLookBarang = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.repLookUpBarang = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.BandedGridView1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.gridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn1 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn3 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn5 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn4 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn6 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn7 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn8 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl7 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCetak = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTipe = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.lblPelanggan = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTgl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.lblInvoice = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.grdGrid2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ROW_NO2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemSearchLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit()
        Me.BandedGridView2 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.BandedGridColumn9 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn10 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn11 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn12 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn13 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn14 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn15 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.BandedGridColumn16 = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.panelTambah = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.rgTipe = New DevExpress.XtraEditors.RadioGroup()
        Me.PictureEdit7 = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl115 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelangganUmum = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl54 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaPelangganUmum = New DevExpress.XtraEditors.TextEdit()
        CType(Me.panelAtas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelAtas.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelBawah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelBawah.SuspendLayout()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl10.SuspendLayout()
        Me.XtraScrollableControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repBarang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookBarang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookUpBarang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BandedGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        CType(Me.grdGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BandedGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelTambah, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTambah.SuspendLayout()
        CType(Me.rgTipe.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelangganUmum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelangganUmum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelAtas
        '
        Me.panelAtas.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.panelAtas.Appearance.Options.UseBackColor = True
        Me.panelAtas.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelAtas.Controls.Add(Me.PanelControl6)
        Me.panelAtas.Controls.Add(Me.PanelControl8)
        Me.panelAtas.Controls.Add(Me.LabelControl3)
        Me.panelAtas.Controls.Add(Me.LabelControl13)
        Me.panelAtas.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelAtas.Location = New System.Drawing.Point(0, 0)
        Me.panelAtas.LookAndFeel.UseDefaultLookAndFeel = False
        Me.panelAtas.Name = "panelAtas"
        Me.panelAtas.Size = New System.Drawing.Size(1360, 101)
        Me.panelAtas.TabIndex = 0
        '
        'PanelControl6
        '
        Me.PanelControl6.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.PanelControl6.Appearance.Options.UseBackColor = True
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.PictureEdit6)
        Me.PanelControl6.Controls.Add(Me.PictureEdit5)
        Me.PanelControl6.Controls.Add(Me.lblTglJam)
        Me.PanelControl6.Controls.Add(Me.PictureEdit3)
        Me.PanelControl6.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl6.Location = New System.Drawing.Point(1170, 0)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(190, 91)
        Me.PanelControl6.TabIndex = 7
        '
        'PictureEdit6
        '
        Me.PictureEdit6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit6.EditValue = CType(resources.GetObject("PictureEdit6.EditValue"), Object)
        Me.PictureEdit6.Location = New System.Drawing.Point(130, 3)
        Me.PictureEdit6.Name = "PictureEdit6"
        Me.PictureEdit6.Properties.AllowFocused = False
        Me.PictureEdit6.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit6.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit6.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit6.Properties.ShowMenu = False
        Me.PictureEdit6.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit6.Size = New System.Drawing.Size(26, 26)
        Me.PictureEdit6.TabIndex = 7
        '
        'PictureEdit5
        '
        Me.PictureEdit5.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit5.EditValue = CType(resources.GetObject("PictureEdit5.EditValue"), Object)
        Me.PictureEdit5.Location = New System.Drawing.Point(158, 3)
        Me.PictureEdit5.Name = "PictureEdit5"
        Me.PictureEdit5.Properties.AllowFocused = False
        Me.PictureEdit5.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit5.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit5.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit5.Properties.ShowMenu = False
        Me.PictureEdit5.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit5.Size = New System.Drawing.Size(26, 26)
        Me.PictureEdit5.TabIndex = 6
        '
        'lblTglJam
        '
        Me.lblTglJam.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTglJam.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblTglJam.Appearance.Options.UseFont = True
        Me.lblTglJam.Appearance.Options.UseForeColor = True
        Me.lblTglJam.Appearance.Options.UseTextOptions = True
        Me.lblTglJam.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTglJam.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTglJam.Location = New System.Drawing.Point(69, 53)
        Me.lblTglJam.Name = "lblTglJam"
        Me.lblTglJam.Size = New System.Drawing.Size(111, 35)
        Me.lblTglJam.TabIndex = 5
        Me.lblTglJam.Text = "10:11 AM  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "25 Sep 2015"
        '
        'PictureEdit3
        '
        Me.PictureEdit3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit3.EditValue = CType(resources.GetObject("PictureEdit3.EditValue"), Object)
        Me.PictureEdit3.Location = New System.Drawing.Point(15, 12)
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.AllowFocused = False
        Me.PictureEdit3.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit3.Properties.ShowMenu = False
        Me.PictureEdit3.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit3.Size = New System.Drawing.Size(31, 33)
        Me.PictureEdit3.TabIndex = 4
        Me.PictureEdit3.Visible = False
        '
        'PanelControl8
        '
        Me.PanelControl8.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.PanelControl8.Appearance.Options.UseBackColor = True
        Me.PanelControl8.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl8.Controls.Add(Me.PictureEdit1)
        Me.PanelControl8.Controls.Add(Me.lblAlamat2)
        Me.PanelControl8.Controls.Add(Me.lblAlamat)
        Me.PanelControl8.Controls.Add(Me.lblPerusahaan)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl8.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(374, 91)
        Me.PanelControl8.TabIndex = 5
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit1.EditValue = CType(resources.GetObject("PictureEdit1.EditValue"), Object)
        Me.PictureEdit1.Location = New System.Drawing.Point(4, 8)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.AllowFocused = False
        Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit1.Properties.ShowMenu = False
        Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit1.Size = New System.Drawing.Size(77, 77)
        Me.PictureEdit1.TabIndex = 4
        '
        'lblAlamat2
        '
        Me.lblAlamat2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlamat2.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblAlamat2.Appearance.Options.UseFont = True
        Me.lblAlamat2.Appearance.Options.UseForeColor = True
        Me.lblAlamat2.Location = New System.Drawing.Point(87, 66)
        Me.lblAlamat2.Name = "lblAlamat2"
        Me.lblAlamat2.Size = New System.Drawing.Size(111, 16)
        Me.lblAlamat2.TabIndex = 3
        Me.lblAlamat2.Text = "KOTA CONTOH"
        '
        'lblAlamat
        '
        Me.lblAlamat.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlamat.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblAlamat.Appearance.Options.UseFont = True
        Me.lblAlamat.Appearance.Options.UseForeColor = True
        Me.lblAlamat.Location = New System.Drawing.Point(87, 47)
        Me.lblAlamat.Name = "lblAlamat"
        Me.lblAlamat.Size = New System.Drawing.Size(226, 16)
        Me.lblAlamat.TabIndex = 2
        Me.lblAlamat.Text = "JL. CONTOH RAYA NO.1"
        '
        'lblPerusahaan
        '
        Me.lblPerusahaan.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPerusahaan.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblPerusahaan.Appearance.Options.UseFont = True
        Me.lblPerusahaan.Appearance.Options.UseForeColor = True
        Me.lblPerusahaan.Appearance.Options.UseTextOptions = True
        Me.lblPerusahaan.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.lblPerusahaan.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblPerusahaan.Location = New System.Drawing.Point(87, 12)
        Me.lblPerusahaan.Name = "lblPerusahaan"
        Me.lblPerusahaan.Size = New System.Drawing.Size(110, 33)
        Me.lblPerusahaan.TabIndex = 1
        Me.lblPerusahaan.Text = "TOKO CONTOH"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LabelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelControl3.LineColor = System.Drawing.Color.White
        Me.LabelControl3.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl3.LineVisible = True
        Me.LabelControl3.Location = New System.Drawing.Point(0, 91)
        Me.LabelControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl3.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.ShowLineShadow = False
        Me.LabelControl3.Size = New System.Drawing.Size(1360, 10)
        Me.LabelControl3.TabIndex = 2
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Times New Roman", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl13.Appearance.Options.UseBackColor = True
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Appearance.Options.UseTextOptions = True
        Me.LabelControl13.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelControl13.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(1360, 101)
        Me.LabelControl13.TabIndex = 6
        Me.LabelControl13.Text = "POINT OF SALES "
        '
        'panelBawah
        '
        Me.panelBawah.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.panelBawah.Appearance.Options.UseBackColor = True
        Me.panelBawah.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelBawah.Controls.Add(Me.PictureEdit4)
        Me.panelBawah.Controls.Add(Me.PanelControl5)
        Me.panelBawah.Controls.Add(Me.lblServer)
        Me.panelBawah.Controls.Add(Me.LabelControl4)
        Me.panelBawah.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelBawah.Location = New System.Drawing.Point(0, 672)
        Me.panelBawah.LookAndFeel.UseDefaultLookAndFeel = False
        Me.panelBawah.LookAndFeel.UseWindowsXPTheme = True
        Me.panelBawah.Name = "panelBawah"
        Me.panelBawah.Size = New System.Drawing.Size(1360, 35)
        Me.panelBawah.TabIndex = 45
        '
        'PictureEdit4
        '
        Me.PictureEdit4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit4.EditValue = CType(resources.GetObject("PictureEdit4.EditValue"), Object)
        Me.PictureEdit4.Location = New System.Drawing.Point(3, 5)
        Me.PictureEdit4.Name = "PictureEdit4"
        Me.PictureEdit4.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit4.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit4.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit4.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit4.Size = New System.Drawing.Size(30, 30)
        Me.PictureEdit4.TabIndex = 4
        '
        'PanelControl5
        '
        Me.PanelControl5.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl5.Appearance.Options.UseBackColor = True
        Me.PanelControl5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl5.Controls.Add(Me.lblUser)
        Me.PanelControl5.Controls.Add(Me.PictureEdit2)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl5.Location = New System.Drawing.Point(1006, 5)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(354, 30)
        Me.PanelControl5.TabIndex = 2
        '
        'lblUser
        '
        Me.lblUser.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblUser.Appearance.Options.UseFont = True
        Me.lblUser.Appearance.Options.UseForeColor = True
        Me.lblUser.Appearance.Options.UseTextOptions = True
        Me.lblUser.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblUser.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblUser.Location = New System.Drawing.Point(76, 5)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(240, 19)
        Me.lblUser.TabIndex = 2
        Me.lblUser.Text = "."
        '
        'PictureEdit2
        '
        Me.PictureEdit2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(319, -1)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(30, 30)
        Me.PictureEdit2.TabIndex = 1
        '
        'lblServer
        '
        Me.lblServer.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServer.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblServer.Appearance.Options.UseFont = True
        Me.lblServer.Appearance.Options.UseForeColor = True
        Me.lblServer.Location = New System.Drawing.Point(39, 14)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(4, 13)
        Me.lblServer.TabIndex = 3
        Me.lblServer.Text = "."
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl4.LineColor = System.Drawing.Color.White
        Me.LabelControl4.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl4.LookAndFeel.UseWindowsXPTheme = True
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.ShowLineShadow = False
        Me.LabelControl4.Size = New System.Drawing.Size(1360, 5)
        Me.LabelControl4.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(0, 101)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(4, 571)
        Me.PanelControl1.TabIndex = 46
        Me.PanelControl1.Visible = False
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PanelControl2.Appearance.Options.UseBackColor = True
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.PanelControl2.Controls.Add(Me.PanelControl10)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(1198, 101)
        Me.PanelControl2.LookAndFeel.SkinName = "Foggy"
        Me.PanelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(162, 571)
        Me.PanelControl2.TabIndex = 47
        '
        'PanelControl10
        '
        Me.PanelControl10.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl10.Appearance.Options.UseBackColor = True
        Me.PanelControl10.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl10.Controls.Add(Me.SimpleButton1)
        Me.PanelControl10.Controls.Add(Me.cmdSetingHarga)
        Me.PanelControl10.Controls.Add(Me.cmdSetingBonus)
        Me.PanelControl10.Controls.Add(Me.cmdSetingPOS)
        Me.PanelControl10.Controls.Add(Me.LabelControl9)
        Me.PanelControl10.Controls.Add(Me.cmdStockBarang)
        Me.PanelControl10.Controls.Add(Me.cmdHargaBarang)
        Me.PanelControl10.Controls.Add(Me.cmdEditBarang)
        Me.PanelControl10.Controls.Add(Me.cmdDeleteBarang)
        Me.PanelControl10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl10.Location = New System.Drawing.Point(6, 6)
        Me.PanelControl10.Name = "PanelControl10"
        Me.PanelControl10.Size = New System.Drawing.Size(150, 559)
        Me.PanelControl10.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.AllowFocus = False
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(0, 176)
        Me.SimpleButton1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton1.LookAndFeel.UseWindowsXPTheme = True
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(150, 44)
        Me.SimpleButton1.TabIndex = 8
        Me.SimpleButton1.Text = "5. Hitung Bonus"
        '
        'cmdSetingHarga
        '
        Me.cmdSetingHarga.AllowFocus = False
        Me.cmdSetingHarga.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetingHarga.Appearance.Options.UseFont = True
        Me.cmdSetingHarga.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdSetingHarga.ImageOptions.Image = CType(resources.GetObject("cmdSetingHarga.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSetingHarga.Location = New System.Drawing.Point(0, 412)
        Me.cmdSetingHarga.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSetingHarga.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdSetingHarga.Name = "cmdSetingHarga"
        Me.cmdSetingHarga.Size = New System.Drawing.Size(150, 44)
        Me.cmdSetingHarga.TabIndex = 7
        Me.cmdSetingHarga.Text = "Seting Harga"
        '
        'cmdSetingBonus
        '
        Me.cmdSetingBonus.AllowFocus = False
        Me.cmdSetingBonus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetingBonus.Appearance.Options.UseFont = True
        Me.cmdSetingBonus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdSetingBonus.ImageOptions.Image = CType(resources.GetObject("cmdSetingBonus.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSetingBonus.Location = New System.Drawing.Point(0, 456)
        Me.cmdSetingBonus.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSetingBonus.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdSetingBonus.Name = "cmdSetingBonus"
        Me.cmdSetingBonus.Size = New System.Drawing.Size(150, 44)
        Me.cmdSetingBonus.TabIndex = 2
        Me.cmdSetingBonus.Text = "Seting Bonus"
        '
        'cmdSetingPOS
        '
        Me.cmdSetingPOS.AllowFocus = False
        Me.cmdSetingPOS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSetingPOS.Appearance.Options.UseFont = True
        Me.cmdSetingPOS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdSetingPOS.ImageOptions.Image = CType(resources.GetObject("cmdSetingPOS.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSetingPOS.Location = New System.Drawing.Point(0, 500)
        Me.cmdSetingPOS.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSetingPOS.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdSetingPOS.Name = "cmdSetingPOS"
        Me.cmdSetingPOS.Size = New System.Drawing.Size(150, 44)
        Me.cmdSetingPOS.TabIndex = 6
        Me.cmdSetingPOS.Text = "Seting POS"
        '
        'LabelControl9
        '
        Me.LabelControl9.AllowHtmlString = True
        Me.LabelControl9.AllowHtmlTextInToolTip = DevExpress.Utils.DefaultBoolean.[True]
        Me.LabelControl9.Appearance.Options.UseTextOptions = True
        Me.LabelControl9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl9.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelControl9.Location = New System.Drawing.Point(0, 544)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(150, 15)
        Me.LabelControl9.TabIndex = 5
        Me.LabelControl9.Text = "www.vendor.example"
        '
        'cmdStockBarang
        '
        Me.cmdStockBarang.AllowFocus = False
        Me.cmdStockBarang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStockBarang.Appearance.Options.UseFont = True
        Me.cmdStockBarang.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdStockBarang.ImageOptions.Image = CType(resources.GetObject("cmdStockBarang.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdStockBarang.Location = New System.Drawing.Point(0, 132)
        Me.cmdStockBarang.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdStockBarang.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdStockBarang.Name = "cmdStockBarang"
        Me.cmdStockBarang.Size = New System.Drawing.Size(150, 44)
        Me.cmdStockBarang.TabIndex = 4
        Me.cmdStockBarang.Text = "4. Lihat Stock"
        '
        'cmdHargaBarang
        '
        Me.cmdHargaBarang.AllowFocus = False
        Me.cmdHargaBarang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHargaBarang.Appearance.Options.UseFont = True
        Me.cmdHargaBarang.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdHargaBarang.ImageOptions.Image = CType(resources.GetObject("cmdHargaBarang.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdHargaBarang.Location = New System.Drawing.Point(0, 88)
        Me.cmdHargaBarang.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdHargaBarang.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdHargaBarang.Name = "cmdHargaBarang"
        Me.cmdHargaBarang.Size = New System.Drawing.Size(150, 44)
        Me.cmdHargaBarang.TabIndex = 3
        Me.cmdHargaBarang.Text = "3. Cek Harga"
        '
        'cmdEditBarang
        '
        Me.cmdEditBarang.AllowFocus = False
        Me.cmdEditBarang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditBarang.Appearance.Options.UseFont = True
        Me.cmdEditBarang.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdEditBarang.ImageOptions.Image = CType(resources.GetObject("cmdEditBarang.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdEditBarang.Location = New System.Drawing.Point(0, 44)
        Me.cmdEditBarang.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEditBarang.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdEditBarang.Name = "cmdEditBarang"
        Me.cmdEditBarang.Size = New System.Drawing.Size(150, 44)
        Me.cmdEditBarang.TabIndex = 1
        Me.cmdEditBarang.Text = "2. Edit Barang"
        '
        'cmdDeleteBarang
        '
        Me.cmdDeleteBarang.AllowFocus = False
        Me.cmdDeleteBarang.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteBarang.Appearance.Options.UseFont = True
        Me.cmdDeleteBarang.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmdDeleteBarang.ImageOptions.Image = CType(resources.GetObject("cmdDeleteBarang.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdDeleteBarang.Location = New System.Drawing.Point(0, 0)
        Me.cmdDeleteBarang.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDeleteBarang.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdDeleteBarang.Name = "cmdDeleteBarang"
        Me.cmdDeleteBarang.Size = New System.Drawing.Size(150, 44)
        Me.cmdDeleteBarang.TabIndex = 0
        Me.cmdDeleteBarang.Text = "1. Hapus Barang"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelControl10.Location = New System.Drawing.Point(6, 565)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(150, 4)
        Me.LabelControl10.TabIndex = 54
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl6.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(150, 0)
        Me.LabelControl6.TabIndex = 52
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelControl2.Location = New System.Drawing.Point(156, 6)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 563)
        Me.LabelControl2.TabIndex = 51
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl15.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl15.Location = New System.Drawing.Point(2, 6)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(4, 563)
        Me.LabelControl15.TabIndex = 49
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl7.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(158, 4)
        Me.LabelControl7.TabIndex = 53
        '
        'XtraScrollableControl2
        '
        Me.XtraScrollableControl2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.XtraScrollableControl2.Appearance.Options.UseBackColor = True
        Me.XtraScrollableControl2.Controls.Add(Me.cmdExit)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdBayar)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdBatal)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdPrint)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdTable)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdHapus)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdUbah)
        Me.XtraScrollableControl2.Controls.Add(Me.cmdTambah)
        Me.XtraScrollableControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl2.Location = New System.Drawing.Point(2, 2)
        Me.XtraScrollableControl2.Name = "XtraScrollableControl2"
        Me.XtraScrollableControl2.Size = New System.Drawing.Size(1186, 45)
        Me.XtraScrollableControl2.TabIndex = 0
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Appearance.Options.UseTextOptions = True
        Me.cmdExit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.cmdExit.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 0
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(840, 0)
        Me.cmdExit.LookAndFeel.SkinName = "Money Twins"
        Me.cmdExit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdExit.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(120, 45)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Keluar"
        '
        'cmdBayar
        '
        Me.cmdBayar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBayar.Appearance.Options.UseFont = True
        Me.cmdBayar.Appearance.Options.UseTextOptions = True
        Me.cmdBayar.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdBayar.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdBayar.Enabled = False
        Me.cmdBayar.ImageOptions.Image = CType(resources.GetObject("cmdBayar.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdBayar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdBayar.Location = New System.Drawing.Point(720, 0)
        Me.cmdBayar.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdBayar.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBayar.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdBayar.Name = "cmdBayar"
        Me.cmdBayar.Size = New System.Drawing.Size(120, 45)
        Me.cmdBayar.TabIndex = 6
        Me.cmdBayar.Text = "F10 - Bayar"
        '
        'cmdBatal
        '
        Me.cmdBatal.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBatal.Appearance.Options.UseFont = True
        Me.cmdBatal.Appearance.Options.UseTextOptions = True
        Me.cmdBatal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdBatal.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdBatal.Enabled = False
        Me.cmdBatal.ImageOptions.Image = CType(resources.GetObject("cmdBatal.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdBatal.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdBatal.Location = New System.Drawing.Point(600, 0)
        Me.cmdBatal.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdBatal.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBatal.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdBatal.Name = "cmdBatal"
        Me.cmdBatal.Size = New System.Drawing.Size(120, 45)
        Me.cmdBatal.TabIndex = 5
        Me.cmdBatal.Text = "F9 - Batal"
        '
        'cmdPrint
        '
        Me.cmdPrint.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Appearance.Options.UseFont = True
        Me.cmdPrint.Appearance.Options.UseTextOptions = True
        Me.cmdPrint.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdPrint.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.ImageOptions.Image = CType(resources.GetObject("cmdPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(480, 0)
        Me.cmdPrint.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdPrint.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPrint.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(120, 45)
        Me.cmdPrint.TabIndex = 4
        Me.cmdPrint.Text = "F8 - Print"
        '
        'cmdTable
        '
        Me.cmdTable.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTable.Appearance.Options.UseFont = True
        Me.cmdTable.Appearance.Options.UseTextOptions = True
        Me.cmdTable.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdTable.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdTable.ImageOptions.Image = CType(resources.GetObject("cmdTable.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTable.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTable.Location = New System.Drawing.Point(360, 0)
        Me.cmdTable.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdTable.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdTable.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdTable.Name = "cmdTable"
        Me.cmdTable.Size = New System.Drawing.Size(120, 45)
        Me.cmdTable.TabIndex = 3
        Me.cmdTable.Text = "F7 - Tabel"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.Appearance.Options.UseTextOptions = True
        Me.cmdHapus.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdHapus.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdHapus.Enabled = False
        Me.cmdHapus.ImageOptions.Image = CType(resources.GetObject("cmdHapus.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdHapus.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHapus.Location = New System.Drawing.Point(240, 0)
        Me.cmdHapus.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdHapus.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdHapus.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(120, 45)
        Me.cmdHapus.TabIndex = 2
        Me.cmdHapus.Text = "F6 - Hapus"
        '
        'cmdUbah
        '
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.Appearance.Options.UseTextOptions = True
        Me.cmdUbah.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdUbah.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdUbah.Enabled = False
        Me.cmdUbah.ImageOptions.Image = CType(resources.GetObject("cmdUbah.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdUbah.Location = New System.Drawing.Point(120, 0)
        Me.cmdUbah.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdUbah.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdUbah.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(120, 45)
        Me.cmdUbah.TabIndex = 1
        Me.cmdUbah.Text = "F5 - Ubah"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.Appearance.Options.UseTextOptions = True
        Me.cmdTambah.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.cmdTambah.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdTambah.ImageOptions.Image = CType(resources.GetObject("cmdTambah.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdTambah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTambah.Location = New System.Drawing.Point(0, 0)
        Me.cmdTambah.LookAndFeel.SkinName = "Office 2007 Pink"
        Me.cmdTambah.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdTambah.LookAndFeel.UseWindowsXPTheme = True
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(120, 45)
        Me.cmdTambah.TabIndex = 0
        Me.cmdTambah.Text = "F4 - Tambah"
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.PanelControl9)
        Me.PanelControl3.Controls.Add(Me.LabelControl14)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(4, 619)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1190, 53)
        Me.PanelControl3.TabIndex = 48
        '
        'PanelControl9
        '
        Me.PanelControl9.Appearance.BackColor = System.Drawing.Color.White
        Me.PanelControl9.Appearance.Options.UseBackColor = True
        Me.PanelControl9.Controls.Add(Me.XtraScrollableControl2)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl9.Location = New System.Drawing.Point(0, 4)
        Me.PanelControl9.LookAndFeel.SkinName = "Foggy"
        Me.PanelControl9.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(1190, 49)
        Me.PanelControl9.TabIndex = 50
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl14.Appearance.Options.UseBackColor = True
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LabelControl14.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl14.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(1190, 4)
        Me.LabelControl14.TabIndex = 51
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl4.Appearance.Options.UseBackColor = True
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.lblTotal)
        Me.PanelControl4.Controls.Add(Me.LabelControl12)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(4, 101)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1190, 79)
        Me.PanelControl4.TabIndex = 49
        '
        'lblTotal
        '
        Me.lblTotal.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.lblTotal.Appearance.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Appearance.Options.UseBackColor = True
        Me.lblTotal.Appearance.Options.UseFont = True
        Me.lblTotal.Appearance.Options.UseForeColor = True
        Me.lblTotal.Appearance.Options.UseTextOptions = True
        Me.lblTotal.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotal.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotal.Location = New System.Drawing.Point(93, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(1097, 79)
        Me.lblTotal.TabIndex = 6
        Me.lblTotal.Text = "0.00"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseBackColor = True
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl12.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(93, 79)
        Me.LabelControl12.TabIndex = 5
        Me.LabelControl12.Text = "Rp"
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(4, 209)
        Me.grdGrid.LookAndFeel.SkinName = "Foggy"
        Me.grdGrid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repEdit, Me.repDelete, Me.repBarang, Me.repLookBarang, Me.repLookUpBarang})
        Me.grdGrid.Size = New System.Drawing.Size(1190, 410)
        Me.grdGrid.TabIndex = 0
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
        Me.GridView1.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.ViewCaption.Options.UseFont = True
        Me.GridView1.ColumnPanelRowHeight = 35
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.INV, Me.ROW_NO, Me.BARCODE, Me.NAMA, Me.GridColumn3, Me.HARGA, Me.QTY, Me.UNIT, Me.DISC, Me.NILAI_DISC, Me.TOTAL, Me.GridColumn1, Me.GridColumn2, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView1.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView1.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView1.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.RowHeight = 30
        Me.GridView1.RowSeparatorHeight = 1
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
        Me.ROW_NO.Width = 40
        '
        'BARCODE
        '
        Me.BARCODE.AppearanceCell.Options.UseTextOptions = True
        Me.BARCODE.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.BARCODE.Caption = "Barcode/Imei"
        Me.BARCODE.FieldName = "SN"
        Me.BARCODE.Name = "BARCODE"
        Me.BARCODE.OptionsColumn.FixedWidth = True
        Me.BARCODE.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Custom, "SN", "F3 : cari barang")})
        Me.BARCODE.Visible = True
        Me.BARCODE.VisibleIndex = 1
        Me.BARCODE.Width = 230
        '
        'NAMA
        '
        Me.NAMA.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.NAMA.AppearanceCell.Options.UseBackColor = True
        Me.NAMA.Caption = "Perincian"
        Me.NAMA.FieldName = "NAMA"
        Me.NAMA.Name = "NAMA"
        Me.NAMA.OptionsColumn.AllowEdit = False
        Me.NAMA.OptionsColumn.AllowFocus = False
        Me.NAMA.OptionsColumn.ReadOnly = True
        Me.NAMA.Visible = True
        Me.NAMA.VisibleIndex = 2
        Me.NAMA.Width = 331
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Gudang"
        Me.GridColumn3.FieldName = "GD"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.FixedWidth = True
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 55
        '
        'HARGA
        '
        Me.HARGA.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.HARGA.AppearanceCell.Options.UseBackColor = True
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
        Me.HARGA.Width = 130
        '
        'QTY
        '
        Me.QTY.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.QTY.AppearanceCell.Options.UseBackColor = True
        Me.QTY.AppearanceCell.Options.UseTextOptions = True
        Me.QTY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.AppearanceHeader.Options.UseTextOptions = True
        Me.QTY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.QTY.Caption = "Qty"
        Me.QTY.DisplayFormat.FormatString = "#,##0.00"
        Me.QTY.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.QTY.FieldName = "QTY"
        Me.QTY.Name = "QTY"
        Me.QTY.OptionsColumn.AllowEdit = False
        Me.QTY.OptionsColumn.AllowFocus = False
        Me.QTY.OptionsColumn.FixedWidth = True
        Me.QTY.OptionsColumn.ReadOnly = True
        Me.QTY.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.QTY.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTY", "{0:#,##0.00}")})
        Me.QTY.Visible = True
        Me.QTY.VisibleIndex = 5
        Me.QTY.Width = 52
        '
        'UNIT
        '
        Me.UNIT.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.UNIT.AppearanceCell.Options.UseBackColor = True
        Me.UNIT.Caption = "Stn"
        Me.UNIT.FieldName = "SATUAN"
        Me.UNIT.Name = "UNIT"
        Me.UNIT.OptionsColumn.AllowEdit = False
        Me.UNIT.OptionsColumn.AllowFocus = False
        Me.UNIT.OptionsColumn.FixedWidth = True
        Me.UNIT.OptionsColumn.ReadOnly = True
        Me.UNIT.Visible = True
        Me.UNIT.VisibleIndex = 6
        Me.UNIT.Width = 56
        '
        'DISC
        '
        Me.DISC.Caption = "Disc"
        Me.DISC.FieldName = "DISC"
        Me.DISC.Name = "DISC"
        Me.DISC.OptionsColumn.AllowEdit = False
        Me.DISC.OptionsColumn.AllowFocus = False
        Me.DISC.OptionsColumn.FixedWidth = True
        Me.DISC.OptionsColumn.ReadOnly = True
        Me.DISC.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.DISC.Width = 58
        '
        'NILAI_DISC
        '
        Me.NILAI_DISC.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.NILAI_DISC.AppearanceCell.Options.UseBackColor = True
        Me.NILAI_DISC.AppearanceCell.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.AppearanceHeader.Options.UseTextOptions = True
        Me.NILAI_DISC.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NILAI_DISC.Caption = "Diskon"
        Me.NILAI_DISC.DisplayFormat.FormatString = "#,##0.00"
        Me.NILAI_DISC.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.NILAI_DISC.FieldName = "NILAI_DISC"
        Me.NILAI_DISC.Name = "NILAI_DISC"
        Me.NILAI_DISC.OptionsColumn.AllowEdit = False
        Me.NILAI_DISC.OptionsColumn.AllowFocus = False
        Me.NILAI_DISC.OptionsColumn.FixedWidth = True
        Me.NILAI_DISC.OptionsColumn.ReadOnly = True
        Me.NILAI_DISC.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_DISC", "{0:#,##0.00}")})
        Me.NILAI_DISC.Visible = True
        Me.NILAI_DISC.VisibleIndex = 7
        Me.NILAI_DISC.Width = 130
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
        Me.GridColumn4.Width = 29
        '
        'repEdit
        '
        Me.repEdit.AutoHeight = False
        Me.repEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Glyph], "", 50, True, True, False, EditorButtonImageOptions1)})
        Me.repEdit.Name = "repEdit"
        Me.repEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "RECNUM"
        Me.GridColumn5.FieldName = "RECNUM"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Del"
        Me.GridColumn6.ColumnEdit = Me.repDelete
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.Width = 40
        '
        'repDelete
        '
        Me.repDelete.AutoHeight = False
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Name = "repDelete"
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "INPOS SN"
        Me.GridColumn7.FieldName = "INPOS_SN"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "INPOS BARANG"
        Me.GridColumn8.FieldName = "INPOS_BARANG"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "TRACKING"
        Me.GridColumn9.FieldName = "TRACKING"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "HPP"
        Me.GridColumn10.FieldName = "HPP"
        Me.GridColumn10.Name = "GridColumn10"
        '
        'repBarang
        '
        Me.repBarang.AutoHeight = False
        Me.repBarang.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Glyph], "", 25, True, True, False, EditorButtonImageOptions2)})
        Me.repBarang.Name = "repBarang"
        '
        'repLookBarang
        '
        Me.repLookBarang.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.repLookBarang.AutoHeight = False
        Me.repLookBarang.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookBarang.DropDownRows = 15
        Me.repLookBarang.Name = "repLookBarang"
        Me.repLookBarang.NullText = ""
        Me.repLookBarang.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains
        Me.repLookBarang.ShowFooter = False
        Me.repLookBarang.ShowPopupShadow = False
        Me.repLookBarang.ValidateOnEnterKey = True
        '
        'repLookUpBarang
        '
        Me.repLookUpBarang.AutoHeight = False
        Me.repLookUpBarang.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookUpBarang.Name = "repLookUpBarang"
        Me.repLookUpBarang.NullText = "Ketik barang, barcode atau imei..."
        Me.repLookUpBarang.PopupFormSize = New System.Drawing.Size(1000, 400)
        Me.repLookUpBarang.ShowFooter = False
        Me.repLookUpBarang.View = Me.BandedGridView1
        Me.repLookUpBarang.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.BandedView
        '
        'BandedGridView1
        '
        Me.BandedGridView1.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.gridBand1})
        Me.BandedGridView1.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn1, Me.BandedGridColumn2, Me.BandedGridColumn3, Me.BandedGridColumn4, Me.BandedGridColumn5, Me.BandedGridColumn6, Me.BandedGridColumn7, Me.BandedGridColumn8})
        Me.BandedGridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BandedGridView1.Name = "BandedGridView1"
        Me.BandedGridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.BandedGridView1.OptionsView.ShowGroupPanel = False
        '
        'gridBand1
        '
        Me.gridBand1.Caption = "gridBand1"
        Me.gridBand1.Columns.Add(Me.BandedGridColumn1)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn2)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn3)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn5)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn4)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn6)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn7)
        Me.gridBand1.Columns.Add(Me.BandedGridColumn8)
        Me.gridBand1.Name = "gridBand1"
        Me.gridBand1.VisibleIndex = 0
        Me.gridBand1.Width = 870
        '
        'BandedGridColumn1
        '
        Me.BandedGridColumn1.Caption = "Barcode/Imei"
        Me.BandedGridColumn1.FieldName = "SN"
        Me.BandedGridColumn1.Name = "BandedGridColumn1"
        Me.BandedGridColumn1.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn1.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn1.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn1.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn1.Visible = True
        Me.BandedGridColumn1.Width = 150
        '
        'BandedGridColumn2
        '
        Me.BandedGridColumn2.Caption = "Nama"
        Me.BandedGridColumn2.FieldName = "NAMA"
        Me.BandedGridColumn2.Name = "BandedGridColumn2"
        Me.BandedGridColumn2.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn2.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn2.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn2.Visible = True
        Me.BandedGridColumn2.Width = 250
        '
        'BandedGridColumn3
        '
        Me.BandedGridColumn3.Caption = "Tipe"
        Me.BandedGridColumn3.FieldName = "TIPE"
        Me.BandedGridColumn3.Name = "BandedGridColumn3"
        Me.BandedGridColumn3.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn3.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn3.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn3.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn3.Visible = True
        Me.BandedGridColumn3.Width = 60
        '
        'BandedGridColumn5
        '
        Me.BandedGridColumn5.Caption = "No. Faktur"
        Me.BandedGridColumn5.FieldName = "BUKTI"
        Me.BandedGridColumn5.Name = "BandedGridColumn5"
        Me.BandedGridColumn5.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn5.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn5.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn5.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn5.Visible = True
        Me.BandedGridColumn5.Width = 150
        '
        'BandedGridColumn4
        '
        Me.BandedGridColumn4.Caption = "Harga"
        Me.BandedGridColumn4.FieldName = "HARGA"
        Me.BandedGridColumn4.Name = "BandedGridColumn4"
        Me.BandedGridColumn4.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn4.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn4.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn4.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn4.Visible = True
        Me.BandedGridColumn4.Width = 120
        '
        'BandedGridColumn6
        '
        Me.BandedGridColumn6.Caption = "Kel."
        Me.BandedGridColumn6.FieldName = "KLP"
        Me.BandedGridColumn6.Name = "BandedGridColumn6"
        Me.BandedGridColumn6.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn6.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn6.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn6.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn6.Visible = True
        Me.BandedGridColumn6.Width = 30
        '
        'BandedGridColumn7
        '
        Me.BandedGridColumn7.Caption = "Kode"
        Me.BandedGridColumn7.FieldName = "KODE"
        Me.BandedGridColumn7.Name = "BandedGridColumn7"
        Me.BandedGridColumn7.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn7.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn7.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn7.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn7.Visible = True
        Me.BandedGridColumn7.Width = 50
        '
        'BandedGridColumn8
        '
        Me.BandedGridColumn8.Caption = "Stock"
        Me.BandedGridColumn8.FieldName = "STOCK"
        Me.BandedGridColumn8.Name = "BandedGridColumn8"
        Me.BandedGridColumn8.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn8.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn8.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn8.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn8.Visible = True
        Me.BandedGridColumn8.Width = 60
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelControl8.Location = New System.Drawing.Point(1194, 101)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 571)
        Me.LabelControl8.TabIndex = 52
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.lblCetak)
        Me.PanelControl7.Controls.Add(Me.LabelControl16)
        Me.PanelControl7.Controls.Add(Me.lblStatus)
        Me.PanelControl7.Controls.Add(Me.LabelControl18)
        Me.PanelControl7.Controls.Add(Me.lblTipe)
        Me.PanelControl7.Controls.Add(Me.LabelControl20)
        Me.PanelControl7.Controls.Add(Me.lblPelanggan)
        Me.PanelControl7.Controls.Add(Me.LabelControl17)
        Me.PanelControl7.Controls.Add(Me.lblTgl)
        Me.PanelControl7.Controls.Add(Me.LabelControl19)
        Me.PanelControl7.Controls.Add(Me.lblInvoice)
        Me.PanelControl7.Controls.Add(Me.LabelControl11)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl7.Location = New System.Drawing.Point(4, 180)
        Me.PanelControl7.LookAndFeel.SkinName = "Foggy"
        Me.PanelControl7.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(1190, 25)
        Me.PanelControl7.TabIndex = 7
        '
        'lblCetak
        '
        Me.lblCetak.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCetak.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCetak.Appearance.Options.UseFont = True
        Me.lblCetak.Appearance.Options.UseForeColor = True
        Me.lblCetak.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblCetak.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCetak.Location = New System.Drawing.Point(1056, 2)
        Me.lblCetak.Name = "lblCetak"
        Me.lblCetak.Size = New System.Drawing.Size(37, 21)
        Me.lblCetak.TabIndex = 7
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl16.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl16.Location = New System.Drawing.Point(1006, 2)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(50, 21)
        Me.LabelControl16.TabIndex = 6
        Me.LabelControl16.Text = "Cetak :"
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Appearance.Options.UseFont = True
        Me.lblStatus.Appearance.Options.UseForeColor = True
        Me.lblStatus.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblStatus.Location = New System.Drawing.Point(929, 2)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(77, 21)
        Me.lblStatus.TabIndex = 5
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl18.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl18.Location = New System.Drawing.Point(871, 2)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(58, 21)
        Me.LabelControl18.TabIndex = 4
        Me.LabelControl18.Text = " Status :"
        '
        'lblTipe
        '
        Me.lblTipe.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipe.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTipe.Appearance.Options.UseFont = True
        Me.lblTipe.Appearance.Options.UseForeColor = True
        Me.lblTipe.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTipe.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTipe.Location = New System.Drawing.Point(792, 2)
        Me.lblTipe.Name = "lblTipe"
        Me.lblTipe.Size = New System.Drawing.Size(79, 21)
        Me.lblTipe.TabIndex = 14
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl20.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl20.Location = New System.Drawing.Point(749, 2)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(43, 21)
        Me.LabelControl20.TabIndex = 13
        Me.LabelControl20.Text = "Tipe : "
        '
        'lblPelanggan
        '
        Me.lblPelanggan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPelanggan.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblPelanggan.Appearance.Options.UseFont = True
        Me.lblPelanggan.Appearance.Options.UseForeColor = True
        Me.lblPelanggan.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblPelanggan.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPelanggan.Location = New System.Drawing.Point(507, 2)
        Me.lblPelanggan.Name = "lblPelanggan"
        Me.lblPelanggan.Size = New System.Drawing.Size(242, 21)
        Me.lblPelanggan.TabIndex = 12
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl17.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl17.Location = New System.Drawing.Point(431, 2)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(76, 21)
        Me.LabelControl17.TabIndex = 11
        Me.LabelControl17.Text = "Pelanggan :"
        '
        'lblTgl
        '
        Me.lblTgl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTgl.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblTgl.Appearance.Options.UseFont = True
        Me.lblTgl.Appearance.Options.UseForeColor = True
        Me.lblTgl.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTgl.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTgl.Location = New System.Drawing.Point(292, 2)
        Me.lblTgl.Name = "lblTgl"
        Me.lblTgl.Size = New System.Drawing.Size(139, 21)
        Me.lblTgl.TabIndex = 10
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl19.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl19.Location = New System.Drawing.Point(229, 2)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(63, 21)
        Me.LabelControl19.TabIndex = 9
        Me.LabelControl19.Text = "Tanggal :"
        '
        'lblInvoice
        '
        Me.lblInvoice.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoice.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblInvoice.Appearance.Options.UseFont = True
        Me.lblInvoice.Appearance.Options.UseForeColor = True
        Me.lblInvoice.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInvoice.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblInvoice.Location = New System.Drawing.Point(63, 2)
        Me.lblInvoice.Name = "lblInvoice"
        Me.lblInvoice.Size = New System.Drawing.Size(166, 21)
        Me.lblInvoice.TabIndex = 3
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl11.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(61, 21)
        Me.LabelControl11.TabIndex = 2
        Me.LabelControl11.Text = " Invoice : "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl5.Location = New System.Drawing.Point(4, 205)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(1190, 4)
        Me.LabelControl5.TabIndex = 53
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'grdGrid2
        '
        Me.grdGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid2.Location = New System.Drawing.Point(4, 209)
        Me.grdGrid2.LookAndFeel.SkinName = "Foggy"
        Me.grdGrid2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grdGrid2.MainView = Me.GridView2
        Me.grdGrid2.Name = "grdGrid2"
        Me.grdGrid2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemButtonEdit2, Me.RepositoryItemButtonEdit3, Me.RepositoryItemLookUpEdit1, Me.RepositoryItemSearchLookUpEdit1})
        Me.grdGrid2.Size = New System.Drawing.Size(1190, 410)
        Me.grdGrid2.TabIndex = 54
        Me.grdGrid2.TabStop = False
        Me.grdGrid2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        Me.grdGrid2.Visible = False
        '
        'GridView2
        '
        Me.GridView2.Appearance.FooterPanel.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.FooterPanel.Options.UseFont = True
        Me.GridView2.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.ViewCaption.Options.UseFont = True
        Me.GridView2.ColumnPanelRowHeight = 35
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn11, Me.ROW_NO2, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.GridControl = Me.grdGrid2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridView2.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView2.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView2.OptionsView.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        Me.GridView2.RowHeight = 30
        Me.GridView2.RowSeparatorHeight = 1
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn11.Caption = "INV"
        Me.GridColumn11.FieldName = "INV"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.OptionsColumn.AllowFocus = False
        Me.GridColumn11.OptionsColumn.FixedWidth = True
        Me.GridColumn11.OptionsColumn.ReadOnly = True
        Me.GridColumn11.Width = 59
        '
        'ROW_NO2
        '
        Me.ROW_NO2.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.ROW_NO2.AppearanceCell.Options.UseBackColor = True
        Me.ROW_NO2.Caption = "No."
        Me.ROW_NO2.Name = "ROW_NO2"
        Me.ROW_NO2.OptionsColumn.AllowEdit = False
        Me.ROW_NO2.OptionsColumn.AllowFocus = False
        Me.ROW_NO2.OptionsColumn.FixedWidth = True
        Me.ROW_NO2.OptionsColumn.ReadOnly = True
        Me.ROW_NO2.Visible = True
        Me.ROW_NO2.VisibleIndex = 0
        Me.ROW_NO2.Width = 40
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.GridColumn13.Caption = "Barcode/Imei"
        Me.GridColumn13.FieldName = "SN"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.FixedWidth = True
        Me.GridColumn13.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Custom, "SN", "F3 : cari barang")})
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        Me.GridColumn13.Width = 230
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn14.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn14.Caption = "Perincian"
        Me.GridColumn14.FieldName = "NAMA"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        Me.GridColumn14.Width = 331
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn15.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn15.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn15.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn15.Caption = "Gudang"
        Me.GridColumn15.FieldName = "GD"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.AllowFocus = False
        Me.GridColumn15.OptionsColumn.FixedWidth = True
        Me.GridColumn15.OptionsColumn.ReadOnly = True
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        Me.GridColumn15.Width = 55
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn16.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn16.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn16.Caption = "Harga"
        Me.GridColumn16.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn16.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn16.FieldName = "HARGA"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.FixedWidth = True
        Me.GridColumn16.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 4
        Me.GridColumn16.Width = 130
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn17.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn17.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn17.Caption = "Qty"
        Me.GridColumn17.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn17.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn17.FieldName = "QTY"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.FixedWidth = True
        Me.GridColumn17.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn17.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "QTY", "{0:#,##0.00}")})
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 5
        Me.GridColumn17.Width = 52
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn18.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn18.Caption = "Stn"
        Me.GridColumn18.FieldName = "SATUAN"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.OptionsColumn.AllowFocus = False
        Me.GridColumn18.OptionsColumn.FixedWidth = True
        Me.GridColumn18.OptionsColumn.ReadOnly = True
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 6
        Me.GridColumn18.Width = 56
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Disc"
        Me.GridColumn19.FieldName = "DISC"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.OptionsColumn.AllowFocus = False
        Me.GridColumn19.OptionsColumn.FixedWidth = True
        Me.GridColumn19.OptionsColumn.ReadOnly = True
        Me.GridColumn19.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.GridColumn19.Width = 58
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn20.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn20.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn20.Caption = "Diskon"
        Me.GridColumn20.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn20.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn20.FieldName = "NILAI_DISC"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.FixedWidth = True
        Me.GridColumn20.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NILAI_DISC", "{0:#,##0.00}")})
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 7
        Me.GridColumn20.Width = 130
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn21.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn21.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn21.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn21.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn21.Caption = "Total"
        Me.GridColumn21.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn21.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn21.FieldName = "TOTAL"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.OptionsColumn.AllowFocus = False
        Me.GridColumn21.OptionsColumn.FixedWidth = True
        Me.GridColumn21.OptionsColumn.ReadOnly = True
        Me.GridColumn21.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Equals
        Me.GridColumn21.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TOTAL", "{0:#,##0.00}")})
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 8
        Me.GridColumn21.Width = 150
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "KLP"
        Me.GridColumn22.FieldName = "KLP"
        Me.GridColumn22.Name = "GridColumn22"
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "KODE"
        Me.GridColumn23.FieldName = "KODE"
        Me.GridColumn23.Name = "GridColumn23"
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn24.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn24.Caption = "Edit"
        Me.GridColumn24.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Width = 29
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Glyph], "", 50, True, True, False, EditorButtonImageOptions3)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        Me.RepositoryItemButtonEdit1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "RECNUM"
        Me.GridColumn25.FieldName = "RECNUM"
        Me.GridColumn25.Name = "GridColumn25"
        '
        'GridColumn26
        '
        Me.GridColumn26.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn26.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn26.Caption = "Del"
        Me.GridColumn26.ColumnEdit = Me.RepositoryItemButtonEdit2
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.OptionsColumn.FixedWidth = True
        Me.GridColumn26.Width = 40
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        Me.RepositoryItemButtonEdit2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "INPOS SN"
        Me.GridColumn27.FieldName = "INPOS_SN"
        Me.GridColumn27.Name = "GridColumn27"
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "INPOS BARANG"
        Me.GridColumn28.FieldName = "INPOS_BARANG"
        Me.GridColumn28.Name = "GridColumn28"
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "TRACKING"
        Me.GridColumn29.FieldName = "TRACKING"
        Me.GridColumn29.Name = "GridColumn29"
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "HPP"
        Me.GridColumn30.FieldName = "HPP"
        Me.GridColumn30.Name = "GridColumn30"
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Glyph], "", 25, True, True, False, EditorButtonImageOptions4)})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[True]
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DropDownRows = 15
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.NullText = ""
        Me.RepositoryItemLookUpEdit1.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains
        Me.RepositoryItemLookUpEdit1.ShowFooter = False
        Me.RepositoryItemLookUpEdit1.ShowPopupShadow = False
        Me.RepositoryItemLookUpEdit1.ValidateOnEnterKey = True
        '
        'RepositoryItemSearchLookUpEdit1
        '
        Me.RepositoryItemSearchLookUpEdit1.AutoHeight = False
        Me.RepositoryItemSearchLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSearchLookUpEdit1.Name = "RepositoryItemSearchLookUpEdit1"
        Me.RepositoryItemSearchLookUpEdit1.NullText = "Ketik barang, barcode atau imei..."
        Me.RepositoryItemSearchLookUpEdit1.PopupFormSize = New System.Drawing.Size(1000, 400)
        Me.RepositoryItemSearchLookUpEdit1.ShowFooter = False
        Me.RepositoryItemSearchLookUpEdit1.View = Me.BandedGridView2
        Me.RepositoryItemSearchLookUpEdit1.ViewType = DevExpress.XtraEditors.Repository.GridLookUpViewType.BandedView
        '
        'BandedGridView2
        '
        Me.BandedGridView2.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand2})
        Me.BandedGridView2.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.BandedGridColumn9, Me.BandedGridColumn10, Me.BandedGridColumn11, Me.BandedGridColumn13, Me.BandedGridColumn12, Me.BandedGridColumn14, Me.BandedGridColumn15, Me.BandedGridColumn16})
        Me.BandedGridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BandedGridView2.Name = "BandedGridView2"
        Me.BandedGridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.BandedGridView2.OptionsView.ShowGroupPanel = False
        '
        'GridBand2
        '
        Me.GridBand2.Caption = "gridBand1"
        Me.GridBand2.Columns.Add(Me.BandedGridColumn9)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn10)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn11)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn12)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn13)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn14)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn15)
        Me.GridBand2.Columns.Add(Me.BandedGridColumn16)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.VisibleIndex = 0
        Me.GridBand2.Width = 870
        '
        'BandedGridColumn9
        '
        Me.BandedGridColumn9.Caption = "Barcode/Imei"
        Me.BandedGridColumn9.FieldName = "SN"
        Me.BandedGridColumn9.Name = "BandedGridColumn9"
        Me.BandedGridColumn9.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn9.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn9.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn9.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn9.Visible = True
        Me.BandedGridColumn9.Width = 150
        '
        'BandedGridColumn10
        '
        Me.BandedGridColumn10.Caption = "Nama"
        Me.BandedGridColumn10.FieldName = "NAMA"
        Me.BandedGridColumn10.Name = "BandedGridColumn10"
        Me.BandedGridColumn10.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn10.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn10.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn10.Visible = True
        Me.BandedGridColumn10.Width = 250
        '
        'BandedGridColumn11
        '
        Me.BandedGridColumn11.Caption = "Tipe"
        Me.BandedGridColumn11.FieldName = "TIPE"
        Me.BandedGridColumn11.Name = "BandedGridColumn11"
        Me.BandedGridColumn11.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn11.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn11.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn11.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn11.Visible = True
        Me.BandedGridColumn11.Width = 60
        '
        'BandedGridColumn12
        '
        Me.BandedGridColumn12.Caption = "No. Faktur"
        Me.BandedGridColumn12.FieldName = "BUKTI"
        Me.BandedGridColumn12.Name = "BandedGridColumn12"
        Me.BandedGridColumn12.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn12.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn12.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn12.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn12.Visible = True
        Me.BandedGridColumn12.Width = 150
        '
        'BandedGridColumn13
        '
        Me.BandedGridColumn13.Caption = "Harga"
        Me.BandedGridColumn13.FieldName = "HARGA"
        Me.BandedGridColumn13.Name = "BandedGridColumn13"
        Me.BandedGridColumn13.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn13.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn13.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn13.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn13.Visible = True
        Me.BandedGridColumn13.Width = 120
        '
        'BandedGridColumn14
        '
        Me.BandedGridColumn14.Caption = "Kel."
        Me.BandedGridColumn14.FieldName = "KLP"
        Me.BandedGridColumn14.Name = "BandedGridColumn14"
        Me.BandedGridColumn14.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn14.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn14.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn14.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn14.Visible = True
        Me.BandedGridColumn14.Width = 30
        '
        'BandedGridColumn15
        '
        Me.BandedGridColumn15.Caption = "Kode"
        Me.BandedGridColumn15.FieldName = "KODE"
        Me.BandedGridColumn15.Name = "BandedGridColumn15"
        Me.BandedGridColumn15.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn15.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn15.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn15.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn15.Visible = True
        Me.BandedGridColumn15.Width = 50
        '
        'BandedGridColumn16
        '
        Me.BandedGridColumn16.Caption = "Stock"
        Me.BandedGridColumn16.FieldName = "STOCK"
        Me.BandedGridColumn16.Name = "BandedGridColumn16"
        Me.BandedGridColumn16.OptionsColumn.AllowEdit = False
        Me.BandedGridColumn16.OptionsColumn.AllowFocus = False
        Me.BandedGridColumn16.OptionsColumn.FixedWidth = True
        Me.BandedGridColumn16.OptionsColumn.ReadOnly = True
        Me.BandedGridColumn16.Visible = True
        Me.BandedGridColumn16.Width = 60
        '
        'panelTambah
        '
        Me.panelTambah.Controls.Add(Me.LabelControl1)
        Me.panelTambah.Controls.Add(Me.LabelControl21)
        Me.panelTambah.Controls.Add(Me.rgTipe)
        Me.panelTambah.Controls.Add(Me.PictureEdit7)
        Me.panelTambah.Controls.Add(Me.LabelControl22)
        Me.panelTambah.Controls.Add(Me.LabelControl23)
        Me.panelTambah.Controls.Add(Me.LabelControl24)
        Me.panelTambah.Controls.Add(Me.LabelControl29)
        Me.panelTambah.Controls.Add(Me.txtNamaSalesman)
        Me.panelTambah.Controls.Add(Me.LabelControl25)
        Me.panelTambah.Controls.Add(Me.txtSalesman)
        Me.panelTambah.Controls.Add(Me.SimpleButton2)
        Me.panelTambah.Controls.Add(Me.SimpleButton3)
        Me.panelTambah.Controls.Add(Me.LabelControl115)
        Me.panelTambah.Controls.Add(Me.txtPelangganUmum)
        Me.panelTambah.Controls.Add(Me.LabelControl54)
        Me.panelTambah.Controls.Add(Me.txtNamaPelangganUmum)
        Me.panelTambah.Location = New System.Drawing.Point(466, 239)
        Me.panelTambah.Name = "panelTambah"
        Me.panelTambah.Size = New System.Drawing.Size(466, 253)
        Me.panelTambah.TabIndex = 55
        Me.panelTambah.Text = "Tambah Data"
        Me.panelTambah.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(116, 90)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 20)
        Me.LabelControl1.TabIndex = 140
        Me.LabelControl1.Text = ":"
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Appearance.Options.UseTextOptions = True
        Me.LabelControl21.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl21.Location = New System.Drawing.Point(29, 90)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(30, 20)
        Me.LabelControl21.TabIndex = 139
        Me.LabelControl21.Text = "Tipe"
        '
        'rgTipe
        '
        Me.rgTipe.EditValue = CType(0, Short)
        Me.rgTipe.Location = New System.Drawing.Point(132, 85)
        Me.rgTipe.Name = "rgTipe"
        Me.rgTipe.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.rgTipe.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgTipe.Properties.Appearance.Options.UseBackColor = True
        Me.rgTipe.Properties.Appearance.Options.UseFont = True
        Me.rgTipe.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.rgTipe.Properties.ColumnIndent = 3
        Me.rgTipe.Properties.Columns = 3
        Me.rgTipe.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.rgTipe.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "1.RETAIL"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "2.GROSIR"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "3.MEMBER")})
        Me.rgTipe.Size = New System.Drawing.Size(309, 28)
        Me.rgTipe.TabIndex = 124
        '
        'PictureEdit7
        '
        Me.PictureEdit7.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit7.EditValue = CType(resources.GetObject("PictureEdit7.EditValue"), Object)
        Me.PictureEdit7.Location = New System.Drawing.Point(9, 22)
        Me.PictureEdit7.Name = "PictureEdit7"
        Me.PictureEdit7.Properties.AllowFocused = False
        Me.PictureEdit7.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit7.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit7.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit7.Properties.NullText = " "
        Me.PictureEdit7.Properties.ShowMenu = False
        Me.PictureEdit7.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit7.Size = New System.Drawing.Size(32, 33)
        Me.PictureEdit7.TabIndex = 138
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Appearance.Options.UseTextOptions = True
        Me.LabelControl22.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl22.Location = New System.Drawing.Point(48, 26)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(221, 25)
        Me.LabelControl22.TabIndex = 137
        Me.LabelControl22.Text = "Tambah Penjualan POS"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Appearance.Options.UseTextOptions = True
        Me.LabelControl23.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl23.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl23.LineVisible = True
        Me.LabelControl23.Location = New System.Drawing.Point(2, 56)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(463, 6)
        Me.LabelControl23.TabIndex = 136
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Appearance.Options.UseTextOptions = True
        Me.LabelControl24.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl24.LineVisible = True
        Me.LabelControl24.Location = New System.Drawing.Point(2, 203)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(463, 6)
        Me.LabelControl24.TabIndex = 135
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(116, 156)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(4, 20)
        Me.LabelControl29.TabIndex = 134
        Me.LabelControl29.Text = ":"
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(198, 152)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.MaxLength = 20
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(243, 26)
        Me.txtNamaSalesman.TabIndex = 133
        Me.txtNamaSalesman.TabStop = False
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(29, 156)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(79, 20)
        Me.LabelControl25.TabIndex = 132
        Me.LabelControl25.Text = "Salesman  "
        '
        'txtSalesman
        '
        Me.txtSalesman.Location = New System.Drawing.Point(132, 152)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(60, 26)
        Me.txtSalesman.TabIndex = 126
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(305, 216)
        Me.SimpleButton2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton2.LookAndFeel.UseWindowsXPTheme = True
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(77, 32)
        Me.SimpleButton2.TabIndex = 127
        Me.SimpleButton2.Text = "OK"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(384, 216)
        Me.SimpleButton3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton3.LookAndFeel.UseWindowsXPTheme = True
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(77, 32)
        Me.SimpleButton3.TabIndex = 128
        Me.SimpleButton3.Text = "Cancel"
        '
        'LabelControl115
        '
        Me.LabelControl115.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl115.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl115.Appearance.Options.UseFont = True
        Me.LabelControl115.Appearance.Options.UseForeColor = True
        Me.LabelControl115.Location = New System.Drawing.Point(116, 123)
        Me.LabelControl115.Name = "LabelControl115"
        Me.LabelControl115.Size = New System.Drawing.Size(4, 20)
        Me.LabelControl115.TabIndex = 131
        Me.LabelControl115.Text = ":"
        '
        'txtPelangganUmum
        '
        Me.txtPelangganUmum.Location = New System.Drawing.Point(132, 120)
        Me.txtPelangganUmum.Name = "txtPelangganUmum"
        Me.txtPelangganUmum.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelangganUmum.Properties.Appearance.Options.UseFont = True
        Me.txtPelangganUmum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelangganUmum.Properties.MaxLength = 20
        Me.txtPelangganUmum.Size = New System.Drawing.Size(60, 26)
        Me.txtPelangganUmum.TabIndex = 125
        '
        'LabelControl54
        '
        Me.LabelControl54.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl54.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl54.Appearance.Options.UseFont = True
        Me.LabelControl54.Appearance.Options.UseForeColor = True
        Me.LabelControl54.Appearance.Options.UseTextOptions = True
        Me.LabelControl54.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl54.Location = New System.Drawing.Point(29, 123)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(76, 20)
        Me.LabelControl54.TabIndex = 129
        Me.LabelControl54.Text = "Pelanggan"
        '
        'txtNamaPelangganUmum
        '
        Me.txtNamaPelangganUmum.Location = New System.Drawing.Point(198, 120)
        Me.txtNamaPelangganUmum.Name = "txtNamaPelangganUmum"
        Me.txtNamaPelangganUmum.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelangganUmum.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelangganUmum.Properties.MaxLength = 20
        Me.txtNamaPelangganUmum.Properties.ReadOnly = True
        Me.txtNamaPelangganUmum.Size = New System.Drawing.Size(243, 26)
        Me.txtNamaPelangganUmum.TabIndex = 130
        Me.txtNamaPelangganUmum.TabStop = False
        '
        'frmPOS2
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1360, 707)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelTambah)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.grdGrid2)
        Me.Controls.Add(Me.LabelControl5)
        Me.Controls.Add(Me.PanelControl7)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl4)
        Me.Controls.Add(Me.LabelControl8)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.panelBawah)
        Me.Controls.Add(Me.panelAtas)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPOS2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.panelAtas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelAtas.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.PictureEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl8.ResumeLayout(False)
        Me.PanelControl8.PerformLayout()
        CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelBawah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelBawah.ResumeLayout(False)
        Me.panelBawah.PerformLayout()
        CType(Me.PictureEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl10.ResumeLayout(False)
        Me.XtraScrollableControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl9.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repBarang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookBarang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookUpBarang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BandedGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        CType(Me.grdGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSearchLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BandedGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelTambah, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTambah.ResumeLayout(False)
        Me.panelTambah.PerformLayout()
        CType(Me.rgTipe.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelangganUmum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelangganUmum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
