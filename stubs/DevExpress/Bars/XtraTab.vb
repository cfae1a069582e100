' Stand-in for DevExpress.XtraTab (DevExpress WinForms): XtraTabControl is a TabControl, XtraTabPage a
' TabPage. TabPages holds every page; a page whose PageVisible is False keeps its place there but leaves
' the tab strip. SelectedTabPageIndex counts all pages, hidden ones included.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraTab

    Partial Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private fSelectedTabPage As XtraTabPage
        Private syncing As Boolean

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
        ''' <summary>
        ''' This stub only stores these two border settings; DevExpress draws the tab control and
        ''' its pages with them.
        ''' </summary>
        Public Property BorderStyle As BorderStyles
        Public Property BorderStylePage As BorderStyles

        ''' <summary>The selected page; one set before it is added or shown is selected once it shows.</summary>
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return fSelectedTabPage
            End Get
            Set(value As XtraTabPage)
                fSelectedTabPage = value
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(fSelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not syncing Then fSelectedTabPage = TryCast(SelectedTab, XtraTabPage)
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        ''' <summary>Shows the visible pages, in the order of TabPages, and keeps the selection where it can.</summary>
        Friend Sub SyncPages()
            Dim shown = TabPages.Where(Function(p) p.PageVisible).ToList()
            If Not shown.SequenceEqual(MyBase.TabPages.OfType(Of XtraTabPage)()) Then
                syncing = True
                MyBase.TabPages.Clear()
                For Each p In shown
                    MyBase.TabPages.Add(p)
                Next
                syncing = False
            End If
            If fSelectedTabPage IsNot Nothing AndAlso shown.Contains(fSelectedTabPage) Then
                SelectedTab = fSelectedTabPage
            ElseIf fSelectedTabPage Is Nothing OrElse TabPages.Contains(fSelectedTabPage) Then
                fSelectedTabPage = TryCast(SelectedTab, XtraTabPage)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class XtraTabPageCollection
        Inherits NotifyingCollection(Of XtraTabPage)

        Private ReadOnly owner As XtraTabControl

        Friend Sub New(owner As XtraTabControl)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, page As XtraTabPage)
            page.Owner = owner
            MyBase.InsertItem(index, page)
            owner.SyncPages()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            owner.SyncPages()
        End Sub
    End Class

    Partial Public Class XtraTabPage
        Inherits TabPage

        Private fPageVisible As Boolean = True
        Friend Owner As XtraTabControl

        Public Property PageVisible As Boolean
            Get
                Return fPageVisible
            End Get
            Set(value As Boolean)
                fPageVisible = value
                Owner?.SyncPages()
            End Set
        End Property
    End Class

End Namespace
