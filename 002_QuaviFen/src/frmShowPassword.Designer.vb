<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowPassword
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
        Me.gridTransaksi = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.UID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Nama = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Password = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        CType(Me.gridTransaksi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridTransaksi
        '
        Me.gridTransaksi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTransaksi.Location = New System.Drawing.Point(0, 0)
        Me.gridTransaksi.MainView = Me.GridView2
        Me.gridTransaksi.Name = "gridTransaksi"
        Me.gridTransaksi.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gridTransaksi.Size = New System.Drawing.Size(855, 397)
        Me.gridTransaksi.TabIndex = 40
        Me.gridTransaksi.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.AppearancePrint.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.UID, Me.Nama, Me.Password})
        Me.GridView2.GridControl = Me.gridTransaksi
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsPrint.ExpandAllDetails = True
        Me.GridView2.OptionsPrint.PrintDetails = True
        Me.GridView2.OptionsPrint.PrintFilterInfo = True
        Me.GridView2.OptionsPrint.PrintPreview = True
        Me.GridView2.OptionsView.ColumnAutoWidth = False
        Me.GridView2.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView2.OptionsView.EnableAppearanceOddRow = True
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        '
        'UID
        '
        Me.UID.Caption = "User ID"
        Me.UID.FieldName = "UID"
        Me.UID.Name = "UID"
        Me.UID.OptionsColumn.AllowEdit = False
        Me.UID.OptionsColumn.AllowFocus = False
        Me.UID.OptionsColumn.FixedWidth = True
        Me.UID.OptionsColumn.ReadOnly = True
        Me.UID.Visible = True
        Me.UID.VisibleIndex = 0
        Me.UID.Width = 120
        '
        'Nama
        '
        Me.Nama.Caption = "Nama User"
        Me.Nama.FieldName = "KASIR"
        Me.Nama.Name = "Nama"
        Me.Nama.OptionsColumn.AllowEdit = False
        Me.Nama.OptionsColumn.AllowFocus = False
        Me.Nama.OptionsColumn.FixedWidth = True
        Me.Nama.OptionsColumn.ReadOnly = True
        Me.Nama.Visible = True
        Me.Nama.VisibleIndex = 1
        Me.Nama.Width = 400
        '
        'Password
        '
        Me.Password.Caption = "Password"
        Me.Password.FieldName = "PASS"
        Me.Password.Name = "Password"
        Me.Password.OptionsColumn.AllowEdit = False
        Me.Password.OptionsColumn.AllowFocus = False
        Me.Password.OptionsColumn.FixedWidth = True
        Me.Password.OptionsColumn.ReadOnly = True
        Me.Password.Visible = True
        Me.Password.VisibleIndex = 2
        Me.Password.Width = 300
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'frmShowPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 397)
        Me.Controls.Add(Me.gridTransaksi)
        Me.KeyPreview = True
        Me.Name = "frmShowPassword"
        Me.Text = "Show Password"
        CType(Me.gridTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents gridTransaksi As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents UID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Nama As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Password As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

End Class
