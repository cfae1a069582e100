Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress.XtraBars
Imports QuaviFen

''' <summary>
''' Drives the program as its user does: its own start (the start form of My.Application, the
''' licence and connection checks that the run's fixture satisfies, the login), the main window's
''' menu, typing, keys and clicks. Keys are handed to the focused control as the messages that
''' the keyboard sends (SendKeys does not reach windows under Xvfb without a window manager): the
''' form's pre-processing first (shortcuts, AcceptButton, CancelButton), then the control's own
''' handling, which raises the form's KeyPreview and the control's KeyDown, KeyPress and KeyUp.
''' Message boxes and modal dialogs are answered by a Dialogs; App.Start makes its own when none
''' is open.
''' </summary>
Public NotInheritable Class App
    Private Const WM_KEYDOWN As Integer = &H100, WM_KEYUP As Integer = &H101, WM_CHAR As Integer = &H102
    Private Const WM_SYSKEYDOWN As Integer = &H104, WM_SYSKEYUP As Integer = &H105
    Private Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONUP As Integer = &H202
    Private Shared ReadOnly mWndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>How long WaitFor pumps the program's messages before the test fails.</summary>
    Public Shared Property Timeout As TimeSpan = TimeSpan.FromMinutes(2)

    ''' <summary>
    ''' Starts the program as its user does and logs in as the seeded user (ADMIN, password
    ''' admin, typed into the login); returns the main window once it shows. Forms that an earlier
    ''' test left open are disposed first.
    ''' </summary>
    Public Shared Function Start() As frmUtama
        Dim dOwn As Dialogs = If(Dialogs.Current Is Nothing, New Dialogs(), Nothing)
        Try
            StartForm()
            Login(WaitFor(Function() If(FindForm(Of frmLogin2)(), CType(FindForm(Of frmLogin)(), Form)), "the login"), "ADMIN", "admin")
            Return WaitFor(Function() FindForm(Of frmUtama)(), "the main window")
        Finally
            If dOwn IsNot Nothing Then dOwn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Shows the start form that My.Application creates (OnCreateMainForm), with the run's command
    ''' line (none: the fixture's settings are those of sID &amp; ""), after disposing the forms that
    ''' an earlier test left open. Its licence and connection checks run as messages are pumped.
    ''' </summary>
    Public Shared Function StartForm() As Form
        CloseAll()
        Dim app As WindowsFormsApplicationBase = Global.QuaviFen.My.MyProject.Application
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", Hidden).SetValue(app, New ReadOnlyCollection(Of String)(New String() {}))
        ModulGlobal.CL_New = app.CommandLineArgs
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim f As Form = DirectCast(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app), Form)
        f.Show()
        Return f
    End Function

    ''' <summary>Types a user and a password into a login (frmLogin or frmLogin2) and presses Enter.</summary>
    Public Shared Sub Login(ByVal fLogin As Form, ByVal sUser As String, ByVal sPassword As String)
        Dim txtUser As Control, txtPassword As Control
        If TypeOf fLogin Is frmLogin2 Then
            txtUser = DirectCast(fLogin, frmLogin2).txtUserName : txtPassword = DirectCast(fLogin, frmLogin2).txtPassword
        Else
            txtUser = DirectCast(fLogin, frmLogin).txtUserName : txtPassword = DirectCast(fLogin, frmLogin).txtPassword
        End If
        TypeInto(txtUser, sUser)
        TypeInto(txtPassword, sPassword)
        PressKey(txtPassword, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Clicks the main window's bar item of that name (its field in frmUtama) as the user does and
    ''' returns the form it opened: the new MDI child or other new window, else the modal dialog
    ''' that the open Dialogs answered (register it with OnDialog first), else the MDI child that
    ''' the item brought to the front. The item must be one that this user sees and may click.
    ''' </summary>
    Public Shared Function OpenFromMenu(ByVal itemName As String) As Form
        Dim fMain As frmUtama = FindForm(Of frmUtama)()
        If fMain Is Nothing Then Assert.Fail("OpenFromMenu(" & itemName & "): the main window is not open; call App.Start first.")
        Dim p As PropertyInfo = GetType(frmUtama).GetProperty(itemName, BindingFlags.Public Or Hidden)
        Dim item As BarItem = If(p Is Nothing, Nothing, TryCast(p.GetValue(fMain), BarItem))
        If item Is Nothing Then Assert.Fail("frmUtama has no bar item " & itemName)
        If item.Visibility = BarItemVisibility.Never OrElse Not item.Enabled Then Assert.Fail("The menu item " & itemName & " (" & item.Caption & ") is hidden or disabled for this user.")

        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim d As Dialogs = Dialogs.Current
        Dim nAnswered As Integer = If(d Is Nothing, 0, d.Answered.Count)
        item.PerformClick()
        Application.DoEvents()
        Dim fNew As Form = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not before.Contains(f)).
            OrderBy(Function(f) If(f.MdiParent Is fMain, 0, 1)).FirstOrDefault()
        If fNew IsNot Nothing Then Return fNew
        If d IsNot Nothing AndAlso d.Answered.Count > nAnswered Then Return d.Answered(nAnswered)
        Return fMain.ActiveMdiChild
    End Function

    ''' <summary>
    ''' Focuses the editor and types the text as the user does, key by key (KeyDown, KeyPress,
    ''' KeyUp), over the text that it holds (selected first, so that the typing replaces it).
    ''' </summary>
    Public Shared Sub TypeInto(ByVal editor As Control, ByVal text As String)
        Dim target As Control = FocusOn(editor)
        If TypeOf target Is TextBoxBase Then DirectCast(target, TextBoxBase).SelectAll()
        For Each ch As Char In text
            Dim key As Keys = KeyOf(ch)
            If SendKey(target, WM_KEYDOWN, key) Then SendKey(target, WM_CHAR, AscW(ch))
            If target.IsDisposed Then Exit For
            SendKey(target, WM_KEYUP, key)
            ' The next key goes where the focus is now (a grid's cell hands it to the editor that it opened).
            If Not target.Focused AndAlso target.FindForm() IsNot Nothing Then target = If(FocusedIn(target.FindForm()), target)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Focuses the control and presses a key (Enter, Escape, F-keys, with Alt, Control or Shift
    ''' in its modifiers) as the user does: the form's shortcuts and its accept and cancel buttons
    ''' first, then the form's KeyPreview and the control's own key events.
    ''' </summary>
    Public Shared Sub PressKey(ByVal control As Control, ByVal key As Keys)
        Dim target As Control = FocusOn(control)
        Dim bAlt As Boolean = (key And Keys.Alt) = Keys.Alt
        If SendKey(target, If(bAlt, WM_SYSKEYDOWN, WM_KEYDOWN), key) AndAlso (key And (Keys.Alt Or Keys.Control)) = Keys.None Then
            Select Case key And Keys.KeyCode
                Case Keys.Enter, Keys.Escape, Keys.Back, Keys.Space
                    If Not target.IsDisposed Then SendKey(target, WM_CHAR, key And Keys.KeyCode)
            End Select
        End If
        If Not target.IsDisposed Then SendKey(target, If(bAlt, WM_SYSKEYUP, WM_KEYUP), key)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks the control as the user does with the mouse: the control takes the focus (the one
    ''' that had it loses it), then the button goes down and up at its middle, on whatever child
    ''' shows there (the box of a check editor, the button of a stand-in editor).
    ''' </summary>
    Public Shared Sub Click(ByVal control As Control)
        If Not control.Visible OrElse Not control.Enabled Then Assert.Fail(control.Name & " cannot be clicked: it is hidden or disabled.")
        If control.CanSelect Then control.Focus()
        Application.DoEvents()
        Dim target As Control = control
        Dim pt As New Drawing.Point(control.Width \ 2, control.Height \ 2)
        Do
            Dim child As Control = target.GetChildAtPoint(pt)
            If child Is Nothing OrElse Not child.Visible Then Exit Do
            pt = New Drawing.Point(pt.X - child.Left, pt.Y - child.Top)
            target = child
        Loop
        Dim lParam As Integer = pt.X Or (pt.Y << 16)
        Send(target, WM_LBUTTONDOWN, 1, lParam)
        If Not target.IsDisposed Then Send(target, WM_LBUTTONUP, 0, lParam)
        Application.DoEvents()
    End Sub

    ''' <summary>Pumps the program's messages until the function gives a value, and returns it; fails the test after Timeout.</summary>
    Public Shared Function WaitFor(Of T As Class)(ByVal fn As Func(Of T), ByVal sWhat As String) As T
        Dim r As T = Nothing
        WaitUntil(Function()
                      r = fn()
                      Return r IsNot Nothing
                  End Function, sWhat)
        Return r
    End Function

    ''' <summary>Pumps the program's messages until the condition holds; fails the test after Timeout.</summary>
    Public Shared Sub WaitUntil(ByVal cond As Func(Of Boolean), ByVal sWhat As String)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until cond()
            If sw.Elapsed > Timeout Then Assert.Fail("Waited in vain for " & sWhat & "; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & If(f.Visible, "", " (hidden)"))))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>The open and visible form of type T, or Nothing.</summary>
    Public Shared Function FindForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>Disposes every open form (without its closing handlers), as a fresh start has none.</summary>
    Public Shared Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If Not f.IsDisposed Then f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>The control inside this one that holds the focus after focusing it (for an editor, the box it hosts).</summary>
    Private Shared Function FocusOn(ByVal control As Control) As Control
        If TypeOf control Is DevExpress.XtraEditors.BaseEdit Then DirectCast(control, DevExpress.XtraEditors.BaseEdit).Focus() Else control.Focus()
        Application.DoEvents()
        Dim target As Control = FocusedIn(control)
        If target Is Nothing Then Assert.Fail(control.Name & " cannot take the focus: it, or its form, is hidden or disabled.")
        Return target
    End Function

    Private Shared Function FocusedIn(ByVal c As Control) As Control
        For Each child As Control In c.Controls
            Dim r As Control = FocusedIn(child)
            If r IsNot Nothing Then Return r
        Next
        Return If(c.Focused, c, Nothing)
    End Function

    ''' <summary>Hands one message to the control as the message loop does; False when the form's pre-processing took it.</summary>
    Private Shared Function SendKey(ByVal target As Control, ByVal iMsg As Integer, ByVal key As Integer) As Boolean
        Dim m As Message = Message.Create(target.Handle, iMsg, New IntPtr(key), New IntPtr(1))
        If (iMsg = WM_KEYDOWN OrElse iMsg = WM_SYSKEYDOWN OrElse iMsg = WM_CHAR) AndAlso target.PreProcessMessage(m) Then Return False
        mWndProc.Invoke(target, New Object() {m})
        Return True
    End Function

    Private Shared Sub Send(ByVal target As Control, ByVal iMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        mWndProc.Invoke(target, New Object() {Message.Create(target.Handle, iMsg, New IntPtr(wParam), New IntPtr(lParam))})
    End Sub

    ''' <summary>The key of a typed character on a US keyboard (letters and digits by their own code).</summary>
    Private Shared Function KeyOf(ByVal ch As Char) As Keys
        If Char.IsLetterOrDigit(ch) AndAlso AscW(ch) < 128 Then Return CType(AscW(Char.ToUpperInvariant(ch)), Keys)
        Dim i As Integer = " .,-/:;=_+*@".IndexOf(ch)
        If i < 0 Then Return Keys.None
        Return {Keys.Space, Keys.OemPeriod, Keys.Oemcomma, Keys.OemMinus, Keys.OemQuestion, Keys.OemSemicolon, Keys.OemSemicolon, Keys.Oemplus, Keys.OemMinus, Keys.Oemplus, Keys.D8, Keys.D2}(i)
    End Function
End Class
