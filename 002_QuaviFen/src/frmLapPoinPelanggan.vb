' Builds a customer point report: the user picks customer, date, item group or item, PN and
' warehouse filters, then the print button refills the LPOIN table and opens the report over it.
' The lookup fields are filled through ShowPrompt, which leaves the chosen row in sValues. The
' EditValueChanged handlers show the matching name next to each code. Enter moves focus from field
' to field and, on the warehouse field, clicks print. Printing calls CreateTempTable first and
' opens the report only when it returns True, so the report always reads the rows of the latest
' run.
Imports BELREVEX.CELLULAR

Public Class frmLapPoinPelanggan
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, and
    ''' turns Nothing into an empty string. For example, O'Brien becomes O''Brien and a\b becomes
    ''' a\\b. Every text-box value placed in SQL in this form goes through it.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Refills LPOIN in two inserts, first the netted item points and then the redemption rows,
    ''' building each statement in sSQL. Returns True only when both inserts ran. Any exception
    ''' shows its message and returns False.
    ''' </summary>
    Private Function CreateTempTable() As Boolean
        Try
            ' Clears the table first so rows from an earlier run are not added to the new totals.
            Call ExecuteSQL("DELETE FROM LPOIN")
            sSQL = "INSERT INTO LPOIN(RELASI,NRELASI,KLP,KODE,NAMA,BELI,RETUR,TERIMA,AKHIR)" & vbCrLf
            ' The outer query adds AKHIR as BELI+RETUR+TERIMA. T2.* yields eight columns that,
            ' with AKHIR, must match the nine listed insert columns in order. Example: 10 points
            ' bought, 3 returned (RETUR -3) and 2 received gives AKHIR 9.
            sSQL = sSQL & "SELECT T2.*,T2.BELI+T2.RETUR+T2.TERIMA AS AKHIR FROM("
            ' T1 sums the three UNION ALL branches. Each branch fills only one of BELI, RETUR or
            ' TERIMA and sets the other two to 0, so the sums merge them into one row per
            ' customer, item group, code, name and PN.
            sSQL = sSQL & "SELECT T1.PELANGGAN,T1.NPELANGGAN,T1.KLP,T1.KODE,T1.NAMA,SUM(T1.BELI) AS BELI,SUM(T1.RETUR) AS RETUR,SUM(T1.TERIMA) AS TERIMA FROM(" & vbCrLf
            'BELI
            sSQL = sSQL & "SELECT A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,B.KLP,B.KODE,B.NAMA,MBARANG.PN,SUM(B.POIN) AS BELI,0 AS RETUR,0 AS TERIMA FROM TJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            ' Sales whose header REF is 'AMBIL POIN' are left out of BELI. Both date bounds are
            ' inclusive, and DATE() drops the time so the whole end day counts.
            sSQL = sSQL & "WHERE A.REF<>'AMBIL POIN' AND DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            ' Customer filter: only the from-code filled means equality, both empty means no
            ' filter, otherwise BETWEEN. With only the to-code filled, for example 'C100', this
            ' becomes BETWEEN '' AND 'C100'.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
            End If
            ' An item code selects exactly one group-and-code pair, and the group-prefix expansion
            ' below is skipped.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    ' With only a group, its INISIAL is looked up and every group whose INISIAL
                    ' starts with it is included. If the code is not found, the default "" gives
                    ' the pattern '%', which matches every group with a non-null INISIAL. If no
                    ' group matches, no item filter is added.
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim DataSet1 As New DataSet
                    DataSet1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                    If DataSet1.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL = sSQL & " AND B.KLP IN ( "
                        ' Builds a quoted, comma-separated list and puts no comma after the last
                        ' entry. For example, codes A1 and A2 give IN ( 'A1','A2').
                        For i = 0 To DataSet1.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & SqlText(DataSet1.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                            If i <> DataSet1.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL = sSQL & ","
                            End If
                        Next
                        sSQL = sSQL & ")" & vbCrLf
                    End If
                End If
            End If
            ' PN filter: only the from-value filled means LIKE when it contains %, else equality.
            ' When both are filled, a % in the from-value still makes it a LIKE on that value
            ' alone and the to-value is ignored. Otherwise BETWEEN, which with only the to-value
            ' filled starts at ''.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The warehouse filter applies to the detail line's GD, not the header.
            If txtGD.Text <> "" Then
                sSQL = sSQL & " AND B.GD = '" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            ' Grouping includes MBARANG.PN so every branch returns the same six key columns plus
            ' three point columns, as UNION ALL requires.
            sSQL = sSQL & "GROUP BY A.PELANGGAN,MPELANGGAN.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            ' UNION ALL keeps identical rows from different branches, so all of them reach the SUM
            ' in T1.
            sSQL = sSQL & "UNION ALL" & vbCrLf
            'RETUR BELI
            sSQL = sSQL & "SELECT A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,B.KLP,B.KODE,B.NAMA,MBARANG.PN,0 AS BELI,SUM(B.POIN)*-1 AS RETUR,0 AS TERIMA FROM TRETURJUALA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            ' The date, customer, item, PN and warehouse filters below are rebuilt the same way as
            ' for sales; a change to one branch's filters has to be repeated in all three.
            sSQL = sSQL & "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim DataSet1 As New DataSet
                    DataSet1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                    If DataSet1.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL = sSQL & " AND B.KLP IN ( "
                        For i = 0 To DataSet1.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & SqlText(DataSet1.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                            If i <> DataSet1.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL = sSQL & ","
                            End If
                        Next
                        sSQL = sSQL & ")" & vbCrLf
                    End If
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & " AND B.GD = '" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "GROUP BY A.PELANGGAN,MPELANGGAN.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            'PENERIMAAN POIN
            sSQL = sSQL & "SELECT A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,B.KLP,B.KODE,B.NAMA,MBARANG.PN,0 AS BELI,0 AS RETUR,SUM(B.POIN) AS TERIMA FROM TGANTIRETURA A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TGANTIRETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND (A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim DataSet1 As New DataSet
                    DataSet1 = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                    If DataSet1.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL = sSQL & " AND B.KLP IN ( "
                        For i = 0 To DataSet1.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & SqlText(DataSet1.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                            If i <> DataSet1.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL = sSQL & ","
                            End If
                        Next
                        sSQL = sSQL & ")" & vbCrLf
                    End If
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL = sSQL & " AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL = sSQL & " AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If txtGD.Text <> "" Then
                sSQL = sSQL & " AND B.GD = '" & SqlText(txtGD.Text) & "' " & vbCrLf
            End If
            sSQL = sSQL & "GROUP BY A.PELANGGAN,MPELANGGAN.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            ' Regrouping T1 on the same keys nets the three branches into one row per customer and
            ' item.
            sSQL = sSQL & ") T1 GROUP BY T1.PELANGGAN,T1.NPELANGGAN,T1.KLP,T1.KODE,T1.NAMA,T1.PN" & vbCrLf
            ' Only rows with a positive net total are kept; zero or negative totals never reach
            ' LPOIN.
            sSQL = sSQL & ") T2 WHERE (T2.BELI+T2.RETUR+T2.TERIMA)>0" & vbCrLf
            Call ExecuteSQL(sSQL)

            'AMBIL POIN
            sSQL = "INSERT INTO LPOIN(RELASI,NRELASI,KLP,KODE,NAMA,BELI,RETUR,TERIMA,AKHIR)" & vbCrLf
            ' One redemption row per customer with blank group and code, NAMA 'AMBIL POIN', and
            ' the negated point sum only in AKHIR. Only the customer filter applies here, not
            ' dates, items, PN or warehouse. WHERE 1=1 lets each optional filter start with AND.
            sSQL = sSQL & "SELECT PELANGGAN,NPELANGGAN,'' AS KLP,'' AS KODE,'AMBIL POIN' AS NAMA,0 AS BELI,0 AS RETUR,0 AS TERIMA,SUM(POIN)*-1 AS AKHIR FROM TAMBILPOINB WHERE 1=1 "
            ' Same three customer cases as above, on the unqualified PELANGGAN column of
            ' TAMBILPOINB.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                sSQL = sSQL & "AND (PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
            End If
            sSQL = sSQL & "GROUP BY PELANGGAN"
            Call ExecuteSQL(sSQL)

        Catch ex As Exception
            ' On failure a message is shown and the caller does not open the report.
            MsgBox(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Escape closes the form from any focused control, which relies on the form receiving key
    ''' events.
    ''' </summary>
    Private Sub frmLapPoinPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list. The date range defaults to the first
    ''' of the current month through now.
    ''' </summary>
    Private Sub frmLapPoinPelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtPelanggan_d.Focus()
    End Sub
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' ShowPrompt returns True when a row is chosen and leaves that row's values in sValues in
        ' query column order, so index 1 is KODE from NAMA,KODE,AL1.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the to-customer field. F1 opens the same lookup as the edit button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the chain to the start date.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    ''' <summary>
    ''' Enter on the end date jumps to the warehouse field, past the item group, item and PN fields,
    ''' which are reached only by mouse or their own chain.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' Index 0 is KODE from KODE,INISIAL,NAMA. Setting the text fires
        ' txtKlpBarang_EditValueChanged, which shows the group name.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' sValues holds NAMA, PN, KLP, KODE. The group is set before the code so that the code's
        ' EditValueChanged lookup, which uses both fields, sees the new group. The name is then
        ' set directly from the chosen row.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the from-PN field, and F1 opens the item lookup.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Index 0 is the PN column of the chosen item.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the to-PN field. F1 fills only the from-PN.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter on the to-PN joins the chain at the warehouse field.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are hidden, and a null TIPE counts as '0', so those warehouses
        ' stay listed.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last field runs the print button, so the keyboard chain ends by
            ' producing the report.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name, or an empty string when the code matches no row.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Stops here when the table build failed; the error message was already shown.
        If Not CreateTempTable() Then Exit Sub
        ' Loads the report layout from the Report folder under the startup path. Its parameters
        ' get the date range as dd/MM/yyyy - dd/MM/yyyy and the company name read from MSYSTEM.
        ShowReportRibbon(Application.StartupPath & "\Report\LPoinPelanggan.repx", "", New String() {"RangeTgl", "NamaPerusahaan"}, New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan Poin Pelanggan", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Shows the from-customer's name, or an empty string when the code is unknown.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name lookup needs both group and code, so a code typed under the wrong group
        ' shows an empty name.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

End Class
