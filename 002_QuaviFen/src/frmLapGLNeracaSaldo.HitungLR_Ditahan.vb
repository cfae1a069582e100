' Sets the LNERACASALDO_GL row for the current user and the account code in MSYSTEM.LR_DITAHAN to
' that account's KET and the summed TLR_DITAHAN balance before the selected month.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Partial Public Class frmLapGLNeracaSaldo
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub HitungLR_Ditahan()
        Try
            Dim sL_R As String = CELLULAR.GetFieldValue("MSYSTEM", "", "LR_DITAHAN", "").ToString
            ' SelectedIndex is zero-based, so index 2 gives month 3, day 1.
            Dim dTanggal As Date = cboTahun.Text & "/" & (cboBulan.SelectedIndex + 1) & "/1"
            ' The strict less-than includes only earlier months, and IFNULL yields 0 when none
            ' match.
            Dim dNilai As Double = CELLULAR.GetFieldValue("TLR_DITAHAN", "BLN<'" & dTanggal.ToString("yyyy/MM/dd") & "'", "IFNULL(SUM(DEBET-KREDIT),0)", "")
            ' InvariantCulture writes the value with a '.' decimal separator.
            CELLULAR.sSQL = "UPDATE LNERACASALDO_GL SET " &
                            "NPERKIRAAN='" & MySqlHelper.EscapeString(CELLULAR.GetFieldValue("MPERKIRAAN", "KODE='" & MySqlHelper.EscapeString(sL_R) & "'", "KET", "").ToString) & "'," &
                            "NILAI1='" & dNilai.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," &
                            "NILAI2='0'," &
                            "NILAI3='0' " &
                            "WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "' AND " &
                            "PERKIRAAN='" & MySqlHelper.EscapeString(sL_R) & "' "
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Catch ex As Exception
            ' Any error is only shown to the user, so the row stays unchanged.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
