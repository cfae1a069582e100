''' <summary>
''' The controls of the item-group account window: the group's code and name, and for each of its
''' twelve journal accounts a code box with a picker button beside a read-only box with the name.
''' </summary>
Partial Class setingAkunKelBarang
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtKode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNama As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount3 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount4 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount5 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount6 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount7 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount8 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount9 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount9 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount10 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount10 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount11 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount11 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAccount12 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount12 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton

    Private Sub InitializeComponent()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount1 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount3 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount4 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount5 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount6 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount7 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount8 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount9 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount10 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount10 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount11 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount11 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount12 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount12 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        TambahBaris(Me, 0, "Kel. Barang", txtKode, txtNama)
        TambahBaris(Me, 1, "Persediaan", txtAccount1, txtNamaAccount1)
        TambahBaris(Me, 2, "Penjualan", txtAccount2, txtNamaAccount2)
        TambahBaris(Me, 3, "HPP Penjualan", txtAccount3, txtNamaAccount3)
        TambahBaris(Me, 4, "Retur Pembelian", txtAccount4, txtNamaAccount4)
        TambahBaris(Me, 5, "Retur Penjualan", txtAccount5, txtNamaAccount5)
        TambahBaris(Me, 6, "Adjustment", txtAccount6, txtNamaAccount6)
        TambahBaris(Me, 7, "Service", txtAccount7, txtNamaAccount7)
        TambahBaris(Me, 8, "HPP Bahan", txtAccount8, txtNamaAccount8)
        TambahBaris(Me, 9, "Refund Pembelian", txtAccount9, txtNamaAccount9)
        TambahBaris(Me, 10, "Refund Penjualan", txtAccount10, txtNamaAccount10)
        TambahBaris(Me, 11, "Tukar Beli", txtAccount11, txtNamaAccount11)
        TambahBaris(Me, 12, "Tukar Jual", txtAccount12, txtNamaAccount12)
        AturJendela(Me, 13, SimpleButton1, SimpleButton2)
        Me.Name = "setingAkunKelBarang"
        Me.Text = "Setting Account Jurnal Kel. Barang"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts one labelled row on an account window: the code box, with a picker button when it is
    ''' one, and the read-only box with its name. setingAkunGudangvb lays out its rows here too.
    ''' </summary>
    Friend Shared Sub TambahBaris(ByVal frm As System.Windows.Forms.Form, ByVal iBaris As Integer, ByVal sLabel As String, ByVal txtKodeBaris As DevExpress.XtraEditors.TextEdit, ByVal txtNamaBaris As DevExpress.XtraEditors.TextEdit)
        Dim lbl As New DevExpress.XtraEditors.LabelControl With {.Text = sLabel, .Location = New System.Drawing.Point(12, 15 + 26 * iBaris)}
        txtKodeBaris.Location = New System.Drawing.Point(140, 12 + 26 * iBaris)
        txtKodeBaris.Size = New System.Drawing.Size(110, 20)
        If TypeOf txtKodeBaris Is DevExpress.XtraEditors.ButtonEdit Then
            CType(txtKodeBaris, DevExpress.XtraEditors.ButtonEdit).Properties.Buttons.Add(New DevExpress.XtraEditors.Controls.EditorButton())
        Else
            txtKodeBaris.Properties.ReadOnly = True
        End If
        txtNamaBaris.Location = New System.Drawing.Point(256, 12 + 26 * iBaris)
        txtNamaBaris.Size = New System.Drawing.Size(276, 20)
        txtNamaBaris.Properties.ReadOnly = True
        frm.Controls.AddRange(New System.Windows.Forms.Control() {lbl, txtKodeBaris, txtNamaBaris})
    End Sub

    ''' <summary>
    ''' Puts the Simpan and Keluar buttons under the given number of rows and sizes the dialog to
    ''' them; Esc reaches the window through KeyPreview.
    ''' </summary>
    Friend Shared Sub AturJendela(ByVal frm As System.Windows.Forms.Form, ByVal iBaris As Integer, ByVal cmdSimpan As DevExpress.XtraEditors.SimpleButton, ByVal cmdKeluar As DevExpress.XtraEditors.SimpleButton)
        cmdSimpan.Location = New System.Drawing.Point(312, 12 + 26 * iBaris)
        cmdSimpan.Size = New System.Drawing.Size(109, 30)
        cmdSimpan.Text = "&Simpan"
        cmdKeluar.Location = New System.Drawing.Point(423, 12 + 26 * iBaris)
        cmdKeluar.Size = New System.Drawing.Size(109, 30)
        cmdKeluar.Text = "&Keluar"
        frm.Controls.AddRange(New System.Windows.Forms.Control() {cmdSimpan, cmdKeluar})
        frm.ClientSize = New System.Drawing.Size(544, 54 + 26 * iBaris)
        frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        frm.KeyPreview = True
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    End Sub
End Class
