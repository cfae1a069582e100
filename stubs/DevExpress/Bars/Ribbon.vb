' Stand-in for DevExpress.XtraBars.Ribbon (DevExpress WinForms): RibbonForm, RibbonControl, its pages,
' page groups, quick access toolbar, application menu and status bar. The ribbon is a menu strip: an
' application button (when the ribbon has an application menu or handles ApplicationButtonClick), one
' menu for each page, holding a sub-menu for each of its groups with the group's item links, then the
' toolbar's links. The status bar is a status strip of its item links.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonControlColorScheme
        [Default]
        Yellow
        Blue
        Green
        Orange
        DarkBlue
        Teal
        Red
        Purple
    End Enum

    Partial Public Class RibbonForm
        Inherits XtraForm

        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Partial Public Class RibbonControl
        Inherits MenuStrip
        Implements ISupportInitialize, IBarItemHost

        Private initializing As Boolean
        Private dirty As Boolean = True
        Private fDropDown As Object

        Public Event ItemPress As ItemClickEventHandler
        Public Event ItemClick As ItemClickEventHandler
        Public Event ApplicationButtonClick As EventHandler

        Public Sub New()
            Items = New BarItems(Me)
            AddHandler Pages.CollectionChanged, Sub()
                                                    For Each p In Pages
                                                        p.Changed = AddressOf Changed
                                                    Next
                                                    Changed()
                                                End Sub
            Toolbar = New RibbonQuickAccessToolbar(AddressOf Changed)
            Items.Add(ExpandCollapseItem)
        End Sub

        ''' <summary>The items of the ribbon (Items of the menu strip stay reachable through MyBase).</summary>
        Public Shadows ReadOnly Property Items As BarItems
        Public ReadOnly Property Pages As New NotifyingCollection(Of RibbonPage)
        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public Property MaxItemId As Integer
        Public Property ApplicationIcon As Bitmap
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property StatusBar As RibbonStatusBar
        ''' <summary>What the application button opens: a PopupMenu (ApplicationMenu) or a BackstageViewControl, hidden until then.</summary>
        Public Property ApplicationButtonDropDownControl As Object
            Get
                Return fDropDown
            End Get
            Set(value As Object)
                fDropDown = value
                Dim backstage = TryCast(value, BackstageViewControl)
                If backstage IsNot Nothing Then backstage.Visible = False
                Changed()
            End Set
        End Property

        ''' <summary>A minimized ribbon shows its page headers only, as this menu always does.</summary>
        Public Property Minimized As Boolean

        Private Sub RaiseItemPress(e As ItemClickEventArgs) Implements IBarItemHost.RaiseItemPress
            RaiseEvent ItemPress(Me, e)
        End Sub

        Private Sub RaiseItemClick(e As ItemClickEventArgs) Implements IBarItemHost.RaiseItemClick
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            If dirty Then Rebuild()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If dirty Then Rebuild()
        End Sub

        ''' <summary>Pages, groups or links have changed: the menu is built anew, at once unless the designer code is still running.</summary>
        Friend Sub Changed()
            dirty = True
            If Not initializing AndAlso IsHandleCreated Then Rebuild()
        End Sub

        Private Sub Rebuild()
            dirty = False
            MyBase.Items.Clear()
            Dim appItem As New ToolStripMenuItem("Menu", ApplicationIcon)
            AddHandler appItem.Click, AddressOf OnApplicationButton
            appItem.Visible = fDropDown IsNot Nothing OrElse ApplicationButtonClickEvent IsNot Nothing
            MyBase.Items.Add(appItem)
            Dim popup = TryCast(fDropDown, PopupMenu)
            If popup IsNot Nothing Then popup.ItemLinks.FillStrip(appItem.DropDownItems)
            For Each p In Pages
                MyBase.Items.Add(p.CreateMenu())
            Next
            Toolbar.ItemLinks.FillStrip(MyBase.Items)
        End Sub

        Private Sub OnApplicationButton(sender As Object, e As EventArgs)
            RaiseEvent ApplicationButtonClick(Me, EventArgs.Empty)
            Dim backstage = TryCast(fDropDown, BackstageViewControl)
            If backstage IsNot Nothing Then
                backstage.Visible = Not backstage.Visible
                If backstage.Visible Then backstage.BringToFront()
            End If
        End Sub
    End Class

    Partial Public Class RibbonQuickAccessToolbar
        Friend Sub New(changed As Action)
            ItemLinks = New BarItemLinkCollection(changed)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    ''' <summary>A page or a page group: a menu of its own, whose Text and Visible reach the menu at once.</summary>
    Partial Public MustInherit Class RibbonMenuNode
        Inherits Component

        Private fText As String = ""
        Private fVisible As Boolean = True
        Private menu As ToolStripMenuItem
        ''' <summary>Tells the ribbon that the pages, groups or links below have changed.</summary>
        Friend Changed As Action = Sub()
                                   End Sub

        Public Property Name As String = ""

        Public Property Text As String
            Get
                Return fText
            End Get
            Set(value As String)
                fText = If(value, "")
                If menu IsNot Nothing Then menu.Text = fText
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                fVisible = value
                If menu IsNot Nothing Then menu.Visible = value
            End Set
        End Property

        Friend Function CreateMenu() As ToolStripMenuItem
            menu = New ToolStripMenuItem(Text) With {.Visible = Visible}
            FillMenu(menu.DropDownItems)
            Return menu
        End Function

        Friend MustOverride Sub FillMenu(items As ToolStripItemCollection)
    End Class

    Partial Public Class RibbonPage
        Inherits RibbonMenuNode

        Public Sub New()
            AddHandler Groups.CollectionChanged, Sub()
                                                     For Each g In Groups
                                                         g.Changed = Sub() Changed()
                                                     Next
                                                     Changed()
                                                 End Sub
        End Sub

        Public ReadOnly Property Groups As New NotifyingCollection(Of RibbonPageGroup)

        Friend Overrides Sub FillMenu(items As ToolStripItemCollection)
            For Each g In Groups
                items.Add(g.CreateMenu())
            Next
        End Sub
    End Class

    Partial Public Class RibbonPageGroup
        Inherits RibbonMenuNode

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Sub() Changed())
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property ShowCaptionButton As Boolean = True

        Friend Overrides Sub FillMenu(items As ToolStripItemCollection)
            ItemLinks.FillStrip(items)
        End Sub
    End Class

    Partial Public Class RibbonStatusBar
        Inherits StatusStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Rebuild)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl

        Private Sub Rebuild()
            Items.Clear()
            ItemLinks.FillStrip(Items)
        End Sub
    End Class

    ''' <summary>The menu of the application button.</summary>
    Partial Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Ribbon As RibbonControl
    End Class

    ''' <summary>A popup menu of item links (shown as a plain context menu).</summary>
    Partial Public Class RadialMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Ribbon As RibbonControl
    End Class

End Namespace
