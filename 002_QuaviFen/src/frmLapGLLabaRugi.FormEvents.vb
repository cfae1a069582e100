' Builds the general-ledger profit/loss report for the current user and shows it. The print button
' fills the per-user LLABARUGI_GL rows through ProsesStandard or ProsesDetail, depending on the
' mode. It then scales and rounds the values, marks which rows to show in TAMPIL, and passes a
' filter string plus header fields to ShowReportRibbon. Switching the radio group changes which
' month and thousands options are available. The shared sSQL field is overwritten here and by
' GetWhereBulan.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapGLLabaRugi
  Inherits DevExpress.XtraEditors.XtraForm

  Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
    ' x is the report filter, not SQL that runs here; every query below is limited to rows whose
    ' UID is the current user.
    Dim x As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "
    Dim sUID As String = Replace(sUserName, "'", "''")
    If cboCetakPenuh.SelectedIndex = 1 Then
      x += "AND [TAMPIL]='Y'  "
      ' The level limit is the combo index plus one, so index 2 keeps rows with I_LEVEL up to '3'.
      x += "AND [I_LEVEL] <= '" & CStr(cboLevel.SelectedIndex + 1) & "' "
    Else
      x += "AND [I_LEVEL] <= '" & CStr(cboLevel.SelectedIndex + 1) & "' "
    End If

    If cboSubPerkiraan.SelectedIndex = 1 Then x += "AND [TIPE]<>'2' "

    frmProgress2.Show()

    If RadioGroup1.SelectedIndex = 0 Then
      ProsesStandard()
    Else
      ProsesDetail()
    End If

    ' Dividing by 1000 happens before the rounding and visibility steps, so those steps work on
    ' the scaled values.
    If CheckEdit1.Checked Then ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1=NILAI1/1000,NILAI2=NILAI2/1000,NILAI3=NILAI3/1000 WHERE UID='" & sUID & "'")

    ' Only the full-print choice at index 1 rebuilds TAMPIL, because only that branch adds
    ' TAMPIL='Y' to the report filter.
    If cboCetakPenuh.SelectedIndex = 1 Then
      sSQL = "SELECT PERKIRAAN,IFNULL(LEVEL1,'') AS LEVEL1,IFNULL(LEVEL2,'') AS LEVEL2,IFNULL(LEVEL3,'') AS LEVEL3,IFNULL(LEVEL4,'') AS LEVEL4,IFNULL(LEVEL5,'') AS LEVEL5,IFNULL(LEVEL6,'') AS LEVEL6 FROM LLABARUGI_GL WHERE UID='" & sUID & "' AND TIPE=1 " & IIf(RadioGroup1.SelectedIndex = 0, "AND (NILAI1<>0 OR NILAI2<>0 OR NILAI3<>0)", "AND THN<>0")
      Dim RS As New DataSet
      RS = GetDataSet("LLABARUGI_GL", sSQL)
      If RS.Tables("LLABARUGI_GL").Rows.Count > 0 Then
        For i = 0 To RS.Tables("LLABARUGI_GL").Rows.Count - 1
          Dim sPerkiraan As String = RS.Tables("LLABARUGI_GL").Rows(i)("PERKIRAAN").ToString
          Dim sLevel1 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL1").ToString
          Dim sLevel2 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL2").ToString
          Dim sLevel3 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL3").ToString
          Dim sLevel4 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL4").ToString
          Dim sLevel5 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL5").ToString
          Dim sLevel6 As String = RS.Tables("LLABARUGI_GL").Rows(i)("LEVEL6").ToString

          ' Each row that has amounts marks the accounts named in its LEVEL1 to LEVEL6 columns as
          ' shown, so parent headings print above it.
          ExecuteSQL("UPDATE LLABARUGI_GL SET TAMPIL='Y' WHERE UID='" & sUID & "' AND PERKIRAAN IN ('" & Replace(sLevel1, "'", "''") & "','" & Replace(sLevel2, "'", "''") & "','" & Replace(sLevel3, "'", "''") & "','" & Replace(sLevel4, "'", "''") & "','" & Replace(sLevel5, "'", "''") & "','" & Replace(sLevel6, "'", "''") & "')")
        Next
        ' In standard mode a row is shown when any NILAI column is non-zero; in detail mode it is
        ' shown when THN is non-zero.
        ExecuteSQL("UPDATE LLABARUGI_GL SET TAMPIL='Y' WHERE UID='" & sUID & "' AND (" & IIf(RadioGroup1.SelectedIndex = 0, "NILAI1<>0 OR NILAI2<>0 OR NILAI3<>0", "THN<>0") & ")")
        ExecuteSQL("UPDATE LLABARUGI_GL SET TAMPIL='Y' WHERE UID='" & sUID & "' AND PERKIRAAN='SEPARATOR'")
      End If
    End If

    ' Rounding first lets small remainders become zero, so a value of 0.004 is hidden by the next
    ' statement.
    ExecuteSQL("UPDATE LLABARUGI_GL SET NILAI1=ROUND(NILAI1,2) WHERE UID='" & sUID & "'")
    ' This runs after the marking above, so a type-1 row with NILAI1 of zero is hidden even if it
    ' was marked 'Y'.
    ExecuteSQL("UPDATE LLABARUGI_GL SET TAMPIL='N' WHERE UID='" & sUID & "' AND NILAI1=0 AND TIPE=1")
    Dim NamaField As String() = {"NamaPerusahaan", "RangeTgl", "sTAHUN", "BLN_INI", "THN_LALU", "THN_INI", "lblDalamRibuan", "sAWAL"}
    ' With January selected, the previous-month caption becomes December of the prior year, so
    ' January 2024 gives "Desember 2023".
    Dim NilaiField As String() = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, IIf(RadioGroup1.SelectedIndex = 0, "Bulan : " & cboBulan.Text & " " & cboTahun.Text, "Tahun : " & cboTahun.Text), "Tahun " & cboTahun.Text, IIf(cboBulan.SelectedIndex = 0, "Desember " & CStr(CInt(cboTahun.Text) - 1), cboBulan.Text & " " & cboTahun.Text), CInt(cboTahun.Text) - 1.ToString, "Total", IIf(CheckEdit1.Checked = False, "", "(dalam ribuan)"), CStr(CInt(cboTahun.Text) - 1)}
    ' The detail mode loads the report file whose name ends in Detail.
    ShowReportRibbon(Application.StartupPath & "\Report\LGLLabaRugi" & IIf(RadioGroup1.SelectedIndex = 0, "", "Detail") & ".repx", x, NamaField, NilaiField, "Print Laporan GL-Laba/Rugi", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

  End Sub

  Private Sub frmLapGLLabaRugi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then Me.Close()
  End Sub

  Private Sub frmLapGLLabaRugi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    cboTahun.Properties.Items.Clear()
    ' This gives eleven years ending with the current one, so index 10 below selects the current
    ' year.
    Dim TahunKemaren As Integer = Now.Year - 10
    Dim TahunSekarang As Integer = Now.Year
    Dim I As Integer
    For I = TahunKemaren To TahunSekarang
      cboTahun.Properties.Items.Add(I.ToString, I, 0)
    Next
    cboTahun.SelectedIndex = 10
    ' Month indexes start at zero, so March selects index 2.
    cboBulan.SelectedIndex = Now.Month - 1

    SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
    SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

    cboLevel.Focus()

  End Sub

  Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
    Me.Close()
  End Sub

  Private Sub RadioGroup1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioGroup1.SelectedIndexChanged
    Select Case RadioGroup1.SelectedIndex
      Case 0 'STANDARD
        cboBulan.Properties.ReadOnly = False
        DirectCast(cboBulan.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.Item(0).Visible = True
        cboBulan.SelectedIndex = Now.Month - 1

        CheckEdit1.Enabled = True
      Case 1 'DETAIL
        ' Detail mode clears the month and forces thousands display. Standard mode re-enables the
        ' checkbox but leaves it checked.
        cboBulan.Properties.ReadOnly = True
        DirectCast(cboBulan.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons.Item(0).Visible = False
        cboBulan.SelectedIndex = -1

        CheckEdit1.Checked = True
        CheckEdit1.Enabled = False
    End Select
  End Sub

  Private Function GetWhereBulan(ByVal sPrefiks As String) As String
    If cboBulan.SelectedIndex = 0 Then
      ' For January, the filter pairs December of the previous year with January of the chosen
      ' year.
      sSQL = "((MONTH(" & sPrefiks & ")='12' AND YEAR(" & sPrefiks & ")='" & CInt(cboTahun.Text) - 1 & "') OR (MONTH(" & sPrefiks & ")='" & CStr(cboBulan.SelectedIndex + 1) & "' AND YEAR(" & sPrefiks & ")='" & cboTahun.Text & "'))"
    Else
      ' Otherwise the filter covers the selected month and the one before it, so index 4 gives
      ' months '4' and '5' of the chosen year.
      sSQL = "MONTH(" & sPrefiks & ") IN ('" & CStr(cboBulan.SelectedIndex) & "','" & CStr(cboBulan.SelectedIndex + 1) & "') AND YEAR(" & sPrefiks & ")='" & cboTahun.Text & "'"
    End If

    Return sSQL
  End Function

End Class
