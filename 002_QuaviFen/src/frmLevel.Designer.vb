<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLevel
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.repCekMenu = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repCekTransaksi = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repCekLaporan = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repCekMaster = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repCekUtility = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LVL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.panelForm = New DevExpress.XtraEditors.PanelControl()
        Me.TAB = New DevExpress.XtraTab.XtraTabControl()
        Me.TabMenu = New DevExpress.XtraTab.XtraTabPage()
        Me.gridMenu = New DevExpress.XtraGrid.GridControl()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkMenu = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabTransaksi = New DevExpress.XtraTab.XtraTabPage()
        Me.gridTransaksi = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ENABLE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TAMBAH = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EDIT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HAPUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CETAK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.chkTransaksi = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabLaporan = New DevExpress.XtraTab.XtraTabPage()
        Me.gridLaporan = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.chkLaporan = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabMaster = New DevExpress.XtraTab.XtraTabPage()
        Me.gridMaster = New DevExpress.XtraGrid.GridControl()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.chkMaster = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.TabUtility = New DevExpress.XtraTab.XtraTabPage()
        Me.gridUtility = New DevExpress.XtraGrid.GridControl()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.chkUtility = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton14 = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdHapus = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdTambah = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.repCekMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCekTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCekLaporan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCekMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCekUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelForm.SuspendLayout()
        CType(Me.TAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB.SuspendLayout()
        Me.TabMenu.SuspendLayout()
        CType(Me.gridMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkMenu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTransaksi.SuspendLayout()
        CType(Me.gridTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.chkTransaksi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabLaporan.SuspendLayout()
        CType(Me.gridLaporan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.chkLaporan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMaster.SuspendLayout()
        CType(Me.gridMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.chkMaster.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabUtility.SuspendLayout()
        CType(Me.gridUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.chkUtility.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'repCekMenu
        '
        Me.repCekMenu.AutoHeight = False
        Me.repCekMenu.Name = "repCekMenu"
        '
        'repCekTransaksi
        '
        Me.repCekTransaksi.AutoHeight = False
        Me.repCekTransaksi.Name = "repCekTransaksi"
        '
        'repCekLaporan
        '
        Me.repCekLaporan.AutoHeight = False
        Me.repCekLaporan.Name = "repCekLaporan"
        '
        'repCekMaster
        '
        Me.repCekMaster.AutoHeight = False
        Me.repCekMaster.Name = "repCekMaster"
        '
        'repCekUtility
        '
        Me.repCekUtility.AutoHeight = False
        Me.repCekUtility.Name = "repCekUtility"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel2
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grdGrid)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.panelForm)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(853, 448)
        Me.SplitContainerControl1.SplitterPosition = 265
        Me.SplitContainerControl1.TabIndex = 4
        Me.SplitContainerControl1.TabStop = True
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(0, 0)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.Size = New System.Drawing.Size(265, 448)
        Me.grdGrid.TabIndex = 2
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.LVL})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView1.OptionsView.EnableAppearanceOddRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        '
        'LVL
        '
        Me.LVL.Caption = "Level"
        Me.LVL.FieldName = "LVL"
        Me.LVL.Name = "LVL"
        Me.LVL.OptionsColumn.AllowEdit = False
        Me.LVL.OptionsColumn.AllowFocus = False
        Me.LVL.OptionsColumn.FixedWidth = True
        Me.LVL.OptionsColumn.ReadOnly = True
        Me.LVL.Visible = True
        Me.LVL.VisibleIndex = 0
        Me.LVL.Width = 100
        '
        'panelForm
        '
        Me.panelForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelForm.Controls.Add(Me.TAB)
        Me.panelForm.Controls.Add(Me.PanelControl2)
        Me.panelForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelForm.Location = New System.Drawing.Point(0, 0)
        Me.panelForm.Name = "panelForm"
        Me.panelForm.Size = New System.Drawing.Size(583, 448)
        Me.panelForm.TabIndex = 11
        '
        'TAB
        '
        Me.TAB.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TAB.BorderStylePage = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.TAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TAB.Location = New System.Drawing.Point(0, 0)
        Me.TAB.Name = "TAB"
        Me.TAB.SelectedTabPage = Me.TabMenu
        Me.TAB.Size = New System.Drawing.Size(583, 403)
        Me.TAB.TabIndex = 39
        Me.TAB.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabMenu, Me.TabTransaksi, Me.TabLaporan, Me.TabMaster, Me.TabUtility})
        '
        'TabMenu
        '
        Me.TabMenu.Controls.Add(Me.gridMenu)
        Me.TabMenu.Controls.Add(Me.GroupControl1)
        Me.TabMenu.Name = "TabMenu"
        Me.TabMenu.Size = New System.Drawing.Size(577, 375)
        Me.TabMenu.Text = "Menu"
        '
        'gridMenu
        '
        Me.gridMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMenu.Location = New System.Drawing.Point(0, 0)
        Me.gridMenu.MainView = Me.GridView6
        Me.gridMenu.Name = "gridMenu"
        Me.gridMenu.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCekMenu})
        Me.gridMenu.Size = New System.Drawing.Size(577, 317)
        Me.gridMenu.TabIndex = 42
        Me.gridMenu.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
        '
        'GridView6
        '
        Me.GridView6.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5})
        Me.GridView6.GridControl = Me.gridMenu
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsPrint.ExpandAllDetails = True
        Me.GridView6.OptionsPrint.PrintDetails = True
        Me.GridView6.OptionsPrint.PrintFilterInfo = True
        Me.GridView6.OptionsPrint.PrintPreview = True
        Me.GridView6.OptionsView.ColumnAutoWidth = False
        Me.GridView6.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView6.OptionsView.EnableAppearanceOddRow = True
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView6.OptionsView.ShowIndicator = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "NAMA"
        Me.GridColumn4.FieldName = "KET"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 200
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "TAMPIL"
        Me.GridColumn5.ColumnEdit = Me.repCekMenu
        Me.GridColumn5.FieldName = "TAMPIL"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.chkMenu)
        Me.GroupControl1.Controls.Add(Me.SimpleButton2)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 317)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(577, 58)
        Me.GroupControl1.TabIndex = 43
        Me.GroupControl1.Text = "Select All :"
        '
        'chkMenu
        '
        Me.chkMenu.EditValue = True
        Me.chkMenu.Location = New System.Drawing.Point(66, 0)
        Me.chkMenu.Name = "chkMenu"
        Me.chkMenu.Properties.Caption = ""
        Me.chkMenu.Size = New System.Drawing.Size(18, 19)
        Me.chkMenu.TabIndex = 1
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(9, 27)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 0
        Me.SimpleButton2.Text = "Tampil"
        '
        'TabTransaksi
        '
        Me.TabTransaksi.Controls.Add(Me.gridTransaksi)
        Me.TabTransaksi.Controls.Add(Me.GroupControl2)
        Me.TabTransaksi.Name = "TabTransaksi"
        Me.TabTransaksi.Size = New System.Drawing.Size(577, 375)
        Me.TabTransaksi.Text = "Transaksi"
        '
        'gridTransaksi
        '
        Me.gridTransaksi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTransaksi.Location = New System.Drawing.Point(0, 0)
        Me.gridTransaksi.MainView = Me.GridView2
        Me.gridTransaksi.Name = "gridTransaksi"
        Me.gridTransaksi.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCekTransaksi})
        Me.gridTransaksi.Size = New System.Drawing.Size(577, 317)
        Me.gridTransaksi.TabIndex = 38
        Me.gridTransaksi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.ENABLE, Me.TAMBAH, Me.EDIT, Me.HAPUS, Me.CETAK})
        Me.GridView2.GridControl = Me.gridTransaksi
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsPrint.ExpandAllDetails = True
        Me.GridView2.OptionsPrint.PrintDetails = True
        Me.GridView2.OptionsPrint.PrintFilterInfo = True
        Me.GridView2.OptionsPrint.PrintPreview = True
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "NAMA"
        Me.GridColumn1.FieldName = "KET"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 200
        '
        'ENABLE
        '
        Me.ENABLE.AppearanceHeader.Options.UseTextOptions = True
        Me.ENABLE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ENABLE.Caption = "TAMPIL"
        Me.ENABLE.ColumnEdit = Me.repCekTransaksi
        Me.ENABLE.FieldName = "TAMPIL"
        Me.ENABLE.Name = "ENABLE"
        Me.ENABLE.Visible = True
        Me.ENABLE.VisibleIndex = 1
        '
        'TAMBAH
        '
        Me.TAMBAH.AppearanceHeader.Options.UseTextOptions = True
        Me.TAMBAH.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.TAMBAH.Caption = "TAMBAH"
        Me.TAMBAH.ColumnEdit = Me.repCekTransaksi
        Me.TAMBAH.FieldName = "TAMBAH"
        Me.TAMBAH.Name = "TAMBAH"
        Me.TAMBAH.Visible = True
        Me.TAMBAH.VisibleIndex = 2
        '
        'EDIT
        '
        Me.EDIT.AppearanceHeader.Options.UseTextOptions = True
        Me.EDIT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.EDIT.Caption = "EDIT"
        Me.EDIT.ColumnEdit = Me.repCekTransaksi
        Me.EDIT.FieldName = "EDIT"
        Me.EDIT.Name = "EDIT"
        Me.EDIT.Visible = True
        Me.EDIT.VisibleIndex = 3
        '
        'HAPUS
        '
        Me.HAPUS.AppearanceHeader.Options.UseTextOptions = True
        Me.HAPUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.HAPUS.Caption = "HAPUS"
        Me.HAPUS.ColumnEdit = Me.repCekTransaksi
        Me.HAPUS.FieldName = "HAPUS"
        Me.HAPUS.Name = "HAPUS"
        Me.HAPUS.Visible = True
        Me.HAPUS.VisibleIndex = 4
        '
        'CETAK
        '
        Me.CETAK.AppearanceHeader.Options.UseTextOptions = True
        Me.CETAK.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CETAK.Caption = "CETAK"
        Me.CETAK.ColumnEdit = Me.repCekTransaksi
        Me.CETAK.FieldName = "CETAK"
        Me.CETAK.Name = "CETAK"
        Me.CETAK.Visible = True
        Me.CETAK.VisibleIndex = 5
        Me.CETAK.Width = 84
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkTransaksi)
        Me.GroupControl2.Controls.Add(Me.SimpleButton7)
        Me.GroupControl2.Controls.Add(Me.SimpleButton6)
        Me.GroupControl2.Controls.Add(Me.SimpleButton5)
        Me.GroupControl2.Controls.Add(Me.SimpleButton4)
        Me.GroupControl2.Controls.Add(Me.SimpleButton3)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl2.Location = New System.Drawing.Point(0, 317)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(577, 58)
        Me.GroupControl2.TabIndex = 44
        Me.GroupControl2.Text = "Select All :"
        '
        'chkTransaksi
        '
        Me.chkTransaksi.EditValue = True
        Me.chkTransaksi.Location = New System.Drawing.Point(66, 0)
        Me.chkTransaksi.Name = "chkTransaksi"
        Me.chkTransaksi.Properties.Caption = ""
        Me.chkTransaksi.Size = New System.Drawing.Size(18, 19)
        Me.chkTransaksi.TabIndex = 5
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Location = New System.Drawing.Point(333, 27)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton7.TabIndex = 4
        Me.SimpleButton7.Text = "Cetak"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(252, 27)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton6.TabIndex = 3
        Me.SimpleButton6.Text = "Hapus"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(171, 27)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton5.TabIndex = 2
        Me.SimpleButton5.Text = "Edit"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(90, 27)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton4.TabIndex = 1
        Me.SimpleButton4.Text = "Tambah"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(9, 27)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton3.TabIndex = 0
        Me.SimpleButton3.Text = "Tampil"
        '
        'TabLaporan
        '
        Me.TabLaporan.Controls.Add(Me.gridLaporan)
        Me.TabLaporan.Controls.Add(Me.GroupControl3)
        Me.TabLaporan.Name = "TabLaporan"
        Me.TabLaporan.Size = New System.Drawing.Size(577, 375)
        Me.TabLaporan.Text = "Laporan"
        '
        'gridLaporan
        '
        Me.gridLaporan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridLaporan.Location = New System.Drawing.Point(0, 0)
        Me.gridLaporan.MainView = Me.GridView3
        Me.gridLaporan.Name = "gridLaporan"
        Me.gridLaporan.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCekLaporan})
        Me.gridLaporan.Size = New System.Drawing.Size(577, 317)
        Me.gridLaporan.TabIndex = 39
        Me.gridLaporan.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn2, Me.GridColumn3, Me.GridColumn7})
        Me.GridView3.GridControl = Me.gridLaporan
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsPrint.ExpandAllDetails = True
        Me.GridView3.OptionsPrint.PrintDetails = True
        Me.GridView3.OptionsPrint.PrintFilterInfo = True
        Me.GridView3.OptionsPrint.PrintPreview = True
        Me.GridView3.OptionsView.ColumnAutoWidth = False
        Me.GridView3.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView3.OptionsView.EnableAppearanceOddRow = True
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView3.OptionsView.ShowIndicator = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "NAMA"
        Me.GridColumn2.FieldName = "KET"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        Me.GridColumn2.Width = 200
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "TAMPIL"
        Me.GridColumn3.ColumnEdit = Me.repCekLaporan
        Me.GridColumn3.FieldName = "TAMPIL"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "CETAK"
        Me.GridColumn7.FieldName = "CETAK"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 84
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.chkLaporan)
        Me.GroupControl3.Controls.Add(Me.SimpleButton8)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl3.Location = New System.Drawing.Point(0, 317)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(577, 58)
        Me.GroupControl3.TabIndex = 44
        Me.GroupControl3.Text = "Select All :"
        '
        'chkLaporan
        '
        Me.chkLaporan.EditValue = True
        Me.chkLaporan.Location = New System.Drawing.Point(66, 0)
        Me.chkLaporan.Name = "chkLaporan"
        Me.chkLaporan.Properties.Caption = ""
        Me.chkLaporan.Size = New System.Drawing.Size(18, 19)
        Me.chkLaporan.TabIndex = 2
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(9, 27)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton8.TabIndex = 0
        Me.SimpleButton8.Text = "Tampil"
        '
        'TabMaster
        '
        Me.TabMaster.Controls.Add(Me.gridMaster)
        Me.TabMaster.Controls.Add(Me.GroupControl4)
        Me.TabMaster.Name = "TabMaster"
        Me.TabMaster.Size = New System.Drawing.Size(577, 375)
        Me.TabMaster.Text = "Master"
        '
        'gridMaster
        '
        Me.gridMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMaster.Location = New System.Drawing.Point(0, 0)
        Me.gridMaster.MainView = Me.GridView4
        Me.gridMaster.Name = "gridMaster"
        Me.gridMaster.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCekMaster})
        Me.gridMaster.Size = New System.Drawing.Size(577, 317)
        Me.gridMaster.TabIndex = 40
        Me.gridMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView4})
        '
        'GridView4
        '
        Me.GridView4.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13})
        Me.GridView4.GridControl = Me.gridMaster
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsPrint.ExpandAllDetails = True
        Me.GridView4.OptionsPrint.PrintDetails = True
        Me.GridView4.OptionsPrint.PrintFilterInfo = True
        Me.GridView4.OptionsPrint.PrintPreview = True
        Me.GridView4.OptionsView.ColumnAutoWidth = False
        Me.GridView4.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView4.OptionsView.EnableAppearanceOddRow = True
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView4.OptionsView.ShowIndicator = False
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "NAMA"
        Me.GridColumn8.FieldName = "KET"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowFocus = False
        Me.GridColumn8.OptionsColumn.ReadOnly = True
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 200
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "TAMPIL"
        Me.GridColumn9.ColumnEdit = Me.repCekMaster
        Me.GridColumn9.FieldName = "TAMPIL"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "TAMBAH"
        Me.GridColumn10.ColumnEdit = Me.repCekMaster
        Me.GridColumn10.FieldName = "TAMBAH"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn11.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn11.Caption = "EDIT"
        Me.GridColumn11.ColumnEdit = Me.repCekMaster
        Me.GridColumn11.FieldName = "EDIT"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 3
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn12.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn12.Caption = "HAPUS"
        Me.GridColumn12.ColumnEdit = Me.repCekMaster
        Me.GridColumn12.FieldName = "HAPUS"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 4
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn13.Caption = "CETAK"
        Me.GridColumn13.ColumnEdit = Me.repCekMaster
        Me.GridColumn13.FieldName = "CETAK"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 5
        Me.GridColumn13.Width = 84
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.chkMaster)
        Me.GroupControl4.Controls.Add(Me.SimpleButton9)
        Me.GroupControl4.Controls.Add(Me.SimpleButton10)
        Me.GroupControl4.Controls.Add(Me.SimpleButton11)
        Me.GroupControl4.Controls.Add(Me.SimpleButton12)
        Me.GroupControl4.Controls.Add(Me.SimpleButton13)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl4.Location = New System.Drawing.Point(0, 317)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(577, 58)
        Me.GroupControl4.TabIndex = 45
        Me.GroupControl4.Text = "Select All :"
        '
        'chkMaster
        '
        Me.chkMaster.EditValue = True
        Me.chkMaster.Location = New System.Drawing.Point(66, 0)
        Me.chkMaster.Name = "chkMaster"
        Me.chkMaster.Properties.Caption = ""
        Me.chkMaster.Size = New System.Drawing.Size(18, 19)
        Me.chkMaster.TabIndex = 5
        '
        'SimpleButton9
        '
        Me.SimpleButton9.Location = New System.Drawing.Point(333, 27)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton9.TabIndex = 4
        Me.SimpleButton9.Text = "Cetak"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Location = New System.Drawing.Point(252, 27)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton10.TabIndex = 3
        Me.SimpleButton10.Text = "Hapus"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Location = New System.Drawing.Point(171, 27)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton11.TabIndex = 2
        Me.SimpleButton11.Text = "Edit"
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Location = New System.Drawing.Point(90, 27)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton12.TabIndex = 1
        Me.SimpleButton12.Text = "Tambah"
        '
        'SimpleButton13
        '
        Me.SimpleButton13.Location = New System.Drawing.Point(9, 27)
        Me.SimpleButton13.Name = "SimpleButton13"
        Me.SimpleButton13.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton13.TabIndex = 0
        Me.SimpleButton13.Text = "Tampil"
        '
        'TabUtility
        '
        Me.TabUtility.Controls.Add(Me.gridUtility)
        Me.TabUtility.Controls.Add(Me.GroupControl5)
        Me.TabUtility.Name = "TabUtility"
        Me.TabUtility.Size = New System.Drawing.Size(577, 375)
        Me.TabUtility.Text = "Utility"
        '
        'gridUtility
        '
        Me.gridUtility.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridUtility.Location = New System.Drawing.Point(0, 0)
        Me.gridUtility.MainView = Me.GridView5
        Me.gridUtility.Name = "gridUtility"
        Me.gridUtility.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCekUtility})
        Me.gridUtility.Size = New System.Drawing.Size(577, 317)
        Me.gridUtility.TabIndex = 41
        Me.gridUtility.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView5})
        '
        'GridView5
        '
        Me.GridView5.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView5.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView5.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn14, Me.GridColumn15})
        Me.GridView5.GridControl = Me.gridUtility
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsPrint.ExpandAllDetails = True
        Me.GridView5.OptionsPrint.PrintDetails = True
        Me.GridView5.OptionsPrint.PrintFilterInfo = True
        Me.GridView5.OptionsPrint.PrintPreview = True
        Me.GridView5.OptionsView.ColumnAutoWidth = False
        Me.GridView5.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView5.OptionsView.EnableAppearanceOddRow = True
        Me.GridView5.OptionsView.ShowGroupPanel = False
        Me.GridView5.OptionsView.ShowIndicator = False
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "NAMA"
        Me.GridColumn14.FieldName = "KET"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.AllowFocus = False
        Me.GridColumn14.OptionsColumn.ReadOnly = True
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 0
        Me.GridColumn14.Width = 200
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Tampil"
        Me.GridColumn15.ColumnEdit = Me.repCekUtility
        Me.GridColumn15.FieldName = "TAMPIL"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 1
        '
        'GroupControl5
        '
        Me.GroupControl5.Controls.Add(Me.chkUtility)
        Me.GroupControl5.Controls.Add(Me.SimpleButton14)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl5.Location = New System.Drawing.Point(0, 317)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(577, 58)
        Me.GroupControl5.TabIndex = 45
        Me.GroupControl5.Text = "Select All :"
        '
        'chkUtility
        '
        Me.chkUtility.EditValue = True
        Me.chkUtility.Location = New System.Drawing.Point(66, 0)
        Me.chkUtility.Name = "chkUtility"
        Me.chkUtility.Properties.Caption = ""
        Me.chkUtility.Size = New System.Drawing.Size(18, 19)
        Me.chkUtility.TabIndex = 2
        '
        'SimpleButton14
        '
        Me.SimpleButton14.Location = New System.Drawing.Point(9, 27)
        Me.SimpleButton14.Name = "SimpleButton14"
        Me.SimpleButton14.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton14.TabIndex = 0
        Me.SimpleButton14.Text = "Tampil"
        '
        'PanelControl2
        '
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Controls.Add(Me.SimpleButton1)
        Me.PanelControl2.Controls.Add(Me.cmdHapus)
        Me.PanelControl2.Controls.Add(Me.cmdTambah)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 403)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(583, 45)
        Me.PanelControl2.TabIndex = 12
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.SimpleButton1.Location = New System.Drawing.Point(248, 6)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(118, 33)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "&Keluar - Esc"
        '
        'cmdHapus
        '
        Me.cmdHapus.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHapus.Appearance.Options.UseFont = True
        Me.cmdHapus.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdHapus.Location = New System.Drawing.Point(129, 6)
        Me.cmdHapus.Name = "cmdHapus"
        Me.cmdHapus.Size = New System.Drawing.Size(118, 33)
        Me.cmdHapus.TabIndex = 2
        Me.cmdHapus.Text = "&Hapus - F4"
        '
        'cmdTambah
        '
        Me.cmdTambah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTambah.Appearance.Options.UseFont = True
        Me.cmdTambah.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdTambah.Location = New System.Drawing.Point(10, 6)
        Me.cmdTambah.Name = "cmdTambah"
        Me.cmdTambah.Size = New System.Drawing.Size(118, 33)
        Me.cmdTambah.TabIndex = 0
        Me.cmdTambah.Text = "&Tambah - F2"
        '
        'frmLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 448)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.KeyPreview = True
        Me.Name = "frmLevel"
        Me.Text = "Master Level"
        CType(Me.repCekMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCekTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCekLaporan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCekMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCekUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelForm.ResumeLayout(False)
        CType(Me.TAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB.ResumeLayout(False)
        Me.TabMenu.ResumeLayout(False)
        CType(Me.gridMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.chkMenu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTransaksi.ResumeLayout(False)
        CType(Me.gridTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.chkTransaksi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabLaporan.ResumeLayout(False)
        CType(Me.gridLaporan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.chkLaporan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMaster.ResumeLayout(False)
        CType(Me.gridMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.chkMaster.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabUtility.ResumeLayout(False)
        CType(Me.gridUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.chkUtility.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LVL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents panelForm As DevExpress.XtraEditors.PanelControl
    Friend WithEvents TAB As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabMenu As DevExpress.XtraTab.XtraTabPage
    Public WithEvents gridMenu As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCekMenu As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TabTransaksi As DevExpress.XtraTab.XtraTabPage
    Public WithEvents gridTransaksi As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ENABLE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCekTransaksi As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TAMBAH As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EDIT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HAPUS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CETAK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabLaporan As DevExpress.XtraTab.XtraTabPage
    Public WithEvents gridLaporan As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCekLaporan As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabMaster As DevExpress.XtraTab.XtraTabPage
    Public WithEvents gridMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCekMaster As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabUtility As DevExpress.XtraTab.XtraTabPage
    Public WithEvents gridUtility As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCekUtility As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton14 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkMenu As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkTransaksi As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkLaporan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMaster As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUtility As DevExpress.XtraEditors.CheckEdit
End Class
