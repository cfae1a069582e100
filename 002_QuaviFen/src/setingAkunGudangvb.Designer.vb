''' <summary>
''' The controls of the warehouse account window: the warehouse's code and name, and its
''' sub-account code with a picker button beside a read-only box with the sub-account's name.
''' </summary>
Partial Class setingAkunGudangvb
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
    Friend WithEvents txtAccount2 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtNamaAccount2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton

    Private Sub InitializeComponent()
        Me.txtKode = New DevExpress.XtraEditors.TextEdit()
        Me.txtNama = New DevExpress.XtraEditors.TextEdit()
        Me.txtAccount2 = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaAccount2 = New DevExpress.XtraEditors.TextEdit()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        TambahBaris(0, "Gudang", txtKode, txtNama)
        TambahBaris(1, "Sub Perkiraan", txtAccount2, txtNamaAccount2)
        Me.SimpleButton1.Location = New System.Drawing.Point(312, 12 + 26 * 2)
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 30)
        Me.SimpleButton1.Text = "&Simpan"
        Me.SimpleButton2.Location = New System.Drawing.Point(423, 12 + 26 * 2)
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 30)
        Me.SimpleButton2.Text = "&Keluar"
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton2)
        Me.ClientSize = New System.Drawing.Size(544, 54 + 26 * 2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "setingAkunGudangvb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setting Account Jurnal Gudang"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Puts one labelled row on the form: the code box, with a picker button when it is one, and the
    ''' read-only box with its name.
    ''' </summary>
    Private Sub TambahBaris(ByVal iBaris As Integer, ByVal sLabel As String, ByVal txtKodeBaris As DevExpress.XtraEditors.TextEdit, ByVal txtNamaBaris As DevExpress.XtraEditors.TextEdit)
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lbl, txtKodeBaris, txtNamaBaris})
    End Sub
End Class
