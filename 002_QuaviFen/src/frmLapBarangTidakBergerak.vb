' Builds a report of goods that have stock but no sales in a chosen date range, optionally for one
' store. Preview empties the shared table LPENJUALANTERLARIS, refills it with one INSERT…SELECT
' and then opens the report layout, which reads that table. Pressing Enter walks focus from the
' count to the start date, the end date and then the store, and finally triggers the preview. The
' store code comes from a lookup prompt, and its name is resolved whenever the code changes.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Public Class frmLapBarangTidakBergerak
    Private Sub frmLapBarangTidakBergerak_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmLapBarangTidakBergerak_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 'Panggil Image List
        SimpleButton1.ImageIndex = 5 'Menu Preview
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 'Panggil Image List
        SimpleButton2.ImageIndex = 7 'Menu keluar

        ' The store controls are hidden unless bAdaToko is set, so the store filter only applies
        ' where stores are in use.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtJumlah.Focus()
    End Sub

    Private Sub frmLapBarangTidakBergerak_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The table is emptied first so the report shows only this run's rows and none left from
        ' an earlier preview.
        sSQL = "DELETE FROM LPENJUALANTERLARIS" & vbCrLf
        ExecuteSQL(sSQL)

        sSQL = "INSERT INTO LPENJUALANTERLARIS(KLP,KODE,NAMA,QTY,STN,HJUAL,MIN_JUAL)" & vbCrLf
        sSQL += "SELECT T.KLP,T.KODE,T.NAMA,SUM(T.QTY) AS QTY,T.SATUAN,T.JUAL,T.MIN_JUAL FROM(" & vbCrLf
        sSQL += "SELECT A.KLP,A.KODE,A.NAMA,B.STOCK AS QTY,A.SATUAN,A.JUAL,A.MIN_JUAL,C.KODE AS C_KODE FROM MBarang A " & vbCrLf
        sSQL += "INNER JOIN MGudangDetil B ON A.KLP=B.KLP AND A.KODE=B.KODE " & vbCrLf
        ' The subquery lists each item with at least one sales line dated inside the range. The
        ' dates are compared on the day only, so a range of 01/03 to 15/03 includes sales on 15/03
        ' at any hour. The store condition is added only when stores are in use and a code has
        ' been entered.
        sSQL += "LEFT JOIN (SELECT B.KLP,B.KODE FROM TJualA A INNER JOIN TJualB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & IIf(bAdaToko And txtToko.Text <> "", "AND A.CABANG=@p0 ", "") & "GROUP BY B.KLP,B.KODE) C ON A.KLP=C.KLP AND A.KODE=C.KODE " & vbCrLf
        ' Only items with no match in the sales list remain, which are the unsold ones.
        sSQL += "WHERE IFNULL(C.KODE,'')=''" & vbCrLf
        ' A chosen store (@p0) limits both the stock rows and the sales that count.
        If bAdaToko And txtToko.Text <> "" Then sSQL += "AND B.CABANG=@p0" & vbCrLf
        sSQL += ") T" & vbCrLf
        ' Grouping adds up stock across warehouse detail rows, so stock of 3 and 5 gives a QTY of
        ' 8. A count above zero limits the output to that many rows, and zero keeps every row.
        sSQL += "GROUP BY T.KLP,T.KODE,T.NAMA,T.SATUAN,T.JUAL,T.MIN_JUAL " & IIf(txtJumlah.Value > 0, "LIMIT " & txtJumlah.Value & "", "") & vbCrLf
        ' The store code is always passed as @p0, even when the query does not reference it.
        ExecuteSQLParam(sSQL, txtToko.Text)

        ' The report heading reads "N <label text>" when a count is set and "SEMUA BARANG"
        ' otherwise. It also receives the formatted range and the company name from MSYSTEM.
        ShowReportRibbon(Application.StartupPath & "\Report\LPenjualanTidakBergerak.repx", "", {"Terlaris", "RangeTgl", "NamaPerusahaan"}, {IIf(txtJumlah.Value > 0, txtJumlah.Value & " " & LabelControl1.Text.ToUpper(), "SEMUA BARANG"), Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Barang Tidak Bergerak", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtJumlah_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' With stores in use, focus moves on to the store code, and otherwise Enter starts the preview
    ''' directly.
    ''' </summary>
    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists the branches plus the company's own row from MSystem. sValues(1) is
        ' taken from the Kode column.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, _
                        {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, _
                            {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty store code opens the prompt, and on a filled one it starts the
            ' preview.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, _
                                {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Backslashes and quotes are doubled before the code is placed in the literal. An unknown
        ' code gives an empty name.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub
End Class
