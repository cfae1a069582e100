' Drives a form that assigns account codes to warehouses, item groups, suppliers, customers and
' payment types. On load it selects the first backstage tab and calls five Refresh routines to
' fill the grids. Each grid's edit button copies the focused row's code, name and account columns
' into a matching dialog and shows it modally. Each "all" button opens the same dialog with the
' #ALL code instead of a row. Four reload buttons read a master table and insert default-account
' rows for codes the existence check does not report, showing progress in frmProgress, then
' refresh the matching grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.Parameters
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports QuaviFen.Database
Imports QuaviFen.ModulGlobal

Partial Public Class frmSettingAkunMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the payment-type grid. Every column named in the SELECT is an account or sub-account
    ''' code paired with its description, taken from MPERKIRAAN or MSUBPERKIRAAN. Because every join
    ''' is LEFT and each description is wrapped in IFNULL, a type whose AC_KAS has no match in
    ''' MPERKIRAAN still appears, with KET1 as an empty string rather than NULL. Rows are ordered by
    ''' KODE.
    ''' </summary>
    Sub RefreshTipeBayar()
        Try
            sSQL = "SELECT A.KODE,A.NAMA,A.AC_KAS,IFNULL(B.KET,'') AS KET1,A.SUB_PERKIRAAN,IFNULL(C.NAMA,'') AS KET2,A.AC_BIAYA_PLUS,IFNULL(D.KET,'') AS KET3,A.AC_BIAYA_MIN,IFNULL(E.KET,'') AS KET4,A.SUB_PERKIRAAN2,IFNULL(F.NAMA,'') AS KET5  " & vbCrLf
            sSQL += "FROM MTIPEBAYAR A" & vbCrLf
            sSQL += "LEFT JOIN MPERKIRAAN B ON A.AC_KAS=B.KODE" & vbCrLf
            sSQL += "LEFT JOIN MSUBPERKIRAAN C ON A.SUB_PERKIRAAN=C.KODE" & vbCrLf
            sSQL += "LEFT JOIN MPERKIRAAN D ON A.AC_BIAYA_PLUS=D.KODE" & vbCrLf
            sSQL += "LEFT JOIN MPERKIRAAN E ON A.AC_BIAYA_MIN=E.KODE" & vbCrLf
            sSQL += "LEFT JOIN MSUBPERKIRAAN F ON A.SUB_PERKIRAAN2=F.KODE" & vbCrLf
            sSQL += "ORDER BY A.KODE" & vbCrLf
            ' The adapter, command builder and table live outside this method, and each refresh
            ' replaces them with new instances. The command builder lets daRetail5 derive insert,
            ' update and delete commands from this single-table-keyed SELECT if the adapter is
            ' later used to save changes.
            daRetail5 = New MySqlDataAdapter(sSQL, CN)
            cbRetail5 = New MySqlCommandBuilder(daRetail5)
            dtRetail5 = New DataTable
            daRetail5.Fill(dtRetail5)
            GridControl5.DataSource = dtRetail5
            CN_MULTI.Close()
        Catch ex As Exception
            ' Any failure in building, filling or binding is shown as a critical message box.
            ' GridControl5 then keeps whatever data source it had before.
            MsgBox(ex.Message, vbCritical)
        End Try
    End Sub

    Private Sub GridView5_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView5.CustomColumnDisplayText
        ' Only the NO_TIPEBAYAR column is rewritten. Its display text becomes a 1-based row number
        ' with a trailing dot: source row 0 shows "1." and row 4 shows "5.".
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "NO_TIPEBAYAR" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "." ' The ListSourceRowIndex property value is passed from the control's data source and is used to display data
            Else ' When totals are printed a negative number is passed from the control's data source (-1 fot the Sum summary, for instance) 
                e.DisplayText = GridView5.RowCount.ToString + "." ' This code displays a custom summary 
            End If
        End If
    End Sub
    Private Sub frmSettingAkunMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tab 0 is selected before the data loads, so the form always opens on the first backstage
        ' page. It then fills the grids in the order warehouse, item group, supplier, customer,
        ' payment type.
        BackstageViewControl1.SelectedTabIndex = 0
        RefreshGudang()
        RefreshKelBarang()
        RefreshSupplier()
        RefreshPelanggan()
        RefreshTipeBayar()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmSettingAkunMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form the same way as SimpleButton2.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub BackstageViewTabItem1_SelectedChanged(sender As Object, e As DevExpress.XtraBars.Ribbon.BackstageViewItemEventArgs) Handles BackstageViewTabItem1.SelectedChanged

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Opens the warehouse dialog for the whole set rather than one row. It does this by
        ' putting the #ALL code and label into the dialog's code and name boxes. No account box is
        ' written here.
        With setingAkunGudangvb
            .txtKode.Text = "#ALL"
            .txtNama.Text = "#SEMUA GUDANG"

            .ShowDialog()
        End With
    End Sub

    Private Sub repEditGudang_Click(sender As Object, e As EventArgs) Handles repEditGudang.Click
        EditGudang()
    End Sub

    Private Sub EditGudang()
        With setingAkunGudangvb
            ' Requires a focused data row in GridView1. If no row is focused, GetRowCellValue
            ' returns Nothing and the ToString call throws. Warehouses carry a single sub-account,
            ' SUB_PERKIRAAN, which goes into txtAccount2; txtAccount1 is left untouched.
            .txtKode.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            .txtNama.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString

            .txtAccount2.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "SUB_PERKIRAAN").ToString

            ' ShowDialog blocks until the dialog closes, so nothing after it runs while the user
            ' edits.
            .ShowDialog()
        End With
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Same #ALL pattern as the warehouse button, applied to the item-group dialog.
        With setingAkunKelBarang
            .txtKode.Text = "#ALL"
            .txtNama.Text = "#SEMUA KEL. BARANG"

            .ShowDialog()
        End With
    End Sub

    Private Sub repEditKelBarang_Click(sender As Object, e As EventArgs) Handles repEditKelBarang.Click
        EditKelBarang()
    End Sub

    Private Sub EditKelBarang()
        With setingAkunKelBarang
            ' Maps twelve account columns of the focused GridView2 row onto txtAccount1 through
            ' txtAccount12. The dialog's box order is not the table's column order: AC_RETURBELI
            ' goes into txtAccount4, and AC_PENJUALAN goes into txtAccount2.
            .txtKode.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
            .txtNama.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString

            .txtAccount1.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_PERSEDIAAN").ToString
            .txtAccount2.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_PENJUALAN").ToString
            .txtAccount3.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_HPPJUAL").ToString
            .txtAccount4.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_RETURBELI").ToString
            .txtAccount5.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_RETURJUAL").ToString
            .txtAccount6.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_ADJUSTMENT").ToString
            .txtAccount7.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_SERVICE").ToString
            .txtAccount8.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_HPPBAHAN").ToString
            .txtAccount9.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_REFUNDBELI").ToString
            .txtAccount10.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_REFUNDJUAL").ToString
            .txtAccount11.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_TUKARBELI").ToString
            .txtAccount12.Text = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "AC_TUKARJUAL").ToString

            .ShowDialog()
        End With
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        ' Same #ALL pattern, applied to the supplier dialog.
        With setingAkunSupplier
            .txtKode.Text = "#ALL"
            .txtNama.Text = "#SEMUA SUPPLIER"

            .ShowDialog()
        End With
    End Sub

    Private Sub repEditSupplier_Click(sender As Object, e As EventArgs) Handles repEditSupplier.Click
        EditSupplier()
    End Sub

    Private Sub EditSupplier()
        With setingAkunSupplier
            ' Supplier mapping: payable account in txtAccount1, sub-account in txtAccount2, then
            ' down-payment, discount and service accounts in txtAccount3 to txtAccount5.
            .txtKode.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "KODE").ToString
            .txtNama.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "NAMA").ToString

            .txtAccount1.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "AC_HUTANG").ToString
            .txtAccount2.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "SUB_PERKIRAAN").ToString
            .txtAccount3.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "AC_UANGMUKA").ToString
            .txtAccount4.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "AC_DISCOUNT").ToString
            .txtAccount5.Text = GridView3.GetRowCellValue(GridView3.FocusedRowHandle, "AC_SERVICE").ToString

            .ShowDialog()
        End With
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' Same #ALL pattern, applied to the customer dialog.
        With setingAkunPelanggan
            .txtKode.Text = "#ALL"
            .txtNama.Text = "#SEMUA PELANGGAN"

            .ShowDialog()
        End With
    End Sub

    Private Sub repEditPelanggan_Click(sender As Object, e As EventArgs) Handles repEditPelanggan.Click
        EditPelanggan()
    End Sub

    Private Sub EditPelanggan()
        With setingAkunPelanggan
            ' Customer mapping mirrors the supplier one, with AC_PIUTANG taking the first box in
            ' place of AC_HUTANG.
            .txtKode.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "KODE").ToString
            .txtNama.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "NAMA").ToString

            .txtAccount1.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "AC_PIUTANG").ToString
            .txtAccount2.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "SUB_PERKIRAAN").ToString
            .txtAccount3.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "AC_UANGMUKA").ToString
            .txtAccount4.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "AC_DISCOUNT").ToString
            .txtAccount5.Text = GridView4.GetRowCellValue(GridView4.FocusedRowHandle, "AC_SERVICE").ToString

            .ShowDialog()
        End With
    End Sub


    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        ' Same #ALL pattern, applied to the payment-type dialog.
        With setingAkunTipeBayar
            .txtKode.Text = "#ALL"
            .txtNama.Text = "#SEMUA TIPE PEMBAYARAN"

            .ShowDialog()
        End With
    End Sub

    Private Sub repEditTipeBayar_Click(sender As Object, e As EventArgs) Handles repEditTipeBayar.Click
        EditTipeBayar()
    End Sub

    Private Sub EditTipeBayar()
        With setingAkunTipeBayar
            ' Five account boxes are filled from the focused GridView5 row. Two of them are
            ' sub-accounts: SUB_PERKIRAAN goes into txtAccount2 and SUB_PERKIRAAN2 into
            ' txtAccount5.
            .txtKode.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "KODE").ToString
            .txtNama.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "NAMA").ToString

            .txtAccount1.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "AC_KAS").ToString
            .txtAccount2.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "SUB_PERKIRAAN").ToString
            .txtAccount3.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "AC_BIAYA_PLUS").ToString
            .txtAccount4.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "AC_BIAYA_MIN").ToString
            .txtAccount5.Text = GridView5.GetRowCellValue(GridView5.FocusedRowHandle, "SUB_PERKIRAAN2").ToString

            .ShowDialog()
        End With
    End Sub

    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click
        ' Nothing runs unless the user answers Yes. If the table returns no rows, the handler ends
        ' silently without opening the progress form.
        If MsgBox("Reload Master hanya akan mengambil data Gudang yang belum ada. " & vbCrLf & "Apakah ingin dilanjutkan?", vbQuestion + vbYesNo) = vbYes Then
            Dim DS As New DataSet
            Dim sKode, sNama As String
            DS = GetDataSet("MGUDANG", "SELECT * FROM MGUDANG")
            If DS.Tables("MGUDANG").Rows.Count > 0 Then
                ' The progress form is shown modeless and owned by this form. The loop runs on the
                ' UI thread and never yields, so each label and bar change below is followed by an
                ' explicit Update call to force a repaint.
                frmProgress.Show(Me)
                frmProgress.Text = "Reload Master Gudang"
                frmProgress.pb.Properties.Minimum = 0
                ' Maximum is the last row index, so each inserted row advances the bar by one.
                ' With 3 rows, Maximum is 2 and the bar runs 0, 1, 2.
                frmProgress.pb.Properties.Maximum = DS.Tables("MGUDANG").Rows.Count - 1
                frmProgress.pb.Properties.Step = 1
                frmProgress.pb.Position = 0

                For i = 0 To DS.Tables("MGUDANG").Rows.Count - 1
                    sKode = DS.Tables("MGUDANG").Rows(i)("KODE").ToString()
                    sNama = DS.Tables("MGUDANG").Rows(i)("NAMA").ToString()

                    ' The code is escaped before it is placed inside the quoted WHERE text, so a
                    ' quote in a code cannot end the literal early. When bValidFieldValue returns
                    ' True the row is skipped. The progress label and bar are then left unchanged,
                    ' because Continue For jumps past them.
                    If bValidFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(sKode) & "'") Then
                        Continue For
                    End If
                    ' New warehouse rows get an empty SUB_PERKIRAAN, leaving the sub-account to be
                    ' set later through the edit dialog.
                    sSQL = "INSERT INTO MGUDANG(KODE,NAMA,SUB_PERKIRAAN) VALUES (" & vbCrLf
                    sSQL += "'" & MySqlHelper.EscapeString(sKode) & "','" & MySqlHelper.EscapeString(sNama) & "','')" & vbCrLf
                    ExecuteSQL(sSQL)
                    ' The label uses zero-based numbering. The third of three rows reads "2 dari
                    ' 2".
                    frmProgress.lblInfo.Text = i & " dari " & CStr(DS.Tables("MGUDANG").Rows.Count - 1) & ". " & sKode & " - " & sNama
                    frmProgress.lblInfo.Update()

                    frmProgress.pb.PerformStep()
                    frmProgress.pb.Update()
                Next
                ' The grid is refreshed before the completion message. The progress form stays
                ' open behind that message until the user dismisses it.
                RefreshGudang()
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        End If

    End Sub


    Private Sub SimpleButton10_Click(sender As Object, e As EventArgs) Handles SimpleButton10.Click
        If MsgBox("Reload Master hanya mengambil data Kel. Barang yang belum ada. " & vbCrLf & "Apakah ingin dilanjutkan?", vbQuestion + vbYesNo) = vbYes Then
            Dim DS As New DataSet
            Dim sKode, sNama, sInisial As String
            Dim sSUB As String
            ' Besides KODE and NAMA, INISIAL and SUB_INDEX are copied from each source row. All
            ' four values are escaped before insertion.
            DS = GetDataSet("MKLPBARANG", "SELECT * FROM MKLPBARANG")
            If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Reload Master Kel. Barang"
                frmProgress.pb.Properties.Minimum = 0
                frmProgress.pb.Properties.Maximum = DS.Tables("MKLPBARANG").Rows.Count - 1
                frmProgress.pb.Properties.Step = 1
                frmProgress.pb.Position = 0

                For i = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                    sKode = DS.Tables("MKLPBARANG").Rows(i)("KODE").ToString()
                    sNama = DS.Tables("MKLPBARANG").Rows(i)("NAMA").ToString()
                    sInisial = DS.Tables("MKLPBARANG").Rows(i)("INISIAL").ToString()
                    sSUB = DS.Tables("MKLPBARANG").Rows(i)("SUB_INDEX").ToString()

                    If bValidFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(sKode) & "'") Then
                        Continue For
                    End If
                    sSQL = "INSERT INTO MKLPBARANG(KODE,INISIAL,SUB_INDEX,NAMA,AC_PERSEDIAAN,AC_RETURBELI,AC_PENJUALAN,AC_HPPJUAL,AC_RETURJUAL,AC_ADJUSTMENT,AC_SERVICE,AC_HPPBAHAN,AC_REFUNDBELI,AC_REFUNDJUAL,AC_TUKARBELI,AC_TUKARJUAL) VALUES (" & vbCrLf
                    ' Every inserted item group receives the same twelve fixed account codes. They
                    ' are listed in the column order of the INSERT, not the order of the dialog
                    ' boxes, and AC_TUKARBELI and AC_TUKARJUAL get the same value.
                    sSQL += "'" & MySqlHelper.EscapeString(sKode) & "','" & MySqlHelper.EscapeString(sInisial) & "','" & MySqlHelper.EscapeString(sSUB) & "','" & MySqlHelper.EscapeString(sNama) & "','15010000','65000000','51000000','61000000','55000000','64000000','52000000','62000000','68000000','58000000','66000000','66000000')" & vbCrLf
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = i & " dari " & CStr(DS.Tables("MKLPBARANG").Rows.Count - 1) & ". " & sKode & " - " & sNama
                    frmProgress.lblInfo.Update()

                    frmProgress.pb.PerformStep()
                    frmProgress.pb.Update()
                Next

                ' Refreshing item groups after the loop makes the new rows and their default
                ' accounts appear in GridView2.
                RefreshKelBarang()
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        End If

    End Sub

    Private Sub SimpleButton11_Click(sender As Object, e As EventArgs) Handles SimpleButton11.Click
        If MsgBox("Reload Master hanya mengambil data Supplier yang belum ada. " & vbCrLf & "Apakah ingin dilanjutkan?", vbQuestion + vbYesNo) = vbYes Then
            Dim DS As New DataSet
            Dim sKode, sNama As String
            DS = GetDataSet("MSUPPLIER", "SELECT * FROM MSUPPLIER")
            If DS.Tables("MSUPPLIER").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Reload Master Supplier"
                frmProgress.pb.Properties.Minimum = 0
                frmProgress.pb.Properties.Maximum = DS.Tables("MSUPPLIER").Rows.Count - 1
                frmProgress.pb.Properties.Step = 1
                frmProgress.pb.Position = 0

                For i = 0 To DS.Tables("MSUPPLIER").Rows.Count - 1
                    sKode = DS.Tables("MSUPPLIER").Rows(i)("KODE").ToString()
                    sNama = DS.Tables("MSUPPLIER").Rows(i)("NAMA").ToString()

                    ' Same skip rule as the warehouse reload: a True result for the escaped KODE
                    ' leaves the supplier untouched.
                    If bValidFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(sKode) & "'") Then
                        Continue For
                    End If
                    sSQL = "INSERT INTO MSUPPLIER(KODE,NAMA,AC_HUTANG,SUB_PERKIRAAN,AC_UANGMUKA,AC_DISCOUNT,AC_SERVICE) VALUES (" & vbCrLf
                    ' New suppliers get fixed payable, down-payment, discount and service codes
                    ' and an empty sub-account, in the column order of the INSERT above.
                    sSQL += "'" & MySqlHelper.EscapeString(sKode) & "','" & MySqlHelper.EscapeString(sNama) & "','32010000','','16010000','63000000','62000000')" & vbCrLf
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = i & " dari " & CStr(DS.Tables("MSUPPLIER").Rows.Count - 1) & ". " & sKode & " - " & sNama
                    frmProgress.lblInfo.Update()

                    frmProgress.pb.PerformStep()
                    frmProgress.pb.Update()
                Next
                RefreshSupplier()
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        End If

    End Sub

    Private Sub SimpleButton12_Click(sender As Object, e As EventArgs) Handles SimpleButton12.Click
        If MsgBox("Reload Master hanya mengambil data Pelanggan yang belum ada. " & vbCrLf & "Apakah ingin dilanjutkan?", vbQuestion + vbYesNo) = vbYes Then
            Dim DS As New DataSet
            Dim sKode, sNama As String
            DS = GetDataSet("MPELANGGAN", "SELECT * FROM MPELANGGAN")
            If DS.Tables("MPELANGGAN").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Reload Master Pelanggan"
                frmProgress.pb.Properties.Minimum = 0
                frmProgress.pb.Properties.Maximum = DS.Tables("MPELANGGAN").Rows.Count - 1
                frmProgress.pb.Properties.Step = 1
                frmProgress.pb.Position = 0

                For i = 0 To DS.Tables("MPELANGGAN").Rows.Count - 1
                    sKode = DS.Tables("MPELANGGAN").Rows(i)("KODE").ToString()
                    sNama = DS.Tables("MPELANGGAN").Rows(i)("NAMA").ToString()

                    ' Same skip rule, applied to customer codes.
                    If bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(sKode) & "'") Then
                        Continue For
                    End If
                    sSQL = "INSERT INTO MPELANGGAN(KODE,NAMA,AC_PIUTANG,SUB_PERKIRAAN,AC_UANGMUKA,AC_DISCOUNT,AC_SERVICE) VALUES (" & vbCrLf
                    ' New customers get fixed receivable, down-payment, discount and service codes
                    ' and an empty sub-account. This follows the same shape as the supplier
                    ' insert, with different default values.
                    sSQL += "'" & MySqlHelper.EscapeString(sKode) & "','" & MySqlHelper.EscapeString(sNama) & "','13010000','','34000000','53000000','52000000')" & vbCrLf
                    ExecuteSQL(sSQL)
                    frmProgress.lblInfo.Text = i & " dari " & CStr(DS.Tables("MPELANGGAN").Rows.Count - 1) & ". " & sKode & " - " & sNama
                    frmProgress.lblInfo.Update()

                    frmProgress.pb.PerformStep()
                    frmProgress.pb.Update()
                Next
                ' As in the other reloads, the grid is refreshed first and the progress form is
                ' closed only after the completion message is acknowledged.
                RefreshPelanggan()
                MsgBox("Proses selesai.", vbInformation)
                frmProgress.Close()
            End If
        End If

    End Sub

End Class
