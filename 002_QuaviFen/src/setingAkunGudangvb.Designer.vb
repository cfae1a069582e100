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
        setingAkunKelBarang.TambahBaris(Me, 0, "Gudang", txtKode, txtNama)
        setingAkunKelBarang.TambahBaris(Me, 1, "Sub Perkiraan", txtAccount2, txtNamaAccount2)
        setingAkunKelBarang.AturJendela(Me, 2, SimpleButton1, SimpleButton2)
        Me.Name = "setingAkunGudangvb"
        Me.Text = "Setting Account Jurnal Gudang"
        Me.ResumeLayout(False)
    End Sub
End Class
