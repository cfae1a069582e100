' Manages the point-of-sale form's state: it switches the buttons between an idle state and an
' open-transaction state, clears the form, and loads one invoice's detail lines (TPOSB) into the
' grid and its header (TPOSA) into the labels. ClearForm reloads the grid with an empty key and
' keeps the invoice number that was shown in oldPK before blanking the labels. DataIsValid reports
' whether the grid holds at least one line.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmPOS
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' True sets the idle state, where only Tambah is enabled among the toggled buttons and the
    ''' barcode and quantity boxes are disabled; False reverses each toggled control. Reprint stays
    ''' off and Hold, Stock and Find stay on in both states.
    ''' </summary>
    Private Sub setToolbar(ByVal bCheck As Boolean)
        cmdTambah.Enabled = bCheck
        cmdVoid.Enabled = Not bCheck
        cmdReprint.Enabled = False
        cmdHold.Enabled = True
        cmdStock.Enabled = True
        cmdBatal.Enabled = Not bCheck
        cmdHapus.Enabled = Not bCheck
        SimpleButton1.Enabled = Not bCheck
        SimpleButton6.Enabled = Not bCheck
        SimpleButton7.Enabled = Not bCheck
        cmdFind.Enabled = True
        cmdBayar.Enabled = Not bCheck

        txtBarcode.Enabled = Not bCheck
        txtQty.Enabled = Not bCheck
    End Sub

    Sub ClearForm()
        RefreshGrid("")

        ' This must run before the invoice label is blanked below, or oldPK would always be empty.
        oldPK = LabelControl6.Text

        setToolbar(True)

        LabelControl5.Text = ""
        LabelControl6.Text = ""
        LabelControl8.Text = ""

        lblTotalFaktur.Text = "0.00"
        txtBarcode.Text = "" : txtQty.Text = ""
        lblStatus.Text = ""
        memoFaktur.Text = ""
    End Sub

    Sub RefreshGrid(ByVal sKey As String)
        Try
            rsCMD = New MySqlCommand("SELECT * FROM TPOSB WHERE INV=@INV", CN)
            ' A Nothing key is sent as an empty string, the same key ClearForm passes.
            rsCMD.Parameters.AddWithValue("@INV", If(sKey, ""))

            rsCMD.CommandType = CommandType.Text
            rsDA = New MySqlDataAdapter(rsCMD)
            Dim myTable As New DataSet
            rsDA.Fill(myTable)
            grdGrid.DataSource = myTable.Tables(0)

            HitungTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub RefreshData(ByVal sKey As String)
        Try
            Dim myTable As New DataSet
            myTable = GetDataSet("TPOSA", "SELECT * FROM TPOSA WHERE INV='" & MySqlHelper.EscapeString(If(sKey, "")) & "'")
            ' When no header matches, the labels keep their previous text. Only the first matching
            ' row is read.
            If myTable.Tables("TPOSA").Rows.Count > 0 Then
                '*) Header
                LabelControl5.Text = CDate(myTable.Tables("TPOSA").Rows(0).Item("TGL")).ToString("dd/MM/yyyy")
                LabelControl6.Text = myTable.Tables("TPOSA").Rows(0).Item("INV").ToString
                LabelControl8.Text = myTable.Tables("TPOSA").Rows(0).Item("KASIR").ToString

                lblStatus.Text = myTable.Tables("TPOSA").Rows(0).Item("STATUS").ToString
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function DataIsValid() As Boolean
        Try
            Dim ok As Boolean = True

            If (GridView1.RowCount < 1) Then
                MsgBox("Tidak ada barang yang dibeli.")
                Return False
            End If

            DataIsValid = ok
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Exit Function leaves the return value at its default, False.
            Exit Function
        End Try

    End Function

End Class
