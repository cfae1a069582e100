' Stand-in for the gallery of DevExpress.XtraBars.Ribbon (DevExpress WinForms) and for
' DevExpress.XtraBars.Helpers.SkinHelper: GalleryControl lists the items of its gallery's groups; the
' item the user picks is the checked one. InitSkinGallery fills a gallery with the skins of SkinManager
' and applies the one picked.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Ribbon

    Partial Public Class GalleryItem
        Public Sub New()
        End Sub

        Public Sub New(image As Image, caption As String, description As String)
            Me.Image = image
            Me.Caption = caption
            Me.Description = description
        End Sub

        Public Property Caption As String = ""
        Public Property Description As String = ""
        Public Property Image As Image
        Public Property Checked As Boolean
        Public Property Tag As Object

        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    Partial Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public ReadOnly Property Items As New Collection(Of GalleryItem)
    End Class

    Partial Public Class GalleryItemClickEventArgs
        Inherits EventArgs

        Public Sub New(item As GalleryItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As GalleryItem
    End Class

    Public Delegate Sub GalleryItemClickEventHandler(sender As Object, e As GalleryItemClickEventArgs)

    Partial Public Class GalleryControlGallery
        Public ReadOnly Property Groups As New Collection(Of GalleryItemGroup)

        Public Event ItemClick As GalleryItemClickEventHandler

        Public Function GetCheckedItems() As List(Of GalleryItem)
            Return AllItems().Where(Function(i) i.Checked).ToList()
        End Function

        Friend Function AllItems() As IEnumerable(Of GalleryItem)
            Return Groups.SelectMany(Function(g) g.Items)
        End Function

        ''' <summary>Checks the item alone and raises ItemClick.</summary>
        Friend Sub Pick(item As GalleryItem)
            For Each i In AllItems()
                i.Checked = i Is item
            Next
            RaiseEvent ItemClick(Me, New GalleryItemClickEventArgs(item))
        End Sub
    End Class

    Partial Public Class GalleryControl
        Inherits Panel
        Implements ISupportInitialize

        ''' <summary>
        ''' Items show only as their captions (ToString) in a list; DevExpress also draws each
        ''' item's image and description.
        ''' </summary>
        Private ReadOnly list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}

        Public Sub New()
            Controls.Add(list)
            AddHandler list.SelectedIndexChanged, Sub() If list.SelectedItem IsNot Nothing Then Gallery.Pick(CType(list.SelectedItem, GalleryItem))
        End Sub

        Public ReadOnly Property Gallery As New GalleryControlGallery

        ''' <summary>Lists the gallery's items anew (the checked one selected).</summary>
        Public Overrides Sub Refresh()
            Dim items = Gallery.AllItems().ToArray()
            If Not items.SequenceEqual(list.Items.Cast(Of GalleryItem)()) Then
                list.Items.Clear()
                list.Items.AddRange(items)
            End If
            Dim checkedItem = items.FirstOrDefault(Function(i) i.Checked)
            ' Setting the selection here fires SelectedIndexChanged, so Pick raises ItemClick with
            ' no click, unlike DevExpress, which raises it for a click on an item.
            If checkedItem IsNot Nothing AndAlso list.SelectedItem IsNot checkedItem Then list.SelectedItem = checkedItem
            MyBase.Refresh()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Refresh()
        End Sub
    End Class

    Partial Public Class GalleryControlClient
        Inherits Panel

        Public Property GalleryControl As GalleryControl
    End Class

End Namespace
