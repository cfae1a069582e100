' Builds a supplier points report from purchases, purchase returns and received returns, filtered
' by supplier, date, item group or item, part number and warehouse. CreateTempTable empties LPOIN
' and refills it from one SQL statement: three unioned queries share the same filters, their sums
' are merged per supplier and item, and only rows with a positive net total are kept. The print
' handler runs CreateTempTable first and opens the report file only when it succeeds, because the
' report reads LPOIN. Lookup handlers (F1 or the edit button) copy a chosen column from sValues
' into a field, and EditValueChanged handlers fill the matching name boxes. Enter moves focus from
' field to field and, on the warehouse field, starts printing.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports BELREVEX
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Printing
Imports DevExpress.Export
Imports DevExpress.XtraPrintingLinks

''' <summary>
''' Filter fields are read only when printing runs and nothing is cached between runs, so each
''' report reflects the field values at that moment.
''' </summary>
Public Class frmLapPoinSupplier
    ''' <summary>
    ''' Rebuilds LPOIN from scratch for the current filters, and the preview reads that table.
    ''' Failures are shown in a message box and return False, so the caller skips the preview.
    ''' </summary>
    Private Function CreateTempTable() As Boolean
        Try
            ' LPOIN is emptied whatever the filters are, so rows left by an earlier run never mix
            ' into this report.
            ExecuteSQL("DELETE FROM LPOIN")
            ' The insert is positional: T2.* yields SUPP, NSUPP, KLP, KODE, NAMA, BELI, RETUR and
            ' TERIMA, and AKHIR comes ninth. SUPP lands in RELASI and NSUPP in NRELASI, so
            ' changing either select list means changing this column list too.
            sSQL = "INSERT INTO LPOIN(RELASI,NRELASI,KLP,KODE,NAMA,BELI,RETUR,TERIMA,AKHIR)" & vbCrLf
            ' AKHIR is the net of the three sums. Returns are already negative by this point, so
            ' adding them subtracts.
            sSQL += "SELECT T2.*,T2.BELI+T2.RETUR+T2.TERIMA AS AKHIR FROM("
            ' T1 merges the union's rows into one row per supplier and item. PN is part of the
            ' grouping but is not selected, so it never reaches LPOIN.
            sSQL += "SELECT T1.SUPP,T1.NSUPP,T1.KLP,T1.KODE,T1.NAMA,SUM(T1.BELI) AS BELI,SUM(T1.RETUR) AS RETUR,SUM(T1.TERIMA) AS TERIMA FROM(" & vbCrLf
            ' This branch covers purchases. It fills BELI and puts zeros in RETUR and TERIMA so
            ' the three branches line up column for column.
            sSQL += "SELECT A.SUPP,MSUPPLIER.NAMA AS NSUPP,B.KLP,B.KODE,B.NAMA,MBARANG.PN,SUM(B.POIN) AS BELI,0 AS RETUR,0 AS TERIMA FROM TBELIA A" & vbCrLf
            sSQL += "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
            sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            ' DATE() drops the time of day, so both ends of the range are inclusive: rows dated
            ' any time on the end day are counted.
            sSQL += "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            ' Supplier filter: with only the first field filled, the supplier must match exactly;
            ' with both fields empty, there is no filter; in every other case, including only the
            ' second field filled, it is a BETWEEN on both fields as typed.
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND A.SUPP = '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL += "AND (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "') " & vbCrLf
            End If
            ' An item code wins over a group. It filters on group and code together, because an
            ' item is identified by KLP plus KODE.
            If txtKodeBarang.Text <> "" Then
                sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                ' Takes the INISIAL of the typed group. The next query gathers every group whose
                ' INISIAL starts with it, so groups that share that prefix are reported too; for
                ' example, INISIAL "AB" also matches groups with "AB1" or "ABX".
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DSKel As New DataSet
                ' The EXISTS clause makes the result empty unless the typed group code exists in
                ' MKLPBARANG, which sends control to the single-code branch below.
                DSKel = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%' AND EXISTS(SELECT 1 FROM MKLPBARANG K WHERE K.KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "')")
                ' If the lookup finds no groups, for example for an unknown group code, only the
                ' typed group code is matched.
                If DSKel.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Builds an IN list with a comma after every code except the last; two codes X
                    ' and Y give IN ( 'X','Y').
                    sSQL += " AND B.KLP IN ( "
                    For i As Integer = 0 To DSKel.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL += "'" & DSKel.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> DSKel.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL += ")" & vbCrLf
                Else
                    sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
            ' Part number filter: a "%" in the first field switches to LIKE on that field alone
            ' and ignores the second. Otherwise, only the first field filled means equality, both
            ' empty means no filter, and anything else is a BETWEEN.
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            ' The warehouse is tested on the detail row, so a single invoice can count partly when
            ' its lines come from several warehouses.
            If Not txtGD.Text = "" Then
                sSQL += " AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            ' Grouping inside each branch gives one row per supplier and item before the outer
            ' sum.
            sSQL += "GROUP BY A.SUPP,MSUPPLIER.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            ' UNION ALL appends the rows without a distinct step; merging is left entirely to the
            ' T1 grouping.
            sSQL += "UNION ALL" & vbCrLf
            ' This branch covers purchase returns. Points are negated so they reduce the total: 10
            ' points bought and 3 returned give BELI 10 and RETUR -3.
            sSQL += "SELECT A.SUPP,MSUPPLIER.NAMA AS NSUPP,B.KLP,B.KODE,B.NAMA,MBARANG.PN,0 AS BELI,SUM(B.POIN)*-1 AS RETUR,0 AS TERIMA FROM TRETURBELIA A" & vbCrLf
            sSQL += "INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
            sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            ' All three branches repeat the same date, supplier, item, part number and warehouse
            ' filters, so a change to one filter has to be made in all three places or the totals
            ' will cover different rows.
            sSQL += "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND A.SUPP = '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL += "AND (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "') " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DSKel As New DataSet
                DSKel = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%' AND EXISTS(SELECT 1 FROM MKLPBARANG K WHERE K.KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "')")
                If DSKel.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL += " AND B.KLP IN ( "
                    For i As Integer = 0 To DSKel.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL += "'" & DSKel.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> DSKel.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL += ")" & vbCrLf
                Else
                    sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If Not txtGD.Text = "" Then
                sSQL += " AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            sSQL += "GROUP BY A.SUPP,MSUPPLIER.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' This branch covers received returns. Their points count positive in TERIMA.
            sSQL += "SELECT A.SUPP,MSUPPLIER.NAMA AS NSUPP,B.KLP,B.KODE,B.NAMA,MBARANG.PN,0 AS BELI,0 AS RETUR,SUM(B.POIN) AS TERIMA FROM TTERIMARETURA A" & vbCrLf
            sSQL += "INNER JOIN TTERIMARETURB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
            sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            sSQL += "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND A.SUPP = '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL += "AND (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "') " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf txtKlpBarang.Text <> "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DSKel As New DataSet
                DSKel = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%' AND EXISTS(SELECT 1 FROM MKLPBARANG K WHERE K.KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "')")
                If DSKel.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL += " AND B.KLP IN ( "
                    For i As Integer = 0 To DSKel.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL += "'" & DSKel.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> DSKel.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL += ")" & vbCrLf
                Else
                    sSQL += " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
            If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                End If
            ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            Else
                If txtPN_d.Text.Contains("%") Then
                    sSQL += " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += " AND MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If
            If Not txtGD.Text = "" Then
                sSQL += " AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
            End If
            sSQL += "GROUP BY A.SUPP,MSUPPLIER.NAMA,B.KLP,B.KODE,B.NAMA,MBARANG.PN" & vbCrLf
            sSQL += ") T1 GROUP BY T1.SUPP,T1.NSUPP,T1.KLP,T1.KODE,T1.NAMA,T1.PN" & vbCrLf
            ' Only rows with a positive net are kept: BELI 10 with RETUR -3 nets 7 and stays, BELI
            ' 5 with RETUR -5 nets 0 and is dropped, and a negative net is dropped as well.
            sSQL += ") T2 WHERE (T2.BELI+T2.RETUR+T2.TERIMA)>0" & vbCrLf
            ExecuteSQL(sSQL)
            Return True
        Catch ex As Exception
            ' Errors from the group lookups as well as from the two statements end up here. LPOIN
            ' may already be empty at that point, and the caller skips the report.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub frmLapPoinSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The form's KeyDown only sees keys pressed inside child controls when the form's
        ' KeyPreview is on.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapPoinSupplier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image indices point into a list owned by frmUtama. The print and close buttons use
        ' whatever images sit at those positions.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtSupp_d.Focus()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The prompt lists NAMA, KODE, AL1 in that order, so sValues(1) is the supplier code.
        ' Setting Text raises EditValueChanged, which fills the supplier name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter walks through the fields in this order: first supplier, second supplier, both
        ' dates, then the warehouse, where Enter prints.
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then txtGD.Focus()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The group prompt lists KODE first, so sValues(0) is the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The prompt columns are NAMA, PN, KLP, KODE. The group is set before the code because
        ' txtKodeBarang_EditValueChanged looks up the name with both fields, and it must see the
        ' new group. The name is then set again directly from the prompt.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter leads from the item code to the part number fields and then on to the warehouse.
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only the part number, column 0, is copied, and it goes into the first part number field.
        ' The group and code columns in the prompt are for display only.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' Fills the upper bound of the part number range. It is ignored when the first field
        ' contains "%".
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' IFNULL makes a warehouse with no TIPE count as type '0', so it is listed; only type '1'
        ' is excluded.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here runs the same path as clicking print, including the rebuild of LPOIN.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' This runs on every edit, so typing a code one character at a time queries MGUDANG once
        ' per change.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The report reads LPOIN, so it opens only after a successful rebuild. On failure, the
        ' message has already been shown.
        If Not CreateTempTable() Then Exit Sub
        ' Two parameters are passed: the date range as text in dd/MM/yyyy form, and the company
        ' name from MSYSTEM. The layout is loaded from the Report folder under the application's
        ' startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LPoinSupplier.repx", "", New String() {"RangeTgl", "NamaPerusahaan"}, New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan Poin Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        ' The name box follows the first supplier code on every change.
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' A group code alone identifies a group, so its name is looked up by KODE only.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' An item name needs both group and code, so changing only the group field does not
        ' refresh this box.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub
End Class
