' Builds an aged accounts-payable report as of a chosen date, grouping each supplier document's
' unpaid amount into five age buckets of a user-chosen day interval. createTempTable empties the
' LUMURHUTANG table, runs one aggregate query over purchases, opening balances, returns, refunds
' and, in some versions, service-note deductions, then inserts the result back into LUMURHUTANG
' row by row. The print button runs that step first and then opens the report with bucket labels
' derived from the same interval, so the two must use the same txtInterval value. The remaining
' handlers move focus between fields and fill the supplier and branch codes through lookup
' prompts.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmLapUmurHutang

    ''' <summary>
    ''' Refills LUMURHUTANG for the current filters; it reads dtTgl, txtInterval, txtSupp and
    ''' txtToko, and uses an sSQL variable that is not declared in this method.
    ''' </summary>
    Private Sub createTempTable()
        Try

            ' Clearing first means each run shows only the current query's rows, never leftovers
            ' from an earlier run.
            ExecuteSQL("DELETE FROM LUMURHUTANG")

            ' Each row's outstanding amount NILAI-BAYAR goes into exactly one of SATU..LIMA by
            ' UMUR, the days from due date to report date; the other four columns get 0.
            sSQL = "SELECT MSUPPLIER.NAMA,T1.*," & vbCrLf
            sSQL += "CASE WHEN T1.UMUR<=0 THEN T1.NILAI-T1.BAYAR ELSE 0 END AS SATU," & vbCrLf
            ' With an interval of 30, UMUR 45 fails DUA (45>30), matches TIGA (30<45<=60) and
            ' lands there; UMUR 100 falls past 90 into LIMA.
            sSQL += "CASE WHEN (T1.UMUR>0 AND T1.UMUR<=" & txtInterval.Value & "*1) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS DUA," & vbCrLf
            sSQL += "CASE WHEN (T1.UMUR>" & txtInterval.Value & "*1 AND T1.UMUR<=" & txtInterval.Value & "*2) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS TIGA," & vbCrLf
            sSQL += "CASE WHEN (T1.UMUR>" & txtInterval.Value & "*2 AND T1.UMUR<=" & txtInterval.Value & "*3) THEN T1.NILAI-T1.BAYAR ELSE 0 END AS EMPAT, " & vbCrLf
            sSQL += "CASE WHEN T1.UMUR>" & txtInterval.Value & "*3 THEN T1.NILAI-T1.BAYAR ELSE 0 END AS LIMA " & vbCrLf
            sSQL += "FROM(" & vbCrLf

            ' Purchase invoices: the total is summed over line items, while payments and discounts
            ' are pre-summed per invoice in a subquery, so the join to many line rows does not
            ' multiply the paid amount.
            sSQL += "SELECT A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "',A.JTGL) AS UMUR,SUM(B.TOTAL) AS NILAI,IFNULL(C.BAYAR,0)+IFNULL(C.DISC,0) AS BAYAR FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN (SELECT NO_FAKTUR,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPEMBAYARANB GROUP BY NO_FAKTUR) C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,C.BAYAR,C.DISC" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Opening payable balances use SALDO as the value, and payments are matched on both
            ' invoice number and supplier.
            sSQL += "SELECT A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "',A.JTGL) AS UMUR,A.SALDO AS NILAI,IFNULL(C.BAYAR,0)+IFNULL(C.DISC,0) AS BAYAR FROM THUTANGDAGANGAWAL A LEFT JOIN (SELECT NO_FAKTUR,SUPP,SUM(BAYAR) AS BAYAR,SUM(DISC) AS DISC FROM TPEMBAYARANB GROUP BY NO_FAKTUR,SUPP) C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,A.SALDO,C.BAYAR,C.DISC" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase returns take their value from line totals and their settled amount from the
            ' debit-note DK column.
            sSQL += "SELECT A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,DATEDIFF('" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "',A.JTGL) AS UMUR,SUM(B.TOTAL) AS NILAI,IFNULL(C.DK,0) AS BAYAR FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR LEFT JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.JTGL,C.DK" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refunds have no separate due date, so the transaction date TGL is used both as JTGL
            ' and for the age.
            sSQL += "SELECT A.CABANG,A.SUPP,A.NO_NOTA,A.TGL,A.TGL AS JTGL,DATEDIFF('" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "',A.TGL) AS UMUR,SUM(B.HARGA_LAMA-B.HARGA) AS NILAI,IFNULL(C.DK,0) AS BAYAR FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA LEFT JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.SUPP,A.NO_NOTA,A.TGL,C.DK" & vbCrLf
            ' Only these two versions add service-note deductions, which enter with value and
            ' settled amount both negated so they reduce the supplier's totals.
            Select Case sVersi
                Case eVersi.Vcl, eVersi.Foodstuff
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,A.TGL AS JTGL,DATEDIFF('" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "',A.TGL) AS UMUR,SUM(A.NILAI_PR*-1) AS NILAI,IFNULL(C.DK*-1,0) AS BAYAR FROM TPOTONGNOTASERVICE2 A LEFT JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR " & vbCrLf
                    sSQL += "GROUP BY A.CABANG,A.SUPP,A.NO_FAKTUR,A.TGL,C.DK" & vbCrLf
            End Select
            sSQL += ") T1 INNER JOIN MSUPPLIER ON T1.SUPP=MSUPPLIER.KODE " & vbCrLf
            ' Only documents due on or before the report date are kept, so UMUR is never negative
            ' here and SATU only receives documents due exactly on that date.
            sSQL += "WHERE DATE(T1.JTGL)<='" & Format(dtTgl.DateTime(), "yyyy/MM/dd") & "' " & vbCrLf
            ' Supplier and branch filters apply only when filled in; the branch filter
            ' additionally needs bAdaToko.
            If txtSupp.Text <> "" Then sSQL += "AND T1.SUPP='" & MySqlHelper.EscapeString(txtSupp.Text) & "'" & vbCrLf
            If bAdaToko And txtToko.Text <> "" Then sSQL += "AND T1.CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "' " & vbCrLf

            Dim MyDataSet As New DataSet()
            Dim hitung As Double = 0

            MyDataSet = GetDataSet("LUMURHUTANG", sSQL)

            With frmProgress
                .PB.Text = 0
                .PB.Properties.Step = 1
                .PB.Properties.PercentView = True
                .PB.Properties.Minimum = 0
                .Show()
            End With

            ' The progress bar's maximum is the row count and each insert advances it by one step.
            If MyDataSet.Tables("LUMURHUTANG").Rows.Count > 0 Then
                frmProgress.PB.Properties.Maximum = MyDataSet.Tables("LUMURHUTANG").Rows.Count
                For i As Integer = 0 To MyDataSet.Tables("LUMURHUTANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                    ' Each result row becomes one INSERT; only the name, document number, due date
                    ' and the five bucket amounts are kept.
                    sSQL = "INSERT INTO LUMURHUTANG(NAMA,FAKTUR,JTGL,SATU,DUA,TIGA,EMPAT,LIMA) VALUES ("
                    sSQL += "'" & MySqlHelper.EscapeString(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("NAMA").ToString) & "',"
                    sSQL += "'" & MySqlHelper.EscapeString(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    sSQL += "'" & Format(CDate(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("JTGL").ToString), "yyyy/MM/dd") & "',"
                    ' Invariant culture keeps the decimal separator a dot, as SQL numeric literals
                    ' need, regardless of the Windows locale.
                    sSQL += CDbl(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("SATU")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += CDbl(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("DUA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += CDbl(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("TIGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += CDbl(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("EMPAT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL += CDbl(MyDataSet.Tables("LUMURHUTANG").Rows(i).Item("LIMA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    ExecuteSQL(sSQL)
                Next
            End If

            frmProgress.Close()
        Catch ex As Exception
            ' Any failure closes the progress window and shows the message; rows already inserted
            ' remain until the next run's DELETE.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sSQL As String = ""

        ' The report is opened only after LUMURHUTANG has been refilled for the current filters.
        createTempTable()

        Dim UserParameter() As String = {"RangeTgl", "SATU", "DUA", "TIGA", "EMPAT", "LIMA", "NamaPerusahaan"}
        ' Labels follow the same bucket limits as the query: with an interval of 30 they read "1 -
        ' 30 hari", "31 - 60 hari", "61 - 90 hari" and " > 90 hari", while SATU shows the report
        ' date.
        Dim UserFieldValue() As String = {dtTgl.Text, dtTgl.Text, "1 - " & txtInterval.Value & " hari", txtInterval.Value + 1 & " - " & txtInterval.Value * 2 & " hari", txtInterval.Value * 2 + 1 & " - " & txtInterval.Value * 3 & " hari", " > " & txtInterval.Value * 3 & " hari", GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' An empty query string is passed; the checkbox value is handed on as a report flag.
        ShowReportRibbon(Application.StartupPath & "\Report\LUmurHutang.repx", sSQL, UserParameter, UserFieldValue, "Print Laporan Umur Hutang", False, IIf(chkNoFaktur.Checked = True, True, False), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapUmurHutang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapUmurHutang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The report date defaults to the last day of the current month, from DaysInMonth.
        dtTgl.DateTime = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))

        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        ' Branch controls appear only when bAdaToko is set, matching the branch filter in
        ' createTempTable.
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtSupp.Focus()
    End Sub

    Private Sub frmLapUmurHutang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' The prompt lists NAMA, KODE, AL1, and index 1 of the selection is stored, so the field
        ' holds the supplier code that the query filters on.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
    End Sub

    Private Sub txtSupp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub dtTgl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then txtInterval.Focus()
    End Sub

    Private Sub txtInterval_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInterval.KeyDown
        ' Enter skips the hidden branch field when branches are not used.
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch opens the lookup; with a branch already filled it runs the
            ' report directly.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' The name label follows the typed code; a code that matches no supplier shows the
        ' lookup's default value instead.
        txtNamaSupplier.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
