' Splash form that prepares the application before login. The Load handler picks the branding and
' the registry application name, sets the skin and opens the database connection. It then branches
' on the status code returned by `OpenConnection`. In trial mode it enforces the trial start date,
' kept both in the database and in the registry. Load ends by starting `Timer1`, whose first tick
' opens the login form.
Imports BELREVEX.CELLULAR

Public Class frmSplash
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped before showing the login form, so the login form opens only once
        ' and is owned by the splash form.
        Timer1.Enabled = False
        frmLogin.Show(Me)
    End Sub

    Private Sub frmSplash_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        sKANTOR = eKANTOR.BELREVEX

        If sKANTOR = eKANTOR.BELREVEX Then
            pictureEdit2.Image = picDummy1.Image
            labelControl1.Text = "Northwind Code Works" & vbCrLf & "Copyright © 2011-2017"
        Else
            pictureEdit2.Image = picDummy2.Image
            labelControl1.Text = "Bluepeak Data Group" & vbCrLf & "Copyright © 2011-2017"
        End If
        bTrial = True
        If sKANTOR = eKANTOR.BELREVEX Then
            sID = "TRADING_NEW"
        Else
            sID = "S3_TRADING"
        End If

        DevExpress.UserSkins.BonusSkins.Register()
        DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle("Office 2010 Blue")

        ' The first command-line value is appended to `sID` in registry names, so each value gets
        ' its own connection, license and trial settings.
        If CL_New.Count > 0 Then
            CL = CL_New.Item(0)
            CommandLineArgs(0) = CL
        End If

        ' `OpenConnection` returns a "code;message" string. Element 0 selects the branch below and
        ' element 1 is the text shown to the user.
        Dim sVal As String = OpenConnection()
        Dim sVals As String() = sVal.Split(";")

        If bTrial Then sVersi = eVersi.Trial

        Select Case sVals(0)
            Case "0"
                MsgBox(sVals(1), vbExclamation)
                frmLicensed.ShowDialog()
            Case "1"
                MsgBox(sVals(1), vbExclamation)
                frmConnectDB.ShowDialog()
            Case "2"
                ' Codes 2 and 3 close the connection that was just opened. Code 2 also starts the
                ' timer at this point.
                CN.Close()
                Timer1.Enabled = True
                lblVersi.Text = "Versi. " & sVersi.ToString.Replace("_", " ")
            Case "3"
                CN.Close()
                lblVersi.Text = "Versi. " & sVersi.ToString.Replace("_", " ")
                If GetSetting(sID & CommandLineArgs(0), "Licensed", "ID2") = "" Then
                    frmInfoLangganan.ShowDialog()
                Else
                    Dim sLicense As String = Decrypt_Word(GetSetting(sID & CommandLineArgs(0), "Licensed", "ID2")).ToString
                    If sLicense <> "" Then
                        Dim sLicenses As String() = sLicense.Split(";")
                        ' License fields 2 and 3 are ddMMyy text. For example, "150317" gives year
                        ' "20"+"17", month 03 and day 15.
                        Dim dTglAwal As Date = DateSerial(CInt("20" & sLicenses(2).ToString.Substring(4, 2)), CInt(sLicenses(2).ToString.Substring(2, 2)), CInt(sLicenses(2).ToString.Substring(0, 2)))
                        Dim dTglAkhir As Date = DateSerial(CInt("20" & sLicenses(3).ToString.Substring(4, 2)), CInt(sLicenses(3).ToString.Substring(2, 2)), CInt(sLicenses(3).ToString.Substring(0, 2)))
                        ' The info dialog appears when fewer than 4 days remain before the end
                        ' date, including after the end date has passed.
                        If DateDiff("d", Now.ToString("yyyy/MM/dd"), dTglAkhir.ToString("yyyy/MM/dd")) < 4 Then frmInfoLangganan.ShowDialog()
                        ' A start date more than 3 days in the future makes `End` terminate the
                        ' whole process.
                        If Now.AddDays(3) < dTglAwal Then
                            MsgBox("Program ini hanya bisa dijalankan dari tanggal " & vbCrLf & dTglAwal.ToString("dd/MM/yyyy") & " s.d " & dTglAkhir.ToString("dd/MM/yyyy") & vbCrLf & vbCrLf & "Tanggal hari ini : " & Now.ToString("dd/MM/yyyy"), MsgBoxStyle.Exclamation, "BELREVEX.CELLULAR")
                            End
                        End If
                    End If
                End If
            Case Else
        End Select

        If bTrial Then
            ' `bTrial` was set to True above, so this block runs. It adds a `TGL_MULAI` column to
            ' `MSYSTEM`, filled with today, if `information_schema` shows the column is missing.
            If Not bValidFieldValue("information_schema.COLUMNS", "TABLE_SCHEMA='" & GetSetting(sID & CL, "Database", "Database").Replace("\", "\\").Replace("'", "''") & "' AND TABLE_NAME='MSYSTEM' AND COLUMN_NAME='TGL_MULAI'") Then
                ExecuteSQL("ALTER TABLE MSYSTEM ADD (TGL_MULAI DATETIME DEFAULT NULL)")
                ExecuteSQL("UPDATE MSYSTEM SET TGL_MULAI='" & Now.ToString("yyyy/MM/dd") & "'")
            End If

            If GetSetting(sID & CommandLineArgs(0), "Database", "Date") = "" Then SaveSetting(sID & CommandLineArgs(0), "Database", "Date", Format(Now, "yyyy/MM/dd"))
            Dim val As Date = CDate(GetFieldValue("MSYSTEM", "", "TGL_MULAI", ""))
            Dim val1 As Date = CDate(GetSetting(sID & CommandLineArgs(0), "Database", "Date"))
            ' When the database date and the registry date differ, the earlier one overwrites the
            ' other. For example, a database date 5 days older than the registry date is copied
            ' into the registry.
            If val.ToString("yyyy/MM/dd") <> val1.ToString("yyyy/MM/dd") Then
                If val < val1 Then
                    SaveSetting(sID & CommandLineArgs(0), "Database", "Date", Format(val, "yyyy/MM/dd"))
                Else
                    ExecuteSQL("UPDATE MSYSTEM SET TGL_MULAI='" & val1.ToString("yyyy/MM/dd") & "'")
                End If
            End If
            ' A trial start more than 14 days ago quits the program. A start 15 days ago quits,
            ' while one 14 days ago continues.
            If DateDiff("d", CDate(GetSetting(sID & CommandLineArgs(0), "Database", "Date")).ToString("yyyy/MM/dd"), Now.ToString("yyyy/MM/dd")) > 14 Then
                MsgBox("Terima kasih telah menggunakan program trial kami." & vbCrLf _
                                & "Untuk dapat menggunakan program ini seterusnya harap menghubungi marketing kami untuk mendapatkan kode Lisence.", MsgBoxStyle.Information, "Perhatian")
                End
            End If
        End If
        ' The first tick then opens the login form, as in the `Timer1_Tick` handler.
        Timer1.Enabled = True

    End Sub
End Class
