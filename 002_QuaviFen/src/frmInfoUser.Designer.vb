<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoUser
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub InitializeComponent()
        Me.txtNoFaktur = New DevExpress.XtraEditors.TextEdit()
        Me.txtUserBuat = New DevExpress.XtraEditors.TextEdit()
        Me.txtTglBuat = New DevExpress.XtraEditors.TextEdit()
        Me.txtUserEdit = New DevExpress.XtraEditors.TextEdit()
        Me.txtTglEdit = New DevExpress.XtraEditors.TextEdit()
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        Dim sLabels As String() = {"No. Faktur", "Dibuat oleh", "Tgl. Buat", "Diubah oleh", "Tgl. Ubah"}
        Dim txts As DevExpress.XtraEditors.TextEdit() = {Me.txtNoFaktur, Me.txtUserBuat, Me.txtTglBuat, Me.txtUserEdit, Me.txtTglEdit}
        For i As Integer = 0 To txts.Length - 1
            Dim lbl As New DevExpress.XtraEditors.LabelControl()
            lbl.Location = New System.Drawing.Point(12, 15 + i * 28)
            lbl.Text = sLabels(i)
            txts(i).Location = New System.Drawing.Point(100, 12 + i * 28)
            txts(i).Size = New System.Drawing.Size(220, 20)
            txts(i).Properties.ReadOnly = True
            Me.Controls.Add(lbl)
            Me.Controls.Add(txts(i))
        Next
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(245, 155)
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.Text = "&OK"
        Me.Controls.Add(Me.cmdOK)
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(334, 192)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfoUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info User"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtNoFaktur As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserBuat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTglBuat As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTglEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
End Class
