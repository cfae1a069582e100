' Builds and shows a summary report of service returns to suppliers. When the print button is
' clicked, four groups of check boxes become SQL expressions for four sort levels. The
' LREKAPRETURBELI work table is then cleared and refilled by one INSERT ... SELECT over return
' headers and detail lines, filtered by the on-screen ranges. After that, the report layout opens
' with the date range and company name as parameters. On load, the form sets default dates and
' shows the store fields only when bAdaToko is set, and user text is passed through EscapeSql
' before it is put into the SQL.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapReturServiceSupp
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The steps must run in this order: the sort expressions are chosen before the SELECT is
    ''' built, and the work table is filled before the report is shown.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim SortOleh, NamaReport As String
        Dim Sort1, Sort2, Sort3, Sort4 As String
        ' SortOleh is never set after this line, so an empty string is what reaches
        ' ShowReportRibbon.
        SortOleh = ""
        NamaReport = "Print Rekap Retur Service Supplier"

        ' Each level starts as the SQL literal '' so that a group with no box checked still gives
        ' a valid column. Within a group only the first checked box counts: if CheckEdit0 and
        ' CheckEdit2 are both checked, Sort1 is MSUPPLIER.NAMA.
        Sort1 = "''"
        If CheckEdit0.Checked = True Then '--- Per nama supplier
            Sort1 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then '--- Per klp supplier
            Sort1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked = True Then '--- Per No Faktur
            Sort1 = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked = True Then '--- Per Tgl penerimaan
            ' The yyyy/mm/dd text form makes dates sort correctly when compared as strings.
            Sort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit4.Checked = True Then '--- Per Kode barang
            Sort1 = "B.NAMA"
        ElseIf CheckEdit5.Checked = True Then '--- Per klp barang
            Sort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit6.Checked = True Then '--- Per gudang
            Sort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' This group and the two below repeat the same seven choices for the lower levels, and two
        ' levels may pick the same expression.
        Sort2 = "''"
        If CheckEdit7.Checked = True Then '--- Per nama supplier
            Sort2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit8.Checked = True Then '--- Per klp supplier
            Sort2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit9.Checked = True Then '--- Per No Faktur
            Sort2 = "A.NO_FAKTUR"
        ElseIf CheckEdit10.Checked = True Then '--- Per Tgl penerimaan
            Sort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit11.Checked = True Then '--- Per Kode barang
            Sort2 = "B.NAMA"
        ElseIf CheckEdit12.Checked = True Then '--- Per klp barang
            Sort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit13.Checked = True Then '--- Per gudang
            Sort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Sort3 = "''"
        If CheckEdit14.Checked = True Then '--- Per nama supplier
            Sort3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit15.Checked = True Then '--- Per klp supplier
            Sort3 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit16.Checked = True Then '--- Per No Faktur
            Sort3 = "A.NO_FAKTUR"
        ElseIf CheckEdit17.Checked = True Then '--- Per Tgl penerimaan
            Sort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit18.Checked = True Then '--- Per Kode barang
            Sort3 = "B.NAMA"
        ElseIf CheckEdit19.Checked = True Then '--- Per klp barang
            Sort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit20.Checked = True Then '--- Per gudang
            Sort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        Sort4 = "''"
        If CheckEdit21.Checked = True Then '--- Per nama supplier
            Sort4 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit22.Checked = True Then '--- Per klp supplier
            Sort4 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit23.Checked = True Then '--- Per No Faktur
            Sort4 = "A.NO_FAKTUR"
        ElseIf CheckEdit24.Checked = True Then '--- Per Tgl penerimaan
            Sort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit25.Checked = True Then '--- Per Kode barang
            Sort4 = "B.NAMA"
        ElseIf CheckEdit26.Checked = True Then '--- Per klp barang
            Sort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit27.Checked = True Then '--- Per gudang
            Sort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' The old rows are removed first, so the table holds only the rows from this run.
        ExecuteSQL("DELETE FROM LREKAPRETURBELI")
        sSQL = "INSERT INTO LREKAPRETURBELI(SORT1,SORT2,SORT3,SORT4,QTY,SATUAN,GROSS,PPN,LAIN2,NETTO)" & vbCrLf
        ' The outer SELECT copies the inner columns, but SATUAN is always written as an empty
        ' string rather than the detail unit.
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4,T1.QTY AS QTY,'' AS SATUAN,T1.GROSS AS GROSS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO FROM(" & vbCrLf
        ' The sort expressions are pasted in as raw SQL, so they must come only from the fixed
        ' strings above. NETTO is TOTAL + HPPN + HLAIN2, with NULL counted as 0: 100000 + 10000 +
        ' NULL gives 110000.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & Sort1 & " AS SORT1," & Sort2 & " AS SORT2," & Sort3 & " AS SORT3," & Sort4 & " AS SORT4,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS LAIN2,B.TOTAL+IFNULL(B.HPPN,0)+IFNULL(B.HLAIN2,0) AS NETTO FROM TRETURBELI2A A" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' This inner join drops detail lines that have no matching MBARANG row, and it is what
        ' makes MBARANG.PN available to the part-number filter below.
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' When the second supplier box is blank, the upper bound is the literal 'ZZZ'. Codes that
        ' sort after it are left out.
        If txtSupp_s.Text = "" Then
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & EscapeSql(txtSupp_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "WHERE (A.SUPP BETWEEN '" & EscapeSql(txtSupp_d.Text) & "' AND '" & EscapeSql(txtSupp_s.Text) & "') " & vbCrLf
        End If

        ' A blank second invoice box uses the same 'ZZZ' upper bound as the supplier range.
        If txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & EscapeSql(txtFaktur_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & EscapeSql(txtFaktur_d.Text) & "' AND '" & EscapeSql(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' Only the date part of A.TGL is compared, and both ends of the range are included.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd 23:59:59") & "') " & vbCrLf
        ' An item code matches one item inside the group typed in txtKlpBarang, and that group box
        ' is used together with it even when it is empty.
        If txtKodeBarang.Text <> "" Then '--- Kode Barang <> kosong
            sSQL = sSQL & " AND B.KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND B.KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group given, its INISIAL is looked up and every group whose INISIAL
            ' starts with it is included, so 'AC' also takes in 'ACX'. If no group matches, no
            ' group filter is added.
            If txtKlpBarang.Text <> "" Then
                Dim sTemp As String
                Dim oDsTemp As DataSet
                sTemp = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                oDsTemp = New DataSet
                oDsTemp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sTemp) & "%'")
                If oDsTemp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND B.KLP IN ( "
                    For K As Integer = 0 To oDsTemp.Tables("MKLPBARANG").Rows.Count - 1
                        ' The IN list puts a comma after every code except the last, so three
                        ' codes give ('A','B','C').
                        sSQL = sSQL & "'" & EscapeSql(oDsTemp.Tables("MKLPBARANG").Rows(K)("KODE").ToString) & "'"
                        If K <> oDsTemp.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL & ","
                        End If
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                End If
            End If
        End If
        ' Part-number filter: the first box alone gives an exact match, or a LIKE match if it
        ' contains %. Both boxes empty adds no filter. In any other case a BETWEEN range is used,
        ' except that a % in the first box gives a LIKE on that box alone and the second box is
        ' ignored. Only the second box filled gives a range starting from ''.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") = True Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN='" & EscapeSql(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") = True Then
                sSQL = sSQL & "AND MBARANG.PN LIKE '" & EscapeSql(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL & "AND MBARANG.PN BETWEEN '" & EscapeSql(txtPN_d.Text) & "' AND '" & EscapeSql(txtPN_s.Text) & "' "
            End If
        End If
        ' The warehouse filter is an exact match on the detail line's B.GD.
        If txtGD.Text <> "" Then
            sSQL = sSQL & "AND B.GD='" & EscapeSql(txtGD.Text) & "' " & vbCrLf
        End If

        ' The reference range is applied only when its first box is filled. The first box alone
        ' gives an exact match.
        If txtRef.Text <> "" Then
            sSQL = sSQL & " AND A.REF BETWEEN '" & EscapeSql(txtRef.Text) & "' AND '" & EscapeSql(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf
        End If

        ' The store filter applies only when bAdaToko is set, which matches when the load handler
        ' makes the store fields visible.
        If bAdaToko = True Then
            If txtToko.Text <> "" Then
                sSQL = sSQL & "AND A.CABANG='" & EscapeSql(txtToko.Text) & "' " & vbCrLf
            End If
        End If


        ' This closes the derived table T1 that the outer SELECT reads from.
        sSQL = sSQL & ") T1" & vbCrLf
        ExecuteSQL(sSQL)

        ' When bHideHPP is False, every money column is set to 0 after the insert, while
        ' quantities and sort values are kept.
        If bHideHPP = False Then
            ExecuteSQL("UPDATE LREKAPRETURBELI SET GROSS=0,PPN=0,LAIN2=0,NETTO=0")
        End If

        '--- Close form wait/splash
        frmProgress.Close()

        ' Names and values pair up by position: RangeTgl gets "dd/MM/yyyy - dd/MM/yyyy", and
        ' NamaPerusahaan gets the company name read from MSYSTEM.
        Dim ParamReport() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim IsiParamReport() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapReturServiceSupp.repx", SortOleh, ParamReport, IsiParamReport, NamaReport, False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapRekapReturServiceSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, the same as SimpleButton2.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapReturServiceSupp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the 1st of the current month through today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The three store controls start hidden and are shown only when bAdaToko is set.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapReturServiceSupp_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' MySqlHelper.EscapeString escapes quotes and backslashes so a value stays inside its quoted
    ''' literal. It adds no surrounding quotes, so each caller writes them.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

End Class
