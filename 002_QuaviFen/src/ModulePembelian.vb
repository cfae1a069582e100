Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' What the purchase-side documents share: the labels that their print layouts fill (company,
''' address, the users, place and date) and the discount window of a document line.
''' </summary>
Module ModulePembelian
    Public ReadOnly LabelCetak As String() = {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}

    ''' <summary>
    ''' The values of LabelCetak for a document of sUserDokumen dated dTgl: sUser joins the first
    ''' three letters of that user and of the one who prints ("ADM/KAS").
    ''' </summary>
    Public Function NilaiLabelCetak(ByVal sUserDokumen As String, ByVal dTgl As Date) As String()
        Return {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                Strings.Left(sUserDokumen, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper,
                AttributToko.sKota & " , " & dTgl.Day & " " & GetNamaBulan(dTgl.Month) & " " & dTgl.Year}
    End Function

    ''' <summary>Opens the discount window on the focused line of a document of kind eJenis.</summary>
    Public Sub DiscBaris(ByVal eJenis As eJTrans, ByVal sFaktur As String, ByVal view As GridView)
        With frmDiscTransaksi
            JFormDisc = eJenis
            .txtFaktur.Text = sFaktur
            .txtBarang.Text = view.GetRowCellValue(view.FocusedRowHandle, "NAMA").ToString()
            .txtTotal.Value = CDbl(view.GetRowCellValue(view.FocusedRowHandle, "HARGA"))
            .txtQty.Value = CDbl(view.GetRowCellValue(view.FocusedRowHandle, "QTY"))
            .txtRecnum.Text = view.GetRowCellValue(view.FocusedRowHandle, "RECNUM").ToString()
            .RefreshData(.txtRecnum.Text)
            .ShowDialog()
        End With
    End Sub
End Module
