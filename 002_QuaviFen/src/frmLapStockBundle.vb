' Builds a bundle stock report for the current user up to a chosen date, optionally narrowed to
' one item or one item group. The group and item fields are filled by lookup prompts or typed
' codes, and each typed code refreshes its name field. The run button rebuilds this user's rows in
' LBUNDLE in a fixed order. It deletes the old rows, inserts bundle lines from TBUNDLEA/TBUNDLEB
' marked 'M', then re-marks as 'K' any bundle whose barcode appears in TJUALB. The report then
' shows only rows still marked 'M'.
Imports BELREVEX
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Public Class frmLapStockBundle
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmLapStockBundle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons draw their icons from the main form's shared image list, and the date
        ' starts at today.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl.DateTime = Now
    End Sub

    Private Sub frmLapStockBundle_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Key code 27 is Escape, so Escape closes the form like the close button.
        If e.KeyCode = 27 Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal, and
    ''' turns Nothing into an empty string; for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the NAMA of the typed group code, or an empty name when no group matches.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' By the indices used here, sValues holds the chosen row's columns in SELECT order, so
        ' index 1 is KODE.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        ' Enter (13) moves on to the item code, and F1 (112) opens the same group prompt as the
        ' button.
        If e.KeyCode = 13 Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = 112 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name is looked up by group and code together, so a code typed under the wrong
        ' group shows no name.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtKodeBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Choosing an item also sets its group, which fires the group field's change handler
            ' and refreshes the group name.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter moves on to the date, and F1 opens the item prompt.
        If e.KeyCode = 13 Then
            dtTgl.Focus()
        ElseIf e.KeyCode = 112 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ' Only this user's rows are cleared, so each user's report rows stay apart in the shared
        ' LBUNDLE table.
        sSQL = "DELETE FROM LBUNDLE WHERE UID='" & SqlText(sUserName) & "'"
        ExecuteSQL(sSQL)

        ' Every inserted line starts as 'M', with the item name from MBARANG as SORT1 and the
        ' supplier name NSUPP in NAMA.
        sSQL = "INSERT INTO LBUNDLE(SORT1,SORT2,UID,NO_FAKTUR,FAKTUR_BELI,REF,TGL,NAMA,NAMA_BARCODE,BARCODE,QTY,SATUAN,HARGA,TOTAL,MK)" + vbCrLf
        sSQL += "SELECT C.NAMA AS SORT1,'' AS SORT2,'" & SqlText(sUserName) & "' AS UID,A.NO_FAKTUR,A.FAKTUR_BELI,A.REF,A.TGL,A.NSUPP,B.NAMA,B.BARCODE,B.QTY,B.SATUAN,B.HARGA,B.TOTAL,'M' AS MK FROM TBUNDLEA A " + vbCrLf
        sSQL += "INNER JOIN TBUNDLEB B ON A.NO_FAKTUR=B.NO_FAKTUR " + vbCrLf
        sSQL += "INNER JOIN MBARANG C ON B.KLP=C.KLP AND B.KODE=C.KODE " + vbCrLf
        ' The cutoff is inclusive, because DATE() drops the time part of TGL before it is compared
        ' with the chosen day.
        sSQL += "WHERE DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' A typed item code takes priority, and the group field is then used only alongside it.
        If txtKodeBarang.Text <> "" Then
            sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                Dim sStr1 As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim DS As New DataSet
                ' Widens the filter to every group whose INISIAL starts with the chosen group's
                ' INISIAL; for example INISIAL AB also matches ABC.
                DS = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sStr1) & "%' AND '" & SqlText(sStr1) & "'<>''")
                ' A group with no INISIAL (an unknown code) matches that code alone.
                If DS.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' The codes are joined with commas after all but the last, giving for example
                    ' AND B.KLP IN ('01','02').
                    sSQL += " AND B.KLP IN ( "
                    For i = 0 To DS.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL += "'" & SqlText(DS.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If i <> DS.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL += ","
                        End If
                    Next
                    sSQL += ")"
                Else
                    sSQL += " AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' "
                End If
            End If
        End If
        ExecuteSQL(sSQL)
        ' Index 0 marks a bundle 'K' for any matching TJUALB line, whatever its date. Other
        ' choices count only lines whose TJUALA header date is on or before the cutoff.
        If cboTgl.SelectedIndex = 0 Then
            sSQL = "UPDATE LBUNDLE INNER JOIN TJUALB ON LBUNDLE.BARCODE=TJUALB.BUNDLE SET LBUNDLE.MK='K' WHERE LBUNDLE.UID='" & SqlText(sUserName) & "' "
            ExecuteSQL(sSQL)
        Else
            sSQL = "UPDATE LBUNDLE INNER JOIN (SELECT A.NO_FAKTUR,B.BUNDLE FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.TGL)<='" & dtTgl.DateTime.ToString("yyyy/MM/dd") & "') FJUAL ON LBUNDLE.BARCODE=FJUAL.BUNDLE SET MK='K' WHERE LBUNDLE.UID='" & SqlText(sUserName) & "' "
            ExecuteSQL(sSQL)
        End If

        ' The report filters on UID and MK='M', so bundles re-marked 'K' above do not appear in
        ' it.
        Dim stCrit As String = "[UID]='" & Replace(sUserName, "'", "''") & "' AND [MK]='M' "
        Dim stField As String() = {"NamaPerusahaan", "sTGL"}
        ' The report header gets the company name from MSYSTEM and the cutoff date shown as
        ' dd/MM/yyyy.
        Dim stValue As String() = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, "Sampai Tanggal : " & dtTgl.DateTime.ToString("dd/MM/yyyy")}
        ShowReportRibbon(Application.StartupPath & "\Report\LBundle.repx", stCrit, stField, stValue, "Print Laporan Bundle", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub cboTgl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTgl.SelectedIndexChanged
        ' Index 0 pins the date to now and locks it, so the insert cutoff is then always the
        ' current day.
        If cboTgl.SelectedIndex = 0 Then
            dtTgl.DateTime = Now
            dtTgl.Enabled = False
        Else
            dtTgl.DateTime = Now
            dtTgl.Enabled = True
        End If
    End Sub
End Class
