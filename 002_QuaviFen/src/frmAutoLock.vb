Imports BELREVEX.CELLULAR

''' <summary>
''' The auto-lock that the main window runs on closing while MSYSTEM.AUTOLOCK_HARI is not 0: it
''' locks (LOCKED='Y') the documents of the kinds that LockTransaksi checks whose date lies more
''' than AUTOLOCK_HARI days back, showing each table on frmProgress's line and bar, then closes.
''' </summary>
Public Class frmAutoLock
    Inherits frmProgress
    Private ReadOnly sTables As String() = {"TBELIA", "TJUALA", "TRETURBELIA", "TRETURJUALA", "TTRANSFERGUDANGA", "TREFUNDBELIA", "TREFUNDJUALA",
        "TPEMBAYARANA", "TPENERIMAANA", "TNOTADEBETA", "TNOTAKREDITA", "TTUKARSNBELI", "TTUKARSNJUAL", "TTERIMARETURA", "TGANTIRETURA"}

    Public Sub New()
        Name = "frmAutoLock"
        Text = "Auto Lock"
    End Sub

    Private Sub frmAutoLock_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PB.Properties.Minimum = 0
        PB.Properties.Maximum = sTables.Length
        PB.Properties.Step = 1
        For Each sTable As String In sTables
            lblInfo.Text = sTable
            lblInfo.Update()
            ExecuteSQL("UPDATE " & sTable & " SET LOCKED='Y' WHERE IFNULL(LOCKED,'')<>'Y' AND DATE(TGL) < CURDATE() - INTERVAL (SELECT IFNULL(MAX(AUTOLOCK_HARI),0) FROM MSYSTEM) DAY")
            PB.PerformStep()
            PB.Update()
        Next
        Close()
    End Sub
End Class
