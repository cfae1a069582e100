' Stand-in for the check, choice, picture and progress editors of DevExpress.XtraEditors (DevExpress
' WinForms): CheckEdit (a CheckBox), RadioGroup (RadioButtons), PictureEdit (a PictureBox),
' ProgressBarControl and MarqueeProgressBarControl (a ProgressBar).
Imports System.IO
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>A check box: the edit value is ValueChecked or ValueUnchecked (True/False), its text the caption.</summary>
    Partial Public Class CheckEdit
        Inherits BaseEdit

        Private ReadOnly fBox As New CheckBox With {.AutoCheck = False}

        Public Sub New()
            ' A click only flips between checked and unchecked, and a grayed box goes to checked;
            ' the DevExpress CheckEdit also steps through the grayed state when
            ' Properties.AllowGrayed is on.
            AddHandler fBox.Click, Sub(s, e) If Not Properties.ReadOnly Then Checked = Not Checked
            HostInner(fBox)
            EditValue = False
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemCheckEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property

        Public Property AutoSizeInLayoutControl As Boolean

        Public Custom Event CheckedChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.CheckedChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.CheckedChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseCheckedChanged(sender, e)
            End RaiseEvent
        End Event

        Public Property CheckState As CheckState
            Get
                Return Properties.GetCheckState(EditValue)
            End Get
            Set(value As CheckState)
                EditValue = Properties.GetValue(value)
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return CheckState = CheckState.Checked
            End Get
            Set(value As Boolean)
                CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return Properties.Caption
            End Get
            Set(value As String)
                Properties.Caption = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            If fBox IsNot Nothing Then fBox.CheckState = CheckState
        End Sub

        Protected Overrides Sub OnEditValueChanged()
            Properties.RaiseCheckedChanged(Me, EventArgs.Empty)
            MyBase.OnEditValueChanged()
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fBox Is Nothing Then Return
            fBox.Text = Properties.Caption
        End Sub
    End Class

    ''' <summary>A set of radio buttons: the edit value is the value of the chosen item.</summary>
    Partial Public Class RadioGroup
        Inherits BaseEdit

        Private ReadOnly fPanel As New Panel
        Private ReadOnly fButtons As New List(Of RadioButton)
        Private fLastIndex As Integer = -1
        Private fUpdating As Boolean

        Public Sub New()
            HostInner(fPanel)
            AddHandler fPanel.Resize, Sub(s, e) LayoutButtons()
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemRadioGroup
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemRadioGroup)
            End Get
        End Property

        Public Custom Event SelectedIndexChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler Properties.SelectedIndexChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler Properties.SelectedIndexChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                Properties.RaiseSelectedIndexChanged(sender, e)
            End RaiseEvent
        End Event

        Public Property SelectedIndex As Integer
            Get
                Return Properties.Items.GetItemIndexByValue(EditValue)
            End Get
            Set(value As Integer)
                EditValue = If(value >= 0 AndAlso value < Properties.Items.Count, Properties.Items(value).Value, Nothing)
            End Set
        End Property

        Protected Overrides Sub OnEditValueChanged()
            Dim i = SelectedIndex
            If i <> fLastIndex Then
                fLastIndex = i
                Properties.RaiseSelectedIndexChanged(Me, EventArgs.Empty)
            End If
            MyBase.OnEditValueChanged()
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If fButtons Is Nothing Then Return
            fUpdating = True
            Dim i = SelectedIndex
            For j = 0 To fButtons.Count - 1
                fButtons(j).Checked = (j = i)
            Next
            fUpdating = False
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fButtons Is Nothing Then Return
            Dim items = Properties.Items
            While fButtons.Count > items.Count
                fButtons(fButtons.Count - 1).Dispose()
                fButtons.RemoveAt(fButtons.Count - 1)
            End While
            While fButtons.Count < items.Count
                Dim b As New RadioButton With {.AutoCheck = False, .Tag = fButtons.Count}
                AddHandler b.Click, Sub(s, e) If Not Properties.ReadOnly Then SelectedIndex = CInt(DirectCast(s, RadioButton).Tag)
                AddHandler b.KeyDown, Sub(s, e) OnKeyDown(e)
                AddHandler b.GotFocus, Sub(s, e) OnGotFocus(e)
                AddHandler b.LostFocus, Sub(s, e) OnLostFocus(e)
                fPanel.Controls.Add(b)
                fButtons.Add(b)
            End While
            For j = 0 To items.Count - 1
                fButtons(j).Text = items(j).Description
                fButtons(j).Enabled = items(j).Enabled
            Next
            LayoutButtons()
            UpdateDisplay()
        End Sub

        ''' <summary>Places the buttons in Columns columns (all in one row when Columns is 0).</summary>
        Private Sub LayoutButtons()
            If fButtons Is Nothing OrElse fButtons.Count = 0 Then Return
            Dim cols = If(Properties.Columns > 0, Properties.Columns, fButtons.Count)
            Dim rows = CInt(Math.Ceiling(fButtons.Count / cols))
            Dim w = fPanel.ClientSize.Width \ cols, h = Math.Max(fPanel.ClientSize.Height \ rows, 1)
            For j = 0 To fButtons.Count - 1
                fButtons(j).Bounds = New Rectangle((j Mod cols) * w + 2, (j \ cols) * h, Math.Max(w - 2, 1), h)
            Next
        End Sub

        Protected Overrides Sub [Select](directed As Boolean, forward As Boolean)
            Dim i = SelectedIndex
            If fButtons.Count > 0 Then fButtons(Math.Max(i, 0)).Select() Else MyBase.Select(directed, forward)
        End Sub
    End Class

    ''' <summary>A picture: the edit value is an Image, or the bytes of one as a database field holds them.</summary>
    Partial Public Class PictureEdit
        Inherits BaseEdit

        Private ReadOnly fBox As New PictureBox

        Public Sub New()
            HostInner(fBox)
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemPictureEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                Return fBox.Image
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub UpdateDisplay()
            If fBox Is Nothing Then Return
            Dim bytes = TryCast(EditValue, Byte())
            If bytes IsNot Nothing AndAlso bytes.Length > 0 Then
                Using ms As New MemoryStream(bytes)
                    fBox.Image = New Bitmap(Image.FromStream(ms))
                End Using
            Else
                fBox.Image = TryCast(EditValue, Image)
            End If
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fBox Is Nothing Then Return
            Select Case Properties.SizeMode
                ' StretchHorizontal and StretchVertical stretch both ways here, whereas DevExpress
                ' stretches only along the named axis.
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : fBox.SizeMode = PictureBoxSizeMode.StretchImage
                ' Squeeze becomes Zoom here, so a small picture is enlarged; DevExpress Squeeze
                ' only shrinks a picture that is larger than the editor and never enlarges one.
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : fBox.SizeMode = PictureBoxSizeMode.Zoom
                Case Else : fBox.SizeMode = PictureBoxSizeMode.CenterImage
            End Select
        End Sub
    End Class

    ''' <summary>A progress bar: the edit value is the position between Properties.Minimum and Maximum.</summary>
    Partial Public Class ProgressBarControl
        Inherits BaseEdit

        Private ReadOnly fBar As New ProgressBar

        Public Sub New()
            HostInner(fBar)
            EditValue = 0
            OnPropertiesChanged()
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemProgressBar)
            End Get
        End Property

        Public Property Position As Integer
            Get
                Return If(EditValue Is Nothing, 0, CInt(EditValue))
            End Get
            Set(value As Integer)
                EditValue = value
            End Set
        End Property

        Protected Overrides Function ConvertEditValue(value As Object) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return 0
            Return Math.Min(Math.Max(CInt(value), Properties.Minimum), Properties.Maximum)
        End Function

        Public Sub PerformStep()
            Position += Properties.Step
        End Sub

        Public Sub Increment(value As Integer)
            Position += value
        End Sub

        Protected Overrides Sub UpdateDisplay()
            If fBar IsNot Nothing Then fBar.Value = Math.Min(Math.Max(Position, fBar.Minimum), fBar.Maximum)
        End Sub

        Protected Overrides Sub OnPropertiesChanged()
            MyBase.OnPropertiesChanged()
            If fBar Is Nothing Then Return
            fBar.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
            fBar.Maximum = Properties.Maximum
            UpdateDisplay()
        End Sub
    End Class

    ''' <summary>A progress bar that runs without a position, while work goes on.</summary>
    Partial Public Class MarqueeProgressBarControl
        Inherits BaseEdit

        Public Sub New()
            HostInner(New ProgressBar With {.Style = ProgressBarStyle.Marquee})
        End Sub

        Protected Overrides Function NewProperties() As RepositoryItem
            Return New RepositoryItemMarqueeProgressBar
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMarqueeProgressBar
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMarqueeProgressBar)
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Partial Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem

        Protected Overrides Function NewEditor() As BaseEdit
            Return New MarqueeProgressBarControl
        End Function
    End Class

End Namespace
