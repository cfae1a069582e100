' Builds a best-selling items report over a chosen date range and shows it as a bar chart, with
' optional customer, salesman, warehouse and branch filters. Each code field opens a pick list
' through ShowPrompt, from its button or F1, and copies the chosen code out of sValues. Its change
' handler then fills the matching name label through GetFieldValue. Enter moves focus from the
' count field through the dates, customers, salesman, warehouse and branch, and ends by triggering
' SimpleButton1. That handler assembles one query in the shared sSQL and passes it to ShowChart.
' The branch controls take part only when the shared flag bAdaToko is set.
Imports BELREVEX.CELLULAR

Public Class frmLapPenjualanTerlaris
    Private Sub frmLapPenjualanTerlaris_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any control, the same as the close button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapPenjualanTerlaris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DateSerial gives midnight on the 1st of the current month, so a form opened on the 20th
        ' covers the 1st through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' Both buttons draw their icons from the main form's shared image list, so these indexes
        ' depend on that list's order.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Branch controls start hidden and appear only when bAdaToko is set; the branch filter in
        ' SimpleButton1_Click checks the same flag.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        ' Focus starts on the row-count field, which is the head of the Enter key chain.
        txtJumlah.Focus()
    End Sub

    Private Sub frmLapPenjualanTerlaris_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so O'Ne\x becomes O''Ne\\x and the text
    ''' stays inside one quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The outer query sums QTY per item and warehouse over a derived table T1, which is the
        ' UNION ALL of sales, return exchange and POS lines. Each inner part is grouped per
        ' transaction date, customer, item and warehouse.
        sSQL = "SELECT T1.KLP,T1.KODE,T1.NAMA,T1.GD,SUM(T1.QTY) AS QTY FROM(" & vbCrLf
        ' Sales headers and lines join on NO_FAKTUR; every inner part uses the same date bounds
        ' from the two date pickers.
        sSQL += "SELECT A.PELANGGAN,A.SALESMAN,A.TGL,B.KLP,B.KODE,B.NAMA,SUM(B.QTY) AS QTY,B.GD,A.CABANG FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd HH:mm:ss") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
        sSQL += "GROUP BY A.TGL,A.PELANGGAN,A.SALESMAN,A.CABANG,B.KLP,B.KODE,B.NAMA,B.GD" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        'Retur Jual
        sSQL += "SELECT A.PELANGGAN,A.SALESMAN,A.TGL,B.KLP,B.KODE,B.NAMA,SUM(B.QTY) AS QTY,B.GD,A.CABANG FROM TGANTIRETURA A INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd HH:mm:ss") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
        sSQL += "GROUP BY A.TGL,A.PELANGGAN,A.SALESMAN,A.CABANG,B.KLP,B.KODE,B.NAMA,B.GD" & vbCrLf
        sSQL += "UNION ALL" & vbCrLf
        'POS
        sSQL += "SELECT A.PELANGGAN,'' AS SALESMAN,A.TGL,B.KLP,B.KODE,B.NAMA,SUM(B.QTY) AS QTY,B.GD,'' AS CABANG FROM TPOSA A INNER JOIN TPOSB B ON A.INV=B.INV WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd HH:mm:ss") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
        ' POS rows have no salesman or branch, so empty strings fill those columns to match the
        ' other union parts. A non-empty salesman or branch filter below therefore excludes every
        ' POS row.
        sSQL += "GROUP BY A.TGL,A.PELANGGAN,B.KLP,B.KODE,B.NAMA,B.GD" & vbCrLf
        sSQL += ") T1" & vbCrLf
        ' The date range is applied again on T1, after the union, before the optional filters are
        ' appended with AND.
        sSQL += "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd HH:mm:ss") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf

        ' Only the lower code filled gives an exact customer match, and both empty adds no
        ' customer filter. Any other case uses BETWEEN, including an empty lower code with a
        ' filled upper one.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND T1.PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            GoTo LEWATI_2 'HADEHHHH..BIARIN DEH!
        Else
            sSQL += "AND T1.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
LEWATI_2:
        ' Salesman, warehouse and branch filters are each appended only when their field is
        ' non-empty. The branch filter also requires bAdaToko.
        If txtSalesman.Text <> "" Then sSQL += "AND T1.SALESMAN = '" & SqlText(txtSalesman.Text) & "'" & vbCrLf
        If txtGD.Text <> "" Then sSQL += "AND T1.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        If bAdaToko = True And txtToko.Text <> "" Then sSQL += "AND T1.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf

        ' Rows are ordered by summed quantity, highest first. A count of 10 appends LIMIT 10,
        ' while zero or less lists every item.
        sSQL += "GROUP BY T1.KLP,T1.KODE,T1.NAMA,T1.GD ORDER BY QTY DESC " & IIf(txtJumlah.Value > 0, "LIMIT " & txtJumlah.Value & " ", "") & vbCrLf
        ' The header array holds the title, a warehouse line and a date line. The date line gains
        ' a salesman line only when a salesman code is set, and it always ends with the customer
        ' names. Each bar takes NAMA as its label and QTY as its value.
        ShowChart("Grafik Penjualan Terlaris",
        {"Grafik Penjualan Terlaris",
        IIf(txtGD.Text = "", "Semua Gudang", "Gudang : " & txtGD.Text & " - " & txtNamaGD.Text),
         "Tanggal : " & Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " s/d " & Format(dtTgl_s.DateTime, "dd/MM/yyyy") & IIf(txtSalesman.Text <> "", vbCrLf & "Salesman : " & txtNamaSalesman.Text, "") & vbCrLf & "Pelanggan : " & txtNamaPelanggan_d.Text & " s.d " & txtNamaPelanggan_s.Text
        },
           "Nama Barang",
           "Total Penjualan (Qty)",
           "TJUALA",
            sSQL,
           {"Nama Barang"}, {{"NAMA", "QTY"}}, DevExpress.XtraCharts.ViewType.Bar, False)
    End Sub

    ''' <summary>
    ''' Closes the form without running the report.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in a fixed order: count, start date, end date, first
    ''' customer, second customer, salesman, warehouse, then branch or report.
    ''' </summary>
    Private Sub txtJumlah_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJumlah.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub
    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtPelanggan_d.Focus()
    End Sub
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The pick list combines every branch with the company row from MSystem, so the company's
        ' own code can also be chosen as a branch.
        If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
        {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
            ' The query's columns are NAMA, KODE, AL1, so sValues(1) is the code column.
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
            {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the pick list first, and Enter on a filled one
            ' runs the report.
            If txtToko.Text = "" Then
                If (ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
                {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are left out of the list; IFNULL treats a missing TIPE as
        ' '0', so those warehouses stay listed.
        If (ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
        {"Daftar Gudang", "Kode"}, True, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
            ' The query's columns are NAMA, KODE, so sValues(1) is the warehouse code.
            txtGD.Text = sValues(1)
        End If
    End Sub


    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without branch support the warehouse field is the last filter, so Enter runs the
            ' report directly.
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
            {"Daftar Gudang", "Kode"}, True, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                txtGD.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Every edit re-reads the warehouse name for the typed code, and the chart header uses
        ' that name.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Shows the branch name for the typed code. The lookup reads MCABANG only, unlike the pick
        ' list, which also offers the MSystem row.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' Every edit re-reads the salesman name, which the chart header shows whenever a salesman
        ' code is set.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If (ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
        {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the warehouse field, and F1 opens the same salesman list as the button.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
            {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both customer fields use the same pick list; the chosen code becomes the lower bound of the
    ''' customer range.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
        {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
            {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The code chosen here becomes the upper bound, which turns the customer filter into a BETWEEN
    ''' range.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
        {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
            {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True) Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Both customer names are looked up separately, and the chart header shows them together
        ' as a range.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString()
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString()
    End Sub
End Class
