' Handles the main ribbon form's window events. On activation it picks the background picture. On
' closing it may show the auto-lock dialog, offer a database backup, and remove this session's
' record. Key presses open serial-number and stock lookups or toggle the menu panels. The
' MKOMPUTER row is deleted and frmLogin2 closed only on the closing paths that leave e.Cancel
' unset.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports System
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Imports System.Drawing.Printing
Imports DevExpress.Utils

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub frmUtama_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated

        picMain.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        ' A standard-theme setting of "1", stored under sID plus the first command-line argument,
        ' clears the wallpaper. Otherwise the user's MLOGIN wallpaper is loaded, falling back to a
        ' built-in picture chosen by sKANTOR.
        If GetSetting(sID + CommandLineArgs(0), "Setup", "TemaStandar", "0") = "1" Then
            picMain.Image = Nothing
        Else
            picMain.Image = GetImageFromDB("MLOGIN", "UID='" + MySqlHelper.EscapeString(sUserName) + "'", "WALLPAPER")
            If picMain.Image Is Nothing Then
                If sKANTOR = eKANTOR.BELREVEX Then
                    picMain.Image = picDummy.Image
                Else
                    picMain.Image = picDummy2.Image
                End If

            End If
            ' picSetting is updated only in this branch; with the standard theme it keeps whatever
            ' image it already had.
            picSetting.Image = picMain.Image
        End If

    End Sub

    Private Sub frmUtama_DockChanged(sender As Object, e As EventArgs) Handles MyBase.DockChanged

    End Sub

    Private Sub frmUtama_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A nonzero AUTOLOCK_HARI shows frmAutoLock modally before any backup question.
        If CDbl(GetFieldValue("MSYSTEM", "", "AUTOLOCK_HARI", "")) <> 0 Then
            frmAutoLock.ShowDialog()
        End If
        If GetFieldValue("MSYSTEM", "", "BACKUP_DB", "").ToString = "0" Then
            Dim iDBkp As MsgBoxResult
            Dim sFileDbBackup As String
            ' The name is the company name plus a day-month-year and hour-minute stamp, so two
            ' backups made in the same minute get the same file name.
            sFileDbBackup = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString + " " + Format(Now(), "dd-MM-yyyy HHmm").ToString + ".sql"
            ' BACKUP_PATH holds semicolons in place of backslashes, which are converted back here.
            ' Yes backs up, No closes without a backup, and Cancel keeps the form open.
            iDBkp = MsgBox("Backup database? (ke " + GetFieldValue("MSYSTEM", "", "BACKUP_PATH", "").ToString.Replace(";", "\") + "\" + sFileDbBackup + ")", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Message")
            If iDBkp = MsgBoxResult.Yes Then
                ' A failed backup cancels the close, so the session row in MKOMPUTER is kept.
                If Not BackupMySQLDatabase(GetFieldValue("MSYSTEM", "", "BACKUP_PATH", "").ToString.Replace(";", "\") + "\" + sFileDbBackup) Then
                    e.Cancel = True
                Else
                    ' Deletes the row that registers this computer and user as logged in, then
                    ' closes the login form.
                    ExecuteSQL("DELETE FROM MKOMPUTER WHERE KOMPUTER='" + MySqlHelper.EscapeString(My.Computer.Name) + "' AND USER_ID='" + MySqlHelper.EscapeString(sUserName) + "' ")
                    frmLogin2.Close()
                End If
            ElseIf iDBkp = MsgBoxResult.No Then
                ExecuteSQL("DELETE FROM MKOMPUTER WHERE KOMPUTER='" + MySqlHelper.EscapeString(My.Computer.Name) + "' AND USER_ID='" + MySqlHelper.EscapeString(sUserName) + "' ")
                frmLogin2.Close()
            Else
                e.Cancel = True
            End If

        Else
            ' Any BACKUP_DB value other than "0" skips the prompt and ends the session directly.
            ExecuteSQL("DELETE FROM MKOMPUTER WHERE KOMPUTER='" + MySqlHelper.EscapeString(My.Computer.Name) + "' AND USER_ID='" + MySqlHelper.EscapeString(sUserName) + "' ")
            frmLogin2.Close()
        End If


    End Sub

    Private Sub frmUtama_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Alt And e.KeyCode = Keys.F1 Then
            frmStatusSN.ShowDialog()
        ElseIf e.Alt And e.KeyCode = Keys.F2 Then
            ' Alt+F2 opens the serial-number history report as an MDI child of this form.
            frmLapHistorisSN.MdiParent = Me
            frmLapHistorisSN.Show()
            frmLapHistorisSN.Focus()
#Region "TEKS : ESTIMASI STOK"
        ElseIf e.Alt And e.KeyCode = Keys.F3 Then
            ' Sums stock across all warehouse rows per item. Outside the central store, the join
            ' keeps only the current store's rows and adds the store as a CABANG column, giving
            ' the eleventh column that the caption, width and visibility arrays below expect.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.BARCODE,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                IIf(sToko = sTokoPusat, "", ",'" + sToko + "' AS CABANG") &
                " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                IIf(sToko = sTokoPusat, "", "AND '" + sToko + "'=B.CABANG") &
                " GROUP BY A.NAMA,A.BARCODE,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                IIf(sToko = sTokoPusat, "", ",B.CABANG") & ") TBA "
            ' The prompt's result is not used; the shortcut only lets the user browse estimated
            ' stock.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "Barcode", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, New String() {"NAMA"}, New Integer() {380, 120, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, False) Then

            End If
#End Region
#Region "TEKS : LOGOUT"
        ElseIf e.Control And e.Alt And e.KeyCode = Keys.L Then
            ' Ctrl+Alt+L toggles the panels: when GroupControl3 is hidden it shows the menus and
            ' hides GroupControl5 and the administrator panel; otherwise it hides only
            ' GroupControl3.
            If Not GroupControl3.Visible = True Then
                panelMenus.Visible = True
                GroupControl3.Visible = True
                GroupControl5.Visible = False
                panelAdministrator.Visible = False
            Else

                GroupControl3.Visible = False
            End If
#End Region
        End If

    End Sub

End Class
