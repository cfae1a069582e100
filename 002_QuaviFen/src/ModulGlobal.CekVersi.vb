' Hides parts of the main form's menus and ribbon according to the shared sVersi setting. CekVersi
' reads sVersi once and changes frmUtama directly. Each branch only hides items and never shows
' any, so calling it again does not undo an earlier call.
Imports BELREVEX.CELLULAR

Partial Module ModulGlobal

    Public Sub CekVersi()
        ' Any exception is caught and ignored. If a step fails, the items before it stay hidden
        ' and the rest keep whatever visibility they had.
        Try
            ' Only these two values change anything. Any other value of sVersi leaves the form
            ' untouched.
            If sVersi = eVersi.Calrivan Then
                With frmUtama
                    ' Bar items are hidden by setting Visibility to Never, while ribbon groups
                    ' such as groupGenerate are hidden by setting Visible to False.
                    .T4.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarButtonItem11.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .T6.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarButtonItem14.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .L10.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .L11.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .L8.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .L9.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .T21.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .T22.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarSubItem30.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarSubItem31.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .groupGenerate.Visible = False
                    .L12.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End With
            ElseIf sVersi = eVersi.DB_Jungle_FZ Then
                With frmUtama
                    ' This branch hides whole menus and ribbon groups as well as single bar items.
                    .MENU2.Visible = False
                    .MENU3.Visible = False
                    .MENU4.Visible = False
                    .MENU6.Visible = False
                    .groupTPersediaan.Visible = False
                    .groupTRefund.Visible = False
                    .groupTStockOpname.Visible = False
                    .M5.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .M13.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarButtonItem8.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarButtonItem22.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    .BarButtonItem23.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
