' Prints the general-ledger trial balance report for the current user. The run button checks two
' system parameters, then runs either the standard or the detailed process. It then adjusts the
' user's rows in LNERACASALDO_GL: it scales them, marks which rows are visible and rounds them.
' Last, it opens the report file with a row filter and positional parameters. The year, month and
' mode pickers feed both the filter text and the report labels.
Imports BELREVEX
Imports System.Windows.Forms
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils

Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' A blank parameter value stops the run before anything is written to LNERACASALDO_GL.
        If CELLULAR.GetFieldValue("MSYSTEM", "", "LR_BERJALAN", "").ToString = "" Then
            MsgBox("Tentukan dahulu perkiraan untuk Laba rugi berjalan di Parameter system")
            Exit Sub
        End If
        If CELLULAR.GetFieldValue("MSYSTEM", "", "LR_DITAHAN", "").ToString = "" Then
            MsgBox("Tentukan dahulu perkiraan untuk Laba rugi ditahan di Parameter system")
            Exit Sub
        End If
        Dim sWhereBase As String = ""
        ' Single quotes in the user name are doubled so the name stays inside the SQL literal.
        ' sWhereUid drives the update statements and sWhereBase filters the report.
        Dim sWhereUid As String = "UID='" & Replace(sUserName, "'", "''") & "'"
        sWhereBase = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' Both choices limit rows to levels up to the chosen index plus one, so index 2 keeps
        ' levels 1 to 3. Only choice 1 also requires TAMPIL='Y'.
        If cboCetakPenuh.SelectedIndex = 1 Then
            sWhereBase += "AND [TAMPIL]='Y' "
            sWhereBase += "AND [I_LEVEL] <= '" & cboLevel.SelectedIndex + 1 & "' "
        Else
            sWhereBase += "AND [I_LEVEL] <= '" & cboLevel.SelectedIndex + 1 & "' "
        End If
        frmProgress2.Show()
        If RadioGroup1.SelectedIndex = 0 Then
            ProsesStandard()
        Else
            ProsesDetail()
        End If
        ' Divides all three value columns by 1000 before any visibility test. The "(dalam ribuan)"
        ' label is added later from the same checkbox.
        If CheckEdit1.Checked Then
            CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET NILAI1=NILAI1/1000,NILAI2=NILAI2/1000,NILAI3=NILAI3/1000 WHERE " & sWhereUid)
        End If

        If cboCetakPenuh.SelectedIndex = 1 Then
            ' Standard mode picks account rows (TIPE=1) with any non-zero value, and detailed mode
            ' picks those with THN<>0.
            CELLULAR.sSQL = "SELECT PERKIRAAN,IFNULL(LEVEL1,'') AS LEVEL1,IFNULL(LEVEL2,'') AS LEVEL2,IFNULL(LEVEL3,'') AS LEVEL3,IFNULL(LEVEL4,'') AS LEVEL4,IFNULL(LEVEL5,'') AS LEVEL5,IFNULL(LEVEL6,'') AS LEVEL6 FROM LNERACASALDO_GL WHERE " & sWhereUid & " AND TIPE=1 " & IIf(RadioGroup1.SelectedIndex = 0, "AND (NILAI1<>0 OR NILAI2<>0 OR NILAI3<>0)", "AND THN<>0")
            Dim MyData As New DataSet
            MyData = CELLULAR.GetDataSet("LNERACASALDO_GL", CELLULAR.sSQL)
            If MyData.Tables("LNERACASALDO_GL").Rows.Count > 0 Then
                For i As Integer = 0 To MyData.Tables("LNERACASALDO_GL").Rows.Count - 1
                    Dim sPer As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("PERKIRAAN").ToString
                    Dim sLevel1 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL1").ToString
                    Dim sLevel2 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL2").ToString
                    Dim sLevel3 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL3").ToString
                    Dim sLevel4 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL4").ToString
                    Dim sLevel5 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL5").ToString
                    Dim sLevel6 As String = MyData.Tables("LNERACASALDO_GL").Rows(i).Item("LEVEL6").ToString

                    ' Marks the row's parent accounts LEVEL1 to LEVEL6 as visible, so each
                    ' non-zero account prints under its headings. Empty levels were turned into ''
                    ' and match no account.
                    CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET TAMPIL='Y' WHERE " & sWhereUid & " AND PERKIRAAN IN ('" & Replace(sLevel1, "'", "''") & "','" & Replace(sLevel2, "'", "''") & "','" & Replace(sLevel3, "'", "''") & "','" & Replace(sLevel4, "'", "''") & "','" & Replace(sLevel5, "'", "''") & "','" & Replace(sLevel6, "'", "''") & "')")
                Next
                ' After the parents, marks the matching account rows themselves.
                CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET TAMPIL='Y' WHERE " & sWhereUid & " AND " & IIf(RadioGroup1.SelectedIndex = 0, "(NILAI1<>0 OR NILAI2<>0 OR NILAI3<>0)", "THN<>0"))
            End If
        End If
        ' Separator and BALANCE rows are made visible whatever their values are.
        CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET TAMPIL='Y' WHERE " & sWhereUid & " AND PERKIRAAN='SEPARATOR'")
        CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET TAMPIL='Y' WHERE " & sWhereUid & " AND NPERKIRAAN='BALANCE'")

        ' Rounding must come before the next step, so a residue such as 0.004 becomes 0 and that
        ' account is hidden.
        CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET NILAI1=ROUND(NILAI1,2) WHERE " & sWhereUid)

        ' Runs after the marking above, so an account row with NILAI1 = 0 is hidden even if NILAI2
        ' or NILAI3 made it visible.
        CELLULAR.ExecuteSQL("UPDATE LNERACASALDO_GL SET TAMPIL='N' WHERE " & sWhereUid & " AND NILAI1=0 AND TIPE=1")


        ' Names and values are matched by position, and both arrays hold eight items.
        Dim sParam() As String = {"NamaPerusahaan", "RangeTgl", "sTAHUN", "BLN_INI", "THN_LALU", "THN_INI", "lblDalamRibuan", "sAWAL"}
        ' For January, BLN_INI shows December of the year before, so Januari 2024 gives "Desember
        ' 2023". Otherwise it shows the chosen month and year.
        Dim sValue() As String = {CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, IIf(RadioGroup1.SelectedIndex = 0, "Bulan : " & cboBulan.Text & " " & cboTahun.Text, "Tahun : " & cboTahun.Text), "Tahun " & cboTahun.Text, IIf(cboBulan.SelectedIndex = 0, "Desember " & CInt(cboTahun.Text) - 1, cboBulan.Text & " " & cboTahun.Text), CInt(cboTahun.Text) - 1.ToString, "Total", IIf(CheckEdit1.Checked = False, "", "(dalam ribuan)"), CInt(cboTahun.Text) - 1}
        ' Opens LGLNeraca.repx or LGLNeracaDetail.repx from the Report folder under the startup
        ' path, filtered by sWhereBase.
        ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LGLNeraca" & IIf(RadioGroup1.SelectedIndex = 0, "", "Detail") & ".repx", sWhereBase, sParam, sValue, "Print Laporan GL-Neraca Saldo", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapGLNeracaSaldo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapGLNeracaSaldo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboTahun.Properties.Items.Clear()
        ' Adds eleven years, from ten years ago up to this year, so index 10 below picks the
        ' current year.
        For i As Integer = Now.Year - 10 To Now.Year
            cboTahun.Properties.Items.Add(i.ToString, i, 0)
        Next
        cboTahun.SelectedIndex = 10
        ' Month indexes run from 0, so the current month is Now.Month - 1.
        cboBulan.SelectedIndex = Now.Month - 1
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        cboLevel.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub PanelControl2_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl2.Paint

    End Sub

    ''' <summary>
    ''' The detailed mode is yearly. The month is locked at December, the year's last month, which
    ''' bounds its settlements; switching back restores the current month.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        Select Case RadioGroup1.SelectedIndex
            Case 0
                cboBulan.Properties.ReadOnly = False
                cboBulan.Properties.Buttons(0).Visible = True
                cboBulan.SelectedIndex = Now.Month - 1
            Case 1
                cboBulan.Properties.ReadOnly = True
                cboBulan.Properties.Buttons(0).Visible = False
                cboBulan.SelectedIndex = 11
        End Select
    End Sub

    ''' <summary>
    ''' Writes the filter into CELLULAR.sSQL, which replaces the old value there, and returns it.
    ''' The filter covers the chosen month and the month before it.
    ''' </summary>
    Private Function GetWhereBulan(ByVal sPrefiks As String) As String
        Dim sWhere As String = ""
        If cboBulan.SelectedIndex = 0 Then
            ' January (index 0) reaches back to December of the previous year, so January 2024
            ' matches 12/2023 or 1/2024.
            sWhere = "((MONTH(" & sPrefiks & ")='12' AND YEAR(" & sPrefiks & ")='" & CInt(cboTahun.Text) - 1 & "') OR (MONTH(" & sPrefiks & ")='" & cboBulan.SelectedIndex + 1 & "' AND YEAR(" & sPrefiks & ")='" & cboTahun.Text & "'))"
            CELLULAR.sSQL = sWhere
        Else
            ' The index is one less than the month number, so March (index 2) matches months '2'
            ' and '3' of the chosen year.
            sWhere = "MONTH(" & sPrefiks & ") IN ('" & cboBulan.SelectedIndex & "','" & cboBulan.SelectedIndex + 1 & "') AND YEAR(" & sPrefiks & ")='" & cboTahun.Text & "'"
            CELLULAR.sSQL = sWhere
        End If
        Return CELLULAR.sSQL
    End Function

End Class
