' Posts the general ledger for one branch or for every enabled branch, and can first recalculate
' sales cost. The run button clears the status fields and optionally calls
' ProsesHitungUlangHPPPenjualan. It then builds a MySQL-style connection string for each branch to
' post and passes it to ProsesPosting with the branch code and name. The lookup button fills the
' shared sSQL with the enabled branches for ShowPrompt. The chosen code goes into txtToko, whose
' change handler fills in the branch name.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Partial Public Class frmPostingGL
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Defaults the range to day 1 of the current month through the current moment, so opening the
    ''' form mid-month covers the month so far.
    ''' </summary>
    Private Sub frmPostingGL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Escape closes the form the same way SimpleButton2 does.
    ''' </summary>
    Private Sub frmPostingGL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Each status control is cleared and then repainted with Update, so the old text is gone
    ''' before the long-running work below blocks the UI thread.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        txtCabang.Text = "" : txtCabang.Update()
        txtTransaksi.Text = "" : txtTransaksi.Update()
        MemoEdit1.Text = "" : MemoEdit1.Update()

        ' The recalculation runs once, before any posting, whether one branch or all branches are
        ' posted.
        If CheckEdit1.Checked = True Then ProsesHitungUlangHPPPenjualan()

        Dim myConnStrTmp$ = ""

        ' A typed branch code posts only that branch and uses the name already shown in
        ' txtNamaToko. An empty code falls through to the loop that posts all branches.
        If txtToko.Text <> "" Then
            Select Case txtToko.Text
                Case "001"
                    ' Branch 001 reads its connection from the GetSetting store under the sID & CL
                    ' key, and the stored password is first passed through Decrypt_Word. Branches
                    ' 002 and 003 read MSYSTEM columns ending in 2 or 3 instead.
                    myConnStrTmp = "server = " & GetSetting(sID & CL, "Database", "Server", "") & "; "
                    myConnStrTmp = myConnStrTmp & "Port = " & GetSetting(sID & CL, "Database", "Port", "") & "; "
                    myConnStrTmp = myConnStrTmp & "User ID = " & GetSetting(sID & CL, "Database", "User", "") & "; "
                    myConnStrTmp = myConnStrTmp & "password = " & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & "; "
                    myConnStrTmp = myConnStrTmp & "database = " & GetSetting(sID & CL, "Database", "Database", "") & " "
                Case "002"
                    myConnStrTmp = "server = " & GetFieldValue("MSYSTEM", "", "SERVER2", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "Port = " & GetFieldValue("MSYSTEM", "", "PORT2", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "User ID = " & GetFieldValue("MSYSTEM", "", "USER_NAME2", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "password = " & GetFieldValue("MSYSTEM", "", "PASSWORD2", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "database = " & GetFieldValue("MSYSTEM", "", "DATABASE2", "").ToString & " "
                Case "003"
                    myConnStrTmp = "server = " & GetFieldValue("MSYSTEM", "", "SERVER3", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "Port = " & GetFieldValue("MSYSTEM", "", "PORT3", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "User ID = " & GetFieldValue("MSYSTEM", "", "USER_NAME3", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "password = " & GetFieldValue("MSYSTEM", "", "PASSWORD3", "").ToString & "; "
                    myConnStrTmp = myConnStrTmp & "database = " & GetFieldValue("MSYSTEM", "", "DATABASE3", "").ToString & " "
            End Select

            Call ProsesPosting(myConnStrTmp, txtToko.Text, txtNamaToko.Text)
        Else
            ' i maps directly to a branch code: 1 is 001, 2 is 002 and 3 is 003.
            For i As Integer = 1 To 3
                Select Case i
                    Case 1
                        myConnStrTmp = "server = " & GetSetting(sID & CL, "Database", "Server", "") & "; "
                        myConnStrTmp = myConnStrTmp & "Port = " & GetSetting(sID & CL, "Database", "Port", "") & "; "
                        myConnStrTmp = myConnStrTmp & "User ID = " & GetSetting(sID & CL, "Database", "User", "") & "; "
                        myConnStrTmp = myConnStrTmp & "password = " & Decrypt_Word(GetSetting(sID & CL, "Database", "Password", "")) & "; "
                        myConnStrTmp = myConnStrTmp & "database = " & GetSetting(sID & CL, "Database", "Database", "") & " "

                        ' Branch 001 has no enable flag here, so it is posted on every run of the
                        ' loop.
                        Call ProsesPosting(myConnStrTmp, "001", GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString)
                    Case 2
                        ' Branch 002 is posted only when MSYSTEM.CABANG2 reads exactly "1". Any
                        ' other value skips it without a message.
                        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
                            myConnStrTmp = "server = " & GetFieldValue("MSYSTEM", "", "SERVER2", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "Port = " & GetFieldValue("MSYSTEM", "", "PORT2", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "User ID = " & GetFieldValue("MSYSTEM", "", "USER_NAME2", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "password = " & GetFieldValue("MSYSTEM", "", "PASSWORD2", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "database = " & GetFieldValue("MSYSTEM", "", "DATABASE2", "").ToString & " "

                            Call ProsesPosting(myConnStrTmp, "002", GetFieldValue("MSYSTEM", "", "NCABANG2", "").ToString)
                        End If
                    Case 3
                        ' Branch 003 uses the same "1" test on CABANG3 as branch 002 does on
                        ' CABANG2.
                        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
                            myConnStrTmp = "server = " & GetFieldValue("MSYSTEM", "", "SERVER3", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "Port = " & GetFieldValue("MSYSTEM", "", "PORT3", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "User ID = " & GetFieldValue("MSYSTEM", "", "USER_NAME3", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "password = " & GetFieldValue("MSYSTEM", "", "PASSWORD3", "").ToString & "; "
                            myConnStrTmp = myConnStrTmp & "database = " & GetFieldValue("MSYSTEM", "", "DATABASE3", "").ToString & " "

                            Call ProsesPosting(myConnStrTmp, "003", GetFieldValue("MSYSTEM", "", "NCABANG3", "").ToString)
                        End If
                End Select
            Next
        End If

        ' The completion message appears once after all postings, on both the single-branch and
        ' all-branches paths.
        MsgBox("Proses Posting selesai.", vbInformation, "Posting GL")
    End Sub
    ''' <summary>
    ''' The name lookups for 002 and 003 pass a CABANG2=1 or CABANG3=1 condition. The posting loop
    ''' checks the same flag separately before it reads a name. Any other code clears the name.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        Select Case txtToko.Text
            Case "001"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
            Case "002"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "CABANG2=1", "NCABANG2", "").ToString
            Case "003"
                txtNamaToko.Text = GetFieldValue("MSYSTEM", "CABANG3=1", "NCABANG3", "").ToString
            Case Else
                txtNamaToko.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Builds one UNION ALL query with a row per branch, always starting with 001. For example,
    ''' CABANG2 = "1" and CABANG3 = "0" give rows 001 and 002 only.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        sSQL = "SELECT '001' AS CABANG," & _
               "NAMA_PERUSAHAAN AS NCABANG FROM MSYSTEM " & vbCrLf

        If GetFieldValue("MSYSTEM", "", "CABANG2", "").ToString = "1" Then
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT '002' AS CABANG," & _
                    "NCABANG2 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If

        If GetFieldValue("MSYSTEM", "", "CABANG3", "").ToString = "1" Then
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT '003' AS CABANG," & _
                    "NCABANG3 AS NCABANG FROM MSYSTEM" & vbCrLf
        End If

        ' The query is written to the shared sSQL. Once the prompt confirms, sValues(0) holds the
        ' selected Kode column. Assigning it to txtToko raises EditValueChanged, which fills in
        ' txtNamaToko.
        If ShowPrompt("Prompt Cabang", sSQL, "MSYSTEM", {"Kode", "Nama Cabang"}, False, {"NCABANG"}, {100, 400}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(0)
        End If
    End Sub

End Class
