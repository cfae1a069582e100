' Builds and prints a general journal report. The user picks a date range and can also give a
' voucher range and an account. Clicking the print button deletes this user's earlier rows in
' LJURNALUMUM and copies the matching journal lines into it. It then opens the LJurnalUmum report
' layout, filtered on the same user ID. The account and voucher fields open lookup prompts. When
' ShowPrompt returns True, the chosen row's columns are in sValues, and the handlers copy one of
' them back into the text box.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Public Class frmLapJurnalUmum

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, for example O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an
    ''' empty string, so callers can pass unset values without a null check.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Gives both toolbar buttons images from the main form's image list, then sets the default
    ''' range from the first day of the current month to the current moment.
    ''' </summary>
    Private Sub frmLapJurnalUmum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        With dtTgl_d
            ' DateSerial with day 1 gives the start of the month, so on the 17th of any month the
            ' range starts on the 1st of that month.
            .DateTime = DateSerial(Now.Year, Now.Month, 1)
        End With

        With dtTgl_s
            .DateTime = Now()
        End With
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as the close button.
    ''' </summary>
    Private Sub frmLapJurnalUmum_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the account lookup. KET is indented by three spaces per level above 1, so a level 6
    ''' account gets fifteen spaces and the list reads as a tree. A level outside 1 to 6 matches no
    ''' CASE branch and shows NULL. KODE is the second selected column, so it arrives in sValues(1).
    ''' The code is copied only if CekAccountJurnal accepts it.
    ''' </summary>
    Private Sub txtACCBiaya_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtACC.ButtonClick
        If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", _
                                     "MPERKIRAAN", _
                                     New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                                     New String() {"KODE"}, _
                                     New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                                     New Boolean() {True, True, True, True, True, True, True}, _
                                     enumMaster.BUKAN_MASTER, _
                                     ModuleProject.eJTrans.Master, "", "") = True) Then
            If CekAccountJurnal(sValues(1)) = True Then
                txtACC.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit of the account code. It looks up the account's KET in MPERKIRAAN and
    ''' shows it beside the code, so picking from the prompt also fills the name.
    ''' </summary>
    Private Sub txtAccount1_EditValueChanged(sender As Object, e As EventArgs) Handles txtACC.EditValueChanged
        txtNamaACC.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC.Text) & "'", "KET", "")
    End Sub

    ''' <summary>
    ''' Enter on the account field opens the same lookup as the button when the field is empty or
    ''' the code is not in MPERKIRAAN. Otherwise focus moves on to the start date.
    ''' </summary>
    Private Sub txtACCBiaya_KeyDown(sender As Object, e As KeyEventArgs) Handles txtACC.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Or does not short-circuit, so the existence query still runs when the field is
            ' empty. An empty field opens the prompt either way.
            If txtACC.Text = "" Or bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC.Text) & "'") = False Then
                If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", _
                                     "MPERKIRAAN", _
                                     New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                                     New String() {"KODE"}, _
                                     New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                                     New Boolean() {True, True, True, True, True, True, True}, _
                                     enumMaster.BUKAN_MASTER, _
                                     ModuleProject.eJTrans.Master, "", "") = True) Then
                    If CekAccountJurnal(sValues(1)) = True Then
                        txtACC.Text = sValues(1)
                    End If
                End If
            Else
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " & _
                          "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " & _
                          "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " & _
                          "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " & _
                          "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " & _
                          "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL," & _
                          "CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE," & _
                          "CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN," & _
                          "CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL," & _
                          "CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN " & _
                          "FROM MPERKIRAAN ", _
                                     "MPERKIRAAN", _
                                     New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, _
                                     New String() {"KODE"}, _
                                     New Integer() {390, 100, 40, 70, 70, 80, 90}, _
                                     New Boolean() {True, True, True, True, True, True, True}, _
                                     enumMaster.BUKAN_MASTER, _
                                     ModuleProject.eJTrans.Master, "", "") = True) Then
                If CekAccountJurnal(sValues(1)) = True Then
                    txtACC.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists journal vouchers for the start-voucher field. Headers are LEFT JOINed to their lines,
    ''' so a voucher with no lines still appears, and IFNULL shows its DEBET and KREDIT totals as 0.
    ''' When bAdaToko is set, only rows whose CABANG equals sToko are listed. BUKTI is the first
    ''' column, so sValues(0) holds the voucher number.
    ''' </summary>
    Private Sub txtKode_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKode_d.ButtonClick
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.DEBET),0) AS DEBET," & _
                "IFNULL(SUM(B.KREDIT),0) AS KREDIT,A.ICETAK "
        sSQL = sSQL & "FROM TJURNALUMUMA A LEFT JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & IIf(bAdaToko = False, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
        sSQL += "GROUP BY A.VOUCHER,A.REF,A.TGL,A.ICETAK "

        If (ShowPrompt("Prompt Jurnal Umum", sSQL, "TJURNALUMUMA", _
                                        New String() {"Voucher", "Ref", "Tanggal", "Debet", "Kredit", "Cetak"}, True, _
                                        New String() {"BUKTI DESC"}, _
                                        New Integer() {150, 100, 100, 150, 150, 60}, _
                                        New Boolean() {True, True, True, True, True, True}, _
                                        enumMaster.BUKAN_MASTER, _
                                        ModuleProject.eJTrans.Master, "", "") = True) Then txtKode_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' F1 gives the same voucher lookup as the button.
    ''' </summary>
    Private Sub txtKode_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_d.KeyDown
        If (e.KeyCode = Keys.F1) Then
            sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.DEBET),0) AS DEBET," & _
                    "IFNULL(SUM(B.KREDIT),0) AS KREDIT,A.ICETAK "
            sSQL = sSQL & "FROM TJURNALUMUMA A LEFT JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & IIf(bAdaToko = False, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
            sSQL += "GROUP BY A.VOUCHER,A.REF,A.TGL,A.ICETAK "

            If (ShowPrompt("Prompt Jurnal Umum", sSQL, "TJURNALUMUMA", _
                                        New String() {"Voucher", "Ref", "Tanggal", "Debet", "Kredit", "Cetak"}, True, _
                                        New String() {"BUKTI DESC"}, _
                                        New Integer() {150, 100, 100, 150, 150, 60}, _
                                        New Boolean() {True, True, True, True, True, True}, _
                                        enumMaster.BUKAN_MASTER, _
                                        ModuleProject.eJTrans.Master, "", "") = True) Then txtKode_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Same voucher lookup as for the start field, but it fills the end-voucher field.
    ''' </summary>
    Private Sub txtKode_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtKode_s.ButtonClick
        sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.DEBET),0) AS DEBET," & _
                "IFNULL(SUM(B.KREDIT),0) AS KREDIT,A.ICETAK "
        sSQL = sSQL & "FROM TJURNALUMUMA A LEFT JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & IIf(bAdaToko = False, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
        sSQL += "GROUP BY A.VOUCHER,A.REF,A.TGL,A.ICETAK "

        If (ShowPrompt("Prompt Jurnal Umum", sSQL, "TJURNALUMUMA", _
                                        New String() {"Voucher", "Ref", "Tanggal", "Debet", "Kredit", "Cetak"}, True, _
                                        New String() {"BUKTI DESC"}, _
                                        New Integer() {150, 100, 100, 150, 150, 60}, _
                                        New Boolean() {True, True, True, True, True, True}, _
                                        enumMaster.BUKAN_MASTER, _
                                        ModuleProject.eJTrans.Master, "", "") = True) Then txtKode_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' F1 on the end-voucher field opens the same lookup.
    ''' </summary>
    Private Sub txtKode_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_s.KeyDown
        If (e.KeyCode = Keys.F1) Then
            sSQL = "SELECT A.VOUCHER AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.DEBET),0) AS DEBET," & _
                    "IFNULL(SUM(B.KREDIT),0) AS KREDIT,A.ICETAK "
            sSQL = sSQL & "FROM TJURNALUMUMA A LEFT JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER " & IIf(bAdaToko = False, "", "WHERE CABANG='" & SqlText(sToko) & "' ")
            sSQL += "GROUP BY A.VOUCHER,A.REF,A.TGL,A.ICETAK "

            If (ShowPrompt("Prompt Jurnal Umum", sSQL, "TJURNALUMUMA", _
                                        New String() {"Voucher", "Ref", "Tanggal", "Debet", "Kredit", "Cetak"}, True, _
                                        New String() {"BUKTI DESC"}, _
                                        New Integer() {150, 100, 100, 150, 150, 60}, _
                                        New Boolean() {True, True, True, True, True, True}, _
                                        enumMaster.BUKAN_MASTER, _
                                        ModuleProject.eJTrans.Master, "", "") = True) Then txtKode_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Activated fires each time the form becomes active again, so focus goes back to the start
    ''' voucher each time, not only on first display.
    ''' </summary>
    Private Sub frmLapJurnalUmum_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtKode_d.Focus()
    End Sub

    ''' <summary>
    ''' Stages the report data in LJURNALUMUM for this user, then opens the report filtered to that
    ''' user's rows.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()

        ' This is a filter expression in the report's own syntax, not SQL. The column name is
        ' bracketed and quotes are doubled. It must name the same UID that the INSERT writes, or
        ' the report shows nothing.
        Dim sCriteria As String = "[UID]='" & If(sUserName, "").Replace("'", "''") & "' "

        ' Deleting this user's earlier rows first keeps the staging table to the current run. Rows
        ' staged by other users are left alone, so two users can print at once.
        ExecuteSQL("DELETE FROM LJURNALUMUM WHERE UID='" & SqlText(sUserName) & "'")
        ' The inner joins keep only vouchers that have lines and lines whose account exists in
        ' MPERKIRAAN. Each staged line carries its voucher header fields and the account name, so
        ' the report needs no further joins.
        sSQL = "INSERT INTO LJURNALUMUM(UID,VOUCHER,REF,TGL,USER_NAME,ICETAK,RECNUM,PERKIRAAN,NPERKIRAAN,SUB_PERKIRAAN,KET2,DC,DEBET,KREDIT)" & vbCrLf
        sSQL += "SELECT '" & SqlText(sUserName) & "',A.VOUCHER,A.REF,A.TGL,A.USER_NAME,A.ICETAK,B.RECNUM,B.PERKIRAAN,C.KET AS NPERKIRAAN,B.SUB_PERKIRAAN," & _
              "B.KET2,B.DC,B.DEBET,B.KREDIT" & vbCrLf
        sSQL += "FROM TJURNALUMUMA A" & vbCrLf
        sSQL += "INNER JOIN TJURNALUMUMB B ON A.VOUCHER=B.VOUCHER" & vbCrLf
        sSQL += "INNER JOIN MPERKIRAAN C ON B.PERKIRAAN=C.KODE" & vbCrLf
        ' DATE() drops the time part of TGL, so both end days count in full. With the default
        ' range, an entry made late today is still included even though dtTgl_s holds the moment
        ' the form was loaded.
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' Voucher filter cases: start only gives an exact match, start and end give a BETWEEN
        ' comparison of the voucher strings, and end only adds no voucher filter. For example,
        ' start JU001 with an empty end selects just JU001. The date range applies in every case.
        If txtKode_d.Text <> "" And txtKode_s.Text = "" Then
            sSQL += "AND A.VOUCHER='" & SqlText(txtKode_d.Text) & "' " & vbCrLf
        ElseIf txtKode_d.Text <> "" And txtKode_s.Text <> "" Then
            sSQL += "AND A.VOUCHER BETWEEN '" & SqlText(txtKode_d.Text) & "' AND '" & SqlText(txtKode_s.Text) & "' " & vbCrLf
        End If
        ' An empty account field leaves all accounts in.
        If txtACC.Text <> "" Then
            sSQL += "AND B.PERKIRAAN='" & SqlText(txtACC.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)

        ' The field names and values pair by position. NamaPerusahaan gets the company name from
        ' MSYSTEM, and RangeTgl gets the two dates as dd/MM/yyyy - dd/MM/yyyy.
        Dim sFormulaFields() As String = New String() {"NamaPerusahaan", "RangeTgl"}
        Dim sFormulaValues() As String = New String() { _
            GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " - " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")}
        ' The layout file is loaded from the Report folder under the application's startup path.
        ' sCriteria limits it to the rows staged above for this user.
        ShowReportRibbon(Application.StartupPath & "\Report\LJurnalUmum.repx", _
                         sCriteria, _
                         sFormulaFields, sFormulaValues, "Print Laporan Jurnal UMUM", False, True, "", "", Nothing, Nothing, _
                         ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

End Class
