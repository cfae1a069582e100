' Edits one line of a sales transaction. The caller fills sEditPOS before the form loads, and Load
' copies it into the editors. Changing the quantity or price recomputes the total. Saving runs
' Simpan, which checks the price against the item's HBELI and MIN_JUAL and may stop at an
' authorization dialog. It then checks stock against the change in quantity, runs the HPP_T2
' routines, updates the TPOSB row, recalculates stock, refreshes the POS grid and closes. Enter
' moves from unit to quantity to price to saving, and Escape closes without saving.
Imports BELREVEX
Public Class frmEditPOS
    ''' <summary>
    ''' Holds every field as a string. ID keys the TPOSB lookup and update, and FAKTUR picks the
    ''' grid that is refreshed after saving.
    ''' </summary>
    Public Structure sEditTransaksi
        Dim ID As String
        Dim FAKTUR As String
        Dim KLP As String
        Dim KODE As String
        Dim PERINCIAN As String
        Dim QTY As String
        Dim STN As String
        Dim HARGA As String
        Dim TOTAL As String
    End Structure
    ''' <summary>
    ''' Load reads this, so it must be set before the form loads. ID and FAKTUR have no editor but
    ''' are used when saving.
    ''' </summary>
    Public sEditPOS As sEditTransaksi

    Private Sub frmEditPOS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmEditPOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With sEditPOS
            txtKlp.Text = .KLP
            txtKode.Text = .KODE
            txtPerincian.Text = .PERINCIAN
            txtQty.Text = .QTY
            txtSatuan.Text = .STN
            txtHarga.Text = .HARGA
            ' Assigned after quantity and price, so the box shows the stored total once loading
            ' ends.
            txtTotal.Text = .TOTAL

        End With
    End Sub
    ''' <summary>
    ''' Multiplies quantity by price, so qty 3 at price 12,500 gives 37,500. If either value fails
    ''' to convert, such as an empty quantity, the exception is swallowed and the total keeps its
    ''' previous value.
    ''' </summary>
    Private Sub HitungTotal()
        Try
            txtTotal.Value = txtQty.Text * Convert.ToDouble(txtHarga.Value)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtQty_EditValueChanged(sender As Object, e As EventArgs) Handles txtQty.EditValueChanged
        HitungTotal()
    End Sub
    ''' <summary>
    ''' With the two handlers below, Enter walks from unit to quantity to price and then triggers
    ''' saving.
    ''' </summary>
    Private Sub cboSatuan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSatuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtQty.Focus()
        End If
    End Sub
    Private Sub txtQty_KeyDown(sender As Object, e As KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga.Focus()
        End If
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Simpan()
    End Sub
    ''' <summary>
    ''' Makes a value fit inside the single-quoted SQL literals built below: backslashes are doubled
    ''' and O'Neil becomes O''Neil. Nothing gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub Simpan()
        Try

            'if user input dibawah harga HPP maka authorized
            Dim bAuthAwal As Boolean = bAuthorized
            Dim dHPP As Double = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'", "HBELI", "")
            If dHPP > Convert.ToDouble(txtHarga.Value) Then
                ' A slot is True only when the user's level equals a non-empty AUTHORIZED,
                ' AUTHORIZED2 or AUTHORIZED3 setting. Such a user only sees a warning.
                Dim bAuthAdmin(2) As Boolean
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then bAuthAdmin(0) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then bAuthAdmin(1) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then bAuthAdmin(2) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                ' Otherwise an unauthorized user who is neither ADMINISTRATOR nor level ADMIN gets
                ' the dialog, and nothing is saved on this call. An authorized user proceeds, and
                ' the flag is cleared so it covers a single save.
                If Not bAuthAdmin(0) And Not bAuthAdmin(1) And Not bAuthAdmin(2) Then
                    If Not bAuthorized Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" And iLevelUser.ToUpper <> "ADMIN" Then
                            frmAuthorized.lblInfo.Text = "Harga jual = " & txtHarga.Value.ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPP.ToString("#,#0") & vbNewLine & "Hal ini akan mengakibatkan minus pada Laba/Rugi." & vbNewLine & "Apakah data tetap ingin disimpan?" & vbNewLine & "Masukkan password dengan level" & " " & CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper() & " untuk melanjutkan."
                            frmAuthorized.ShowDialog()
                            Exit Sub
                        Else
                            MsgBox("Harga jual = " & txtHarga.Value.ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPP.ToString("#,#0") & vbNewLine & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", vbInformation)
                        End If
                    Else
                        bAuthorized = False
                    End If
                Else
                    MsgBox("Harga jual = " & txtHarga.Value.ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPP.ToString("#,#0") & vbNewLine & "Hal ini akan mengakibatkan minus pada Laba/Rugi.", vbInformation)
                End If

            End If
            Dim dHargaMin As Double = 0
            ' Same pattern as the cost check with two differences: only the user name
            ' ADMINISTRATOR bypasses the dialog, and either the current flag or the one captured
            ' in bAuthAwal lets the save continue.
            dHargaMin = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'", "MIN_JUAL", "")
            If Convert.ToDouble(txtHarga.Value) < dHargaMin Then
                Dim bAuthAdmin(2) As Boolean
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then bAuthAdmin(0) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then bAuthAdmin(1) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then bAuthAdmin(2) = iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                If Not bAuthAdmin(0) And Not bAuthAdmin(1) And Not bAuthAdmin(2) Then
                    If Not bAuthorized And Not bAuthAwal Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            frmAuthorized.lblInfo.Text = "Harga lebih kecil dari harga minimum. Masukkan password dengan level" & " " & CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper() & " untuk melanjutkan."
                            frmAuthorized.ShowDialog()
                            Exit Sub
                        Else
                            MsgBox("Harga lebih kecil dari harga minimum.", vbOKOnly)
                        End If
                    Else
                        bAuthorized = False
                    End If
                Else
                    MsgBox("Harga lebih kecil dari harga minimum.", vbOKOnly)
                End If
            End If
            ' Compares stock in the GD9 warehouse with the change in quantity, using the old QTY
            ' read from the stored row. With stock 2 and old qty 5, new qty 8 gives a difference
            ' of 3 and is rejected (2−3 = −1), while new qty 6 passes with 1 left. Lowering the
            ' quantity adds to the stock side of the check.
            Dim dQtyGudang As Double = GetStock(txtKlp.Text, txtKode.Text, CELLULAR.GetFieldValue("MSYSTEM", "", "GD9", "").ToString)
            Dim dQtyLama As Double = CELLULAR.GetFieldValue("TPOSB", "ID='" & SqlText(sEditPOS.ID) & "'", "QTY", "")
            Dim dSelisih As Double = Convert.ToDouble(txtQty.Value) - dQtyLama
            If (dQtyGudang - ((CDbl(dSelisih)))) < 0 Then
                MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & dQtyGudang & " " & CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlp.Text) & "' AND KODE='" & SqlText(txtKode.Text) & "'", "SATUAN", "") & " di Gudang " & CELLULAR.GetFieldValue("MSYSTEM", "", "GD9", "").ToString & ".", vbInformation, "Message")
                txtQty.Focus()
                Exit Sub

            End If
            ' Runs with the stored quantity first, then ProsesHPP_T2 runs with the new quantity,
            ' and its result is written as HPP_T2.
            ProsesHPP_T2Edit(dQtyLama, txtKlp.Text, txtKode.Text)

            Dim dHPP_T2 As Double = ProsesHPP_T2(Convert.ToDouble(txtQty.Value), txtKlp.Text, txtKode.Text)


            ' Invariant culture keeps a period as the decimal separator whatever the Windows
            ' locale. HPP_T2 is written as a quoted string.
            CELLULAR.sSQL = "UPDATE TPOSB SET QTY=" & Convert.ToDecimal(txtQty.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                    "HARGA=" & Convert.ToDecimal(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                    "TOTAL_GRID=" & Convert.ToDecimal(txtTotal.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                    "HPP_T2='" & dHPP_T2.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' " &
                    "WHERE ID='" & SqlText(Me.sEditPOS.ID) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' Stock is recalculated for this shop and item only after the row is updated. On any
            ' exception in Simpan the message is shown and the form stays open.
            CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(txtKlp.Text) & "','" & SqlText(txtKode.Text) & "')")
            frmPOS.RefreshGrid(Me.sEditPOS.FAKTUR)
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the price box goes through the same save path as clicking the button.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
End Class
