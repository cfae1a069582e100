<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOS2SetingHarga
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCari = New DevExpress.XtraEditors.TextEdit()
        Me.grdGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colKLP = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNAMA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSATUAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHJUAL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHJUAL2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHJUAL3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colHJUAL4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtCari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 15)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Cari Nama Barang :"
        '
        'txtCari
        '
        Me.txtCari.Location = New System.Drawing.Point(110, 12)
        Me.txtCari.Name = "txtCari"
        Me.txtCari.Size = New System.Drawing.Size(250, 20)
        Me.txtCari.TabIndex = 1
        '
        'grdGrid
        '
        Me.grdGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGrid.Location = New System.Drawing.Point(12, 40)
        Me.grdGrid.MainView = Me.GridView1
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.Size = New System.Drawing.Size(876, 420)
        Me.grdGrid.TabIndex = 2
        Me.grdGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colKLP, Me.colKODE, Me.colNAMA, Me.colSATUAN, Me.colHJUAL, Me.colHJUAL2, Me.colHJUAL3, Me.colHJUAL4})
        Me.GridView1.GridControl = Me.grdGrid
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'colKLP
        '
        Me.colKLP.Caption = "Klp"
        Me.colKLP.FieldName = "KLP"
        Me.colKLP.Name = "colKLP"
        Me.colKLP.OptionsColumn.AllowEdit = False
        Me.colKLP.Visible = True
        Me.colKLP.VisibleIndex = 0
        Me.colKLP.Width = 50
        '
        'colKODE
        '
        Me.colKODE.Caption = "Kode"
        Me.colKODE.FieldName = "KODE"
        Me.colKODE.Name = "colKODE"
        Me.colKODE.OptionsColumn.AllowEdit = False
        Me.colKODE.Visible = True
        Me.colKODE.VisibleIndex = 1
        Me.colKODE.Width = 60
        '
        'colNAMA
        '
        Me.colNAMA.Caption = "Nama Barang"
        Me.colNAMA.FieldName = "NAMA"
        Me.colNAMA.Name = "colNAMA"
        Me.colNAMA.OptionsColumn.AllowEdit = False
        Me.colNAMA.Visible = True
        Me.colNAMA.VisibleIndex = 2
        Me.colNAMA.Width = 300
        '
        'colSATUAN
        '
        Me.colSATUAN.Caption = "Satuan"
        Me.colSATUAN.FieldName = "SATUAN"
        Me.colSATUAN.Name = "colSATUAN"
        Me.colSATUAN.OptionsColumn.AllowEdit = False
        Me.colSATUAN.Visible = True
        Me.colSATUAN.VisibleIndex = 3
        Me.colSATUAN.Width = 60
        '
        'colHJUAL
        '
        Me.colHJUAL.Caption = "Harga Jual 1"
        Me.colHJUAL.FieldName = "HJUAL"
        Me.colHJUAL.Name = "colHJUAL"
        Me.colHJUAL.Visible = True
        Me.colHJUAL.VisibleIndex = 4
        Me.colHJUAL.Width = 100
        '
        'colHJUAL2
        '
        Me.colHJUAL2.Caption = "Harga Jual 2"
        Me.colHJUAL2.FieldName = "HJUAL2"
        Me.colHJUAL2.Name = "colHJUAL2"
        Me.colHJUAL2.Visible = True
        Me.colHJUAL2.VisibleIndex = 5
        Me.colHJUAL2.Width = 100
        '
        'colHJUAL3
        '
        Me.colHJUAL3.Caption = "Harga Jual 3"
        Me.colHJUAL3.FieldName = "HJUAL3"
        Me.colHJUAL3.Name = "colHJUAL3"
        Me.colHJUAL3.Visible = True
        Me.colHJUAL3.VisibleIndex = 6
        Me.colHJUAL3.Width = 100
        '
        'colHJUAL4
        '
        Me.colHJUAL4.Caption = "Harga Jual 4"
        Me.colHJUAL4.FieldName = "HJUAL4"
        Me.colHJUAL4.Name = "colHJUAL4"
        Me.colHJUAL4.Visible = True
        Me.colHJUAL4.VisibleIndex = 7
        Me.colHJUAL4.Width = 100
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Location = New System.Drawing.Point(732, 468)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 3
        Me.SimpleButton1.Text = "Simpan"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton2.Location = New System.Drawing.Point(813, 468)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 4
        Me.SimpleButton2.Text = "Keluar"
        '
        'frmPOS2SetingHarga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 503)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.txtCari)
        Me.Controls.Add(Me.grdGrid)
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.KeyPreview = True
        Me.Name = "frmPOS2SetingHarga"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seting Harga"
        CType(Me.txtCari.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colKLP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNAMA As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSATUAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHJUAL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHJUAL2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHJUAL3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHJUAL4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
End Class
