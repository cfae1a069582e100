''' <summary>
''' Lets the user close this dialog with Escape or a button, and drag it by holding the left mouse
''' button on the form or on pictureEdit2. Both drag paths share MouseIsDown and MouseIsDownLoc,
''' which each MouseUp handler resets.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmAbout_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The grab point is recorded only on a drag's first move.
            If Not MouseIsDown Then
                MouseIsDown = True
                MouseIsDownLoc = New System.Drawing.Point(e.X, e.Y)
            End If
            ' Moves the form by the cursor's drift from the grab point. Grabbed at (10,10), a move
            ' to (15,12) shifts the form by (5,2).
            Me.Location = New System.Drawing.Point(Me.Location.X + e.X - MouseIsDownLoc.X, Me.Location.Y + e.Y - MouseIsDownLoc.Y)
        End If
    End Sub

    Private Sub frmAbout_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Without this reset, the next drag would reuse the old grab point and the form would
        ' jump.
        MouseIsDown = False
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub pictureEdit2_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles pictureEdit2.EditValueChanged

    End Sub

    Private Sub pictureEdit2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureEdit2.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not MouseIsDown Then
                MouseIsDown = True
                MouseIsDownLoc = New System.Drawing.Point(e.X, e.Y)
            End If
            ' These coordinates are relative to pictureEdit2, but only their difference counts.
            Me.Location = New System.Drawing.Point(Me.Location.X + e.X - MouseIsDownLoc.X, Me.Location.Y + e.Y - MouseIsDownLoc.Y)
        End If
    End Sub

    Private Sub pictureEdit2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureEdit2.MouseUp
        MouseIsDown = False
    End Sub
End Class
