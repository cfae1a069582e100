' Builds a purchase-return recap report. On the print button it drops the previous contents of the
' LREKAPRETURBELI table, refills it through one INSERT…SELECT over return headers, return lines,
' suppliers and items, then opens the report layout over that table. The SELECT is assembled step
' by step: four sort expressions chosen from checkbox groups, then WHERE clauses driven by the
' supplier, invoice, date, item, part-number, warehouse, reference and store fields. Load sets the
' default date range and whether the store fields are shown.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmLapRekapReturBeli
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs the whole refresh-and-show sequence; the report reads LREKAPRETURBELI, so the delete
    ''' and insert must finish before ShowReportRibbon is called.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        Dim s1 As String
        Dim s2 As String
        Dim s3 As String
        Dim s4 As String

        ' A sort level whose group has no checked box stays as the SQL literal '', so its SORT
        ' column holds an empty string for every row.
        s1 = "''" : s2 = "''" : s3 = "''" : s4 = "''"

        ' Each group of seven checkboxes is an ElseIf chain, so only the first checked box in a
        ' group counts. The options are supplier name, supplier group name, invoice number, date
        ' as yyyy/mm/dd text, item name, item group code joined to its name, and warehouse name.
        If CheckEdit0.Checked = True Then
            s1 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit1.Checked = True Then
            s1 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit2.Checked = True Then
            s1 = "A.NO_FAKTUR"
        ElseIf CheckEdit3.Checked = True Then
            s1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit4.Checked = True Then
            s1 = "B.NAMA"
        ElseIf CheckEdit5.Checked = True Then
            s1 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit6.Checked = True Then
            s1 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit7.Checked = True Then
            s2 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit8.Checked = True Then
            s2 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit9.Checked = True Then
            s2 = "A.NO_FAKTUR"
        ElseIf CheckEdit10.Checked = True Then
            s2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit11.Checked = True Then
            s2 = "B.NAMA"
        ElseIf CheckEdit12.Checked = True Then
            s2 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit13.Checked = True Then
            s2 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit14.Checked = True Then
            s3 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit15.Checked = True Then
            s3 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit16.Checked = True Then
            s3 = "A.NO_FAKTUR"
        ElseIf CheckEdit17.Checked = True Then
            s3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit18.Checked = True Then
            s3 = "B.NAMA"
        ElseIf CheckEdit19.Checked = True Then
            s3 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit20.Checked = True Then
            s3 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If

        If CheckEdit21.Checked = True Then
            s4 = "MSUPPLIER.NAMA"
        ElseIf CheckEdit22.Checked = True Then
            s4 = "(SELECT NAMA FROM MKLPSUPPLIER WHERE KODE=MSUPPLIER.KLP)"
        ElseIf CheckEdit23.Checked = True Then
            s4 = "A.NO_FAKTUR"
        ElseIf CheckEdit24.Checked = True Then
            s4 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        ElseIf CheckEdit25.Checked = True Then
            s4 = "B.NAMA"
        ElseIf CheckEdit26.Checked = True Then
            s4 = "CONCAT(B.KLP, ' - ', (SELECT NAMA FROM MKLPBARANG WHERE KODE=B.KLP))"
        ElseIf CheckEdit27.Checked = True Then
            s4 = "(SELECT NAMA FROM MGUDANG WHERE KODE=B.GD)"
        End If


        ' Clears earlier results so the report holds only rows from this run.
        ExecuteSQL("DELETE FROM LREKAPRETURBELI")

        sSQL = "INSERT INTO LREKAPRETURBELI(SORT1,SORT2,SORT3,SORT4,QTY,SATUAN,GROSS,PPN,LAIN2,NETTO)" & vbCrLf
        ' The outer select writes an empty SATUAN even though the inner select reads B.SATUAN.
        sSQL &= "SELECT T1.SORT1,T1.SORT2,T1.SORT3,T1.SORT4,T1.QTY AS QTY,'' AS SATUAN,T1.GROSS AS GROSS,T1.HPPN AS PPN,T1.LAIN2 AS LAIN2,T1.NETTO FROM(" & vbCrLf
        ' NETTO is line total plus tax plus other charges, with missing values treated as 0; for
        ' example TOTAL 100, HPPN 10, HLAIN2 null gives NETTO 110.
        sSQL &= "SELECT A.NO_FAKTUR,B.NAMA," & s1 & " AS SORT1," & s2 & " AS SORT2," & s3 & " AS SORT3," & s4 & " AS SORT4,B.QTY,B.SATUAN,B.TOTAL AS GROSS,IFNULL(B.HPPN,0) AS HPPN,IFNULL(B.HLAIN2,0) AS LAIN2,B.TOTAL+IFNULL(B.HPPN,0)+IFNULL(B.HLAIN2,0) AS NETTO FROM TRETURBELIA A" & vbCrLf
        sSQL &= "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        sSQL &= "INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL &= "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf

        ' With the upper supplier field empty, the range runs from the lower value up to 'ZZZ', so
        ' codes that sort after 'ZZZ' fall outside it.
        If txtSupp_s.Text = "" Then
            sSQL &= "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL &= "WHERE (A.SUPP BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "') " & vbCrLf
        End If
        If txtFaktur_s.Text = "" Then
            sSQL &= "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ') " & vbCrLf
        Else
            sSQL &= "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        ' DATE() drops the time from A.TGL, so the whole of the end day is included.
        sSQL &= "AND (DATE(A.TGL) BETWEEN '" & Format((dtTgl_d.DateTime), "yyyy/MM/dd") & "' AND '" & Format((dtTgl_s.DateTime), "yyyy/MM/dd 23:59:59") & "') " & vbCrLf


        ' An item code filters on both group and code, and the group-prefix branch below is then
        ' skipped.
        If txtKodeBarang.Text <> "" Then
            sSQL &= " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                Dim sInisialK As String
                Dim dsKlp As New DataSet

                ' With only an item group given, the group's INISIAL is looked up, and every group
                ' whose INISIAL starts with it is included. For example, INISIAL "A" also brings
                ' in groups with INISIAL "AB".
                sInisialK = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisialK) & "%'")
                ' If no group matches, no item-group filter is added.
                If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL &= " AND B.KLP IN ( "
                    For i = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL &= "'" & SqlText(dsKlp.Tables("MKLPBARANG").Rows(i)("KODE").ToString()) & "'"
                        ' A comma goes after every code except the last, giving IN ('x','y').
                        If i <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL &= ","
                    Next
                    sSQL &= ")" & vbCrLf
                End If
            End If
        End If

        ' A lower part number on its own matches exactly, or uses LIKE when it contains %.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") = True Then
                sSQL &= "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN='" & SqlText(txtPN_d.Text) & "' "
            End If

        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then 'Tidak menggunakan part number

        Else
            If txtPN_d.Text.Contains("%") = True Then
                sSQL &= "AND MBARANG.PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sSQL &= "AND MBARANG.PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then sSQL &= "AND B.GD='" & SqlText(txtGD.Text) & "' " & vbCrLf

        ' The reference range applies only when its lower bound is filled; the lower bound alone
        ' gives an exact match.
        If txtRef.Text <> "" Then sSQL &= " AND A.REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' " & vbCrLf

        ' The store filter is applied only when bAdaToko is True, the same condition Load uses to
        ' show the store fields.
        If bAdaToko = True Then
            If txtToko.Text <> "" Then sSQL &= "AND A.CABANG='" & SqlText(txtToko.Text) & "' " & vbCrLf
        End If

        sSQL &= ") T1" & vbCrLf
        ExecuteSQL(sSQL)

        ' When bHideHPP is False, every amount column is set to 0 after the insert, so only
        ' quantities and sort values stay.
        If Not bHideHPP Then ExecuteSQL("UPDATE LREKAPRETURBELI SET GROSS=0,PPN=0,LAIN2=0,NETTO=0")

        frmProgress.Close()

        ' The report gets the date range as "dd/MM/yyyy - dd/MM/yyyy" and the company name read
        ' from MSYSTEM; sCriteria is still empty here.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapReturPembelian.repx", sCriteria, _
                         {"RangeTgl", "NamaPerusahaan"}, {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Rekap Retur Pembelian", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub


    Private Sub frmLapRekapReturBeli_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapRekapReturBeli_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to the first day of the current month through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The store controls are hidden first and shown again only when bAdaToko is True.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapRekapReturBeli_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
