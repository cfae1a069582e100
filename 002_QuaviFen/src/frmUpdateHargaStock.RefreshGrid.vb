' Loads the current user's stock rows into the grid with a preview column computing each new price
' from the entered amount, using the shared adapter, command builder and table fields.
Imports BELREVEX
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl

    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT NAMA,SN,BUKTI,HARGA_BELI AS HARGA_AWAL,SORT2,"
            ' Index 0 adds the amount and any other index subtracts it, so a HARGA_BELI of 10000
            ' with 500 entered gives 10500 or 9500.
            If ComboBoxEdit2.SelectedIndex = 0 Then
                sSQL = sSQL & "HARGA_BELI+@HARGA AS HARGA_AKHIR "
            Else
                sSQL = sSQL & "HARGA_BELI-@HARGA AS HARGA_AKHIR "
            End If
            sSQL = sSQL & "FROM LPERSEDIAANAKHIR WHERE UID=@UID "
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@HARGA", txtHarga.Value)
            daRetail.SelectCommand.Parameters.AddWithValue("@UID", sUserName)
            ' The builder derives write commands from this SELECT for later saves through
            ' daRetail.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            ' Failures only show their message and are not rethrown.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
