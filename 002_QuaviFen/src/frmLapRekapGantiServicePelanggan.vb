' Builds a recap report over the TGANTIRETUR2A headers and TGANTIRETUR2B lines. The print button
' turns four groups of check boxes into up to four sort expressions. It then empties and refills
' the LREKAPJUAL work table with one INSERT ... SELECT, filtered by the form's fields, and opens
' the report layout that reads from it. Lookup buttons and F1 open ShowPrompt pickers whose chosen
' row arrives in sValues. Enter moves focus through the inputs in a fixed chain that starts at the
' first customer box.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmLapRekapGantiServicePelanggan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles each backslash and each single quote so typed text can sit inside the quoted SQL
    ''' literals built below; for example AB'C\D becomes AB''C\\D.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sSQLPilihan As String = ""

        Dim Baris1, Baris2, Baris3, Baris4 As String

        ' Each variable holds the SQL expression for one sort level. The default is the literal ''
        ' so that an unselected level yields a blank SORT column and the SELECT still parses.
        Baris1 = "''" : Baris2 = "''" : Baris3 = "''" : Baris4 = "''"


        ' Only the first checked box in each chain counts, so if two are checked the earlier
        ' branch wins. Boxes 0 to 8 feed SORT1, 9 to 17 SORT2, 18 to 26 SORT3 and 27 to 35 SORT4,
        ' and each group offers the same nine expressions in the same order.
        If CheckEdit0.Checked = True Then
            Baris1 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            ' A correlated subquery turns the customer's group code into that group's name for
            ' each row.
            Baris1 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            Baris1 = "MSALESMAN.NAMA"
        ElseIf CheckEdit3.Checked = True Then
            Baris1 = "A.NO_FAKTUR"
        ElseIf CheckEdit4.Checked = True Then
            Baris1 = "A.REF"
        ElseIf CheckEdit5.Checked = True Then
            ' This level holds text, not a date, written year first so that it sorts in date
            ' order.
            Baris1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit6.Checked = True Then
            Baris1 = "B.NAMA_RETUR"
        ElseIf CheckEdit7.Checked = True Then
            ' Produces the item group code followed by ' - ' and the group name, so code 01 with
            ' name X sorts and prints as '01 - X'.
            Baris1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit8.Checked = True Then
            ' Looks up the warehouse name for the line's GD code.
            Baris1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit9.Checked = True Then
            Baris2 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit10.Checked = True Then
            Baris2 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit11.Checked = True Then
            Baris2 = "MSALESMAN.NAMA"
        ElseIf CheckEdit12.Checked = True Then
            Baris2 = "A.NO_FAKTUR"
        ElseIf CheckEdit13.Checked = True Then
            Baris2 = "A.REF"
        ElseIf CheckEdit14.Checked = True Then
            Baris2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit15.Checked = True Then
            Baris2 = "B.NAMA_RETUR"
        ElseIf CheckEdit16.Checked = True Then
            Baris2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit17.Checked = True Then
            Baris2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit18.Checked = True Then
            Baris3 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit19.Checked = True Then
            Baris3 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit20.Checked = True Then
            Baris3 = "MSALESMAN.NAMA"
        ElseIf CheckEdit21.Checked = True Then
            Baris3 = "A.NO_FAKTUR"
        ElseIf CheckEdit22.Checked = True Then
            Baris3 = "A.REF"
        ElseIf CheckEdit23.Checked = True Then
            Baris3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit24.Checked = True Then
            Baris3 = "B.NAMA_RETUR"
        ElseIf CheckEdit25.Checked = True Then
            Baris3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit26.Checked = True Then
            Baris3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit27.Checked = True Then
            Baris4 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit28.Checked = True Then
            Baris4 = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=MPELANGGAN.KLP)"
        ElseIf CheckEdit29.Checked = True Then
            Baris4 = "MSALESMAN.NAMA"
        ElseIf CheckEdit30.Checked = True Then
            Baris4 = "A.NO_FAKTUR"
        ElseIf CheckEdit31.Checked = True Then
            Baris4 = "A.REF"
        ElseIf CheckEdit32.Checked = True Then
            Baris4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit33.Checked = True Then
            Baris4 = "B.NAMA_RETUR"
        ElseIf CheckEdit34.Checked = True Then
            Baris4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit35.Checked = True Then
            Baris4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If


        'INISIALISASI TABEL TEMP NYA DULU
        ' Insert into table temporary
        ExecuteSQL("DELETE FROM LREKAPJUAL")
        ' This must run after the DELETE above; otherwise rows from earlier runs would be added
        ' into this report. The inner SELECT gives one row per invoice line. QTY is fixed at 1,
        ' GROSS and NETTO both take B.TOTAL, and DISC, PPN, ONGKOS and LAIN2 are fixed at 0, so
        ' the report's money columns only add up line totals.
        sSQL = "INSERT INTO LREKAPJUAL(SORT1,SORT2,SORT3,QTY,SATUAN,GROSS,DISC,PPN,ONGKOS,LAIN2,NETTO,SORT4)" & vbCrLf
        sSQL = sSQL & "SELECT T1.SORT1,T1.SORT2,T1.SORT3,SUM(T1.QTY) AS QTY,'' AS SATUAN,SUM(T1.GROSS) AS GROSS,T1.DISC_BAPAK AS DISC_BAPAK,T1.HPPN AS HPPN,T1.ONGKOS AS ONGKOS,T1.LAIN2 AS LAIN2,SUM(T1.NETTO) AS NETTO,T1.SORT4 FROM(" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,B.NAMA," & Baris1 & " AS SORT1," & Baris2 & " AS SORT2," & Baris3 & " AS SORT3,1 AS QTY,'' AS SATUAN,B.TOTAL AS GROSS,0 AS DISC_BAPAK,0 AS HPPN,0 AS ONGKOS,0 AS LAIN2,B.TOTAL AS NETTO," & Baris4 & " AS SORT4 FROM TGANTIRETUR2A A" & vbCrLf
        ' Inner joins drop any line whose customer or salesman has no master row. Lines whose item
        ' has no MBARANG row matching on both KLP and KODE are dropped as well.
        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN TGANTIRETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        ' With the "to" customer field empty, the range runs up to 'ZZZ' instead of to an empty upper
        ' bound.
        If txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "WHERE (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            ' BETWEEN includes both ends, so choosing the same code in both boxes selects just
            ' that customer.
            sSQL = sSQL & "WHERE (A.PELANGGAN BETWEEN '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        If txtSalesman.Text <> "" Then
            sSQL = sSQL & "AND A.SALESMAN='" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
        End If
        ' There are three cases. With only the first box filled, for example F001, the filter is
        ' equality. With both boxes empty, no invoice filter is added. Otherwise the filter is a
        ' BETWEEN over both boxes, so an empty first box with F010 in the second gives BETWEEN ''
        ' AND 'F010'.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' The date filter is always added. DATE() strips the time, so both ends count as whole
        ' days and an invoice late on the last day is still included.
        sSQL = sSQL & "AND (DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf

        If txtKodeBarang.Text <> "" Then
            ' A chosen item code filters on both the group box and the code box. The item picker
            ' fills both, but a hand-edited group box must still match the item's KLP.
            sSQL = sSQL + " AND B.KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If Not txtKlpBarang.Text = "" Then
                ' With only a group given, the code widens it to every group whose INISIAL starts
                ' with the chosen group's INISIAL. For example, INISIAL A pulls in groups with
                ' INISIAL A, AB and so on, each added by its KODE.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsKlp As New DataSet
                dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%'")
                ' If the lookup returns no groups, no group filter is added and all groups pass.
                If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL + " AND B.KLP IN ( "
                    For i = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL + "'" & dsKlp.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        ' A comma goes between entries but not after the last, so two groups 01
                        ' and 02 give IN ( '01','02').
                        If i <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL + ","
                        End If
                    Next
                    sSQL = sSQL + ")" & vbCrLf
                End If
            End If
        End If

        ' With only the first PN box filled, the filter is LIKE when the text contains %, so AB%
        ' matches PNs that start with AB; otherwise it is equality. When both boxes are filled, a
        ' % in the first box still turns the filter into LIKE on the first box alone, and the
        ' second box is ignored.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") = True Then
                sSQL = sSQL + "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL + "AND MBARANG.PN='" & SqlStr(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") = True Then
                sSQL = sSQL + "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' "
            Else
                sSQL = sSQL + "AND MBARANG.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' "
            End If
        End If

        ' An empty warehouse box means every warehouse passes.
        If txtGD.Text <> "" Then
            sSQL = sSQL & "AND B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        End If

        ' Kondisi utk db yang menggunakan toko
        If bAdaToko = True Then
            ' The branch filter only applies when bAdaToko is set, which is also the only case in
            ' which Load shows the branch fields.
            If txtToko.Text <> "" Then
                sSQL = sSQL & "AND A.CABANG='" & SqlStr(txtToko.Text) & "' " & vbCrLf
            End If
        End If
        ' Closes the derived table T1 that the outer SELECT groups.
        sSQL = sSQL & ") T1" & vbCrLf
        ' Grouping by NO_FAKTUR as well as the sort keys merges detail lines of one
        ' invoice that share all four sort values, summing QTY, GROSS and NETTO. For example, two lines of
        ' one invoice, each with TOTAL 50000 and the same keys, become a single row with QTY 2 and
        ' NETTO 100000. Other columns outside this list are taken from one of the merged rows.
        sSQL = sSQL + "GROUP BY T1.NO_FAKTUR,T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4" & vbCrLf
        ' The built SELECT is never shown directly. Its rows reach the report only through
        ' LREKAPJUAL.
        ExecuteSQL(sSQL)

        '' Tampilkan di layar report datanya masing2
        Dim sGroup() As String = New String() {"RangeTgl", "NamaPerusahaan"}
        ' sIsi is built in the same order as sGroup, so the first value is the date range and the
        ' second is the company name from MSYSTEM. The header shows dates as dd/MM/yyyy, while the
        ' query uses yyyy/MM/dd.
        Dim sIsi() As String = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' sSQLPilihan is still an empty string at this point. The layout file is loaded from the
        ' Report folder under the application's start-up path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapGantiServciePelanggan.repx",
                    sSQLPilihan, sGroup, sIsi,
                    "Print Rekap Ganti Service Pelanggan",
                    False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master,
                    "", False, 1D, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmLapRekapGantiServicePelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapGantiServicePelanggan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Both buttons take their icons from the main form's toolbar image list, at indexes 5 and
        ' 7.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first of the current month to now. For example, opening
        ' on the 15th gives the 1st to the 15th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch fields start hidden and are shown only when bAdaToko is set, which matches
        ' the branch filter in the print handler.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False

        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        ' Focus starts at the first customer box, the head of the Enter chain.
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapRekapGantiServicePelanggan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

 
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub


    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The picker's columns come back in SELECT order, so sValues(1) is the customer KODE, not
        ' the name.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                 False, New String() {"NAMA"},
                 New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the second customer box. F1 opens the same picker as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                     False, New String() {"NAMA"},
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper end of the customer range with the chosen KODE.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                 False, New String() {"NAMA"},
                 New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the chain to the salesman box.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"},
                     False, New String() {"NAMA"},
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is the salesman KODE, which the print handler matches exactly against A.SALESMAN.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"},
                     False, New String() {"NAMA"},
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"},
                     False, New String() {"NAMA"},
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' sValues(0) is NO_FAKTUR, the first column of the picker's query. bAdaToko is passed as
        ' the picker's fifth argument.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE ", "TGANTIRETUR2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                     New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE ", "TGANTIRETUR2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                     New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE ", "TGANTIRETUR2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                    IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                     New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the invoice boxes into the date range.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE ", "TGANTIRETUR2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                     IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                     New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' sValues(0) is the group KODE, which the print handler uses to look up that group's
        ' INISIAL.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                     False, New String() {"KODE"},
                     New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"},
                    False, New String() {"KODE"},
                    New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One pick fills the group, code and name boxes from sValues(2), (3) and (0), keeping
        ' group and code consistent for the item filter.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                    False, New String() {"NAMA"},
                    New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                    False, New String() {"NAMA"},
                    New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills only the first PN box. A hand-typed % in it switches the print filter to LIKE.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                  False, New String() {"PN"},
                  New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the second PN box, the last step of the chain.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"},
                     False, New String() {"PN"},
                     New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

End Class
