' Stand-in for DevExpress.XtraBars (DevExpress WinForms): bar items and their links. Each link of an
' item shows as a Windows Forms tool strip item (in a menu, a tool bar or a status bar); clicking it, or
' calling PerformClick, raises the item's ItemClick. Caption, Enabled and Visibility reach every link.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Partial Public Class ItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub

        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    ''' <summary>What raises the ItemPress and ItemClick of all its items: a BarManager or a RibbonControl.</summary>
    Friend Interface IBarItemHost
        Sub RaiseItemPress(e As ItemClickEventArgs)
        Sub RaiseItemClick(e As ItemClickEventArgs)
    End Interface

    Partial Public Class BarItem
        Inherits Component

        Private fCaption As String = ""
        Private fEnabled As Boolean = True
        Private fVisibility As BarItemVisibility = BarItemVisibility.Always
        Friend ReadOnly Links As New List(Of BarItemLink)
        Friend Host As IBarItemHost

        Public Event ItemClick As ItemClickEventHandler

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        ''' <summary>
        ''' LargeWidth is only stored in this stub and never used, while in DevExpress it sets the
        ''' width of the item's large link in a ribbon.
        ''' </summary>
        Public Property LargeWidth As Integer

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = If(value, "")
                UpdateLinks()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(value As Boolean)
                fEnabled = value
                UpdateLinks()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return fVisibility
            End Get
            Set(value As BarItemVisibility)
                fVisibility = value
                UpdateLinks()
            End Set
        End Property

        ''' <summary>Acts as a click on the item: ItemPress and ItemClick of its manager, and its own ItemClick.</summary>
        Public Sub PerformClick()
            PerformClick(Nothing)
        End Sub

        Friend Overridable Sub PerformClick(link As BarItemLink)
            If Not Enabled Then Return
            Dim e As New ItemClickEventArgs(Me, link)
            If Host IsNot Nothing Then Host.RaiseItemPress(e)
            RaiseEvent ItemClick(If(CObj(Host), Me), e)
            If Host IsNot Nothing Then Host.RaiseItemClick(e)
        End Sub

        ''' <summary>The tool strip item that shows one link of this item.</summary>
        Friend Overridable Function CreateStripItem(link As BarItemLink) As ToolStripItem
            Dim mi As New ToolStripMenuItem()
            AddHandler mi.Click, Sub() PerformClick(link)
            Return mi
        End Function

        Friend Overridable Sub UpdateStripItem(si As ToolStripItem)
            si.Text = Caption
            ' Every link here shows the small glyph, or the large one when there is no small one;
            ' DevExpress chooses the glyph size by where the link shows, such as a large ribbon
            ' button.
            si.Image = If(Glyph, LargeGlyph)
            si.Enabled = Enabled
            si.Visible = Visibility = BarItemVisibility.Always OrElse Visibility = BarItemVisibility.OnlyInRuntime
        End Sub

        Friend Sub UpdateLinks()
            For Each l In Links
                If l.StripItem IsNot Nothing Then UpdateStripItem(l.StripItem)
            Next
        End Sub
    End Class

    Partial Public Class BarButtonItem
        Inherits BarItem
    End Class

    Partial Public Class BarCheckItem
        Inherits BarItem

        Private fChecked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return fChecked
            End Get
            Set(value As Boolean)
                If fChecked = value Then Return
                fChecked = value
                UpdateLinks()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub PerformClick(link As BarItemLink)
            If Not Enabled Then Return
            Checked = Not Checked
            MyBase.PerformClick(link)
        End Sub

        Friend Overrides Sub UpdateStripItem(si As ToolStripItem)
            MyBase.UpdateStripItem(si)
            Dim mi = TryCast(si, ToolStripMenuItem)
            If mi IsNot Nothing Then mi.Checked = Checked
        End Sub
    End Class

    ''' <summary>A text that the item shows, as a label in tool and status bars.</summary>
    Partial Public Class BarStaticItem
        Inherits BarItem

        ''' <summary>
        ''' TextAlignment is only stored in this stub and never reaches the label, unlike
        ''' DevExpress, which aligns the item's text by it.
        ''' </summary>
        Public Property TextAlignment As StringAlignment = StringAlignment.Near

        Friend Overrides Function CreateStripItem(link As BarItemLink) As ToolStripItem
            Dim lb As New ToolStripStatusLabel()
            AddHandler lb.Click, Sub() PerformClick(link)
            Return lb
        End Function
    End Class

    ''' <summary>An editor in a bar; it shows as a drop-down list of the items of a combo box repository item, else as its caption.</summary>
    Partial Public Class BarEditItem
        Inherits BarItem

        Private fEditValue As Object

        Public Event EditValueChanged As EventHandler

        Public Property Edit As RepositoryItem

        Public Property EditValue As Object
            Get
                Return fEditValue
            End Get
            Set(value As Object)
                If Equals(fEditValue, value) Then Return
                fEditValue = value
                UpdateLinks()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateStripItem(link As BarItemLink) As ToolStripItem
            Dim combo = TryCast(Edit, RepositoryItemComboBox)
            ' An editor other than a combo box shows here only as a menu item with the caption;
            ' DevExpress shows the editor of any repository item in the bar.
            If combo Is Nothing Then Return MyBase.CreateStripItem(link)
            Dim cb As New ToolStripComboBox() With {.DropDownStyle = ComboBoxStyle.DropDownList}
            For Each o In combo.Items
                cb.Items.Add(o)
            Next
            AddHandler cb.SelectedIndexChanged, Sub() If cb.SelectedItem IsNot Nothing Then EditValue = cb.SelectedItem
            Return cb
        End Function

        Friend Overrides Sub UpdateStripItem(si As ToolStripItem)
            MyBase.UpdateStripItem(si)
            Dim cb = TryCast(si, ToolStripComboBox)
            If cb IsNot Nothing Then
                cb.ToolTipText = Caption
                cb.SelectedIndex = If(EditValue Is Nothing, -1, cb.Items.IndexOf(EditValue))
            End If
        End Sub
    End Class

    ''' <summary>An item that opens a sub-menu of its own item links.</summary>
    Partial Public Class BarSubItem
        Inherits BarItem

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf OnLinksChanged)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Private Sub OnLinksChanged()
            For Each l In Links.ToArray()
                l.Owner?.RaiseChanged()
            Next
        End Sub

        Friend Overrides Function CreateStripItem(link As BarItemLink) As ToolStripItem
            Dim mi As New ToolStripMenuItem()
            ItemLinks.FillStrip(mi.DropDownItems)
            Return mi
        End Function
    End Class

    ''' <summary>One place where an item shows: in a ribbon group, a bar, a sub-menu or a status bar.</summary>
    Partial Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Friend Property Owner As BarItemLinkCollection
        Friend Property StripItem As ToolStripItem

        Public Sub PerformClick()
            Item.PerformClick(Me)
        End Sub
    End Class

    ''' <summary>Item links; a change of them tells their owner, which rebuilds its menu or bar.</summary>
    Partial Public Class BarItemLinkCollection
        Inherits Collection(Of BarItemLink)

        Private ReadOnly changed As Action

        Friend Sub New(changed As Action)
            Me.changed = changed
        End Sub

        Public Overloads Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            MyBase.Add(link)
            Return link
        End Function

        Protected Overrides Sub InsertItem(index As Integer, link As BarItemLink)
            link.Owner = Me
            link.Item.Links.Add(link)
            MyBase.InsertItem(index, link)
            RaiseChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Item.Links.Remove(Me(index))
            MyBase.RemoveItem(index)
            RaiseChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each l In Me
                l.Item.Links.Remove(l)
            Next
            MyBase.ClearItems()
            RaiseChanged()
        End Sub

        Friend Sub RaiseChanged()
            changed?.Invoke()
        End Sub

        ''' <summary>Puts a new tool strip item for each link into items, with a separator before each group.</summary>
        Friend Sub FillStrip(items As ToolStripItemCollection)
            For Each l In Me
                If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator())
                l.StripItem = l.Item.CreateStripItem(l)
                l.Item.UpdateStripItem(l.StripItem)
                items.Add(l.StripItem)
            Next
        End Sub
    End Class

    ''' <summary>A link as designer code writes it; adding it to LinksPersistInfo adds the link.</summary>
    Partial Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.New(item, False)
        End Sub

        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property BeginGroup As Boolean
    End Class

    Partial Public Class LinksInfo
        Inherits NotifyingCollection(Of LinkPersistInfo)

        Private ReadOnly links As BarItemLinkCollection

        Friend Sub New(links As BarItemLinkCollection)
            Me.links = links
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, info As LinkPersistInfo)
            MyBase.InsertItem(index, info)
            links.Add(info.Item, info.BeginGroup)
        End Sub
    End Class

    ''' <summary>The items of a manager; each one raises its ItemClick through that manager.</summary>
    Partial Public Class BarItems
        Inherits NotifyingCollection(Of BarItem)

        Private ReadOnly host As IBarItemHost

        Friend Sub New(host As IBarItemHost)
            Me.host = host
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            item.Host = host
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A menu of item links that pops up at a point of the screen.</summary>
    Partial Public Class PopupMenu
        Inherits Component

        Private menu As ContextMenuStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Nothing)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Name As String = ""

        Public Sub ShowPopup(p As Point)
            HidePopup()
            menu = New ContextMenuStrip()
            ItemLinks.FillStrip(menu.Items)
            menu.Show(p)
        End Sub

        Public Sub HidePopup()
            If menu Is Nothing Then Return
            menu.Close()
            menu.Dispose()
            menu = Nothing
        End Sub
    End Class

End Namespace
