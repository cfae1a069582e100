' Builds a per-customer report of service-return stock by filling the scratch table
' LSISARETURSERVICE and then opening a report layout over it. Each returned unit comes from
' TRETURJUAL2A/2B/2C and is joined to its customer. The keyboard path runs from customer from/to,
' to item group, to item code, to start date, and Enter on the start date runs the report.
' Pressing the run button calls createTempTable first. The report is shown only when that method
' returns True, so the layout always reads a table rebuilt for the current filters.
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Public Class frmLapStockReturServicePelanggan

    ''' <summary>
    ''' Doubles every backslash and every single quote so a typed value stays inside a quoted SQL
    ''' literal. For example, O'Neil becomes O''Neil and a\b becomes a\\b. Every text box value
    ''' concatenated into SQL in this form passes through here.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds LSISARETURSERVICE from cboBatasan.SelectedIndex. Index 1 inserts only the opening
    ''' section (returns before the start date). Index 3 inserts the opening section plus the period
    ''' section. Indices 0, 2 and 4 insert only the period section. Both sections apply the same
    ''' customer and item filters. Afterwards, receipts dated after the end date are blanked and
    ''' SISA_RETUR is computed.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try
            ' The table is emptied first on every run, so rows from an earlier preview never mix
            ' into this one.
            Call CELLULAR.ExecuteSQL("DELETE FROM LSISARETURSERVICE")

            Select Case cboBatasan.SelectedIndex
                Case 1, 3
                    ' The INSERT column list is filled by position from T1.* plus three computed
                    ' columns. PELANGGAN goes to RELASI, TGL to TGL_RETUR, QTY_GANTI to QTY_TERIMA
                    ' and BUKTI_GANTI to NO_TERIMA, so reordering the inner SELECT shifts values
                    ' into the wrong columns.
                    CELLULAR.sSQL = "INSERT INTO LSISARETURSERVICE(RELASI,NRELASI,QTY_RETUR,IMEI_RETUR,NO_RETUR,TGL_RETUR,REF_RETUR,KLP_RETUR,KODE_RETUR,NAMA_RETUR," & vbCrLf
                    CELLULAR.sSQL &= "QTY_TERIMA,IMEI_TERIMA,NO_TERIMA,TGL_TERIMA,REF_TERIMA,KLP_TERIMA,KODE_TERIMA,NAMA_TERIMA,KERUSAKAN,SISA_RETUR,TIPE_TRANSAKSI,HARI)" & vbCrLf
                    ' TIPE_TRANSAKSI comes from the first two letters of BUKTI_GANTI, and any
                    ' other prefix gives NULL. HARI counts days from the return date to today
                    ' while no replacement IMEI exists, otherwise up to the replacement date. For
                    ' example, a return on day 1 replaced on day 11 gives 10.
                    CELLULAR.sSQL &= "SELECT T1.*, 0 AS SISA_RETUR, CASE WHEN SUBSTRING(BUKTI_GANTI,1,2)='SG' THEN 'Ganti Barang' WHEN SUBSTRING(BUKTI_GANTI,1,2)='PP' THEN 'Potong Nota' WHEN SUBSTRING(BUKTI_GANTI,1,2)='GU' THEN 'Ganti Uang' END AS TIPE_TRANSAKSI, CASE WHEN T1.IMEI_GANTI='' THEN DATEDIFF(DATE(NOW()),DATE(T1.TGL)) ELSE DATEDIFF(DATE(T1.TGL_GANTI),DATE(T1.TGL)) END AS HARI FROM(" & vbCrLf
                    ' Each serial row in TRETURJUAL2C is one unit, so QTY_RETUR is always 1.
                    ' QTY_GANTI is 1 only when a replacement IMEI is recorded, which makes a
                    ' unit's remaining quantity either 0 or 1.
                    CELLULAR.sSQL &= "SELECT A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,1 AS QTY_RETUR,C.SN AS IMEI_RETUR,A.NO_FAKTUR AS NO_RETUR,A.TGL,A.REF,B.KLP AS KLP_RETUR,B.KODE AS KODE_RETUR,B.NAMA AS NAMA_RETUR," & vbCrLf
                    CELLULAR.sSQL &= "CASE WHEN C.IMEI_GANTI='' THEN 0 ELSE 1 END AS QTY_GANTI,C.IMEI_GANTI, C.BUKTI_GANTI, C.TGL_GANTI, C.REF_GANTI, C.KLP_GANTI, C.KODE_GANTI, C.NAMA_GANTI, C.KERUSAKAN " & vbCrLf
                    CELLULAR.sSQL &= "FROM TRETURJUAL2A A" & vbCrLf
                    CELLULAR.sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                    CELLULAR.sSQL &= "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                    CELLULAR.sSQL &= "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                    CELLULAR.sSQL &= ") T1 " & vbCrLf
                    ' The opening section uses a strict less-than, so a return dated on the start
                    ' date falls into the period section instead and is never counted twice.
                    CELLULAR.sSQL &= "WHERE DATE(T1.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    ' A start code with no end code matches that one customer. With both boxes
                    ' empty there is no customer filter. Any other combination is an inclusive
                    ' code range, so an empty start with a filled end takes every code up to the
                    ' end code.
                    If Me.txtPelanggan_d.Text <> "" And Me.txtPelanggan_s.Text = "" Then
                        CELLULAR.sSQL &= "AND T1.PELANGGAN = '" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                    ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                    Else
                        CELLULAR.sSQL &= "AND (T1.PELANGGAN >= '" & SqlStr(txtPelanggan_d.Text) & "' AND T1.PELANGGAN <= '" & SqlStr(txtPelanggan_s.Text) & "') " & vbCrLf
                    End If

                    ' A chosen item code filters on both group and code, because an item is
                    ' identified by the pair.
                    If txtKodeBarang.Text <> "" Then
                        CELLULAR.sSQL &= " AND T1.KLP_RETUR = '" & SqlStr(Me.txtKlpBarang.Text) & "' AND T1.KODE_RETUR = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            ' With only a group chosen, its INISIAL is looked up and every group
                            ' whose INISIAL starts with it is included. For example, INISIAL HP
                            ' would also pull in groups with INISIAL HPX.
                            Dim sInisialKlp As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                            Dim dsBrgM As New DataSet
                            dsBrgM = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisialKlp) & "%'")
                            ' A group with no INISIAL, or one not in the master, matches only its
                            ' own code.
                            If sInisialKlp <> "" AndAlso dsBrgM.Tables("MKLPBARANG").Rows.Count > 0 Then
                                ' Builds a quoted, comma-separated list with a comma after every
                                ' code but the last. Three rows A, B and C give IN ( 'A','B','C').
                                CELLULAR.sSQL &= " AND T1.KLP_RETUR IN ( "
                                With dsBrgM.Tables("MKLPBARANG")
                                    For i As Integer = 0 To .Rows.Count - 1
                                        CELLULAR.sSQL &= "'" & .Rows(i).Item("KODE") & "'"
                                        If i <> dsBrgM.Tables("MKLPBARANG").Rows.Count - 1 Then CELLULAR.sSQL &= ","
                                    Next
                                End With
                                CELLULAR.sSQL &= ") " & vbCrLf
                            Else
                                CELLULAR.sSQL &= " AND T1.KLP_RETUR = '" & SqlStr(Me.txtKlpBarang.Text) & "' " & vbCrLf
                            End If
                        End If
                    End If

                    ' Only indices 1 and 3 reach this block, so the opening balance holds only
                    ' units unreplaced by the end date.
                    Select Case cboBatasan.SelectedIndex
                        Case 1 To 3
                            CELLULAR.sSQL &= "AND (T1.IMEI_GANTI='' OR DATE(IFNULL(T1.TGL_GANTI,T1.TGL))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
                        Case 4
                            CELLULAR.sSQL &= "AND T1.IMEI_GANTI<>'' " & vbCrLf
                    End Select

                    Call CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End Select

            ' The period section covers return dates from start to end. It runs for every index
            ' except 1, which wants only the opening balance.
            If cboBatasan.SelectedIndex <> 1 Then
                CELLULAR.sSQL = "INSERT INTO LSISARETURSERVICE(RELASI,NRELASI,QTY_RETUR,IMEI_RETUR,NO_RETUR,TGL_RETUR,REF_RETUR,KLP_RETUR,KODE_RETUR,NAMA_RETUR," & vbCrLf
                CELLULAR.sSQL &= "QTY_TERIMA,IMEI_TERIMA,NO_TERIMA,TGL_TERIMA,REF_TERIMA,KLP_TERIMA,KODE_TERIMA,NAMA_TERIMA,KERUSAKAN,SISA_RETUR,TIPE_TRANSAKSI,HARI)" & vbCrLf
                CELLULAR.sSQL &= "SELECT T1.*, 0 AS SISA_RETUR, CASE WHEN SUBSTRING(BUKTI_GANTI,1,2)='SG' THEN 'Ganti Barang' WHEN SUBSTRING(BUKTI_GANTI,1,2)='PP' THEN 'Potong Nota' WHEN SUBSTRING(BUKTI_GANTI,1,2)='GU' THEN 'Ganti Uang' END AS TIPE_TRANSAKSI, CASE WHEN T1.IMEI_GANTI='' THEN DATEDIFF(DATE(NOW()),DATE(T1.TGL)) ELSE DATEDIFF(DATE(T1.TGL_GANTI),DATE(T1.TGL)) END AS HARI FROM(" & vbCrLf
                CELLULAR.sSQL &= "SELECT A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,1 AS QTY_RETUR,C.SN AS IMEI_RETUR,A.NO_FAKTUR AS NO_RETUR,A.TGL,A.REF,B.KLP AS KLP_RETUR,B.KODE AS KODE_RETUR,B.NAMA AS NAMA_RETUR," & vbCrLf
                CELLULAR.sSQL &= "CASE WHEN C.IMEI_GANTI='' THEN 0 ELSE 1 END AS QTY_GANTI,C.IMEI_GANTI, C.BUKTI_GANTI, C.TGL_GANTI, C.REF_GANTI, C.KLP_GANTI, C.KODE_GANTI, C.NAMA_GANTI, C.KERUSAKAN " & vbCrLf
                CELLULAR.sSQL &= "FROM TRETURJUAL2A A" & vbCrLf
                CELLULAR.sSQL &= "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                CELLULAR.sSQL &= "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL &= "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG" & vbCrLf
                CELLULAR.sSQL &= ") T1 " & vbCrLf
                ' BETWEEN includes both ends, so returns on the start date and on the end date are
                ' both taken.
                CELLULAR.sSQL &= "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                If Me.txtPelanggan_d.Text <> "" And Me.txtPelanggan_s.Text = "" Then
                    CELLULAR.sSQL &= "AND T1.PELANGGAN = '" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
                ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                Else
                    CELLULAR.sSQL &= "AND (T1.PELANGGAN >= '" & SqlStr(txtPelanggan_d.Text) & "' AND T1.PELANGGAN <= '" & SqlStr(txtPelanggan_s.Text) & "') " & vbCrLf
                End If

                If txtKodeBarang.Text <> "" Then
                    CELLULAR.sSQL &= " AND T1.KLP_RETUR = '" & SqlStr(Me.txtKlpBarang.Text) & "' AND T1.KODE_RETUR = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sInisialKlp As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                        Dim dsBrgM As New DataSet
                        dsBrgM = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisialKlp) & "%'")
                        If sInisialKlp <> "" AndAlso dsBrgM.Tables("MKLPBARANG").Rows.Count > 0 Then
                            CELLULAR.sSQL &= " AND T1.KLP_RETUR IN ( "
                            With dsBrgM.Tables("MKLPBARANG")
                                For i As Integer = 0 To .Rows.Count - 1
                                    CELLULAR.sSQL &= "'" & dsBrgM.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                    If i <> dsBrgM.Tables("MKLPBARANG").Rows.Count - 1 Then CELLULAR.sSQL &= ","
                                Next
                            End With
                            CELLULAR.sSQL &= ")" & vbCrLf
                        Else
                            CELLULAR.sSQL &= " AND T1.KLP_RETUR = '" & SqlStr(Me.txtKlpBarang.Text) & "' " & vbCrLf
                        End If
                    End If
                End If

                ' Index 0 takes all units, 2 and 3 take only units unreplaced by the end date, and
                ' 4 takes only units replaced by then.
                Select Case cboBatasan.SelectedIndex
                    Case 1 To 3
                        CELLULAR.sSQL &= "AND (T1.IMEI_GANTI='' OR DATE(IFNULL(T1.TGL_GANTI,T1.TGL))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "') " & vbCrLf
                    Case 4
                        ' Index 4 keeps only units whose replacement is recorded and dated on or
                        ' before the end date. When TGL_GANTI is NULL, the return date stands in
                        ' for it.
                        CELLULAR.sSQL &= "AND T1.IMEI_GANTI<>'' AND DATE(IFNULL(T1.TGL_GANTI,T1.TGL))<='" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                End Select

                Call CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End If

            ' Units replaced after the end date are still outstanding as of that date, so their
            ' receipt fields are blanked and QTY_TERIMA is set to 0. With a NULL receipt date the
            ' return date is compared instead, and no inserted row has a return date after the end
            ' date. This must run before the SISA_RETUR update, which reads QTY_TERIMA.
            CELLULAR.sSQL = "UPDATE LSISARETURSERVICE SET QTY_TERIMA=0,IMEI_TERIMA='',NO_TERIMA='',TGL_TERIMA=NULL,REF_TERIMA='',KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='' WHERE DATE(IFNULL(TGL_TERIMA,TGL_RETUR))>'" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'"
            Call CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' The remaining quantity per unit is computed here. A unit never replaced, or whose
            ' receipt was blanked above, gives 1 - 0 = 1, and a unit replaced by the end date
            ' gives 1 - 1 = 0.
            CELLULAR.sSQL = "UPDATE LSISARETURSERVICE SET SISA_RETUR=QTY_RETUR-QTY_TERIMA"
            Call CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            ' True tells the caller that every statement ran and the table is complete for the
            ' current filters.
            Return True

        Catch ex As Exception
            ' Errors are shown and the caller does not preview the incomplete table.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the progress form, rebuilds the scratch table and then opens the report. On failure
    ''' the progress form is closed here and no report is opened.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sUraianMasterBarang As String = ""
        frmProgress2.Show()

        If Not createTempTable() Then
            frmProgress2.Close()
            Exit Sub
        End If

        Dim aField As String() = {"GD", "TGL", "NamaPerusahaan"}
        ' Values line up by position with aField. GD holds the customer header, "Semua Pelanggan"
        ' when both customer boxes are empty and otherwise the from/to codes with their names. TGL
        ' shows only the end date. NamaPerusahaan is read from MSYSTEM.
        Dim aValue As String() = {IIf(Me.txtPelanggan_d.Text = "" And Me.txtPelanggan_s.Text = "", "Semua Pelanggan", "Dari Pelanggan : " & txtPelanggan_d.Text & " [" & Me.txtNamaPelanggan_d.Text & "] s.d " & txtPelanggan_s.Text & " [" & Me.txtNamaPelanggan_s.Text & "]"), "Sampai Tanggal : " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout is loaded from the Report folder under the application's startup path, so the
        ' .repx file must be deployed there.
        ShowReportRibbon(Application.StartupPath & "\Report\LStockReturServicePelanggan.repx", "", aField, aValue, "Print Stock Retur Service Pelanggan", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapStockReturServicePelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any focused control that lets the key reach the form.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapStockReturServicePelanggan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' Defaults the range to the first day of the current month through now. DateSerial with
        ' day 1 gives that start for any day of the month.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapStockReturServicePelanggan_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' On a confirmed prompt, sValues(0) is written back. Index 0 matches KODE, the first
        ' column of the prompt query.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    ''' <summary>
    ''' Enter with an empty or unknown group code opens the prompt instead of moving on, so focus
    ''' passes to the item code only with a group that exists in MKLPBARANG. F1 always opens the
    ''' prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not CELLULAR.bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
            Else
                Me.txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item list is narrowed to the chosen group when one is set, and otherwise lists every
        ' item.
        Dim sCriteria As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " "
        If ShowPrompt("Prompt Barang", sCriteria, "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Indices 2, 3 and 0 match KLP, KODE and NAMA in the prompt query. The group is set
            ' before the code so that the code's change handler looks up the name under the new
            ' group.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An item is valid only as a group-plus-code pair, so a code from another group
            ' reopens the prompt instead of moving focus to the start date.
            If txtKodeBarang.Text = "" Or Not CELLULAR.bValidFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'") Then
                Dim sCriteria As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " "
                If ShowPrompt("Prompt Barang", sCriteria, "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                Me.dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            Dim sCriteria As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(txtKlpBarang.Text) & "'", "") & " "
            If ShowPrompt("Prompt Barang", sCriteria, "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If

    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        ' Enter on the start date, the last field in the focus chain, runs the report as if the
        ' run button were pressed.
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick()
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick()
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Fills the item name from the group and code pair. The empty default leaves the name
        ' blank when no item matches, for example while the code is still being typed.
        txtNamaBarang.Text = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Fills the group name from the group code, or leaves it blank when no group matches.
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' Index 1 matches KODE, the second column of the prompt query, so the box receives the
        ' customer code, not the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        ' Enter moves on to the end customer without validating, since an empty or unknown start
        ' code is still a usable filter.
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the item group, continuing the focus chain toward the start date.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Fills the end customer's name shown in the report header, and leaves it blank when the
        ' code matches no customer.
        txtNamaPelanggan_s.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Fills the start customer's name used in the report header, with a blank for an unknown
        ' code.
        txtNamaPelanggan_d.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
