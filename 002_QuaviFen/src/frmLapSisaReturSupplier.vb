' Builds and prints a report of goods returned to suppliers that are still outstanding as of one
' cut-off date. The print button first calls createTempTable, which rebuilds the scratch table
' LSisaRetur with one row per returned serial number or per return line, filtered by date, branch,
' supplier and item. It then lets each return-receipt row close the oldest open row for the same
' supplier and item, and only after that does it open the LSisaReturSupplier.repx report. The
' other handlers fill the filter fields through lookup prompts, refresh name labels, and move
' focus on Enter. Every query is built in the shared sSQL string, and user text is escaped through
' SqlStr.
Imports DevExpress.XtraGrid
Imports BELREVEX

Imports DevExpress.XtraNavBar
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraGrid.Views.Base

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Public Class frmLapSisaReturSupplier
    Dim sBarang As String = ""
    Dim dAkhir As Double = 0

    ''' <summary>
    ''' Makes a value safe to put inside a single-quoted SQL literal by doubling backslashes first
    ''' and then single quotes. For example, O'Neil becomes O''Neil and a\b becomes a\\b. Every
    ''' filter value built into the queries in this form goes through it.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds LSisaRetur from scratch in three passes: insert the open returns, match receipts
    ''' against them, then add the opening balance. Any error stops the remaining passes and is
    ''' shown in a message box, so the report may then open over a partly built table.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' Clears the previous run so that rows from an earlier filter never mix with this one.
            ExecuteSQL("DELETE FROM LSisaRetur")

            sSQL = "INSERT INTO LSisaRetur(AWAL_RETUR,AWAL_TERIMA,CABANG,NO_FAKTUR,TGL,REF,SUPP,SUPPLIER,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,SN,QTY_TERIMA,SN_TERIMA,NO_TERIMA,SISA,HARGA)" & vbCrLf
            ' The outer select seeds every row as unreceived: QTY_TERIMA is 0, SN_TERIMA and
            ' NO_TERIMA are blank, and SISA equals QTY. It also resolves the supplier name from
            ' MSupplier for each row.
            sSQL += "SELECT 0 AS AWAL_RETUR,0 AS AWAL_TERIMA,T1.CABANG,T1.NO_FAKTUR,T1.TGL,T1.REF,T1.SUPP,(SELECT NAMA FROM MSupplier WHERE KODE=T1.SUPP) AS SUPPLIER,T1.KLP,T1.KODE,1 AS TRACKING,T1.NAMA,T1.GD,T1.QTY,T1.SATUAN,T1.SN,0 AS QTY_TERIMA,'' AS SN_TERIMA,'' AS NO_TERIMA,T1.QTY AS SISA,T1.HARGA FROM(" & vbCrLf
            ' The LEFT JOIN to TReturBeliC gives one row per serial of a return line. For tracked
            ' items (TRACKING='1') each serial row counts as quantity 1. Other items keep the line
            ' QTY, and their SN is '' when no serial row exists.
            sSQL += "SELECT A.CABANG,A.NO_FAKTUR,A.TGL,A.SUPP,A.REF,B.KLP,B.KODE,(SELECT NAMA FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS NAMA,B.GD,B.SATUAN,IFNULL(C.SN,'') AS SN,C.INPOS,CASE WHEN B.TRACKING<>'1' THEN B.QTY ELSE 1 END AS QTY,B.HARGA FROM TReturBeliA A INNER JOIN TReturBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN TReturBeliC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            ' Returns whose REF is 'POTONG NOTA' are left out of the report.
            sSQL += "WHERE A.REF<>'POTONG NOTA' " & vbCrLf & vbCrLf
            ' The cut-off is inclusive (<=) and uses only dtTgl_d. dtTgl_s is not read by any
            ' query in this form.
            sSQL += "AND DATE(A.TGL) <= '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' The branch filter applies only when branches are enabled (bAdaToko) and a branch
            ' code was entered.
            If bAdaToko And txtToko.Text <> "" Then sSQL += "AND A.CABANG = '" & SqlStr(txtToko.Text) & "' " & vbCrLf
            ' Supplier filter cases. Only "from" filled means one supplier. Both empty means no
            ' filter. Any other combination is an inclusive range, so only "to" filled becomes
            ' SUPP >= '' AND SUPP <= to.
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND A.SUPP = '" & SqlStr(txtSupp_d.Text) & "' " & vbCrLf
            ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            Else
                sSQL += "AND (A.SUPP >= '" & SqlStr(txtSupp_d.Text) & "' AND A.SUPP <= '" & SqlStr(txtSupp_s.Text) & "') " & vbCrLf
            End If

            ' A specific item code takes priority and matches the group and code exactly. Without
            ' one, the group field widens the filter to a family of groups.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                '16 Januari 2018
                If txtKlpBarang.Text <> "" Then
                    ' Reads the chosen group's INISIAL and then selects every group whose INISIAL
                    ' starts with it. For example, an INISIAL of AB also pulls in groups AB1 and
                    ' ABX.
                    Dim iFAMILY As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim ds As New DataSet
                    ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(iFAMILY) & "%'")
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        ' Writes the matched group codes as a comma-separated IN list. If no group
                        ' matches, no item filter is added.
                        sSQL += " AND B.KLP IN ( "
                        For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & SqlStr(ds.Tables("MKLPBARANG").Rows(i)("KODE").ToString) & "'"
                            If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL += ","
                            End If
                        Next
                        sSQL += ")" & vbCrLf
                    End If
                End If

            End If
            sSQL += ") T1" & vbCrLf
            ' Inserting in INPOS order is what gives older serial rows the lower IDs, and the
            ' receipt pass below relies on that order.
            sSQL += "ORDER BY T1.INPOS" & vbCrLf
            sSQL += "" & vbCrLf
            ExecuteSQL(sSQL)

            ' Each distinct supplier/group/item combination is matched on its own, so a receipt
            ' can only close a return for the same supplier and item.
            sSQL = "SELECT SUPP,KLP,KODE FROM LSISARETUR GROUP BY SUPP,KLP,KODE"
            Dim dsRC As New DataSet
            dsRC = GetDataSet("LSISARETUR", sSQL)
            If dsRC.Tables("LSISARETUR").Rows.Count <> 0 Then
                For i As Integer = 0 To dsRC.Tables("LSISARETUR").Rows.Count - 1
                    Dim sKodeSupplier As String = dsRC.Tables("LSISARETUR").Rows(i)("SUPP").ToString
                    Dim sKLP As String = dsRC.Tables("LSISARETUR").Rows(i)("KLP").ToString
                    Dim sKODE As String = dsRC.Tables("LSISARETUR").Rows(i)("KODE").ToString

                    ' Gets the return receipts for this supplier and item up to the same inclusive
                    ' cut-off, one row per serial through the LEFT JOIN, in INPOS order.
                    sSQL = "SELECT TB.NO_FAKTUR AS NO_TERIMA,TB.SUPP,TB.KLP,TB.KODE,TB.SN AS SN_TERIMA,TB.TRACKING,TB.QTY,TB.HARGA FROM(" & vbCrLf
                    sSQL += "SELECT A.NO_FAKTUR,A.SUPP,B.KLP,B.KODE,IFNULL(C.SN,'') AS SN,C.INPOS,B.TRACKING,B.QTY,B.HARGA FROM TTerimaReturA A INNER JOIN TTerimaReturB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN TTerimaReturC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
                    sSQL += "WHERE DATE(A.TGL) <= '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL += "AND A.SUPP = '" & SqlStr(sKodeSupplier) & "' " & vbCrLf
                    sSQL += "AND B.KLP = '" & SqlStr(sKLP) & "' " & vbCrLf
                    sSQL += "AND B.KODE = '" & SqlStr(sKODE) & "' " & vbCrLf
                    sSQL += ") TB " & vbCrLf
                    sSQL += "ORDER BY TB.INPOS" & vbCrLf

                    Dim ds As New DataSet
                    Dim sNoTerima As String = ""
                    ds = GetDataSet("TERIMA", sSQL)
                    If ds.Tables("TERIMA").Rows.Count > 0 Then
                        For j As Integer = 0 To ds.Tables("TERIMA").Rows.Count - 1
                            Try

                                ' Picks the lowest-ID row that is still open for this key, so
                                ' receipts close returns first-in, first-out whatever their serial
                                ' numbers are. If no usable ID comes back, the conversion or
                                ' update throws, and the empty Catch skips that receipt row.
                                Dim X As Integer = CInt(GetFieldValue("LSISARETUR", "SUPP='" & SqlStr(sKodeSupplier) & "' AND KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKODE) & "' AND QTY_TERIMA=0", "MIN(ID)", ""))
                                ' Each receipt row closes exactly one return row, whatever its
                                ' QTY. Example: returns insert IDs 10, 11 and 12 and two receipts
                                ' arrive, so IDs 10 and 11 get SISA=0 and ID 12 keeps SISA=1. The
                                ' price is written in invariant culture so that the decimal
                                ' separator stays a dot.
                                sSQL = "UPDATE LSISARETUR SET QTY_TERIMA=1,HARGA_TERIMA='" & CDbl(ds.Tables("TERIMA").Rows(j)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',SN_TERIMA='" & SqlStr(ds.Tables("TERIMA").Rows(j)("SN_TERIMA").ToString) & "',NO_TERIMA='" & SqlStr(ds.Tables("TERIMA").Rows(j)("NO_TERIMA").ToString) & "',SISA=0 " & vbCrLf
                                sSQL += "WHERE ID='" & X & "'"

                                ExecuteSQL(sSQL)
                            Catch ex As Exception

                            End Try

                        Next
                    End If
                Next
            End If

            ' Adds the opening balance to the remainder. The insert seeds AWAL_RETUR with 0, so
            ' SISA changes here only for rows whose AWAL_RETUR has been set by SaldoAwal.
            sSQL = "UPDATE LSisaRetur SET SISA=SISA+AWAL_RETUR" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            ' A failure in any pass is reported here, and the rest of createTempTable is skipped.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Computes an opening balance for one supplier and item as of the cut-off: the serials
    ''' returned before dtTgl_d minus the serials received back before it. It stores the result in
    ''' AWAL_RETUR of the single LSisaRetur row with the given ID. Errors are swallowed silently.
    ''' </summary>
    Private Sub SaldoAwal(ByVal sSUPP As String, ByVal sKLP As String, ByVal sKODE As String, ByVal iID As String)
        Try
            Dim dRetur As Double = 0
            Dim dTerima As Double = 0

            ' COUNT(C.SN) counts only serial rows that exist. Serial rows are joined by invoice,
            ' group and code here rather than by RECNUM as in createTempTable.
            sSQL = "SELECT COUNT(C.SN) AS RETUR FROM TReturBeliA A INNER JOIN TReturBeliB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TReturBeliC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL += "WHERE A.SUPP='" & SqlStr(sSUPP) & "' AND B.KLP='" & SqlStr(sKLP) & "' AND B.KODE='" & SqlStr(sKODE) & "'" & vbCrLf
            ' This cut-off is strict (<), unlike the <= used when building the rows, so a
            ' transaction on the cut-off date itself is not counted here.
            sSQL += "AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Dim ds As New DataSet
            ds = GetDataSet("RETUR", sSQL)
            If ds.Tables("RETUR").Rows.Count > 0 Then
                dRetur = CDbl(ds.Tables("RETUR").Rows(0)("RETUR"))
            End If

            ' The receipt count mirrors the return count, with the same joins and the same strict
            ' date.
            sSQL = "SELECT COUNT(C.SN) AS TERIMA FROM TTerimaReturA A INNER JOIN TTerimaReturB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TTerimaReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL += vbTab & "WHERE A.SUPP='" & SqlStr(sSUPP) & "' AND B.KLP='" & SqlStr(sKLP) & "' AND B.KODE='" & SqlStr(sKODE) & "'" & vbCrLf
            sSQL += vbTab & "AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Dim ds1 As New DataSet
            ds1 = GetDataSet("TERIMA", sSQL)
            If ds1.Tables("TERIMA").Rows.Count > 0 Then
                dTerima = CDbl(ds1.Tables("TERIMA").Rows(0)("TERIMA"))
            End If
            ' The subtraction is written into the SQL text and done by the database. For example,
            ' 5 returned and 2 received stores 5-2, which is 3.
            sSQL = "UPDATE LSisaRetur SET AWAL_RETUR=" & dRetur & "-" & dTerima & " WHERE SUPP='" & SqlStr(sSUPP) & "' AND ID='" & SqlStr(iID) & "' " & vbCrLf
            ExecuteSQL(sSQL)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills LSisaRetur first and then opens the report, so the report always follows a fresh
    ''' rebuild for the current filters.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim successLaporan = ""
        frmProgress2.Show()
        Call createTempTable()

        Dim aFieldName As String() = New String() {"GD", "TGL", "NamaPerusahaan"}
        ' The three values match aFieldName by position. GD receives the supplier-range caption
        ' ("Semua Supplier" when both supplier fields are empty), TGL receives the cut-off text,
        ' and NamaPerusahaan receives the company name from MSYSTEM.
        Dim aValueName As String() = New String() {IIf(txtSupp_d.Text = "" And txtSupp_s.Text = "", "Semua Supplier", "Dari Supplier : " & txtSupp_d.Text & " [" & txtNamaSupp_d.Text & "] s.d " & txtSupp_s.Text & " [" & txtNamaSupp_s.Text & "]"), "Sampai Tanggal : " & Format(dtTgl_d.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The serial-number choice is passed as a flag that is True only when cboSN has index 1
        ' selected.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LSisaReturSupplier.repx", "", aFieldName, aValueName, "Print Sisa Stock Retur Supplier", False, CBool(IIf(cboSN.SelectedIndex = 1, True, False)), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapSisaReturSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both dates default to today. The branch label and fields stay hidden unless branches are
    ''' enabled (bAdaToko).
    ''' </summary>
    Private Sub frmLapSisaReturSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = Now
        dtTgl_s.DateTime = Now
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()

    End Sub

    Private Sub frmLapSisaReturSupplier_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The group prompt returns KODE as the first value, and that code is written into the field.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt when the group is empty or not found in MKLPBARANG. Only a
            ' valid group moves focus on to the item code.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item prompt is limited to the chosen group when one is entered. The returned values
        ' follow the query's column order: 0 is NAMA, 2 is KLP and 3 is KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Picking an item also overwrites the group field, which keeps group and code
            ' consistent for the exact-match filter.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An item is valid only as a group-plus-code pair, so a code that exists under another
            ' group opens the prompt again.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' After a valid item, focus skips to the cut-off date.
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Last step of the Enter chain. If branches are enabled, focus goes to the branch field;
    ''' otherwise Enter runs the report.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch list adds the company's own row from MSystem to the MCABANG branches. The
        ' value written into the field is the code at index 1.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the prompt, and Enter on a filled branch runs the
            ' report. The code entered is not checked against MCABANG here.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the item name again on each edit, using the current group and code together.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' The group name label follows every edit of the group code.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The branch name is looked up only in MCABANG, so a code taken from the MSystem row of
        ' the branch prompt finds no MCABANG name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the "from" supplier moves focus to the "to" supplier without validation. F1 opens
    ''' the supplier prompt, which returns KODE at index 1.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If

        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on the "to" supplier moves focus on to the item group field.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If

        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Both supplier name labels are refreshed on each edit. They are also used in the report's
        ' supplier-range caption.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub
End Class
