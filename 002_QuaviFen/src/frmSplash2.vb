' Splash form that picks the registry key names, skin and branding at load, then opens the shared
' database connection when shown. The result code from that connection attempt decides whether a
' licence dialog, a connection dialog, or a check of the stored subscription key comes first.
' Timer1 is switched on at the end of Shown, so its single tick runs only after any of those
' dialogs closes, and it then opens a login form. The shared connection CN is closed in Shown for
' connected results and cleared on closing.
Imports DevExpress.UserSkins
Imports DevExpress.LookAndFeel

Partial Public Class frmSplash2

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Switched off first so the tick runs only once.
        Timer1.Enabled = False
        ' The start's choice of its login, made once Shown's licence and connection checks have
        ' connected: MSYSTEM.STARTUP 0 keeps the splash with frmLogin, any other value hands on to
        ' frmLogin2. A start whose checks did not connect goes on to frmLogin.
        If BELREVEX.CELLULAR.bKoneksi Then
            ' Adds the STARTUP column to MSYSTEM if it is missing and sets every row to 1, so a
            ' first run after that goes to frmLogin2.
            If BELREVEX.CELLULAR.bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(BELREVEX.CELLULAR.sID & BELREVEX.CELLULAR.CL, "Database", "Database", "") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='STARTUP'") = False Then
                BELREVEX.CELLULAR.ExecuteSQL("ALTER TABLE MSYSTEM ADD (STARTUP INT(1) DEFAULT NULL)")
                BELREVEX.CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET STARTUP=1")
            End If
            ' An empty condition reads STARTUP from MSYSTEM with no filter.
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "STARTUP", "").ToString <> "0" Then
                frmLogin2.Show()
                Me.Close()
                Exit Sub
            End If
        End If
        frmLogin.Show(Me)
    End Sub

    Private Sub frmSplash2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub frmSplash2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        sKANTOR = eKANTOR.BELREVEX

        If sKANTOR = eKANTOR.BELREVEX Then
            ' sID is the prefix of every registry application name this form reads, joined with CL
            ' or CommandLineArgs(0).
            BELREVEX.CELLULAR.sID = "TRADING"
        Else
            BELREVEX.CELLULAR.sID = "S3_TRADING"
        End If

        If CL_New.Count > 0 Then
            BELREVEX.CELLULAR.CL = CL_New(0)
        End If

        If (sKANTOR = eKANTOR.BELREVEX) Then
            pictureEdit2.Image = picDummy1.Image
            labelControl1.Text = "Northwind Retail Apps" & Chr(13) & Chr(10) & "Copyright © " & Now.Year.ToString
        Else
            pictureEdit2.Image = picDummy2.Image
            labelControl1.Text = "Contoso Point Tools" & Chr(13) & Chr(10) & "Copyright © " & Now.Year.ToString
        End If
        If CL_New.Count > 0 Then
            BELREVEX.CELLULAR.CL = CL_New(0)
            ' CommandLineArgs(0) becomes the registry key suffix used below and in Shown.
            CommandLineArgs(0) = BELREVEX.CELLULAR.CL
        End If
        
        ' Bonus skins are registered before the default skin is set on the default look and feel.
        BonusSkins.Register()
        UserLookAndFeel.Default.SetSkinStyle("Office 2010 Blue")

        ' The comparison is made in upper case, so any casing of the stored value swaps in the
        ' alternate picture and label.
        If GetSetting(BELREVEX.CELLULAR.sID & CommandLineArgs(0), "Setup", "Toko", "").ToString.ToUpper = "TOKO EMAS" Then
            PictureEdit3.Image = PictureEdit4.Image
            LabelControl5.Text = "TOKO EMAS"
        End If

    End Sub

    Private Sub frmSplash2_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' OpenConnection returns a code and a message separated by ";"; the code is read from
        ' arrErr(0) and the message from arrErr(1).
        Dim arrErr() As String = BELREVEX.CELLULAR.OpenConnection.Split(";")
        Select Case arrErr(0)
            Case Is = "0"
                MsgBox(arrErr(1), MsgBoxStyle.Exclamation)
                frmLicensed.ShowDialog(Me)
            Case Is = "1"
                MsgBox(arrErr(1), MsgBoxStyle.Exclamation)
                frmConnectDB.ShowDialog(Me)
            Case Is = "2"
                BELREVEX.CELLULAR.CN.Close()
                Timer1.Enabled = True
                lblVersi.Text = "Versi. " & BELREVEX.CELLULAR.sVersi.ToString.Replace("_", " ")
            Case Is = "3"
                BELREVEX.CELLULAR.CN.Close()
                lblVersi.Text = "Versi. " & BELREVEX.CELLULAR.sVersi.ToString.Replace("_", " ")

                ' Without a stored ID2 key, the subscription info dialog opens instead of the date
                ' checks.
                If GetSetting(BELREVEX.CELLULAR.sID & CommandLineArgs(0), "Licensed", "ID2", "") = "" Then
                    Call frmInfoLangganan.ShowDialog()
                Else
                    Dim sKey As String = BELREVEX.CELLULAR.Decrypt_Word(GetSetting(BELREVEX.CELLULAR.sID & CommandLineArgs(0), "Licensed", "ID2", "")).ToString
                    If sKey <> "" Then
                        Dim arrLicensed() As String = sKey.Split(";")
                        ' Each date field is read as characters 0-1 day, 2-3 month and 4-5 a
                        ' two-digit year, with "20" put in front of the year.
                        Dim dtStartDate As Date = DateSerial(CInt("20" & arrLicensed(2).ToString.Substring(4, 2)), CInt(arrLicensed(2).ToString.Substring(2, 2)), CInt(arrLicensed(2).ToString.Substring(0, 2)))
                        Dim dtEndDate As Date = DateSerial(CInt("20" & arrLicensed(3).ToString.Substring(4, 2)), CInt(arrLicensed(3).ToString.Substring(2, 2)), CInt(arrLicensed(3).ToString.Substring(0, 2)))
                        ' Fewer than 4 days left before the end date shows the subscription info
                        ' dialog, and start continues afterwards.
                        If DateDiff("d", Now.ToString("yyyy/MM/dd"), dtEndDate.ToString("yyyy/MM/dd")) < 4 Then
                            Call frmInfoLangganan.ShowDialog()
                        End If
                        ' A start date more than 3 days ahead shows the allowed range and ends the
                        ' program with End.
                        If Now.AddDays(3) < dtStartDate Then
                            MsgBox("Program ini hanya bisa dijalankan dari tanggal " & vbCrLf & dtStartDate.ToString("dd/MM/yyyy") & " s.d " & dtEndDate.ToString("dd/MM/yyyy") & vbCrLf & vbCrLf & "Tanggal hari ini : " & Now.ToString("dd/MM/yyyy"), MsgBoxStyle.Exclamation, "BELREVEX.CELLULAR")
                            End
                        End If
                    End If
                End If
        End Select
        ' Set for every result code, including 0 and 1, after their dialogs close.
        Timer1.Enabled = True
    End Sub

    Private Sub frmSplash2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Exceptions while closing the connection are caught and ignored, so the form still
        ' closes.
        Try
            If BELREVEX.CELLULAR.CN.State = ConnectionState.Open Then
                BELREVEX.CELLULAR.CN.Close() : BELREVEX.CELLULAR.CN = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
