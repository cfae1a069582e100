<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHitungUlangStock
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkSemua = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKLP = New DevExpress.XtraEditors.TextEdit()
        Me.txtKODE = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.cmdCari = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdProses = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdKeluar = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkSemua.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.chkSemua)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.txtKLP)
        Me.GroupControl1.Controls.Add(Me.txtKODE)
        Me.GroupControl1.Controls.Add(Me.txtNamaBarang)
        Me.GroupControl1.Controls.Add(Me.cmdCari)
        Me.GroupControl1.Controls.Add(Me.cmdProses)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(449, 150)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Hitung Ulang Stock per Gudang"
        '
        'chkSemua
        '
        Me.chkSemua.Location = New System.Drawing.Point(9, 30)
        Me.chkSemua.Name = "chkSemua"
        Me.chkSemua.Properties.Caption = "Semua Barang"
        Me.chkSemua.Size = New System.Drawing.Size(200, 19)
        Me.chkSemua.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 63)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Barang"
        '
        'txtKLP
        '
        Me.txtKLP.Location = New System.Drawing.Point(80, 60)
        Me.txtKLP.Name = "txtKLP"
        Me.txtKLP.Properties.ReadOnly = True
        Me.txtKLP.Size = New System.Drawing.Size(45, 20)
        Me.txtKLP.TabIndex = 2
        Me.txtKLP.TabStop = False
        '
        'txtKODE
        '
        Me.txtKODE.Location = New System.Drawing.Point(128, 60)
        Me.txtKODE.Name = "txtKODE"
        Me.txtKODE.Properties.ReadOnly = True
        Me.txtKODE.Size = New System.Drawing.Size(55, 20)
        Me.txtKODE.TabIndex = 3
        Me.txtKODE.TabStop = False
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(186, 60)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(254, 20)
        Me.txtNamaBarang.TabIndex = 4
        Me.txtNamaBarang.TabStop = False
        '
        'cmdCari
        '
        Me.cmdCari.Location = New System.Drawing.Point(80, 90)
        Me.cmdCari.Name = "cmdCari"
        Me.cmdCari.Size = New System.Drawing.Size(150, 36)
        Me.cmdCari.TabIndex = 5
        Me.cmdCari.Text = "Cari Barang"
        '
        'cmdProses
        '
        Me.cmdProses.Location = New System.Drawing.Point(290, 90)
        Me.cmdProses.Name = "cmdProses"
        Me.cmdProses.Size = New System.Drawing.Size(150, 36)
        Me.cmdProses.TabIndex = 6
        Me.cmdProses.Text = "Proses Hitung Ulang"
        '
        'cmdKeluar
        '
        Me.cmdKeluar.Location = New System.Drawing.Point(378, 172)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(83, 36)
        Me.cmdKeluar.TabIndex = 1
        Me.cmdKeluar.Text = "Close"
        '
        'frmHitungUlangStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 220)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.cmdKeluar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHitungUlangStock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hitung Ulang Stock"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkSemua.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKLP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKODE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkSemua As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtKLP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtKODE As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNamaBarang As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdCari As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdProses As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdKeluar As DevExpress.XtraEditors.SimpleButton
End Class
