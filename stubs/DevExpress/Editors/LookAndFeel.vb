' Stand-in for DevExpress.LookAndFeel, DevExpress.Skins and DevExpress.UserSkins (DevExpress WinForms):
' skins are settings that the stand-in keeps and does not draw.
Imports System.ComponentModel

Namespace DevExpress.LookAndFeel

    ''' <summary>
    ''' DevExpress has a WindowsXP member before Skin, so Skin has another number here.
    ''' </summary>
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Partial Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel

        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean

        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
            Style = LookAndFeelStyle.Skin
        End Sub
    End Class

    ''' <summary>The designer component that sets the application's default look and feel.</summary>
    Partial Public Class DefaultLookAndFeel
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.Skins

    Partial Public Class SkinManager
        Public Shared Sub DisableFormSkins()
        End Sub
    End Class

End Namespace

Namespace DevExpress.UserSkins

    Partial Public Class BonusSkins
        ''' <summary>
        ''' Empty here; in DevExpress this registers the bonus skins.
        ''' </summary>
        Public Shared Sub Register()
        End Sub
    End Class

End Namespace
