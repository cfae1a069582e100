Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

''' <summary>
''' Seting Harga of frmPOS2: the four selling prices (HJUAL ... HJUAL4) of the active goods, listed
''' by name and edited in the grid; Simpan writes the changed prices back to MBARANG.
''' </summary>
Public Class frmPOS2SetingHarga
    Dim dtHarga As DataTable
    Dim daHarga As MySqlDataAdapter
    Dim cbHarga As MySqlCommandBuilder

    ''' <summary>
    ''' Lists the active goods whose name contains the text in txtCari.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            daHarga = New MySqlDataAdapter("SELECT KLP,KODE,NAMA,SATUAN,HJUAL,HJUAL2,HJUAL3,HJUAL4 FROM MBARANG WHERE AKTIF=1 AND NAMA LIKE @NAMA ORDER BY NAMA", CN)
            daHarga.SelectCommand.Parameters.AddWithValue("@NAMA", "%" & txtCari.Text & "%")
            cbHarga = New MySqlCommandBuilder(daHarga)
            dtHarga = New DataTable
            daHarga.Fill(dtHarga)
            grdGrid.DataSource = dtHarga
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPOS2SetingHarga_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub frmPOS2SetingHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then RefreshGrid()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            GridView1.CloseEditor()
            GridView1.UpdateCurrentRow()
            daHarga.Update(dtHarga)
            MsgBox("Harga berhasil disimpan.", MsgBoxStyle.Information, "Message")
            RefreshGrid()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
