<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReIndexImei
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReIndexImei))
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.lblNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.txtSN = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ROW_NO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.panelUploadExcel = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtUpload = New DevExpress.XtraEditors.ButtonEdit()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanelRefreshStock = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtNamaKodeBrg = New DevExpress.XtraEditors.TextEdit()
        Me.txtKodeBrg = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKelBrg = New DevExpress.XtraEditors.TextEdit()
        Me.txtKelBrg = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.lblNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.panelUploadExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelUploadExcel.SuspendLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRefreshStock.SuspendLayout()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.SimpleButton4)
        Me.PanelControl2.Controls.Add(Me.SimpleButton3)
        Me.PanelControl2.Controls.Add(Me.lblNamaBarang)
        Me.PanelControl2.Controls.Add(Me.txtSN)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(922, 61)
        Me.PanelControl2.TabIndex = 1
        '
        'SimpleButton4
        '
        Me.SimpleButton4.ImageOptions.Image = CType(resources.GetObject("SimpleButton4.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton4.Location = New System.Drawing.Point(163, 33)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(108, 20)
        Me.SimpleButton4.TabIndex = 71
        Me.SimpleButton4.Text = "Upload Excel"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(273, 33)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(75, 20)
        Me.SimpleButton3.TabIndex = 1
        Me.SimpleButton3.Text = "Proses"
        '
        'lblNamaBarang
        '
        Me.lblNamaBarang.Location = New System.Drawing.Point(352, 7)
        Me.lblNamaBarang.Name = "lblNamaBarang"
        Me.lblNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.lblNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.lblNamaBarang.Properties.ReadOnly = True
        Me.lblNamaBarang.Size = New System.Drawing.Size(433, 20)
        Me.lblNamaBarang.TabIndex = 70
        '
        'txtSN
        '
        Me.txtSN.EditValue = ""
        Me.txtSN.Location = New System.Drawing.Point(74, 7)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSN.Properties.Appearance.Options.UseFont = True
        Me.txtSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSN.Properties.MaxLength = 20
        Me.txtSN.Size = New System.Drawing.Size(274, 20)
        Me.txtSN.TabIndex = 0
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(11, 10)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "IMEI :"
        '
        'grdGrid
        '
        Me.grdGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdGrid.Location = New System.Drawing.Point(0, 61)
        Me.grdGrid.MainView = Me.GridView6
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit5})
        Me.grdGrid.Size = New System.Drawing.Size(922, 357)
        Me.grdGrid.TabIndex = 29
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView6})
        '
        'GridView6
        '
        Me.GridView6.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView6.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView6.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView6.Appearance.Row.Options.UseFont = True
        Me.GridView6.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GridView6.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ROW_NO, Me.GridColumn1, Me.GridColumn2})
        Me.GridView6.GridControl = Me.grdGrid
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsNavigation.EnterMoveNextColumn = True
        Me.GridView6.OptionsPrint.ExpandAllDetails = True
        Me.GridView6.OptionsPrint.PrintDetails = True
        Me.GridView6.OptionsPrint.PrintFilterInfo = True
        Me.GridView6.OptionsPrint.PrintPreview = True
        Me.GridView6.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView6.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridView6.OptionsSelection.EnableAppearanceHideSelection = False
        Me.GridView6.OptionsSelection.UseIndicatorForSelection = False
        Me.GridView6.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView6.OptionsView.EnableAppearanceOddRow = True
        Me.GridView6.OptionsView.ShowIndicator = False
        '
        'ROW_NO
        '
        Me.ROW_NO.AppearanceCell.Options.UseTextOptions = True
        Me.ROW_NO.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ROW_NO.AppearanceHeader.Options.UseTextOptions = True
        Me.ROW_NO.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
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
        'GridColumn1
        '
        Me.GridColumn1.Caption = "IMEI"
        Me.GridColumn1.FieldName = "SN"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.OptionsColumn.FixedWidth = True
        Me.GridColumn1.OptionsColumn.ReadOnly = True
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 200
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Keterangan"
        Me.GridColumn2.FieldName = "KET"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.OptionsColumn.ReadOnly = True
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 666
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 418)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(922, 40)
        Me.PanelControl1.TabIndex = 30
        '
        'PanelControl3
        '
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.SimpleButton2)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(783, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(137, 36)
        Me.PanelControl3.TabIndex = 2
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(23, 3)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "&Keluar"
        '
        'panelUploadExcel
        '
        Me.panelUploadExcel.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelUploadExcel.AppearanceCaption.Options.UseFont = True
        Me.panelUploadExcel.Controls.Add(Me.SimpleButton1)
        Me.panelUploadExcel.Controls.Add(Me.SimpleButton5)
        Me.panelUploadExcel.Controls.Add(Me.LabelControl11)
        Me.panelUploadExcel.Controls.Add(Me.txtUpload)
        Me.panelUploadExcel.Location = New System.Drawing.Point(278, 145)
        Me.panelUploadExcel.Name = "panelUploadExcel"
        Me.panelUploadExcel.Size = New System.Drawing.Size(393, 102)
        Me.panelUploadExcel.TabIndex = 31
        Me.panelUploadExcel.Text = "Upload Excel :"
        Me.panelUploadExcel.Visible = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(310, 72)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(73, 23)
        Me.SimpleButton1.TabIndex = 33
        Me.SimpleButton1.Text = "Cancel"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.ImageOptions.Image = CType(resources.GetObject("SimpleButton5.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(233, 72)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(73, 23)
        Me.SimpleButton5.TabIndex = 32
        Me.SimpleButton5.Text = "Upload"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(11, 27)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(65, 14)
        Me.LabelControl11.TabIndex = 31
        Me.LabelControl11.Text = "Excel Path :"
        '
        'txtUpload
        '
        Me.txtUpload.Location = New System.Drawing.Point(11, 47)
        Me.txtUpload.Name = "txtUpload"
        Me.txtUpload.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUpload.Properties.Appearance.Options.UseFont = True
        Me.txtUpload.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtUpload.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUpload.Properties.MaxLength = 0
        Me.txtUpload.Size = New System.Drawing.Size(372, 20)
        Me.txtUpload.TabIndex = 30
        Me.txtUpload.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PanelRefreshStock
        '
        Me.PanelRefreshStock.Controls.Add(Me.SimpleButton6)
        Me.PanelRefreshStock.Controls.Add(Me.SimpleButton7)
        Me.PanelRefreshStock.Controls.Add(Me.txtNamaKodeBrg)
        Me.PanelRefreshStock.Controls.Add(Me.txtKodeBrg)
        Me.PanelRefreshStock.Controls.Add(Me.LabelControl46)
        Me.PanelRefreshStock.Controls.Add(Me.txtNamaKelBrg)
        Me.PanelRefreshStock.Controls.Add(Me.txtKelBrg)
        Me.PanelRefreshStock.Controls.Add(Me.LabelControl45)
        Me.PanelRefreshStock.Location = New System.Drawing.Point(311, 253)
        Me.PanelRefreshStock.Name = "PanelRefreshStock"
        Me.PanelRefreshStock.Size = New System.Drawing.Size(300, 112)
        Me.PanelRefreshStock.TabIndex = 32
        Me.PanelRefreshStock.Text = "Dari Barang :"
        Me.PanelRefreshStock.Visible = False
        '
        'SimpleButton6
        '
        Me.SimpleButton6.ImageOptions.Image = CType(resources.GetObject("SimpleButton6.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton6.Location = New System.Drawing.Point(213, 76)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton6.TabIndex = 9
        Me.SimpleButton6.Text = "Cancel"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.ImageOptions.Image = CType(resources.GetObject("SimpleButton7.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton7.Location = New System.Drawing.Point(136, 76)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton7.TabIndex = 8
        Me.SimpleButton7.Text = "Proses"
        '
        'txtNamaKodeBrg
        '
        Me.txtNamaKodeBrg.Location = New System.Drawing.Point(146, 50)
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
        Me.txtKodeBrg.Location = New System.Drawing.Point(86, 50)
        Me.txtKodeBrg.Name = "txtKodeBrg"
        Me.txtKodeBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKodeBrg.TabIndex = 6
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(13, 54)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl46.TabIndex = 5
        Me.LabelControl46.Text = "Nama Barang :"
        '
        'txtNamaKelBrg
        '
        Me.txtNamaKelBrg.Location = New System.Drawing.Point(146, 27)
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
        Me.txtKelBrg.Location = New System.Drawing.Point(86, 27)
        Me.txtKelBrg.Name = "txtKelBrg"
        Me.txtKelBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKelBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKelBrg.TabIndex = 3
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 31)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl45.TabIndex = 2
        Me.LabelControl45.Text = "Kel. Barang :"
        '
        'frmReIndexImei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(922, 458)
        Me.Controls.Add(Me.PanelRefreshStock)
        Me.Controls.Add(Me.panelUploadExcel)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.KeyPreview = True
        Me.Name = "frmReIndexImei"
        Me.Text = "Proses ReIndex Imei"
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.lblNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.panelUploadExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelUploadExcel.ResumeLayout(False)
        Me.panelUploadExcel.PerformLayout()
        CType(Me.txtUpload.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRefreshStock.ResumeLayout(False)
        Me.PanelRefreshStock.PerformLayout()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSN As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ROW_NO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents panelUploadExcel As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtUpload As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PanelRefreshStock As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNamaKodeBrg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKodeBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaKelBrg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKelBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
End Class
