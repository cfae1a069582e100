' Builds a scratch table, LTABELTRANSAKSI, of purchase, sale, return, refund and return-exchange
' documents dated within the chosen range, then shows it in a grid or a printed report. sQuery
' empties the table and refills it with one INSERT over a UNION ALL of eight branches, narrowed by
' cboTipe. RefreshGrid runs sQuery and reads the whole table back into a new DataTable bound to
' grdGrid. Both buttons go through RefreshGrid, so the grid and the report always reflect the
' current type and date values, which Load first sets.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors


Public Class frmTabelTransaksi
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' The table is emptied first so each run holds only the current range; without the DELETE,
    ''' every refresh would add the same documents again. The delete and the insert are two separate
    ''' ExecuteSQL calls, so if the insert then fails the table stays empty.
    ''' </summary>
    Private Sub sQuery()
        'cek 
        sSQL = "DELETE FROM LTABELTRANSAKSI " & vbNewLine
        Call ExecuteSQL(sSQL)
        ' SELECT * inserts by position, so every branch must list its columns in this order: TIPE,
        ' CABANG, BUKTI, REF, TGL, JTGL, RELASI, SALESMAN, NETTO.
        sSQL = "INSERT INTO LTABELTRANSAKSI(TIPE,CABANG,BUKTI,REF,TGL,JTGL,RELASI,SALESMAN,NETTO)" & vbNewLine
        sSQL = sSQL & "SELECT * FROM ( " & vbNewLine
        'pembelian
        sSQL = sSQL & "SELECT 'PEMBELIAN' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MSUPPLIER.NAMA AS RELASI,'' AS SALESMAN,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'penjualan
        sSQL = sSQL & "SELECT 'PENJUALAN' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MPELANGGAN.NAMA AS RELASI,A.SALESMAN AS SALESMAN,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'retur beli
        sSQL = sSQL & "SELECT 'RETUR BELI' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MSUPPLIER.NAMA AS RELASI,'' AS SALESMAN,A.NETTO FROM TRETURBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'retur jual
        sSQL = sSQL & "SELECT 'RETUR JUAL' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MPELANGGAN.NAMA AS RELASI,A.SALESMAN AS SALESMAN,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'refund beli
        sSQL = sSQL & "SELECT 'REFUND BELI' AS TIPE,A.CABANG,A.NO_NOTA AS BUKTI,A.REF,A.TGL,A.TGL,MSUPPLIER.NAMA AS RELASI,'' AS SALESMAN,SUM(B.TOTAL) AS NETTO FROM TREFUNDBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY A.CABANG,A.NO_NOTA,A.REF,A.TGL,A.TGL,MSUPPLIER.NAMA" & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'refund jual
        sSQL = sSQL & "SELECT 'REFUND JUAL' AS TIPE,A.CABANG,A.NO_NOTA AS BUKTI,A.REF,A.TGL,A.TGL,MPELANGGAN.NAMA AS RELASI,'' AS SALESMAN,SUM(B.TOTAL) AS NETTO FROM TREFUNDJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY A.CABANG,A.NO_NOTA,A.REF,A.TGL,A.TGL,MPELANGGAN.NAMA" & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'terima retur
        sSQL = sSQL & "SELECT 'TERIMA RETUR' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MSUPPLIER.NAMA AS RELASI,'' AS SALESMAN,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & "UNION ALL " & vbNewLine
        'ganti retur
        sSQL = sSQL & "SELECT 'GANTI RETUR' AS TIPE,A.CABANG,A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,A.JTGL,MPELANGGAN.NAMA AS RELASI,A.SALESMAN AS SALESMAN,A.NETTO FROM TGANTIRETURA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbNewLine
        sSQL = sSQL & ") T1 " & vbNewLine
        'tipe
        Select Case cboTipe.SelectedIndex
            Case 1
                sSQL = sSQL & "WHERE T1.TIPE='PEMBELIAN' " & vbNewLine
            Case 2
                sSQL = sSQL & "WHERE T1.TIPE='PENJUALAN' " & vbNewLine
            Case 3
                sSQL = sSQL & "WHERE T1.TIPE='RETUR BELI' " & vbNewLine
            Case 4
                sSQL = sSQL & "WHERE T1.TIPE='RETUR JUAL' " & vbNewLine
            Case 5
                sSQL = sSQL & "WHERE T1.TIPE='REFUND BELI' " & vbNewLine
            Case 6
                sSQL = sSQL & "WHERE T1.TIPE='REFUND JUAL' " & vbNewLine
            Case 7
                sSQL = sSQL & "WHERE T1.TIPE='TERIMA RETUR' " & vbNewLine
            Case 8
                sSQL = sSQL & "WHERE T1.TIPE='GANTI RETUR' " & vbNewLine
        End Select
        Call ExecuteSQL(sSQL)
    End Sub

    ''' <summary>
    ''' If any step fails, the message is shown and the grid keeps its previous data source.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            'cek
            Call sQuery()
            sSQL = "SELECT * FROM LTABELTRANSAKSI"
            ' A new adapter, command builder and DataTable are made on every refresh, so the grid
            ' is bound to a fresh object rather than an updated one.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Call RefreshGrid()
    End Sub

    Private Sub frmTabelTransaksi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cleared on every close, whether by Escape or otherwise.
        bAdaPopup = False
    End Sub

    Private Sub frmTabelTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Refreshes first so the report uses the current type and dates. Sleep and DoEvents let
    ''' pending window messages, such as the grid repaint, run before the report opens. If
    ''' RefreshGrid fails, its message is shown and the report still opens.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        'cek
        Call RefreshGrid()
        System.Threading.Thread.Sleep(200)
        System.Windows.Forms.Application.DoEvents()

        ' Example: with the third item selected, the criteria text is "TIPE : " followed by that
        ' item's text.
        Dim sTitle As String = "TIPE : " & cboTipe.Text

        ' Labels and Values are paired by index, giving each report parameter its value.
        Dim Labels(1) As String, Values(1) As String
        Labels(0) = "Kriteria"
        Labels(1) = "NamaPerusahaan"

        Values(0) = sTitle
        ' The company name is read from the NAMA_PERUSAHAAN field of MSYSTEM and passed as the
        ' NamaPerusahaan parameter.
        Values(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The layout file is found under a Report folder beside the executable.
        ShowReportRibbon(Application.StartupPath & "\Report\LTabelTransaksi.repx", "", Labels, Values, "Print Lap. Tabel Transaksi", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmTabelTransaksi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 means no type filter in sQuery.
        cboTipe.SelectedIndex = 0
        ' The default range runs from the first of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            ' Only the ROW_NO column is rewritten; every other column keeps its default text.
            If .Name = "ROW_NO" Then
                ' The number comes from the row's position in the data source, not in the view, so
                ' after sorting the numbers no longer run in order. A negative index means the
                ' cell is not a data row, and the row count is shown instead.
                If Not e.ListSourceRowIndex < 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString + "."
                End If
            End If
        End With
    End Sub
End Class
