' Stand-in for DevExpress.XtraBars.BarManager, Bar and BarDockControl (DevExpress WinForms): each bar of
' the manager shows as a tool strip (a status strip for the status bar) in the dock control of its side.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Partial Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, IBarItemHost

        Private initializing As Boolean

        Public Event ItemPress As ItemClickEventHandler
        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            Items = New BarItems(Me)
            Bars = New BarsCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property Bars As BarsCollection
        Public ReadOnly Property DockControls As New Collection(Of BarDockControl)
        Public Property MaxItemId As Integer
        Public Property StatusBar As Bar
        Public Property MainMenu As Bar
        Public Property Form As Control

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
            For Each b In Bars
                b.Rebuild()
            Next
        End Sub

        ''' <summary>The dock control of the bar's side: the first of DockControls docked there.</summary>
        Friend Function DockControlFor(bar As Bar) As BarDockControl
            If initializing Then Return Nothing
            Dim side As DockStyle
            Select Case bar.DockStyle
                Case BarDockStyle.Top : side = DockStyle.Top
                Case BarDockStyle.Bottom : side = DockStyle.Bottom
                Case BarDockStyle.Left : side = DockStyle.Left
                Case BarDockStyle.Right : side = DockStyle.Right
                ' A floating (None) or Standalone bar gets no dock control, so this stub never
                ' shows it; DevExpress shows a floating bar in a window of its own and a
                ' Standalone one in a standalone dock control.
                Case Else : Return Nothing
            End Select
            Return DockControls.FirstOrDefault(Function(d) d.Dock = side)
        End Function
    End Class

    Partial Public Class BarsCollection
        Inherits NotifyingCollection(Of Bar)

        Private ReadOnly manager As BarManager

        Friend Sub New(manager As BarManager)
            Me.manager = manager
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, bar As Bar)
            bar.Manager = manager
            MyBase.InsertItem(index, bar)
            bar.Rebuild()
        End Sub
    End Class

    Partial Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
    End Class

    Partial Public Class BarAppearance
        Public ReadOnly Property Normal As New AppearanceObject
    End Class

    Partial Public Class Bar
        Private strip As ToolStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Rebuild)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property BarAppearance As New BarAppearance
        Public Property Manager As BarManager
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        ''' <summary>
        ''' This stub stores DockCol and DockRow but never reads them, and each bar's strip fills
        ''' its side's dock control, so bars on one side overlap; DevExpress lays them out by these
        ''' row and column numbers.
        ''' </summary>
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top

        ''' <summary>Puts the bar's links, as a new strip, into the dock control of its side.</summary>
        Friend Sub Rebuild()
            Dim dock = Manager?.DockControlFor(Me)
            If dock Is Nothing Then Return
            If strip IsNot Nothing Then strip.Dispose()
            strip = If(Manager.StatusBar Is Me, New StatusStrip(), New ToolStrip())
            strip.Text = Text
            strip.GripStyle = ToolStripGripStyle.Hidden
            If BarAppearance.Normal.Options.UseFont AndAlso BarAppearance.Normal.Font IsNot Nothing Then strip.Font = BarAppearance.Normal.Font
            ItemLinks.FillStrip(strip.Items)
            If dock.Dock = System.Windows.Forms.DockStyle.Left OrElse dock.Dock = System.Windows.Forms.DockStyle.Right Then
                strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                strip.Dock = System.Windows.Forms.DockStyle.Fill
                dock.Width = strip.PreferredSize.Width
            Else
                strip.Dock = System.Windows.Forms.DockStyle.Fill
                dock.Height = strip.PreferredSize.Height
            End If
            dock.Controls.Add(strip)
        End Sub
    End Class

    ''' <summary>A side of the form where bars dock.</summary>
    Partial Public Class BarDockControl
        Inherits Panel
    End Class

End Namespace
