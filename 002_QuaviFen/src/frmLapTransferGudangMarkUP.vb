' Builds a per-user mark-up report on serial-numbered stock transfers by comparing each serial's
' transfer price with the price it last came in at. SimpleButton1_Click first checks warehouse
' access. It then clears the user's rows in LTRANS_GD_BELI and fills that table with an
' INSERT…SELECT built from the form's filters. Next it looks up, for each serial, an earlier
' transfer or else a purchase or serial swap, and writes the source and price back with MARK_UP.
' Last, it opens a .repx report filtered to the user's UID. The other handlers fill filter fields
' through ShowPrompt, which returns the chosen row in sValues, show names for typed codes, and
' move focus along on Enter, sharing the module-level sSQL, sUserName, sToko, bMultiCabang and
' bAdaToko.
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Math
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraReports.Parameters
Imports BELREVEX.CELLULAR

''' <summary>
''' Form holding the report filters; the result rows live in LTRANS_GD_BELI under the current UID,
''' so runs by different users do not disturb each other's data.
''' </summary>
Public Class frmLapTransferGudangMarkUP
    ''' <summary>
    ''' Runs the whole report in fixed order: access check, clear, bulk insert, per-serial
    ''' enrichment, report display; frmProgress2 stays open throughout and is closed on each early
    ''' exit and at the end.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' The access check bites only in single-branch mode, when MSYSTEM.MLOGIN_GD is "0" and the
        ' user is not ADMINISTRATOR in any letter case; it passes if MLOGIN_GD links the user to
        ' this warehouse or to GD='SG'. For example, a user linked only to G01 who types G02 is
        ' stopped here unless that user also has an SG row.
        If Not txtGD_dr.Text = "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD_dr.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_dr.Focus()
                                frmProgress2.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Same access rule as for the source field, applied to the destination warehouse so that
        ' either end of a transfer can be refused.
        If Not txtGD_ke.Text = "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD_ke.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_ke.Focus()
                                frmProgress2.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Removes this user's earlier result rows first, so the report holds only this run; rows
        ' keyed to other UIDs are left alone.
        ExecuteSQL("DELETE FROM LTRANS_GD_BELI WHERE UID='" & SqlText(sUserName) & "'")

        Dim FBeli, TglBeli As String
        Dim Supp, NSupp As String
        Dim HargaBeli As Double
        Dim WaktuBeli As Double

        FBeli = "" : TglBeli = "" : Supp = "" : NSupp = "" : HargaBeli = 0 : WaktuBeli = 0

        ' One row is inserted per serial: header A joins lines B by NO_NOTA and serials C by
        ' RECNUM_BARANG, and the inner joins drop any line without serial rows or whose warehouses
        ' or item are missing from MGUDANG or MBARANG. SORT takes NO_NOTA.
        sSQL = "INSERT INTO LTRANS_GD_BELI (UID,SORT,NO_NOTA,REF,TGL,DR_GD,NDR_GD,KE_GD,NKE_GD,KET,KLP,KODE,TRACKING,NAMA,QTY,SATUAN,HARGA,TOTAL,INPOS_B,SN,INPOS_C) "
        sSQL &= "SELECT '" & SqlText(sUserName) & "' AS UID,A.NO_NOTA AS SORT,A.NO_NOTA,A.REF,A.TGL,A.DR_GD,X.NAMA AS NDR_GD,A.KE_GD,Y.NAMA AS NKE_GD,A.KET," & vbCrLf
        sSQL &= "B.KLP,B.KODE,B.TRACKING,B.NAMA,B.QTY,B.SATUAN,B.HARGA,B.TOTAL,B.INPOS AS INPOS_B,C.SN,C.INPOS AS INPOS_C" & vbCrLf
        sSQL &= "FROM TTRANSFERGUDANGA A INNER JOIN MGUDANG X ON A.DR_GD=X.KODE" & vbCrLf
        sSQL &= "INNER JOIN MGUDANG Y ON A.KE_GD=Y.KODE" & vbCrLf
        sSQL &= "INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
        sSQL &= "INNER JOIN MBARANG D ON B.KLP=D.KLP AND B.KODE=D.KODE " & vbCrLf
        ' DATE(A.TGL) strips the time, so transfers made any time on the end day still fall inside
        ' the range.
        sSQL &= "WHERE DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
        ' A lone start note matches exactly, two empty fields add no filter, and any other mix
        ' uses BETWEEN; with only the end note filled the lower bound is the empty string, so
        ' every note up to the end note matches.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL &= "AND A.NO_NOTA='" & SqlText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL &= "AND A.NO_NOTA Between '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' "
        End If
        If Not txtGD_dr.Text = "" Then sSQL &= " AND A.DR_GD='" & SqlText(txtGD_dr.Text) & "' "
        If Not txtGD_ke.Text = "" Then sSQL &= " AND A.KE_GD='" & SqlText(txtGD_ke.Text) & "' "
        ' With no warehouse typed, a restricted user sees only transfers whose source or
        ' destination is one of the user's own MLOGIN_GD warehouses; an SG row lifts this limit,
        ' as in the checks above.
        If txtGD_dr.Text = "" And txtGD_ke.Text = "" And bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" And Not sUserName.ToUpper = "ADMINISTRATOR" Then
                If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                    sSQL &= " AND (A.DR_GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') OR A.KE_GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')) "
                End If
            End If
        End If
        ' The branch filter applies only when branch fields are in use (bAdaToko) and a branch
        ' code was entered.
        If bAdaToko And txtToko.Text <> "" Then sSQL &= " AND A.CABANG='" & SqlText(txtToko.Text) & "' "
        ' PN outranks item code, which outranks group, so only one of the three filters is
        ' applied. An empty upper PN reuses the lower one, turning the range into an exact match,
        ' e.g. BETWEEN 'X1' AND 'X1'.
        If txtPN.Text <> "" Then
            sSQL &= " AND D.PN BETWEEN '" & SqlText(txtPN.Text) & "' AND '" & SqlText(If(txtPN_s.Text = "", txtPN.Text, txtPN_s.Text)) & "' "
        Else
            If txtKodeBarang.Text <> "" Then
                ' The item filter needs both group and code because MBARANG is joined on KLP and
                ' KODE together.
                sSQL &= " AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' "
            Else
                ' A group filter also takes in every group whose INISIAL starts with the chosen
                ' group's INISIAL. For example, a group with initial HP also matches groups with
                ' initials HP1 and HPX. A group with no INISIAL, or one not in the master,
                ' matches only its own code.
                If txtKlpBarang.Text <> "" Then
                    Dim sIni As String
                    sIni = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim dsIni As New DataSet
                    dsIni = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sIni) & "%'")

                    ' The sIni <> "" test matters because an empty initial would turn the pattern
                    ' into LIKE '%' and pull in every group that has an initial.
                    If sIni <> "" AndAlso dsIni.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL &= " AND B.KLP IN ( "
                        ' A comma follows every code except the last; for codes HP and HP1 the
                        ' clause becomes IN ( 'HP','HP1').
                        For x As Integer = 0 To dsIni.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL &= "'" & SqlText(dsIni.Tables("MKLPBARANG").Rows(x)("KODE").ToString) & "'"
                            If Not x = dsIni.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL &= ","
                            End If
                        Next
                        sSQL &= ")"
                    Else
                        sSQL &= " AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' "
                    End If
                End If
            End If
        End If

        ExecuteSQL(sSQL)
        ' Reads the inserted serial rows back in note order; each row's INPOS_C marks where that
        ' serial stands in its transfer history.
        sSQL = "SELECT SN,INPOS_C,DR_GD,HARGA,NO_NOTA FROM LTRANS_GD_BELI WHERE UID='" & SqlText(sUserName) & "' ORDER BY NO_NOTA "
        Dim ds As New DataSet
        ds = GetDataSet("SN", sSQL)
        ' The bar runs from 0 to count−1 with one PerformStep per row; three serials give Maximum
        ' 2, and the label counter shown next is zero-based.
        If ds.Tables("SN").Rows.Count > 0 Then
            frmProgress.Text = "PROSES IMEI MARK UP TRANSFER GUDANG :"
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = ds.Tables("SN").Rows.Count - 1
            frmProgress.Show()
            For x As Integer = 0 To ds.Tables("SN").Rows.Count - 1
                frmProgress.lblInfo.Text = "[" & ds.Tables("SN").Rows.Count & "] " & x & " | " & ds.Tables("SN").Rows(x)("NO_NOTA").ToString & " : " & ds.Tables("SN").Rows(x)("SN").ToString
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()

                ' Source fields are reset for every serial, so one whose source cannot be found
                ' gets blanks and a zero price instead of the previous serial's values.
                FBeli = "" : TglBeli = "" : Supp = "" : NSupp = "" : HargaBeli = 0
                ' First choice of source is the latest earlier transfer of the same serial,
                ' meaning a serial row with a smaller INPOS and, among those, the highest NO_NOTA.
                ' Transfers carry no supplier, so SUPP and NSUPP come back empty and the earlier
                ' transfer price is used as the buying price.
                sSQL = "SELECT A.NO_NOTA AS NO_FAKTUR,A.TGL,'' AS SUPP,'' AS NSUPP,B.HARGA FROM TTRANSFERGUDANGA A INNER JOIN TTRANSFERGUDANGB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(ds.Tables("SN").Rows(x)("SN").ToString) & "' AND C.INPOS<'" & SqlText(ds.Tables("SN").Rows(x)("INPOS_C").ToString) & "' ORDER BY A.NO_NOTA DESC LIMIT 1"
                Dim dsBeli As New DataSet
                dsBeli = GetDataSet("BELI", sSQL)
                If dsBeli.Tables("BELI").Rows.Count > 0 Then
                    FBeli = dsBeli.Tables("BELI").Rows(0)("NO_FAKTUR").ToString
                    ' The date is stored as a yyyy/MM/dd string, the same form this form uses in
                    ' its date filters.
                    TglBeli = CDate(dsBeli.Tables("BELI").Rows(0)("TGL")).ToString("yyyy/MM/dd")
                    Supp = dsBeli.Tables("BELI").Rows(0)("SUPP").ToString
                    NSupp = dsBeli.Tables("BELI").Rows(0)("NSUPP").ToString
                    HargaBeli = CDbl(dsBeli.Tables("BELI").Rows(0)("HARGA"))
                Else
                    ' Fallback when no earlier transfer exists: purchase lines with their supplier
                    ' name, UNION ALL serial swaps from TTUKARSNBELI matched on SN2. The latest
                    ' entry whose INPOS is at or below this row's INPOS_C is kept, so a purchase
                    ' on the same position still counts.
                    sSQL = "SELECT T1.* FROM (SELECT A.NO_FAKTUR,A.TGL,A.SUPP,D.NAMA AS NSUPP,B.HARGA,C.INPOS FROM TBELIA A INNER JOIN MSUPPLIER D ON A.SUPP=D.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(ds.Tables("SN").Rows(x)("SN").ToString) & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.SUPP,A.SUPPLIER AS NSUPP,A.HARGA2 AS HARGA,A.INPOS2 AS INPOS FROM TTUKARSNBELI A WHERE A.SN2='" & SqlText(ds.Tables("SN").Rows(x)("SN").ToString) & "' " & vbCrLf
                    sSQL &= ") T1 WHERE T1.INPOS<='" & SqlText(ds.Tables("SN").Rows(x)("INPOS_C").ToString) & "' ORDER BY T1.INPOS DESC LIMIT 1"
                    Dim dsBeli2 As New DataSet
                    dsBeli2 = GetDataSet("BELI", sSQL)
                    If dsBeli2.Tables("BELI").Rows.Count > 0 Then
                        FBeli = dsBeli2.Tables("BELI").Rows(0)("NO_FAKTUR").ToString
                        TglBeli = CDate(dsBeli2.Tables("BELI").Rows(0)("TGL")).ToString("yyyy/MM/dd")
                        Supp = dsBeli2.Tables("BELI").Rows(0)("SUPP").ToString
                        NSupp = dsBeli2.Tables("BELI").Rows(0)("NSUPP").ToString
                        HargaBeli = CDbl(dsBeli2.Tables("BELI").Rows(0)("HARGA"))
                    End If
                End If

                ' HARGA_BELI is written with the invariant culture so the decimal mark is always a
                ' dot (1500.5, never 1500,5). MySQL evaluates single-table SET items left to
                ' right, so MARK_UP uses the new HARGA_BELI: a price of 1200000 against 1000000
                ' gives 200000, and with no source found MARK_UP equals HARGA. The UPDATE is keyed
                ' by serial, note and UID.
                sSQL = "UPDATE LTRANS_GD_BELI SET FAKTUR_BELI='" & SqlText(FBeli) & "',TGL_BELI='" & SqlText(TglBeli) & "',SUPP='" & SqlText(Supp) & "',NSUPP='" & SqlText(NSupp) & "',HARGA_BELI='" & HargaBeli.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',MARK_UP=HARGA-HARGA_BELI WHERE SN='" & SqlText(ds.Tables("SN").Rows(x)("SN").ToString) & "' AND NO_NOTA='" & SqlText(ds.Tables("SN").Rows(x)("NO_NOTA").ToString) & "' AND UID='" & SqlText(sUserName) & "' "
                ExecuteSQL(sSQL)
            Next
            frmProgress.Close()
        End If

        Dim sFilter As String = ""
        ' Parameter names and values pair up by index: RangeTgl gets both dates as dd/MM/yyyy
        ' joined by " - ", and NamaPerusahaan comes from MSYSTEM.
        Dim sFieldParams() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sValueParams() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        'limit data per User ID
        sFilter = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' ComboBoxEdit1 index 1 selects LTransferGudangMarkUP2.repx and any other index the plain
        ' layout. cboSN index 0 passes False and any other index True. The UID filter uses the
        ' report's own expression syntax, which is why quotes are doubled with Replace and not
        ' escaped with SqlText.
        ShowReportRibbon(Application.StartupPath & "\Report\LTransferGudangMarkUP" & IIf(ComboBoxEdit1.SelectedIndex = 1, "2", "") & ".repx", sFilter, sFieldParams, sValueParams, "Print Laporan Mark UP Transfer Gudang", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        frmProgress2.Close()

    End Sub
    ''' <summary>
    ''' Collects the distinct NO_NOTA values from qry_ftransgudang that match the form's date, note,
    ''' warehouse, PN and item filters, then calls sp_createSNTRANSFERGUDANG once per note with 'N'
    ''' as its second argument.
    ''' </summary>
    Private Sub CreateSN()
        Try
            Dim sFilter As String
            sFilter = ""
            sFilter &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sFilter &= "AND NO_NOTA='" & SqlText(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                sFilter &= "AND NO_NOTA Between '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' "
            End If
            If Not txtGD_dr.Text = "" Then sFilter &= " AND DR_GD='" & SqlText(txtGD_dr.Text) & "' "
            If Not txtGD_ke.Text = "" Then sFilter &= " AND KE_GD='" & SqlText(txtGD_ke.Text) & "' "
            ' Here the upper PN is taken as typed, with no fallback to the lower field.
            If txtPN.Text <> "" Then
                sFilter &= " AND PN BETWEEN '" & SqlText(txtPN.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            Else
                If txtKodeBarang.Text <> "" Then
                    sFilter &= " AND KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "' "
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sIni As String
                        sIni = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim dsIni As New DataSet
                        dsIni = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sIni) & "%'")

                        ' When no group matches the initial pattern, no group condition is added
                        ' to this filter.
                        If dsIni.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sFilter &= " AND KLP IN ( "
                            For x As Integer = 0 To dsIni.Tables("MKLPBARANG").Rows.Count - 1
                                sFilter &= "'" & SqlText(dsIni.Tables("MKLPBARANG").Rows(x)("KODE").ToString) & "'"
                                If Not x = dsIni.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sFilter &= ","
                                End If
                            Next
                            sFilter &= ")"
                        End If
                    End If
                End If
            End If

            Dim ds As New DataSet
            ' GROUP BY NO_NOTA collapses the query's many rows per note into one, so the procedure
            ' runs once for each note.
            sSQL = "SELECT NO_NOTA FROM qry_ftransgudang " & sFilter & " GROUP BY NO_NOTA"
            ds = GetDataSet("BELI", sSQL)
            If ds.Tables("BELI").Rows.Count > 0 Then
                For x As Integer = 0 To ds.Tables("BELI").Rows.Count - 1
                    ExecuteSQL("call sp_createSNTRANSFERGUDANG('" & SqlText(ds.Tables("BELI").Rows(x)("NO_NOTA").ToString) & "','N')")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form from whichever control has focus when the form receives the key.
    ''' </summary>
    Private Sub frmLapTransferGudangMarkUP_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets button images from the main form's list, defaults the range to the current month so
    ''' far, and shows the branch fields only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapTransferGudangMarkUP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With SimpleButton1
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 5
        End With

        With SimpleButton2
            .ImageList = frmUtama.ToolbarImageList2
            .ImageIndex = 7
        End With

        ' On 15 March the range becomes 1 March to now; the time of day on the end date does not
        ' matter because the query compares DATE(TGL).
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        txtFaktur_d.Focus()

    End Sub

    Private Sub frmLapTransferGudangMarkUP_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists transfer notes, limited to the session's sToko when branch fields are in use,
        ' which also passes True to the prompt's fifth argument; sValues(0) is NO_NOTA, the first
        ' selected column.
        If ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(bAdaToko = False, "", "WHERE TOKO='" & SqlText(sToko) & "' "), "TTRANSFERGUDANGA", {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_NOTA DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter walks a fixed chain: start note, end note, start date, end date, source, destination,
    ''' PN range, group, item, serial option, then branch or run; F1 opens the same prompt as the
    ''' button.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(bAdaToko = False, "", "WHERE TOKO='" & SqlText(sToko) & "' "), "TTRANSFERGUDANGA", {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_NOTA DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(bAdaToko = False, "", "WHERE TOKO='" & SqlText(sToko) & "' "), "TTRANSFERGUDANGA", {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_NOTA DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' F1 repeats the end-note prompt; Enter goes on to the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(bAdaToko = False, "", "WHERE TOKO='" & SqlText(sToko) & "' "), "TTRANSFERGUDANGA", {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_NOTA DESC"}, {150, 100, 100, 200}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter goes from the end date to the source warehouse field.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD_dr.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Warehouses with TIPE '1' are hidden, and a null TIPE counts as '0'. Single-branch mode
    ''' applies the same MLOGIN_GD restriction as the access check; multi-branch mode without branch
    ''' fields limits the list to CABANG = sToko. sValues(2) is KODE, the third column.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_dr.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL &= "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_dr.Text = sValues(2)
    End Sub

    ''' <summary>
    ''' The F1 query copies the button handler's query, so both must be changed together to keep the
    ''' lists the same.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_dr.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD_ke.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL &= "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_dr.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Shows the destination warehouse's name; an empty or unknown code yields the empty default,
    ''' which clears the name.
    ''' </summary>
    Private Sub txtGD_ke_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_ke.EditValueChanged
        txtNamaGD_ke.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_ke.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Destination prompt built by the same rules as the source prompt, writing KODE from
    ''' sValues(2).
    ''' </summary>
    Private Sub txtGD_ke_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_ke.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL &= "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_ke.Text = sValues(2)

    End Sub

    ''' <summary>
    ''' Enter moves on to the PN field; F1 opens the destination warehouse prompt.
    ''' </summary>
    Private Sub txtGD_ke_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_ke.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "

            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL &= "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_ke.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Shows the source warehouse's name whenever its code changes, including when a prompt sets
    ''' it.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_dr.EditValueChanged
        txtNamaGD_dr.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_dr.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Lists every item's PN with its group and code; sValues(0) is the PN.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN.Text = sValues(0)

    End Sub

    ''' <summary>
    ''' Enter moves on to the upper PN; F1 repeats the lower PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Fills the upper end of the PN range from the same item list.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)

    End Sub

    ''' <summary>
    ''' Enter moves on to the group field; F1 repeats the upper PN prompt.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Lists item groups with their initials, the initials that drive the group filter in the
    ''' report query; sValues(0) is KODE.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter moves on to the item field; F1 repeats the group prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' The item list is narrowed to the current group when one is set. The group is assigned before
    ''' the code so that the code's name lookup in txtKodeBarang_EditValueChanged already sees the
    ''' new group.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the serial option; F1 repeats the item prompt.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the serial option goes to the branch field when it is shown, otherwise it runs the
    ''' report at once.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists branches from MCABANG; sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    ''' <summary>
    ''' Enter on an empty branch field opens a list of MCABANG plus the company row from MSystem;
    ''' with a code present it runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Return Or e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Faktur", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name lookup needs both group and code, since an item is identified by the pair.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the group's name whenever its code changes, including when the item prompt sets it.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed code.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for use inside the single quotes that callers
    ''' add themselves; Nothing becomes the empty string, so a missing value compares as ''.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function
End Class
