' Picks a SQL expression that labels each result row according to the grouping chosen in rgTotal,
' then passes it in turn to three tracking calculations.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports DevExpress.XtraReports.UI
Imports DevExpress.Export
Imports DevExpress.XtraPrinting

Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub NewCreateTempTable()
        ' These defaults stay when rgTotal's index is outside 0 to 5, such as -1 when nothing is
        ' selected.
        Dim Nama As String = "MPELANGGAN.NAMA"
        Dim Nama2 As String = "MSUPPLIER.NAMA"

        Select Case rgTotal.SelectedIndex
            Case 0
                Nama = "MPELANGGAN.NAMA"
                Nama2 = "MSUPPLIER.NAMA"
            Case 1
                ' The subquery is correlated on the outer alias A, and LIMIT 1 keeps it to one
                ' value.
                Nama = "(SELECT K.NAMA FROM MKLPPELANGGAN K INNER JOIN MPELANGGAN B ON K.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"
                Nama2 = "(SELECT K.NAMA FROM MKLPPELANGGAN K INNER JOIN MPELANGGAN B ON K.KODE=B.KLP WHERE B.KODE=A.PELANGGAN LIMIT 1)"

            Case 2
                ' Code S01 becomes 'S01 - ' plus the salesman name; in MySQL, CONCAT returns NULL
                ' when no MSALESMAN row matches.
                Nama = "CONCAT(A.SALESMAN,' - ',(SELECT NAMA FROM MSALESMAN WHERE KODE=A.SALESMAN))"
                Nama2 = "''"
            Case 3
                Nama = "A.NO_FAKTUR"
                Nama2 = "A.NO_FAKTUR"
            Case 4
                Nama = "A.REF"
                Nama2 = "A.REF"
            Case 5
                ' Zero-padded year/month/day text sorts in date order.
                Nama = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
                Nama2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
        End Select

        Hitung_Tracking1(Nama)
        Hitung_Tracking2(Nama)
        Hitung_TrackingDLL(Nama)
    End Sub

End Class
