' Stand-in for DevExpress.XtraBars.Helpers.SkinHelper (DevExpress WinForms): the stand-in draws no skins,
' so the skin gallery offers the skin in use, and picking an item sets it as the skin style.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraBars.Helpers

    Partial Public Class SkinHelper
        Public Shared Sub InitSkinGallery(gallery As GalleryControl, checkSelected As Boolean)
            Dim group As New GalleryItemGroup With {.Caption = "Skins"}
            group.Items.Add(New GalleryItem(Nothing, UserLookAndFeel.Default.SkinName, "") With {.Checked = checkSelected})
            gallery.Gallery.Groups.Add(group)
            AddHandler gallery.Gallery.ItemClick, Sub(s, e) UserLookAndFeel.Default.SetSkinStyle(e.Item.Caption)
            gallery.Refresh()
        End Sub
    End Class

End Namespace
