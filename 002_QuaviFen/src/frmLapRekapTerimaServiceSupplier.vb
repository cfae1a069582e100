' Builds a summary report of service receipts from suppliers. The user sets filter ranges
' (supplier, receipt number, date, item group or item code, part number, warehouse, branch) and up
' to four grouping levels. SimpleButton1_Click does all the work: it turns each grouping choice
' into a SQL expression, clears and refills the LREKAPBELI table from
' TTERIMARETUR2A/TTERIMARETUR2B lines, optionally zeroes the money columns, then opens the report
' layout with the date range and company name. The lookup handlers open ShowPrompt and copy one
' column of the picked row from sValues into a text box. Pressing Enter moves focus in a fixed
' order: supplier, receipt, dates, item group, item code, part number.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapRekapTerimaServiceSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Brien becomes O''Brien and A\B becomes A\\B. Nothing becomes an empty string,
    ''' so callers can pass control text without checking it first.
    ''' </summary>
    Private Function SqlText(ByVal sText As String) As String
        If sText Is Nothing Then Return ""
        Return sText.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds one INSERT ... SELECT statement in sSQL from the filter controls, runs it into
    ''' LREKAPBELI, then shows the report. The filter clauses are appended in a fixed order after
    ''' the WHERE that the supplier range always adds, so every later clause can safely start with
    ''' AND.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sReportCaption As String = ""

        ' "''" is the SQL empty-string literal, so when no box in this group is checked, SORT1 is
        ' the same for every row and this grouping level collapses into one group. Inside a group
        ' the first checked box in If/ElseIf order wins.
        Dim sSort1 As String = "''"
        If CheckEdit0.Checked Then
            sSort1 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked Then
            ' A correlated subquery returns the supplier group name for each row; a supplier whose
            ' KLP has no row in MKLPSUPPLIER gets NULL here.
            sSort1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked Then
            sSort1 = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked Then
            sSort1 = "A.REF"
        ElseIf CheckEdit4.Checked Then
            ' The date is grouped as yyyy/mm/dd text, which sorts in date order, so receipts with different times on one day
            ' fall in the same group.
            sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit5.Checked Then
            sSort1 = "B.NAMA_RETUR"
        ElseIf CheckEdit6.Checked Then
            ' Gives keys such as "code - name". In MySQL, CONCAT returns NULL if any argument is
            ' NULL, so an item group code missing from MKLPBARANG yields a NULL key rather than
            ' just the code.
            sSort1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit7.Checked Then
            sSort1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' The second level offers the same eight expressions in the same order as the first, so
        ' CheckEdit8 to CheckEdit15 line up with CheckEdit0 to CheckEdit7; keep all four lists in
        ' step when adding a choice.
        Dim sSort2 As String = "''"
        If CheckEdit8.Checked Then
            sSort2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit9.Checked Then
            sSort2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit10.Checked Then
            sSort2 = "A.NO_FAKTUR"
        ElseIf CheckEdit11.Checked Then
            sSort2 = "A.REF"
        ElseIf CheckEdit12.Checked Then
            sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit13.Checked Then
            sSort2 = "B.NAMA_RETUR"
        ElseIf CheckEdit14.Checked Then
            sSort2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit15.Checked Then
            sSort2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Third level, same eight choices mapped to CheckEdit16 to CheckEdit23.
        Dim sSort3 As String = "''"
        If CheckEdit16.Checked Then
            sSort3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit17.Checked Then
            sSort3 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit18.Checked Then
            sSort3 = "A.NO_FAKTUR"
        ElseIf CheckEdit19.Checked Then
            sSort3 = "A.REF"
        ElseIf CheckEdit20.Checked Then
            sSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit21.Checked Then
            sSort3 = "B.NAMA_RETUR"
        ElseIf CheckEdit22.Checked Then
            sSort3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit23.Checked Then
            sSort3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Fourth level, same eight choices mapped to CheckEdit24 to CheckEdit31; SORT4 is written
        ' last in the insert column list.
        Dim sSort4 As String = "''"
        If CheckEdit24.Checked Then
            sSort4 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit25.Checked Then
            sSort4 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit26.Checked Then
            sSort4 = "A.NO_FAKTUR"
        ElseIf CheckEdit27.Checked Then
            sSort4 = "A.REF"
        ElseIf CheckEdit28.Checked Then
            sSort4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit29.Checked Then
            sSort4 = "B.NAMA_RETUR"
        ElseIf CheckEdit30.Checked Then
            sSort4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit31.Checked Then
            sSort4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        ' Empties the work table first, so after the insert it holds only the rows of this run.
        ExecuteSQL("DELETE FROM LREKAPBELI")
        sSQL = "INSERT INTO LREKAPBELI(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,ONGKOS,PPN,LAIN2,NETTO,SORT4)" + vbCrLf
        ' The outer query sums QTY, GROSS and NETTO per group and sets SATUAN to empty. DISC,
        ' ONGKOS, PPN and LAIN2 are taken ungrouped, but the inner query sets them to 0. The
        ' select order must match the INSERT column list, including SORT4 last.
        sSQL += "SELECT T1.SORT1,T1.SORT2,T1.SORT3,SUM(T1.QTY) AS QTY,'' AS SATUAN,SUM(T1.GROSS) AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.ONGKOS AS ONGKOS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,SUM(T1.NETTO) AS NETTO,T1.SORT4 FROM(" + vbCrLf
        ' One inner row per receipt line. QTY is the constant 1, so the summed QTY counts lines,
        ' not item quantities. GROSS and NETTO both come from B.TOTAL: three lines of 100, 200 and
        ' 50 with equal keys give QTY 3, GROSS 350, NETTO 350.
        sSQL += "SELECT A.NO_FAKTUR,B.NAMA_RETUR AS NAMA," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,1 AS QTY,'' AS SATUAN,B.TOTAL AS GROSS,0 AS DISC_BAPAK,0 AS HPPN,0 AS ONGKOS,0 AS LAIN2,B.TOTAL AS NETTO," & sSort4 & " AS SORT4 FROM TTERIMARETUR2A A" & vbCrLf
        ' These are inner joins, so a receipt whose supplier is not in MSUPPLIER drops out of the
        ' report.
        sSQL += "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        sSQL += "INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' MBARANG is joined so the part-number filter can use MBARANG.PN; lines whose KLP/KODE
        ' pair is not in MBARANG drop out.
        sSQL += "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf

        ' An empty upper bound is replaced by 'ZZZ' as a ceiling. Codes that compare above it are
        ' still excluded: 'ZZZA' > 'ZZZ', so such a supplier would not appear.
        If txtSupp_s.Text = "" Then
            sSQL += "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL += "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
        End If

        ' Receipt-number range, with the same 'ZZZ' ceiling when the upper box is empty.
        If txtFaktur_s.Text = "" Then
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        ' DATE(A.TGL) drops the time of day, so receipts from any hour of the end day can fall
        ' inside the range. Both bounds are written as yyyy/MM/dd text.
        sSQL += "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd 23:59:59") & "') " & vbCrLf
        ' When an item code is given, the match is exact on the pair KLP and KODE. It uses
        ' txtKlpBarang as well, which the item prompt fills together with the code.
        If txtKodeBarang.Text <> "" Then
            sSQL += " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            Dim oDSKlp As New DataSet
            oDSKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
            If oDSKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                sSQL += " AND B.KLP IN ( "
                ' Writes the codes as a quoted, comma-separated list with no comma after the last
                ' one: three rows give 'K1','K2','K3'.
                For i = 0 To oDSKlp.Tables("MKLPBARANG").Rows.Count - 1
                    sSQL += "'" & oDSKlp.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                    If i <> oDSKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                        sSQL += ","
                    End If
                Next
                sSQL += ")" & vbCrLf
            End If
        End If

        ' Part-number filter. Only a lower value: an exact match, or LIKE if it contains %. These
        ' fragments end with a space instead of a line break, which still keeps them apart from
        ' the next clause.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                sSQL += "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then

        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL += "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL += "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then
            sSQL += "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If
        ' The branch filter applies only when bAdaToko is set, which is also when Load shows the
        ' branch controls.
        If bAdaToko And txtToko.Text <> "" Then
            sSQL += "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
        End If
        ' Closes the derived table; MySQL requires the T1 alias for it.
        sSQL += ") T1" & vbCrLf
        ' NO_FAKTUR is in the GROUP BY, so lines from different receipts stay as separate rows
        ' even when all four sort keys are equal; lines of one receipt that share them are summed.
        sSQL += "GROUP BY T1.NO_FAKTUR,T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4" + vbCrLf


        ' Runs the INSERT built above; ExecuteSQL is called with it only here.
        ExecuteSQL(sSQL)
        ' Unless bHideHPP is set, every money column is zeroed after the insert, leaving only QTY
        ' and the sort keys to print.
        If Not bHideHPP Then
            ExecuteSQL("UPDATE LREKAPBELI SET GROSS=0,DISC=0,ONGKOS=0,PPN=0,LAIN2=0,NETTO=0")
        End If

        ' Parameter names and values pair up by index: RangeTgl gets the date range in dd/MM/yyyy
        ' form, and NamaPerusahaan gets NAMA_PERUSAHAAN read from MSYSTEM with no condition.
        Dim sParameter() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                                  GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file path is relative to the program's startup folder; sReportCaption is
        ' still empty at this point.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapTerimaServiceSupplier.repx",
                      sReportCaption,
                      sParameter,
                      sValue,
                      "Print Rekap Terima Service Supplier", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, like SimpleButton2.
    ''' </summary>
    Private Sub frmLapRekapTerimaServiceSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's image list, sets the default date range and shows
    ''' the branch controls only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapRekapTerimaServiceSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' DateSerial gives midnight on the first day of the current month, so the default range
        ' runs from the start of the month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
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

    Private Sub frmLapRekapTerimaServiceSupplier_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the supplier code, which is what
    ''' the A.SUPP range compares against.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier",
                      "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      New String() {"Nama", "Kode", "Alamat"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {250, 100, 230},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the upper supplier bound; F1 opens the same prompt as the edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier",
                      "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      New String() {"Nama", "Kode", "Alamat"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {250, 100, 230},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper supplier bound; it takes the code from column 1 for the same reason as the lower
    ''' bound.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier",
                      "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      New String() {"Nama", "Kode", "Alamat"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {250, 100, 230},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the lower receipt number.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier",
                      "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      New String() {"Nama", "Kode", "Alamat"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {250, 100, 230},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When bAdaToko is set, the receipt list is limited to the current branch sToko and the fifth
    ''' argument becomes True. sValues(0) is NO_FAKTUR, the first selected column.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                              "TBELIA",
                              New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                              IIf(Not bAdaToko, False, True),
                              New String() {"TGL DESC", "NO_FAKTUR DESC"},
                              New Integer() {150, 100, 100, 200, 100},
                              New Boolean() {True, True, True, True, True},
                              enumMaster.BUKAN_MASTER,
                              eJTrans.Master,
                              "",
                              "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the upper receipt number; F1 repeats the button's prompt.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                              "TBELIA",
                              New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                              IIf(Not bAdaToko, False, True),
                              New String() {"TGL DESC", "NO_FAKTUR DESC"},
                              New Integer() {150, 100, 100, 200, 100},
                              New Boolean() {True, True, True, True, True},
                              enumMaster.BUKAN_MASTER,
                              eJTrans.Master,
                              "",
                              "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper receipt number, picked from the same list as the lower bound.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                              "TBELIA",
                              New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                              IIf(Not bAdaToko, False, True),
                              New String() {"TGL DESC", "NO_FAKTUR DESC"},
                              New Integer() {150, 100, 100, 200, 100},
                              New Boolean() {True, True, True, True, True},
                              enumMaster.BUKAN_MASTER,
                              eJTrans.Master,
                              "",
                              "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                              "TBELIA",
                              New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"},
                              IIf(Not bAdaToko, False, True),
                              New String() {"TGL DESC", "NO_FAKTUR DESC"},
                              New Integer() {150, 100, 100, 200, 100},
                              New Boolean() {True, True, True, True, True},
                              enumMaster.BUKAN_MASTER,
                              eJTrans.Master,
                              "",
                              "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' KODE is the first column, so sValues(0) is the group code the filter and the INISIAL lookup
    ''' use.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang",
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG",
                      New String() {"Kode", "Inisial", "Kelompok Barang"},
                      False,
                      New String() {"KODE"},
                      New Integer() {100, 100, 300},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
            txtKlpBarang.Text = sValues(0) ' KLP
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the item code; F1 repeats the group prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang",
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG",
                      "MKLPBARANG",
                      New String() {"Kode", "Inisial", "Kelompok Barang"},
                      False,
                      New String() {"KODE"},
                      New Integer() {100, 100, 300},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
                txtKlpBarang.Text = sValues(0) ' KLP
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills group, code and name together from one row (columns NAMA, PN, KLP, KODE), so the exact
    ''' KLP-plus-KODE filter always gets a matching pair.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang",
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {230, 150, 100, 120},
                      New Boolean() {True, True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then

            txtKlpBarang.Text = sValues(2) ' KLP
            txtKodeBarang.Text = sValues(3) ' KODE
            txtNamaBarang.Text = sValues(0) 'NAMA
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the lower part number; F1 fills the same three fields as the button.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang",
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"},
                      False,
                      New String() {"NAMA"},
                      New Integer() {230, 150, 100, 120},
                      New Boolean() {True, True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then

                txtKlpBarang.Text = sValues(2) ' KLP
                txtKodeBarang.Text = sValues(3) ' KODE
                txtNamaBarang.Text = sValues(0) 'NAMA
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is PN, the first selected column; a picked value has no %, so it gives an exact
    ''' or range match.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"},
                      False,
                      New String() {"PN"},
                      New Integer() {200, 100, 120},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the upper part number; F1 repeats the PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"},
                      False,
                      New String() {"PN"},
                      New Integer() {200, 100, 120},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper part number, picked from the same list; it only counts when the lower value has no %.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN",
                      "SELECT PN,KLP,KODE FROM MBARANG",
                      "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"},
                      False,
                      New String() {"PN"},
                      New Integer() {200, 100, 120},
                      New Boolean() {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master,
                      "",
                      "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
End Class
