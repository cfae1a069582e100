' Stand-in for DevExpress.XtraBars.Ribbon BackstageView (DevExpress WinForms): BackstageViewControl shows
' its items as a column of buttons (tab items) and separators on the left, and the content control of
' the selected tab item on the rest of its area.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraBars.Ribbon

    Public Delegate Sub BackstageViewItemEventHandler(sender As Object, e As BackstageViewItemEventArgs)

    Partial Public Class BackstageViewItemEventArgs
        Inherits EventArgs

        Public Sub New(item As BackstageViewItemBase)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BackstageViewItemBase
    End Class

    Partial Public Class BackstageViewControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly strip As New ToolStrip With {.Dock = DockStyle.None, .GripStyle = ToolStripGripStyle.Hidden,
            .LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow, .AutoSize = False}
        Private fSelectedTab As BackstageViewTabItem

        Public Sub New()
            Items = New BackstageViewItemCollection(Me)
            Controls.Add(strip)
        End Sub

        Public ReadOnly Property Items As BackstageViewItemCollection
        ''' <summary>
        ''' ColorScheme is only stored in this stub and never changes how the view is drawn, unlike
        ''' DevExpress, where it sets the colors of the backstage view.
        ''' </summary>
        Public Property ColorScheme As RibbonControlColorScheme

        Public Property SelectedTab As BackstageViewTabItem
            Get
                Return fSelectedTab
            End Get
            Set(value As BackstageViewTabItem)
                If value Is fSelectedTab Then Return
                Dim old = fSelectedTab
                fSelectedTab = value
                ShowSelected()
                If old IsNot Nothing Then old.OnSelectedChanged()
                If value IsNot Nothing Then value.OnSelectedChanged()
            End Set
        End Property

        ''' <summary>The index of the selected tab among all the items, separators included.</summary>
        Public Property SelectedTabIndex As Integer
            Get
                Return Items.IndexOf(fSelectedTab)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < Items.Count Then SelectedTab = TryCast(Items(value), BackstageViewTabItem)
            End Set
        End Property

        ''' <summary>
        ''' BeginInit does nothing in this stub, so each item that designer code adds rebuilds the
        ''' button column at once; DevExpress holds back such updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSelected()
        End Sub

        Friend Sub Rebuild()
            strip.Items.Clear()
            For Each i In Items
                i.StripItem = i.CreateStripItem()
                i.UpdateStripItem()
                strip.Items.Add(i.StripItem)
            Next
            ShowSelected()
        End Sub

        Private Sub ShowSelected()
            For Each i In Items
                Dim tab = TryCast(i, BackstageViewTabItem)
                If tab Is Nothing Then Continue For
                Dim b = TryCast(tab.StripItem, ToolStripButton)
                If b IsNot Nothing Then b.Checked = tab Is fSelectedTab
                If tab.ContentControl IsNot Nothing Then tab.ContentControl.Visible = tab Is fSelectedTab
            Next
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim w = Math.Min(220, ClientSize.Width \ 4)
            strip.Bounds = New Rectangle(0, 0, w, ClientSize.Height)
            If fSelectedTab IsNot Nothing AndAlso fSelectedTab.ContentControl IsNot Nothing Then
                fSelectedTab.ContentControl.Bounds = New Rectangle(w, 0, ClientSize.Width - w, ClientSize.Height)
            End If
        End Sub
    End Class

    Partial Public Class BackstageViewItemCollection
        Inherits NotifyingCollection(Of BackstageViewItemBase)

        Private ReadOnly owner As BackstageViewControl

        Friend Sub New(owner As BackstageViewControl)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BackstageViewItemBase)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.Rebuild()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner.Rebuild()
        End Sub
    End Class

    Partial Public Class BackstageViewItemBase
        Inherits Component

        Private fVisible As Boolean = True
        Private fEnabled As Boolean = True
        Friend Owner As BackstageViewControl
        Friend StripItem As ToolStripItem

        Public Property Name As String = ""

        Public Property Visible As Boolean
            Get
                Return fVisible
            End Get
            Set(value As Boolean)
                fVisible = value
                UpdateStripItem()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return fEnabled
            End Get
            Set(value As Boolean)
                fEnabled = value
                UpdateStripItem()
            End Set
        End Property

        Friend Overridable Function CreateStripItem() As ToolStripItem
            Return New ToolStripSeparator()
        End Function

        Friend Overridable Sub UpdateStripItem()
            If StripItem Is Nothing Then Return
            StripItem.Visible = Visible
            StripItem.Enabled = Enabled
        End Sub
    End Class

    Partial Public Class BackstageViewItemSeparator
        Inherits BackstageViewItemBase
    End Class

    ''' <summary>A tab of the backstage view: a button that shows its content control.</summary>
    Partial Public Class BackstageViewTabItem
        Inherits BackstageViewItemBase

        Private fCaption As String = ""
        Private fContentControl As BackstageViewClientControl

        Public Event SelectedChanged As BackstageViewItemEventHandler

        Private fGlyph As Image

        Public Property Glyph As Image
            Get
                Return fGlyph
            End Get
            Set(value As Image)
                fGlyph = value
                UpdateStripItem()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = If(value, "")
                UpdateStripItem()
            End Set
        End Property

        Public Property ContentControl As BackstageViewClientControl
            Get
                Return fContentControl
            End Get
            Set(value As BackstageViewClientControl)
                fContentControl = value
                If value IsNot Nothing Then value.Visible = Selected
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If Owner Is Nothing Then Return
                If value Then
                    Owner.SelectedTab = Me
                ElseIf Owner.SelectedTab Is Me Then
                    Owner.SelectedTab = Nothing
                End If
            End Set
        End Property

        Friend Sub OnSelectedChanged()
            RaiseEvent SelectedChanged(Owner, New BackstageViewItemEventArgs(Me))
        End Sub

        Friend Overrides Function CreateStripItem() As ToolStripItem
            Dim b As New ToolStripButton() With {.TextImageRelation = TextImageRelation.ImageBeforeText,
                .ImageAlign = ContentAlignment.MiddleLeft, .TextAlign = ContentAlignment.MiddleLeft}
            AddHandler b.Click, Sub() Selected = True
            Return b
        End Function

        Friend Overrides Sub UpdateStripItem()
            MyBase.UpdateStripItem()
            If StripItem Is Nothing Then Return
            StripItem.Text = Caption
            StripItem.Image = Glyph
        End Sub
    End Class

    ''' <summary>The page that a tab item shows.</summary>
    Partial Public Class BackstageViewClientControl
        Inherits Panel
    End Class

End Namespace
