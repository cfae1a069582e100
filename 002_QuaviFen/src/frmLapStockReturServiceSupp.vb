' Builds a service-return stock report per supplier. createTempTable empties the LSISARETURSERVICE
' work table and fills it with one row per returned serial, joined with that serial's receipt
' data. The rows are filtered by supplier range, item group or item, date and the cboBatasan mode.
' It then blanks receipts made after the end date and computes the remaining quantity.
' SimpleButton1 rebuilds the table before it opens the report layout with header values. The
' lookup handlers fill the supplier, group and item codes through ShowPrompt and sValues, and the
' EditValueChanged handlers show the matching names.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Public Class frmLapStockReturServiceSupp

    Dim sBarang As String = ""
    Dim dAkhir As Double = 0

    ''' <summary>
    ''' Doubles backslashes and single quotes so user text can sit inside a single-quoted SQL
    ''' literal; for example O'Neil becomes O''Neil. Nothing becomes an empty string, so callers can
    ''' pass control text without a null check.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub createTempTable()
        Try
            ' The table is emptied on every run, so each report shows only the rows from the
            ' current filter.
            ExecuteSQL("DELETE FROM LSISARETURSERVICE")

            ' Indexes follow cboBatasan's items. 1 "Saldo Awal" and 3 "Out Standing + Saldo Awal"
            ' add opening-balance rows: returns dated before the start date that are unreceived
            ' by the end date.
            Select Case cboBatasan.SelectedIndex
                Case 1, 3
                    
                    ' T1.* fills the column list by position: SUPP goes into RELASI, NSUPPLIER
                    ' into NRELASI and BUKTI_TERIMA into NO_TERIMA. Adding, removing or reordering
                    ' a column in the inner SELECT shifts every later column, so both lists must
                    ' stay 22 columns wide and in step.
                    sSQL = "INSERT INTO LSISARETURSERVICE(RELASI,NRELASI,QTY_RETUR,IMEI_RETUR,NO_RETUR,TGL_RETUR,REF_RETUR,KLP_RETUR,KODE_RETUR,NAMA_RETUR," & vbCrLf
                    sSQL = sSQL + "QTY_TERIMA,IMEI_TERIMA,NO_TERIMA,TGL_TERIMA,REF_TERIMA,KLP_TERIMA,KODE_TERIMA,NAMA_TERIMA,KERUSAKAN,SISA_RETUR,TIPE_TRANSAKSI,HARI)" & vbCrLf
                    ' TIPE_TRANSAKSI comes from the first two letters of the receipt number: ST
                    ' gives Ganti Barang, PS gives Potong Nota and TU gives Ganti Uang. Any other
                    ' prefix, or no receipt, gives NULL because the CASE has no ELSE. HARI counts
                    ' days from the return date to today while unreceived, else to the receipt
                    ' date; a unit returned on day 3 and received on day 10 gives 7.
                    sSQL = sSQL + "SELECT T1.*, 0 AS SISA_RETUR, CASE WHEN SUBSTRING(BUKTI_TERIMA,1,2)='ST' THEN 'Ganti Barang' WHEN SUBSTRING(BUKTI_TERIMA,1,2)='PS' THEN 'Potong Nota' WHEN SUBSTRING(BUKTI_TERIMA,1,2)='TU' THEN 'Ganti Uang' END AS TIPE_TRANSAKSI, CASE WHEN T1.IMEI_TERIMA='' THEN DATEDIFF(DATE(NOW()),DATE(T1.TGL)) ELSE DATEDIFF(DATE(T1.TGL_TERIMA),DATE(T1.TGL)) END AS HARI FROM(" & vbCrLf
                    ' The serial table C drives the row count, so each serial yields its own row
                    ' with QTY_RETUR fixed at 1.
                    sSQL = sSQL + "SELECT A.SUPP,MSUPPLIER.NAMA AS NSUPPLIER,1 AS QTY_RETUR,C.SN AS IMEI_RETUR,A.NO_FAKTUR AS NO_RETUR,A.TGL,A.REF,B.KLP AS KLP_RETUR,B.KODE AS KODE_RETUR,B.NAMA AS NAMA_RETUR," & vbCrLf
                    ' QTY_TERIMA is 1 once a receiving IMEI is recorded, which makes SISA_RETUR
                    ' later come out as 1 - 1 = 0 for that unit.
                    sSQL = sSQL + "CASE WHEN IMEI_TERIMA='' THEN 0 ELSE 1 END AS QTY_TERIMA,C.IMEI_TERIMA, C.BUKTI_TERIMA, C.TGL_TERIMA, C.REF_TERIMA, C.KLP_TERIMA, C.KODE_TERIMA, C.NAMA_TERIMA, C.KERUSAKAN" & vbCrLf
                    sSQL = sSQL + "FROM TRETURBELI2A A" & vbCrLf
                    sSQL = sSQL + "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
                    sSQL = sSQL + "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                    sSQL = sSQL + "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                    sSQL = sSQL + ") T1 " & vbCrLf
                   
                    ' A strict less-than keeps only returns dated before the start date, so these
                    ' opening rows never overlap the BETWEEN rows added below.
                    sSQL = sSQL + "WHERE DATE(T1.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    ' With only the first supplier set, the filter is an exact match. With both
                    ' empty, there is no filter. Otherwise an inclusive range is used, so an empty
                    ' first code with a last code of S05 takes every code up to S05.
                    If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                        sSQL = sSQL + "AND T1.SUPP = '" & SqlText(txtSupp_d.Text) & "' " & vbCrLf
                    ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
                    Else
                        sSQL = sSQL + "AND (T1.SUPP >= '" & SqlText(txtSupp_d.Text) & "' AND T1.SUPP <= '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
                    End If

                    If txtKodeBarang.Text <> "" Then

                        ' A chosen item needs both its group and its code to match, since item
                        ' codes are looked up per group.
                        sSQL = sSQL + " AND T1.KLP_RETUR = '" & SqlText(txtKlpBarang.Text) & "' AND T1.KODE_RETUR = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                    ElseIf txtKlpBarang.Text <> "" Then

                        ' Widens the group by INISIAL prefix in the same way as the period query
                        ' below.
                        Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim dsTemp As New DataSet
                        dsTemp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                        If sInisial <> "" AndAlso dsTemp.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sSQL += " AND T1.KLP_RETUR IN ( "
                            ' Joins the matching group codes into a quoted, comma-separated list;
                            ' three codes A, B and C give IN ( 'A','B','C').
                            For X As Integer = 0 To dsTemp.Tables("MKLPBARANG").Rows.Count - 1
                                sSQL += "'" & dsTemp.Tables("MKLPBARANG").Rows(X).Item("KODE") & "'"
                                If X <> dsTemp.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sSQL += ","
                                End If
                            Next
                            sSQL += ")" & vbCrLf
                        Else
                            sSQL = sSQL + " AND T1.KLP_RETUR = '" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
                        End If

                    End If

                    Select Case cboBatasan.SelectedIndex
                        Case 1, 2, 3
                            ' An opening row stays only if its unit was still out at the end date:
                            ' either no receiving IMEI yet, or a receipt dated after the end date.
                            ' IFNULL falls back to the return date when no receipt date is stored.
                            sSQL += "AND (T1.IMEI_TERIMA='' OR DATE(IFNULL(T1.TGL_TERIMA,T1.TGL))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
                        Case 4
                            sSQL += "AND T1.IMEI_TERIMA<>'' " & vbCrLf
                    End Select

                    ExecuteSQL(sSQL)
            End Select

            ' Index 1 wants opening balances only, so it skips the period rows. Index 3 gets both
            ' sets, and indexes 0, 2 and 4 get period rows only.
            If cboBatasan.SelectedIndex <> 1 Then
                sSQL = "INSERT INTO LSISARETURSERVICE(RELASI,NRELASI,QTY_RETUR,IMEI_RETUR,NO_RETUR,TGL_RETUR,REF_RETUR,KLP_RETUR,KODE_RETUR,NAMA_RETUR," & vbCrLf
                sSQL = sSQL + "QTY_TERIMA,IMEI_TERIMA,NO_TERIMA,TGL_TERIMA,REF_TERIMA,KLP_TERIMA,KODE_TERIMA,NAMA_TERIMA,KERUSAKAN,SISA_RETUR,TIPE_TRANSAKSI,HARI)" & vbCrLf
                sSQL = sSQL + "SELECT T1.*, 0 AS SISA_RETUR, CASE WHEN SUBSTRING(BUKTI_TERIMA,1,2)='ST' THEN 'Ganti Barang' WHEN SUBSTRING(BUKTI_TERIMA,1,2)='PS' THEN 'Potong Nota' WHEN SUBSTRING(BUKTI_TERIMA,1,2)='TU' THEN 'Ganti Uang' END AS TIPE_TRANSAKSI, CASE WHEN T1.IMEI_TERIMA='' THEN DATEDIFF(DATE(NOW()),DATE(T1.TGL)) ELSE DATEDIFF(DATE(T1.TGL_TERIMA),DATE(T1.TGL)) END AS HARI FROM(" & vbCrLf
                sSQL = sSQL + "SELECT A.SUPP,MSUPPLIER.NAMA AS NSUPPLIER,1 AS QTY_RETUR,C.SN AS IMEI_RETUR,A.NO_FAKTUR AS NO_RETUR,A.TGL,A.REF,B.KLP AS KLP_RETUR,B.KODE AS KODE_RETUR,B.NAMA AS NAMA_RETUR," & vbCrLf
                sSQL = sSQL + "CASE WHEN IMEI_TERIMA='' THEN 0 ELSE 1 END AS QTY_TERIMA,C.IMEI_TERIMA, C.BUKTI_TERIMA, C.TGL_TERIMA, C.REF_TERIMA, C.KLP_TERIMA, C.KODE_TERIMA, C.NAMA_TERIMA, C.KERUSAKAN" & vbCrLf
                sSQL = sSQL + "FROM TRETURBELI2A A" & vbCrLf
                sSQL = sSQL + "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
                sSQL = sSQL + "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL + "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                sSQL = sSQL + ") T1 " & vbCrLf
                ' BETWEEN includes both ends, so returns dated on the start date and on the end
                ' date are both kept.
                sSQL = sSQL + "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                    sSQL = sSQL + "AND T1.SUPP = '" & SqlText(txtSupp_d.Text) & "' " & vbCrLf
                ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
                Else
                    sSQL = sSQL + "AND (T1.SUPP >= '" & SqlText(txtSupp_d.Text) & "' AND T1.SUPP <= '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
                End If


                If txtKodeBarang.Text <> "" Then

                    sSQL = sSQL + " AND T1.KLP_RETUR = '" & SqlText(txtKlpBarang.Text) & "' AND T1.KODE_RETUR = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
                ElseIf txtKlpBarang.Text <> "" Then

                    ' Without an item, the chosen group widens to every group whose INISIAL starts
                    ' with its INISIAL. A group with no INISIAL, or one not in the master, matches only
                    ' its own code.
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim dsTemp As New DataSet
                    dsTemp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                    If sInisial <> "" AndAlso dsTemp.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL += " AND T1.KLP_RETUR IN ( "
                        For X As Integer = 0 To dsTemp.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL += "'" & dsTemp.Tables("MKLPBARANG").Rows(X).Item("KODE") & "'"
                            If X <> dsTemp.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL += ","
                            End If
                        Next
                        sSQL += ")" & vbCrLf
                    Else
                        sSQL = sSQL + " AND T1.KLP_RETUR = '" & SqlText(txtKlpBarang.Text) & "' " & vbCrLf
                    End If

                End If
                ' "Semua" (index 0) adds no receipt filter. Indexes 2 and 3 keep units unreceived by
                ' the end date, and 4 "Sudah Ganti" keeps units received by then.
                Select Case cboBatasan.SelectedIndex
                    Case 1, 2, 3
                        sSQL += "AND (T1.IMEI_TERIMA='' OR DATE(IFNULL(T1.TGL_TERIMA,T1.TGL))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
                    Case 4
                        ' Sudah Ganti keeps only units whose receiving IMEI exists and whose
                        ' receipt (or, without a receipt date, the return date) falls on or before
                        ' the end date.
                        sSQL += "AND T1.IMEI_TERIMA<>'' AND DATE(IFNULL(T1.TGL_TERIMA,T1.TGL))<='" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End Select
                ExecuteSQL(sSQL)
            End If
            ' Makes the report read as at the end date: any row whose receipt date is after the
            ' end date has its receipt fields blanked and QTY_TERIMA set to 0. A row without a
            ' receipt date is compared by its return date instead, which the filters above already
            ' keep on or before the end date.
            sSQL = "UPDATE LSISARETURSERVICE SET QTY_TERIMA=0,IMEI_TERIMA='',NO_TERIMA='',TGL_TERIMA=NULL,REF_TERIMA='',KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='' WHERE DATE(IFNULL(TGL_TERIMA,TGL_RETUR))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            ExecuteSQL(sSQL)
            ' Runs after the blanking step so that units received after the end date count as
            ' outstanding: 1 - 0 = 1 outstanding, 1 - 1 = 0 settled.
            sSQL = "UPDATE LSISARETURSERVICE SET SISA_RETUR=QTY_RETUR-QTY_TERIMA"
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' Errors only show a message box, so the caller goes on to open the report over
            ' whatever the table holds.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sPesan As String = ""
        ' The work table is rebuilt before the report opens, so each print reflects the current
        ' filters.
        frmProgress2.Show()

        '' create temporary table
        createTempTable()

        ' Dim x(2) gives three slots, 0 to 2. Each aFields name pairs with the aValues entry at
        ' the same index as a report header value.
        Dim aFields(2) As String
        Dim aValues(2) As String
        ' The header reads Semua Supplier only when both supplier boxes are empty. Otherwise it
        ' shows both codes and names even when one side is blank.
        aFields(0) = "GD" : aValues(0) = IIf(txtSupp_d.Text = "" And txtSupp_s.Text = "", "Semua Supplier", "Dari Supplier : " & txtSupp_d.Text & " [" & txtNamaSupp_d.Text & "] s.d " & txtSupp_s.Text & " [" & txtNamaSupp_s.Text & "]")
        aFields(1) = "TGL" : aValues(1) = "Sampai Tanggal : " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        aFields(2) = "NamaPerusahaan" : aValues(2) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The layout file is loaded from the Report folder under the program's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LStockReturServiceSupplier.repx", "",
                             aFields, aValues, "Print Stock Retur Service Supplier", False, True,
                             "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1,
                             ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)


    End Sub


    Private Sub frmLapStockReturServiceSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without running the report.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
  
    Private Sub frmLapStockReturServiceSupp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' The default period runs from the first day of the current month to today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapStockReturServiceSupp_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' When ShowPrompt returns True, the chosen row is in sValues, indexed in the SELECT's
        ' column order, so index 0 is KODE.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False,
                      New String() {"KODE"}, {100, 100, 300},
                      {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with an empty or unknown group opens the picker. A valid group moves on to the
            ' item box.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                              "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False,
                              New String() {"KODE"}, {100, 100, 300},
                              {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                          "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False,
                          New String() {"KODE"}, {100, 100, 300},
                          {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item picker is limited to the chosen group when one is set. Picking an item also
        ' overwrites the group with the item's own KLP.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " &
                          IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                          "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                          New String() {"NAMA"}, {230, 150, 100, 120},
                          {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The group is set before the code, so the name lookup that the code change triggers
            ' already uses the new group. The sValues indexes follow NAMA, PN, KLP, KODE.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Validity is checked on the group and code pair, matching how items are keyed in
            ' MBARANG.
            If txtKodeBarang.Text = "" Or
                Not bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" &
                                     SqlText(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " &
                              IIf(txtKlpBarang.Text <> "",
                                  "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                              "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                              New String() {"NAMA"}, {230, 150, 100, 120},
                              {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' A valid item moves focus on to the start date.
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " &
                              IIf(txtKlpBarang.Text <> "",
                                  "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ",
                          "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                          New String() {"NAMA"}, {230, 150, 100, 120},
                          {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the start date runs the report straight away, like the print button.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Looks the name up by group and code together. When no item matches, the default ""
        ' leaves the name box empty.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the group name for the typed code, or an empty box when the code is unknown.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, {250, 100, 230},
                      {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 is KODE, following the NAMA, KODE, AL1 column order of the prompt query.
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter only moves focus to the second supplier box; the code is not checked here.
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False,
                          New String() {"NAMA"}, {250, 100, 230},
                          {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, {250, 100, 230},
                      {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the group box and F1 opens the supplier picker, in the same way as for the
    ''' first supplier.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False,
                          New String() {"NAMA"}, {250, 100, 230},
                          {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Refreshes the second supplier's name, which is also printed in the report header.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        ' Refreshes the first supplier's name for the form and the report header. An unknown code
        ' leaves it empty.
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
