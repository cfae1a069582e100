' Stand-in for DevExpress.XtraTabbedMdi (DevExpress WinForms): the MDI children of the manager's parent
' form stay plain MDI windows; Pages lists them, one page a child.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraTabbedMdi

    Partial Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property MdiParent As Form

        ''' <summary>A page for each MDI child of MdiParent that is open and visible.</summary>
        Public ReadOnly Property Pages As XtraMdiTabPageCollection
            Get
                Dim children = If(MdiParent Is Nothing, New Form() {}, MdiParent.MdiChildren)
                Return New XtraMdiTabPageCollection(children.Where(Function(f) f.Visible).Select(Function(f) New XtraMdiTabPage(f)).ToList())
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Partial Public Class XtraMdiTabPageCollection
        Inherits ReadOnlyCollection(Of XtraMdiTabPage)

        Friend Sub New(pages As IList(Of XtraMdiTabPage))
            MyBase.New(pages)
        End Sub
    End Class

    Partial Public Class XtraMdiTabPage
        Friend Sub New(child As Form)
            MdiChild = child
        End Sub

        Public ReadOnly Property MdiChild As Form

        Public ReadOnly Property Text As String
            Get
                Return MdiChild.Text
            End Get
        End Property
    End Class

End Namespace
