' Builds a chart of daily sales for one chosen month and year. On load the form fills the month
' and year pickers and shows the store fields only when bAdaToko is set. The Enter key then walks
' the user from month to year to store code, and finally triggers SimpleButton1. That click builds
' one SQL statement that returns a day number and a summed NETTO from TJualA for each day, and
' hands it to ModulGlobal.ShowChart as a bar chart. The store code can be filled from a lookup
' prompt over MCABANG and MSystem, and each change to it refreshes the store name beside it.
Imports BELREVEX
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraCharts

Public Class frmLapGrafikJualBulanan

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapGrafikJualBulanan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapGrafikJualBulanan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SelectedIndex is zero based, so the current month number is shifted down by one;
        ' SimpleButton1_Click adds the one back when it builds the query.
        cboBulan.SelectedIndex = Now.Month - 1
        Dim Tahun1 As Integer = Now.Year - 10
        Dim Tahun2 As Integer = Now.Year + 10
        Dim I As Integer = 0
        ' Adds 21 years, ten on either side of the current year, so with current year Y the list
        ' runs from Y-10 to Y+10.
        For I = Tahun1 To Tahun2
            cboTahun.Properties.Items.Add(I)
        Next
        ' Sets Text rather than SelectedIndex; the Integer year is converted to its string form,
        ' which matches the middle item added above.
        cboTahun.Text = Now.Year
        'Toolbar
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        ' Both buttons take icons by position from frmUtama.ToolbarImageList2, so these indexes
        ' depend on the order of that list.
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        'END OF TOOLBAR
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        cboBulan.Focus()
    End Sub

    Private Sub frmLapGrafikJualBulanan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps GroupControl1 25 pixels smaller than the form in both width and height, so it
        ' follows the window as it is resized.
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Val reads only a leading number and gives 0 for text that is not numeric, and CInt
        ' rounds the result, so only digits reach the SQL. For example, "7.6x" becomes "8" and
        ' "abc" becomes "0".
        Dim sTahun As String = CStr(CInt(Val(cboTahun.Text)))
        ' Doubles backslashes and single quotes so the store code can sit inside the quoted TOKO
        ' literal without ending it.
        Dim sToko As String = txtToko.Text.Replace("\", "\\").Replace("'", "''")
        ' Each SELECT yields one row: a fixed day number HARI and the NETTO total for that day of
        ' the chosen month and year, filtered by store code only when bAdaToko is set. IFNULL
        ' turns a day with no sales into 0, so the result always has 31 rows. Days the month
        ' lacks, such as 30 and 31 in February, come out as 0. With no month selected,
        ' SelectedIndex is -1 and the month compared is 0.
        sSQL = "SELECT 1 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=1 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 2 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=2 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 3 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=3 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 4 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=4 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 5 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=5 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 6 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=6 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 7 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=7 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 8 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=8 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 9 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=9 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 10 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=10 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 11 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=11 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 12 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=12 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 13 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=13 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 14 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=14 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 15 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=15 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 16 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=16 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 17 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=17 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 18 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=18 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 19 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=19 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 20 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=20 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 21 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=21 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 22 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=22 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 23 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=23 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 24 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=24 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 25 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=25 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 26 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=26 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 27 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=27 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 28 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=28 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 29 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=29 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        sSQL &= "SELECT 30 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=30 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO UNION ALL" & vbCrLf
        ' The last day has no trailing UNION ALL, which ends the statement. Adding or removing a
        ' row must leave exactly one SELECT without it, and that SELECT must be the final one.
        sSQL &= "SELECT 31 AS HARI,IFNULL((SELECT SUM(NETTO) FROM TJualA WHERE DAY(TGL)=31 AND MONTH(TGL)=" & cboBulan.SelectedIndex + 1 & " AND YEAR(TGL)=" & sTahun & " " & IIf(bAdaToko, "AND TOKO='" & sToko & "'", "") & "),0) AS NETTO " & vbCrLf

        ' Passes the statement to ModulGlobal.ShowChart together with a title and a subtitle that
        ' carries the month name and year as shown in the pickers. It also passes axis captions
        ' for dates and rupiah totals, the TJUALA name, one series label, a pair naming the HARI
        ' and NETTO columns built above, and the bar view type.
        ModulGlobal.ShowChart("Grafik Penjualan Bulanan", _
                              New String() {"Grafik Penjualan", "Bulan : " & cboBulan.Text & " " & cboTahun.Text}, _
                              "Periode Waktu (Tanggal)", _
                              "Total Penjualan (Rupiah)", _
                              "TJUALA", sSQL, _
                              New String() {"Tanggal"}, _
                              New String(,) {{"HARI", "NETTO"}}, _
                              ViewType.Bar, _
                              False)
    End Sub

    ''' <summary>
    ''' Closes the form without building a chart.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub cboBulan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBulan.KeyDown
        ' Enter moves from month to year, which is the first step of the keyboard path through the
        ' filters.
        If e.KeyCode = Keys.Enter Then
            cboTahun.Focus()
        End If
    End Sub

    Private Sub cboTahun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTahun.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' With store filtering on, Enter goes to the store code next; otherwise the year is
            ' the last filter and Enter runs the chart directly.
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        ' F1 always opens the branch lookup, whatever is already typed in the box.
        If e.KeyCode = Keys.F1 Then
            ' The lookup lists MCABANG rows followed by the company row from MSystem, shown as
            ' name, code and address. Only when the prompt returns True is sValues(1) copied into
            ' the code box.
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
      New String() {"Nama", "Kode", "Alamat"}, _
      False, _
      {"NAMA"}, _
      New Integer() {200, 100, 200}, _
      New Boolean() {True, True, True}, _
      enumMaster.BUKAN_MASTER, _
      eJTrans.Master, _
      "", _
      "") Then
                ' Setting Text raises EditValueChanged, which refreshes txtNamaToko.
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty code opens the lookup rather than running the chart; once a code
            ' is present, Enter runs it.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
      New String() {"Nama", "Kode", "Alamat"}, _
      False, _
      {"NAMA"}, _
      New Integer() {200, 100, 200}, _
      New Boolean() {True, True, True}, _
      enumMaster.BUKAN_MASTER, _
      eJTrans.Master, _
      "", _
      "") Then
                    ' A pick does not itself run the chart; a further Enter on the now filled box
                    ' does.
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If

    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The editor's button opens the same lookup as F1 and Enter, with the same query, columns
        ' and widths, so a change to any of the three copies must be made in all of them.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
      New String() {"Nama", "Kode", "Alamat"}, _
      False, _
      {"NAMA"}, _
      New Integer() {200, 100, 200}, _
      New Boolean() {True, True, True}, _
      enumMaster.BUKAN_MASTER, _
      eJTrans.Master, _
      "", _
      "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Looks up NAMA in MCABANG for the typed KODE, escaping the code the same way as the chart
        ' query, and shows the result beside the code with "" as the final argument. It runs on
        ' each change of the edit value, including changes made by the lookup.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & txtToko.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

End Class
