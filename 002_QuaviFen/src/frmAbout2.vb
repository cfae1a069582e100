Public Class frmAbout2
    ''' <summary>
    ''' With ControlBox off, Escape and the Close button are the only ways shown to close the form.
    ''' </summary>
    Private Sub frmAbout2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub


    Private Sub frmAbout2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Dragging starts on the first left-button move, not on a press: the press point is saved
    ''' once, then each move shifts the form by the cursor's offset from it. Example: saved (10,10)
    ''' and cursor at (15,12) move the form by (5,2).
    ''' </summary>
    Private Sub frmAbout2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' cek dulu status perlu di drag atau tidak
            If MouseIsDown = False Then
                ' cek mouse down sekali saja
                MouseIsDown = True
                ' cek lokasi mouse down 
                MouseIsDownLoc = New System.Drawing.Point(e.X, e.Y)
            End If
            ' lakukan set location saat mouse di tekan kiri
            ' lokasi controlbox kiri posisi mouse + lokasi mouse - lokasi mouse awal dikurangi lokasi mouse saat ini.
            Me.Location = New System.Drawing.Point((Me.Location.X + (e.X - MouseIsDownLoc.X)), (Me.Location.Y + (e.Y - MouseIsDownLoc.Y)))
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag lets the next drag save a new press point. The picture handlers share this
    ''' flag.
    ''' </summary>
    Private Sub frmAbout2_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles MyBase.MouseUp
        MouseIsDown = False
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        Close()
    End Sub

    Private Sub pictureEdit2_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles pictureEdit2.EditValueChanged

    End Sub

    ''' <summary>
    ''' These coordinates are relative to the picture, so the saved point is in picture space.
    ''' </summary>
    Private Sub pictureEdit2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pictureEdit2.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' cek dulu status perlu di drag atau tidak
            If MouseIsDown = False Then
                ' cek mouse down sekali saja
                MouseIsDown = True
                ' cek lokasi mouse down 
                MouseIsDownLoc = New System.Drawing.Point(e.X, e.Y)
            End If
            ' lakukan set location saat mouse di tekan kiri
            ' lokasi controlbox kiri posisi mouse + lokasi mouse - lokasi mouse awal dikurangi lokasi mouse saat ini.
            Me.Location = New System.Drawing.Point((Me.Location.X + (e.X - MouseIsDownLoc.X)), (Me.Location.Y + (e.Y - MouseIsDownLoc.Y)))
        End If
    End Sub

    Private Sub pictureEdit2_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pictureEdit2.MouseUp
        MouseIsDown = False
    End Sub


End Class
