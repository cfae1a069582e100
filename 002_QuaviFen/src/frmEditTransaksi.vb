' Edits the price and discount of one transaction line and writes them back to the database. The
' calling form fills sEdit and sEditForm before showing the form, because Load copies those values
' into the editors and picks a layout. Editing price or discount recomputes the discount value and
' total through HitungTotal. Simpan recomputes once more, runs an UPDATE keyed on the invoice
' number and RECNUM, and closes the form. Closing then refreshes the grid of the form named by
' sEditForm.
Imports BELREVEX.CELLULAR
Public Class frmEditTransaksi
    ''' <summary>
    ''' Member names double as table names, because Simpan builds the UPDATE target from
    ''' sEditForm.ToString, so renaming a member changes which table is written.
    ''' </summary>
    Public Enum sForm
        TPERSEDIAANAWALB = 0
        TBELIB = 1
        TJUALB = 2
        TRETURBELIB = 3
        TRETURJUALB = 4
        TREFUNDBELIB = 5
        TREFUNDJUALB = 6
        TTRANSFERGUDANGB = 7
        TTERIMARETURB = 8
        TGANTIRETURB = 9
        TTUKARTAMBAHB = 10
        TPENGAJUANREFUNDBELIB = 11
        TPENGAJUANREFUNDJUALB = 12
        TADJUSTMENTSTOCKB = 13
        TRETURBELI2B = 14
        TRETURJUAL2B = 15
    End Enum
    ''' <summary>
    ''' Holds the row's values as text; only FAKTUR and RECNUM are used to locate the row on save,
    ''' and the rest only fill the editors.
    ''' </summary>
    Structure sEditTransaksi
        Public FAKTUR As String
        Public KLP As String
        Public KODE As String
        Public PERINCIAN As String
        Public GUDANG As String
        Public keGUDANG As String
        Public QTY As String
        Public HARGA As String
        Public DISC As String
        Public NILAI_DISC As String
        Public TOTAL As String
        Public RECNUM As String
    End Structure
    ''' <summary>
    ''' Must be set by the caller before Show; Load and FormClosing both read these two fields.
    ''' </summary>
    Public sEdit As sEditTransaksi
    Public sEditForm As sForm

    Private Sub frmEditTransaksi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including Escape without saving, so the parent grid is always
        ' reloaded; kinds with no case here, such as TTUKARTAMBAHB, refresh nothing.
        Select Case sEditForm
            Case sForm.TBELIB
                frmPembelian.RefreshGrid(sEdit.FAKTUR, "")
                frmPembelian.HitungTotal()
            Case sForm.TJUALB
                frmPenjualan2.RefreshGrid(sEdit.FAKTUR, "")
                frmPenjualan2.HitungTotal()
            Case sForm.TPERSEDIAANAWALB
                frmPersediaanAwal.RefreshGrid(sEdit.FAKTUR, "")
            Case sForm.TREFUNDBELIB
                frmRefundPembelian.RefreshGrid(sEdit.FAKTUR, "")
            Case sForm.TREFUNDJUALB
                frmRefundPenjualan.RefreshGrid(sEdit.FAKTUR, "")
            Case sForm.TRETURBELIB
                frmReturPembelian.RefreshGrid(sEdit.FAKTUR, "")
                frmReturPembelian.HitungTotal()
            Case sForm.TRETURJUALB
                frmReturPenjualan.RefreshGrid(sEdit.FAKTUR, "")
                frmReturPenjualan.HitungTotal()
            Case sForm.TTRANSFERGUDANGB
                frmTransferAntarGudang.RefreshGrid(sEdit.FAKTUR, "")
            Case sForm.TADJUSTMENTSTOCKB
                frmAdjustmentStock.RefreshGrid(sEdit.FAKTUR, "")

        End Select
    End Sub
    Private Sub frmEditTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Simpan()
        End If
    End Sub

    Private Sub frmEditTransaksi_Load(sender As Object, e As EventArgs) Handles Me.Load
        txtKlp.Text = sEdit.KLP
        txtKode.Text = sEdit.KODE
        txtPerincian.Text = sEdit.PERINCIAN
        txtGudang.Text = sEdit.GUDANG
        txtKeGudang.Text = sEdit.keGUDANG
        txtQty.Text = sEdit.QTY
        txtHarga.Text = sEdit.HARGA
        txtDisc.Text = sEdit.DISC
        txtNilaiDisc.Text = sEdit.NILAI_DISC
        txtTotal.Text = sEdit.TOTAL

        ' Transfers hide the discount editors and show the target warehouse; refunds reuse txtDisc
        ' as the new-price field, widened to match txtHarga.
        If sEditForm = sForm.TTRANSFERGUDANGB Then
            LabelControl6.Visible = True
            txtKeGudang.Visible = True
            txtDisc.Visible = False
            txtNilaiDisc.Visible = False
            LabelControl9.Visible = False
            LabelControl4.Visible = False
            LabelControl8.Text = "Harga :"
            LabelControl9.Text = "Disc :"
            txtDisc.Width = 63
        ElseIf sEditForm = sForm.TREFUNDBELIB Or sEditForm = sForm.TREFUNDJUALB Then
            LabelControl8.Text = "Harga Lama :"
            LabelControl9.Text = "Harga Baru :"
            LabelControl5.Text = "Total Selisih :"
            txtDisc.Width = txtHarga.Width
            txtNilaiDisc.Visible = False
            txtTotal.Visible = True
            LabelControl4.Visible = False
        Else
            LabelControl6.Visible = False
            txtKeGudang.Visible = False
            txtDisc.Visible = True
            txtNilaiDisc.Visible = True
            LabelControl9.Visible = True
            LabelControl4.Visible = True
            LabelControl8.Text = "Harga :"
            LabelControl9.Text = "Disc :"
            LabelControl5.Text = "Total :"
            txtDisc.Width = 63
        End If
    End Sub
    ''' <summary>
    ''' Example: qty 2, price 10000 and discount 10 give a discount value of 2000 and a total of
    ''' 18000; for a refund, an old price of 10000, a new price of 8000 and qty 3 give a difference
    ''' of 6000.
    ''' </summary>
    Private Sub HitungTotal()
        Select Case sEditForm
            Case sForm.TREFUNDBELIB, sForm.TREFUNDJUALB
                ' txtQty.Text is converted to a number implicitly, so quantity text that is not
                ' numeric raises an error here.
                txtTotal.Value = (txtHarga.Value - txtDisc.Value) * txtQty.Text
            Case Else
                txtNilaiDisc.Value = txtQty.Text * txtHarga.Value * (txtDisc.Text / 100)
                txtTotal.Value = (txtQty.Text * txtHarga.Value - txtNilaiDisc.Value)
        End Select
    End Sub
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value fits inside a quoted SQL literal; Nothing
    ''' comes back unchanged.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub Simpan()
        ' Recomputing first makes the saved TOTAL match the current editor values, since changing
        ' the quantity does not trigger a recalculation.
        HitungTotal()
        Select Case sEditForm
            Case sForm.TREFUNDBELIB, sForm.TREFUNDJUALB
                ' Refund tables take their key from NO_NOTA, and the new price typed into txtDisc
                ' is stored as HARGA, with the entered price kept as HARGA_LAMA.
                sSQL = "UPDATE " & sEditForm.ToString & " SET HARGA_LAMA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HARGA=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_NOTA='" & SqlText(sEdit.FAKTUR) & "' AND RECNUM='" & SqlText(sEdit.RECNUM) & "' "
                ExecuteSQL(sSQL)
            Case sForm.TTRANSFERGUDANGB
                ' Transfers store the discount fields as zero, since their discount editors are
                ' hidden.
                sSQL = "UPDATE " & sEditForm.ToString & " SET HARGA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC=0,NILAI_DISC=0,TOTAL=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_NOTA='" & SqlText(sEdit.FAKTUR) & "' AND RECNUM='" & SqlText(sEdit.RECNUM) & "' "
                ExecuteSQL(sSQL)
            Case Else
                ' Numbers are formatted with InvariantCulture so the decimal separator is a dot
                ' whatever the machine's locale.
                sSQL = "UPDATE " & sEditForm.ToString & " SET HARGA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DISC=" & txtDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC=" & txtNilaiDisc.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & txtTotal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & SqlText(sEdit.FAKTUR) & "' AND RECNUM='" & SqlText(sEdit.RECNUM) & "' "
                ExecuteSQL(sSQL)
        End Select
        txtHarga.Focus()
        ' Closing raises FormClosing, which reloads the calling form's grid with the saved row.
        Me.Close()

    End Sub
    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Simpan()
    End Sub
    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged
        HitungTotal()
    End Sub

    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        ' Enter moves from price to discount, and Enter on discount saves, so the row can be
        ' edited from the keyboard alone.
        If e.KeyCode = Keys.Enter Then
            txtDisc.Focus()
        End If
    End Sub

    Private Sub txtDisc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDisc.KeyDown
        If e.KeyCode = Keys.Enter Then
            Simpan()
        End If
    End Sub
End Class
