' Lets the user edit the return and price values of one detail row, then writes them to the table
' chosen by the code in txtID. The caller fills txtID, txtRecnum and the price fields before
' showing the form. Saving updates the row matching txtRecnum, reloads that source form's grid for
' its current txtFaktur, and closes this form. Enter moves through the visible price fields and
' ends with a save.
Imports BELREVEX

Public Class frmEditHargaReturService
    Private Sub frmEditHargaReturService_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmEditHargaReturService_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' txtID picks both the table and the form whose grid is refreshed. An ID outside 1 to 6
    ''' updates nothing but still closes the form.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Select Case txtID.Text
            Case "1"
                ' The database works out TOTAL from HARGA, HARGA_RETUR and TOTAL_SP. For example,
                ' 100, 30 and 20 give a TOTAL of 90.
                CELLULAR.sSQL = "UPDATE TTERIMARETUR2B SET HARGA_RETUR='" & txtHarga1.Value & "',HARGA='" & txtHarga2.Value & "',TOTAL=(HARGA-HARGA_RETUR)+TOTAL_SP WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")

            Case "2"
                ' Only case 2 also writes HARGA_MODAL, which matches the Activated handler giving
                ' txtHargaModal the focus when the ID is "2".
                CELLULAR.sSQL = "UPDATE TGANTIRETUR2B SET HARGA_MODAL='" & txtHargaModal.Value & "',HARGA_RETUR='" & txtHarga1.Value & "',HARGA='" & txtHarga2.Value & "',TOTAL=(HARGA-HARGA_RETUR)+TOTAL_SP WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")

            Case "3"
                ' Cases 3 to 6 store only txtHarga1 as NILAI_RETUR, so txtHarga2 and txtHargaModal
                ' have no effect there.
                CELLULAR.sSQL = "UPDATE TPOTONGNOTA1B SET NILAI_RETUR='" & txtHarga1.Value & "' WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmPotongNota2Supp.RefreshGrid(frmPotongNota2Supp.txtFaktur.Text, "")

            Case "4"
                CELLULAR.sSQL = "UPDATE TPOTONGNOTA2B SET NILAI_RETUR='" & txtHarga1.Value & "' WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmPotongNota2Pelanggan.RefreshGrid(frmPotongNota2Pelanggan.txtFaktur.Text, "")

            Case "5"
                CELLULAR.sSQL = "UPDATE TTERIMAUANGB SET NILAI_RETUR='" & txtHarga1.Value & "' WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmTerimaUangSupplier.RefreshGrid(frmTerimaUangSupplier.txtFaktur.Text, "")

            Case "6"
                CELLULAR.sSQL = "UPDATE TGANTIUANGB SET NILAI_RETUR='" & txtHarga1.Value & "' WHERE RECNUM='" & txtRecnum.Text & "' "
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                frmGantiUangPelanggan.RefreshGrid(frmGantiUangPelanggan.txtFaktur.Text, "")

        End Select
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every activation, so the first field to edit gets the focus again when the user
    ''' returns to the form.
    ''' </summary>
    Private Sub frmEditHargaReturService_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If txtID.Text = "2" Then
            txtHargaModal.Focus()
        Else
            txtHarga1.Focus()
        End If

    End Sub

    Private Sub txtHarga1_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga1.EditValueChanged

    End Sub

    Private Sub txtHargaModal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHargaModal.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga1.Focus()
        End If
    End Sub

    Private Sub txtHarga1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' When txtHarga2 is hidden, Enter on txtHarga1 saves at once, so a one-value edit
            ' needs one key press.
            If txtHarga2.Visible = True Then
                txtHarga2.Focus()
            Else
                SimpleButton1.PerformClick()
            End If

        End If
    End Sub

    Private Sub txtHarga2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtHarga2_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga2.EditValueChanged

    End Sub

    ''' <summary>
    ''' Hiding these controls on close means they start hidden the next time this form is shown,
    ''' unless they are made visible again.
    ''' </summary>
    Private Sub frmEditHargaReturService_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        lblModal.Visible = False
        lblTitik.Visible = False
        txtHargaModal.Visible = False
    End Sub
End Class
