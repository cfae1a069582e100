Imports System.Reflection

''' <summary>
''' Answers the message boxes and modal dialogs that the code under test opens, as a user would,
''' and records the text of each message box. A Windows Forms timer on the test thread looks at
''' the open forms while the dialog's own message loop runs.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private ReadOnly tTimer As New Timer With {.Interval = 50}
    Private ReadOnly qAnswers As New Queue(Of DialogResult)
    Private ReadOnly dHandlers As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly lHandled As New HashSet(Of Form)
    ''' <summary>The text of each message box, in the order they were shown.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The modal forms answered through OnDialog, in the order they were shown.</summary>
    Public ReadOnly Answered As New List(Of Form)
    Private ReadOnly dPrevious As Dialogs
    Private exFailure As Exception

    ''' <summary>The Dialogs that answers now (the last one made and not yet disposed), or Nothing.</summary>
    Public Shared Property Current As Dialogs

    Public Sub New()
        dPrevious = Current
        Current = Me
        AddHandler tTimer.Tick, AddressOf Tick
        tTimer.Start()
    End Sub

    ''' <summary>The answers to the next message boxes, in order; without one, the default button is taken.</summary>
    Public Sub Answer(ByVal ParamArray answers As DialogResult())
        For Each r As DialogResult In answers
            qAnswers.Enqueue(r)
        Next
    End Sub

    ''' <summary>What to do with a modal form of type T when it shows (fill it, click its buttons).</summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        dHandlers(GetType(T)) = Sub(f) act(DirectCast(f, T))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        lHandled.RemoveWhere(Function(f) f.IsDisposed)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If lHandled.Contains(f) OrElse Not f.Visible Then Continue For
            If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Handled(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                If qAnswers.Count > 0 Then
                    f.DialogResult = qAnswers.Dequeue()
                Else
                    ' No answer given: the user presses Enter on the box's default button.
                    Dim buttons = DirectCast(f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())
                    Dim eDefault = DirectCast(f.GetType().GetField("msgbox_default", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxDefaultButton)
                    buttons(CInt(eDefault) \ 256).PerformClick()
                End If
            ElseIf f.Modal AndAlso dHandlers.ContainsKey(f.GetType()) Then
                Handled(f)
                Answered.Add(f)
                ' The handler runs from the message loop, not inside this tick (a timer does not tick
                ' again while its handler runs), so that the boxes its clicks open are answered too.
                Dim act As Action(Of Form) = dHandlers(f.GetType())
                f.BeginInvoke(New MethodInvoker(Sub() Answer(f, act)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks a form as answered until it hides: a dialog that closes may show again at once
    ''' (ShowDialog hides the program's default instances), sooner than the next tick.
    ''' </summary>
    Private Sub Handled(ByVal f As Form)
        lHandled.Add(f)
        RemoveHandler f.VisibleChanged, AddressOf Hidden
        AddHandler f.VisibleChanged, AddressOf Hidden
    End Sub

    Private Sub Hidden(ByVal sender As Object, ByVal e As EventArgs)
        If Not DirectCast(sender, Form).Visible Then lHandled.Remove(DirectCast(sender, Form))
    End Sub

    ''' <summary>
    ''' Runs a dialog's handler. What it throws would be lost in the message loop: it is kept for
    ''' Dispose to throw, and the dialog is cancelled so that the test goes on.
    ''' </summary>
    Private Sub Answer(ByVal f As Form, ByVal act As Action(Of Form))
        Try
            act(f)
        Catch ex As Exception
            If exFailure Is Nothing Then exFailure = ex
            If Not f.IsDisposed AndAlso f.Visible Then f.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>The last message box's text, or "" when none showed.</summary>
    Public ReadOnly Property LastMessage As String
        Get
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        tTimer.Stop()
        tTimer.Dispose()
        If Current Is Me Then Current = dPrevious
        If exFailure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(exFailure).Throw()
    End Sub
End Class
