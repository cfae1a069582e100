' Rewrites INPOS on TJUALC rows whose INPOS is 2019120002 and whose DOE date is after 2021/06/18.
' Each matched row, keyed by RECNUM, gets the largest URUT from INPOS rows whose BATAS equals its
' SN.
Imports BELREVEX.CELLULAR
Public Class frmFixInpos
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim DS As New DataSet
        Try
            sSQL = "SELECT * FROM TJUALC WHERE DATE(DOE)>'2021/06/18' AND INPOS='2019120002'"
            DS = GetDataSet("INPOS", sSQL)
            ' With no matching rows nothing is updated, no message appears and the form stays
            ' open.
            If DS.Tables("INPOS").Rows.Count > 0 Then
                Dim nSN As String = "", nRNUM As String = "", nINPOS As String = ""
                For i As Integer = 0 To DS.Tables("INPOS").Rows.Count - 1
                    nSN = DS.Tables("INPOS").Rows(i)("SN").ToString
                    nRNUM = DS.Tables("INPOS").Rows(i)("RECNUM").ToString
                    nINPOS = GetFieldValue("INPOS", "BATAS='" & SqlText(nSN) & "'", "MAX(URUT)", "").ToString
                    ExecuteSQL("UPDATE TJUALC SET INPOS='" & SqlText(nINPOS) & "' WHERE RECNUM='" & SqlText(nRNUM) & "'")
                Next
                MsgBox("BERHASIL")
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Backslashes are doubled and single quotes are doubled, so O'B becomes O''B inside a quoted
    ''' literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
