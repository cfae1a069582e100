' Stand-in for DevExpress.XtraBars.Docking (DevExpress WinForms): dock panels are panels docked to a side
' of their form; a panel's controls sit in its ControlContainer. An auto-hide container is a panel too.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraBars.Docking

    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Enum DockVisibility
        Visible
        Hidden
        AutoHide
    End Enum

    Partial Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As ContainerControl
        Public ReadOnly Property RootPanels As New NotifyingCollection(Of DockPanel)
        Public ReadOnly Property HiddenPanels As New NotifyingCollection(Of DockPanel)
        Public ReadOnly Property AutoHideContainers As New NotifyingCollection(Of AutoHideContainer)
        Public ReadOnly Property TopZIndexControls As New NotifyingCollection(Of String)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class DockPanel
        Inherits Panel

        Private fDock As DockingStyle = DockingStyle.Float
        Private fVisibility As DockVisibility = DockVisibility.Visible

        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Property ActiveChild As DockPanel

        ''' <summary>The side the panel docks to; a floating panel keeps its own bounds.</summary>
        Public Shadows Property Dock As DockingStyle
            Get
                Return fDock
            End Get
            Set(value As DockingStyle)
                fDock = value
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' A floating panel stays in its parent here, not in its own float window as in
                    ' DevExpress.
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return fVisibility
            End Get
            Set(value As DockVisibility)
                fVisibility = value
                ' An AutoHide panel stays shown here; DevExpress folds it to a tab at the form's
                ' edge that slides it out on hover.
                Visible = value <> DockVisibility.Hidden
            End Set
        End Property
    End Class

    ''' <summary>The area of a dock panel that holds its controls.</summary>
    Partial Public Class ControlContainer
        Inherits Panel
    End Class

    Partial Public Class AutoHideContainer
        Inherits Panel
    End Class

End Namespace
