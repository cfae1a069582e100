<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKasKeluarGL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKasKeluarGL))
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RECNUM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reLookPerkiraan = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.lblNamaPerkiraan = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPerkiraan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKaryawan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKaryawan = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaPerkiraan = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaTipeBayar = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtTipeBayar = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.lblCetak = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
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
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSN.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reLookPerkiraan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.txtPerkiraan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKaryawan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKaryawan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPerkiraan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl7.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCetak
        '
        Me.PanelCetak.Controls.Add(Me.panelMedia)
        Me.PanelCetak.Controls.Add(Me.panelSN)
        Me.PanelCetak.Location = New System.Drawing.Point(342, 187)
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
        Me.SimpleButton2.Location = New System.Drawing.Point(39, 35)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(113, 28)
        Me.SimpleButton2.TabIndex = 3
        Me.SimpleButton2.Text = "Printer"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(158, 35)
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
        Me.LabelControl19.Location = New System.Drawing.Point(96, 10)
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
        Me.panelSN.Size = New System.Drawing.Size(302, 80)
        Me.panelSN.TabIndex = 4
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(203, 35)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton3.TabIndex = 4
        Me.SimpleButton3.Text = "Blank"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(113, 35)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton4.TabIndex = 3
        Me.SimpleButton4.Text = "Listing"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(23, 36)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(84, 28)
        Me.SimpleButton5.TabIndex = 2
        Me.SimpleButton5.Text = "Standard"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(104, 11)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(104, 18)
        Me.LabelControl20.TabIndex = 1
        Me.LabelControl20.Text = "Pencetakan S/N"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grdGrid)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1030, 421)
        Me.PanelControl1.TabIndex = 28
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(2, 128)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.reLookPerkiraan, Me.repDelete})
        Me.grdGrid.Size = New System.Drawing.Size(1026, 253)
        Me.grdGrid.TabIndex = 13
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.RECNUM, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn6, Me.GridColumn5, Me.GridColumn1})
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
        'RECNUM
        '
        Me.RECNUM.Caption = "Recnum"
        Me.RECNUM.FieldName = "RECNUM"
        Me.RECNUM.Name = "RECNUM"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Perkiraan"
        Me.GridColumn2.ColumnEdit = Me.reLookPerkiraan
        Me.GridColumn2.FieldName = "PERKIRAAN"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.FixedWidth = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 150
        '
        'reLookPerkiraan
        '
        Me.reLookPerkiraan.AutoHeight = False
        Me.reLookPerkiraan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reLookPerkiraan.Name = "reLookPerkiraan"
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn3.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn3.Caption = "Keterangan"
        Me.GridColumn3.FieldName = "KET"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsColumn.AllowFocus = False
        Me.GridColumn3.OptionsColumn.ReadOnly = True
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 439
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn4.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn4.Caption = "Bagian"
        Me.GridColumn4.FieldName = "BAGIAN"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowFocus = False
        Me.GridColumn4.OptionsColumn.FixedWidth = True
        Me.GridColumn4.OptionsColumn.ReadOnly = True
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 80
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn6.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn6.Caption = " "
        Me.GridColumn6.FieldName = "NAMA_BAGIAN"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.OptionsColumn.AllowFocus = False
        Me.GridColumn6.OptionsColumn.FixedWidth = True
        Me.GridColumn6.OptionsColumn.ReadOnly = True
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 200
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.GridColumn5.AppearanceCell.Options.UseBackColor = True
        Me.GridColumn5.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn5.Caption = "Jumlah"
        Me.GridColumn5.DisplayFormat.FormatString = "#,##0.00"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "JUMLAH"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.OptionsColumn.FixedWidth = True
        Me.GridColumn5.OptionsColumn.ReadOnly = True
        Me.GridColumn5.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "JUMLAH", "{0:#,##0.00}")})
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        Me.GridColumn5.Width = 200
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Del"
        Me.GridColumn1.ColumnEdit = Me.repDelete
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 6
        Me.GridColumn1.Width = 50
        '
        'repDelete
        '
        Me.repDelete.AutoHeight = False
        Me.repDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repDelete.Name = "repDelete"
        Me.repDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.lblNamaPerkiraan)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl3.Location = New System.Drawing.Point(2, 381)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1026, 38)
        Me.PanelControl3.TabIndex = 35
        '
        'lblNamaPerkiraan
        '
        Me.lblNamaPerkiraan.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.lblNamaPerkiraan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaPerkiraan.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaPerkiraan.Appearance.Options.UseBackColor = True
        Me.lblNamaPerkiraan.Appearance.Options.UseFont = True
        Me.lblNamaPerkiraan.Appearance.Options.UseForeColor = True
        Me.lblNamaPerkiraan.Location = New System.Drawing.Point(6, 6)
        Me.lblNamaPerkiraan.Name = "lblNamaPerkiraan"
        Me.lblNamaPerkiraan.Size = New System.Drawing.Size(0, 14)
        Me.lblNamaPerkiraan.TabIndex = 159
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LabelControl11)
        Me.PanelControl4.Controls.Add(Me.LabelControl10)
        Me.PanelControl4.Controls.Add(Me.txtPerkiraan)
        Me.PanelControl4.Controls.Add(Me.LabelControl8)
        Me.PanelControl4.Controls.Add(Me.txtNamaKaryawan)
        Me.PanelControl4.Controls.Add(Me.LabelControl9)
        Me.PanelControl4.Controls.Add(Me.txtKaryawan)
        Me.PanelControl4.Controls.Add(Me.txtNamaPerkiraan)
        Me.PanelControl4.Controls.Add(Me.LabelControl7)
        Me.PanelControl4.Controls.Add(Me.LabelControl6)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.txtNamaTipeBayar)
        Me.PanelControl4.Controls.Add(Me.LabelControl4)
        Me.PanelControl4.Controls.Add(Me.txtTipeBayar)
        Me.PanelControl4.Controls.Add(Me.txtFaktur)
        Me.PanelControl4.Controls.Add(Me.LabelControl22)
        Me.PanelControl4.Controls.Add(Me.dtTgl)
        Me.PanelControl4.Controls.Add(Me.lblCetak)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.LabelControl21)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.txtNamaToko)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Controls.Add(Me.lblToko)
        Me.PanelControl4.Controls.Add(Me.txtRef)
        Me.PanelControl4.Controls.Add(Me.txtToko)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(1026, 126)
        Me.PanelControl4.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(648, 79)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl11.TabIndex = 163
        Me.LabelControl11.Text = ":"
        Me.LabelControl11.Visible = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(104, 33)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl10.TabIndex = 162
        Me.LabelControl10.Text = ":"
        '
        'txtPerkiraan
        '
        Me.txtPerkiraan.Location = New System.Drawing.Point(117, 99)
        Me.txtPerkiraan.Name = "txtPerkiraan"
        Me.txtPerkiraan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerkiraan.Properties.Appearance.Options.UseFont = True
        Me.txtPerkiraan.Properties.MaxLength = 20
        Me.txtPerkiraan.Properties.ReadOnly = True
        Me.txtPerkiraan.Size = New System.Drawing.Size(132, 20)
        Me.txtPerkiraan.TabIndex = 161
        Me.txtPerkiraan.TabStop = False
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseBackColor = True
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(628, 53)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl8.TabIndex = 160
        Me.LabelControl8.Text = ":"
        Me.LabelControl8.Visible = False
        '
        'txtNamaKaryawan
        '
        Me.txtNamaKaryawan.Location = New System.Drawing.Point(722, 50)
        Me.txtNamaKaryawan.Name = "txtNamaKaryawan"
        Me.txtNamaKaryawan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKaryawan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKaryawan.Properties.MaxLength = 20
        Me.txtNamaKaryawan.Properties.ReadOnly = True
        Me.txtNamaKaryawan.Size = New System.Drawing.Size(197, 20)
        Me.txtNamaKaryawan.TabIndex = 159
        Me.txtNamaKaryawan.TabStop = False
        Me.txtNamaKaryawan.Visible = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseBackColor = True
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(497, 53)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(88, 14)
        Me.LabelControl9.TabIndex = 158
        Me.LabelControl9.Text = "Dikeluarkan oleh"
        Me.LabelControl9.Visible = False
        '
        'txtKaryawan
        '
        Me.txtKaryawan.EditValue = ""
        Me.txtKaryawan.Location = New System.Drawing.Point(641, 50)
        Me.txtKaryawan.Name = "txtKaryawan"
        Me.txtKaryawan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKaryawan.Properties.Appearance.Options.UseFont = True
        Me.txtKaryawan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.txtKaryawan.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 2
        Me.txtKaryawan.Size = New System.Drawing.Size(75, 20)
        Me.txtKaryawan.TabIndex = 2
        Me.txtKaryawan.TabStop = False
        Me.txtKaryawan.Visible = False
        '
        'txtNamaPerkiraan
        '
        Me.txtNamaPerkiraan.Location = New System.Drawing.Point(252, 99)
        Me.txtNamaPerkiraan.Name = "txtNamaPerkiraan"
        Me.txtNamaPerkiraan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPerkiraan.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPerkiraan.Properties.MaxLength = 20
        Me.txtNamaPerkiraan.Properties.ReadOnly = True
        Me.txtNamaPerkiraan.Size = New System.Drawing.Size(225, 20)
        Me.txtNamaPerkiraan.TabIndex = 42
        Me.txtNamaPerkiraan.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(104, 79)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl7.TabIndex = 41
        Me.LabelControl7.Text = ":"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(104, 56)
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
        Me.LabelControl3.Location = New System.Drawing.Point(104, 10)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(4, 14)
        Me.LabelControl3.TabIndex = 39
        Me.LabelControl3.Text = ":"
        '
        'txtNamaTipeBayar
        '
        Me.txtNamaTipeBayar.Location = New System.Drawing.Point(175, 76)
        Me.txtNamaTipeBayar.Name = "txtNamaTipeBayar"
        Me.txtNamaTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtNamaTipeBayar.Properties.MaxLength = 20
        Me.txtNamaTipeBayar.Properties.ReadOnly = True
        Me.txtNamaTipeBayar.Size = New System.Drawing.Size(302, 20)
        Me.txtNamaTipeBayar.TabIndex = 38
        Me.txtNamaTipeBayar.TabStop = False
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 79)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl4.TabIndex = 37
        Me.LabelControl4.Text = "Cara Bayar"
        '
        'txtTipeBayar
        '
        Me.txtTipeBayar.EditValue = ""
        Me.txtTipeBayar.Location = New System.Drawing.Point(117, 76)
        Me.txtTipeBayar.Name = "txtTipeBayar"
        Me.txtTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.txtTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.txtTipeBayar.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 2
        Me.txtTipeBayar.Size = New System.Drawing.Size(55, 20)
        Me.txtTipeBayar.TabIndex = 1
        Me.txtTipeBayar.TabStop = False
        '
        'txtFaktur
        '
        Me.txtFaktur.EditValue = ""
        Me.txtFaktur.Location = New System.Drawing.Point(117, 7)
        Me.txtFaktur.Name = "txtFaktur"
        Me.txtFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur.Properties.MaxLength = 2
        Me.txtFaktur.Properties.ReadOnly = True
        Me.txtFaktur.Size = New System.Drawing.Size(180, 20)
        Me.txtFaktur.TabIndex = 0
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(387, 10)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(6, 14)
        Me.LabelControl22.TabIndex = 33
        Me.LabelControl22.Text = "x"
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = Nothing
        Me.dtTgl.Location = New System.Drawing.Point(117, 53)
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
        Me.dtTgl.Size = New System.Drawing.Size(92, 20)
        Me.dtTgl.TabIndex = 0
        Me.dtTgl.TabStop = False
        '
        'lblCetak
        '
        Me.lblCetak.EditValue = ""
        Me.lblCetak.Location = New System.Drawing.Point(348, 7)
        Me.lblCetak.Name = "lblCetak"
        Me.lblCetak.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCetak.Properties.Appearance.Options.UseFont = True
        Me.lblCetak.Properties.Appearance.Options.UseTextOptions = True
        Me.lblCetak.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCetak.Properties.MaxLength = 2
        Me.lblCetak.Properties.ReadOnly = True
        Me.lblCetak.Size = New System.Drawing.Size(35, 20)
        Me.lblCetak.TabIndex = 32
        Me.lblCetak.TabStop = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(14, 56)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 14)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Tanggal "
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(303, 10)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl21.TabIndex = 31
        Me.LabelControl21.Text = "Cetak :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Ref. "
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(719, 76)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.MaxLength = 20
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(302, 20)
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
        Me.LabelControl1.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "No. Faktur"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(558, 79)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(40, 14)
        Me.lblToko.TabIndex = 22
        Me.lblToko.Text = "Cabang"
        Me.lblToko.Visible = False
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(117, 30)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRef.Properties.MaxLength = 20
        Me.txtRef.Size = New System.Drawing.Size(360, 20)
        Me.txtRef.TabIndex = 1
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(661, 76)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CType(Me.txtToko.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        CType(Me.txtToko.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = 5
        Me.txtToko.Size = New System.Drawing.Size(55, 20)
        Me.txtToko.TabIndex = 23
        Me.txtToko.TabStop = False
        Me.txtToko.Visible = False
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
        Me.PanelControl2.Location = New System.Drawing.Point(0, 421)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1030, 50)
        Me.PanelControl2.TabIndex = 29
        '
        'PanelControl7
        '
        Me.PanelControl7.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl7.Controls.Add(Me.cmdPrev)
        Me.PanelControl7.Controls.Add(Me.cmdNext)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl7.Location = New System.Drawing.Point(890, 0)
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
        'frmKasKeluarGL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1030, 471)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmKasKeluarGL"
        Me.Text = "Kas Keluar"
        CType(Me.PanelCetak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCetak.ResumeLayout(False)
        CType(Me.panelMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelMedia.ResumeLayout(False)
        Me.panelMedia.PerformLayout()
        CType(Me.panelSN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSN.ResumeLayout(False)
        Me.panelSN.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reLookPerkiraan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.txtPerkiraan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKaryawan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKaryawan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPerkiraan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTipeBayar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCetak.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelCetak As DevExpress.XtraEditors.GroupControl
    Friend WithEvents panelMedia As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents panelSN As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RECNUM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents reLookPerkiraan As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblNamaPerkiraan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtPerkiraan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaKaryawan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKaryawan As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaPerkiraan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaTipeBayar As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtTipeBayar As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtTgl As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblCetak As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaToko As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblToko As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtToko As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl7 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdPrev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdNext As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblLocked As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCetak As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSimpan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHapus As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUbah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTambah As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
End Class
