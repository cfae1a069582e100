<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProsesBarcodeMasterBarang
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProsesBarcodeMasterBarang))
        Me.PanelRefreshStock = New DevExpress.XtraEditors.GroupControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRefreshStock.SuspendLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRefreshStock
        '
        Me.PanelRefreshStock.Controls.Add(Me.CheckEdit1)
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
        Me.PanelRefreshStock.Location = New System.Drawing.Point(12, 49)
        Me.PanelRefreshStock.Name = "PanelRefreshStock"
        Me.PanelRefreshStock.Size = New System.Drawing.Size(419, 169)
        Me.PanelRefreshStock.TabIndex = 3
        Me.PanelRefreshStock.Text = "Data Barang :"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.EditValue = True
        Me.CheckEdit1.Location = New System.Drawing.Point(84, 100)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Options.UseTextOptions = True
        Me.CheckEdit1.Properties.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CheckEdit1.Properties.Caption = "Hanya update barang yang masih kosong kode barcodenya."
        Me.CheckEdit1.Size = New System.Drawing.Size(330, 19)
        Me.CheckEdit1.TabIndex = 10
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Image = CType(resources.GetObject("SimpleButton5.Image"), System.Drawing.Image)
        Me.SimpleButton5.Location = New System.Drawing.Point(339, 134)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton5.TabIndex = 9
        Me.SimpleButton5.Text = "Cancel"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Image = CType(resources.GetObject("SimpleButton2.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(262, 134)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 29)
        Me.SimpleButton2.TabIndex = 8
        Me.SimpleButton2.Text = "Proses"
        '
        'txtNamaKodeBrg
        '
        Me.txtNamaKodeBrg.Location = New System.Drawing.Point(146, 74)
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
        Me.txtKodeBrg.Location = New System.Drawing.Point(86, 74)
        Me.txtKodeBrg.Name = "txtKodeBrg"
        Me.txtKodeBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKodeBrg.TabIndex = 6
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(13, 78)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(71, 13)
        Me.LabelControl46.TabIndex = 5
        Me.LabelControl46.Text = "Nama Barang :"
        '
        'txtNamaKelBrg
        '
        Me.txtNamaKelBrg.Location = New System.Drawing.Point(146, 51)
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
        Me.txtKelBrg.Location = New System.Drawing.Point(86, 51)
        Me.txtKelBrg.Name = "txtKelBrg"
        Me.txtKelBrg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKelBrg.Size = New System.Drawing.Size(57, 20)
        Me.txtKelBrg.TabIndex = 3
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(13, 55)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl45.TabIndex = 2
        Me.LabelControl45.Text = "Kel. Barang :"
        '
        'ImageComboBoxEdit1
        '
        Me.ImageComboBoxEdit1.EditValue = CType(0S, Short)
        Me.ImageComboBoxEdit1.Location = New System.Drawing.Point(86, 28)
        Me.ImageComboBoxEdit1.Name = "ImageComboBoxEdit1"
        Me.ImageComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ImageComboBoxEdit1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. Per Barang", CType(0S, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. Semua Barang", CType(1S, Short), -1)})
        Me.ImageComboBoxEdit1.Size = New System.Drawing.Size(202, 20)
        Me.ImageComboBoxEdit1.TabIndex = 1
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(13, 32)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(67, 13)
        Me.LabelControl44.TabIndex = 0
        Me.LabelControl44.Text = "Tipe Barang : "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(79, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(306, 33)
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = "Proses berikut ini adalah untuk membuat kode barcode secara otomatis yang diambil" &
    " dari Kel. Barang + Kode Barang."
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 12)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 13)
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = "Keterangan :"
        '
        'frmProsesBarcodeMasterBarang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 231)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.PanelRefreshStock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProsesBarcodeMasterBarang"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proses Update Barcode Master Barang"
        CType(Me.PanelRefreshStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRefreshStock.ResumeLayout(False)
        Me.PanelRefreshStock.PerformLayout()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKelBrg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelRefreshStock As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtNamaKodeBrg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKodeBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNamaKelBrg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKelBrg As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageComboBoxEdit1 As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
End Class
