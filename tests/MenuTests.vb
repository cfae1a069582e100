' Clicks through the main window's ribbon and checks what each item does. MenuItems walks every
' page, group and nested sub-menu and collects each button item once. The first test clicks those
' items in turn. For each click it records the forms that appear, any exception from the click or
' from the message loop, and any message captured by Dialogs. A timer closes modal forms as they
' show, so the click returns, and it keeps them in a list that the loop reads after each click.
' The second test adds a level and a user, logs in as that user and checks which pages and items
' the main window hides.
Imports DevExpress.XtraBars

''' <summary>
''' The main window's menu: every item of the ribbon, clicked as a user clicks it, opens the form
''' that its handler names without an error.
''' </summary>
<TestFixture>
Public Class MenuTests

    ''' <summary>The item that closes the main window itself (its FormClosing asks about a backup).</summary>
    Private Const ExitItem As String = "BarButtonItem28"
    ''' <summary>Items whose handler runs a job instead of opening a form: the tools panel, the payment-type repair.</summary>
    Private Shared ReadOnly NoForm As String() = {"BarButtonItem170", "BarButtonItem247"}

    <Test>
    Public Sub EveryMenuItemOpensItsForm()
        ' The whole walk runs against this one main window, so every item's forms and panels must
        ' be undone before the next item.
        Dim main As frmUtama = App.Start()
        Dim failures As New List(Of String)
        Dim iChecked As Integer = 0
        Dim shown As New List(Of Form)
        Dim errors As New List(Of String)
        ' Exceptions thrown inside a handler while the message loop runs (inside DoEvents or a
        ' modal loop) arrive here rather than at the Catch below. This collects them into errors
        ' for the item being clicked.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(Describe(e.Exception))
        ' Modal forms that an item opens are closed once they show, as the user closes them.
        Dim closer As New Timer With {.Interval = 100}
        ' Each tick runs on the UI thread while a modal form's own loop pumps, so PerformClick can
        ' return for a handler that calls ShowDialog. Framework forms such as message boxes are
        ' left for Dialogs. Closed forms are kept in shown so they still count as opened after
        ' leaving OpenForms.
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.Modal AndAlso f.Visible AndAlso Not f.GetType().FullName.StartsWith("System.Windows.Forms.") Then
                                            If Not shown.Contains(f) Then shown.Add(f)
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        ' Attached before the timer starts and removed in Finally, so neither outlives the test.
        AddHandler Application.ThreadException, onError
        closer.Start()
        Try
            Using dlg As New Dialogs()
                For Each item As BarItem In MenuItems(main)
                    ' Skipping it keeps the main window alive for the items that follow.
                    If item.Name = ExitItem Then Continue For
                    iChecked += 1
                    ' Snapshots of the open forms and of the message count; whatever is new after
                    ' the click belongs to this item.
                    Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
                    Dim iMessages As Integer = dlg.Messages.Count
                    ' shown and errors are shared with the timer and the ThreadException handler,
                    ' so they are reset for each item.
                    shown.Clear() : errors.Clear()
                    Dim sWhat As String = item.Name & " (" & item.Caption & ")"
                    Try
                        item.PerformClick()
                        ' Lets a modeless form finish showing and lets queued exceptions reach
                        ' onError before the checks read them.
                        Application.DoEvents()
                    Catch ex As Exception
                        errors.Add(Describe(ex))
                    End Try
                    ' Forms new since the snapshot, plus modal ones the timer already closed,
                    ' minus the framework's own. Union counts a form found both ways once.
                    Dim opened As List(Of Form) = Application.OpenForms.Cast(Of Form).Except(before).Union(shown).
                        Where(Function(f) Not f.GetType().FullName.StartsWith("System.Windows.Forms.")).ToList()
                    ' Branch order gives at most one failure per item. An exception outranks a
                    ' message, and a message outranks a missing form. For example, a handler that
                    ' shows a form and then throws is reported by its exception.
                    If errors.Count > 0 Then
                        failures.Add(sWhat & ": " & String.Join("; ", errors))
                    ElseIf dlg.Messages.Count > iMessages Then
                        failures.Add(sWhat & ": message """ & String.Join(""", """, dlg.Messages.Skip(iMessages)) & """")
                    ElseIf opened.Count = 0 AndAlso Not NoForm.Contains(item.Name) Then
                        failures.Add(sWhat & ": opens no form")
                    ElseIf item Is main.BarButtonItem170 AndAlso Not main.GroupControl3.Visible Then
                        failures.Add(sWhat & ": shows no tools panel")
                    Else
                        TestContext.Progress.WriteLine(sWhat & " -> " & String.Join(", ", opened.Select(Function(f) f.Name & " """ & f.Text & """")))
                    End If
                    ' Forms the timer closed may already be disposed, hence the IsDisposed guard.
                    ' The rest are closed so they are not counted as new for the next item.
                    For Each f As Form In opened
                        If Not f.IsDisposed Then f.Close() : f.Dispose()
                    Next
                    ' Hidden again after every item, so the panel check for BarButtonItem170 sees
                    ' only what that click did.
                    main.GroupControl3.Visible = False
                Next
            End Using
        Finally
            closer.Dispose()
            RemoveHandler Application.ThreadException, onError
        End Try
        TestContext.Progress.WriteLine(iChecked & " items clicked, " & failures.Count & " failed")
        ' Failures are gathered instead of asserted one by one, so a single run reports every
        ' failing item, one per line.
        Assert.That(failures, [Is].Empty, failures.Count & " of " & iChecked & " menu items fail:" & vbLf & String.Join(vbLf, failures))
    End Sub

    ''' <summary>
    ''' A level sees what its rights show: the page and the item whose MLEVEL row has TAMPIL 0 are
    ''' hidden in the main window of its user, the others stay.
    ''' </summary>
    <Test>
    Public Sub LevelRightsHideThePageAndItemTheLevelLacks()
        ' Copies every ADMIN rights row into the new level and sets TAMPIL to 1 on all rows except
        ' MENU2 and M4, so those two are the only hidden entries.
        CELLULAR.ExecuteSQL("INSERT INTO MLEVEL (LVL, NAMA, KET, TIPE, MODUL, TAMPIL, ENABLE, TAMBAH, EDIT, HAPUS, CETAK) " &
            "SELECT 'GUDANG', NAMA, KET, TIPE, MODUL, IF(NAMA IN ('MENU2', 'M4'), 0, 1), ENABLE, TAMBAH, EDIT, HAPUS, CETAK FROM MLEVEL WHERE LVL = 'ADMIN'")
        ' A login bound to the new level; the login below uses this UID and password.
        CELLULAR.ExecuteSQL("INSERT INTO MLOGIN (UID, NAMA, PASS, LVL, HIDE_MENU, POPUP_HP, TIPE_USER, CABANG) VALUES ('GUDANG', 'GUDANG', 'gudang', 'GUDANG', 0, 0, '0', '00')")
        Try
            Using dlg As New Dialogs()
                App.StartForm()
                ' Either login form may appear, so the wait accepts whichever is found first.
                App.Login(App.WaitFor(Function() If(App.FindForm(Of frmLogin2)(), CType(App.FindForm(Of frmLogin)(), Form)), "the login"), "GUDANG", "gudang")
                Dim main As frmUtama = App.WaitFor(Function() App.FindForm(Of frmUtama)(), "the main window")
                ' One hidden and one visible page and item each, so the test fails both when
                ' rights hide too little and when they hide too much.
                Assert.That(main.MENU2.Visible, [Is].False, "page MENU2")
                Assert.That(main.M4.Visibility, [Is].EqualTo(BarItemVisibility.Never), "item M4")
                Assert.That(main.MENU1.Visible, [Is].True, "page MENU1")
                Assert.That(main.M1.Visibility, [Is].EqualTo(BarItemVisibility.Always), "item M1")
            End Using
        Finally
            ' Windows are closed before the rows go. The deletes sit in Finally so a failed
            ' assertion leaves no extra level or login behind.
            App.CloseAll()
            CELLULAR.ExecuteSQL("DELETE FROM MLOGIN WHERE UID = 'GUDANG'")
            CELLULAR.ExecuteSQL("DELETE FROM MLEVEL WHERE LVL = 'GUDANG'")
        End Try
    End Sub

    ''' <summary>The innermost exception's type and message, and where in the program it was thrown.</summary>
    Private Shared Function Describe(ByVal ex As Exception) As String
        ' Walks to the innermost exception, so a wrapped exception reports its root cause.
        Do While ex.InnerException IsNot Nothing
            ex = ex.InnerException
        Loop
        ' The first stack frame inside the QuaviFen namespace points at program code rather than
        ' framework frames. A missing stack trace becomes an empty string and gives no location.
        Dim sWhere As String = If(ex.StackTrace, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).
            Select(Function(l) l.Trim()).FirstOrDefault(Function(l) l.StartsWith("at QuaviFen."))
        Return ex.GetType().Name & ": " & ex.Message & If(sWhere Is Nothing, "", " (" & sWhere & ")")
    End Function

    ''' <summary>The items that the ribbon's pages show, through their groups and sub-menus, each once.</summary>
    Private Shared Function MenuItems(ByVal main As frmUtama) As List(Of BarItem)
        Dim items As New List(Of BarItem)
        ' Declared as Nothing first so the lambda can call itself for nested sub-menus.
        Dim add As Action(Of BarItemLinkCollection) = Nothing
        add = Sub(links)
                  For Each l As BarItemLink In links
                      Dim subItem = TryCast(l.Item, BarSubItem)
                      ' Sub-menus are descended into, not clicked. Only BarButtonItems are kept,
                      ' and Contains drops an item linked from several groups.
                      If subItem IsNot Nothing Then
                          add(subItem.ItemLinks)
                      ElseIf TypeOf l.Item Is BarButtonItem AndAlso Not items.Contains(l.Item) Then
                          items.Add(l.Item)
                      End If
                  Next
              End Sub
        For Each page As DevExpress.XtraBars.Ribbon.RibbonPage In main.RibbonControl.Pages
            For Each group As DevExpress.XtraBars.Ribbon.RibbonPageGroup In page.Groups
                add(group.ItemLinks)
            Next
        Next
        Return items
    End Function
End Class
