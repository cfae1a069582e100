' Works out the per-unit cost of one serial number as it stood just before a given posting
' position. A union of opening stock, purchases, received returns, serial swaps and a second
' returns table keeps only rows whose position sorts below INPOS, and the row with the highest
' position wins. When no row matches, the latest sales return for the serial is used instead, with
' no position limit. A system setting can then let the latest purchase-refund price override
' either result. Each query goes through the form's shared sSQL field, which every step
' overwrites.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraNavBar
Imports MySql.Data.MySqlClient


Partial Public Class frmPostingGL
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns 0 when no source has a row, and also when any query or conversion throws, so callers
    ''' cannot tell a missing cost from a failure.
    ''' </summary>
    Private Function GetHPPSN(ByVal sSN As String, ByVal INPOS As String) As Double
        Try
            Dim sHarga As Double = 0
            Dim sPOS As String = ""
            sSN = MySqlHelper.EscapeString(If(sSN, ""))
            INPOS = MySqlHelper.EscapeString(If(INPOS, ""))
            sSQL = "SELECT * FROM(" & vbCrLf
            ' The per-unit price nets out the line discount: HARGA 100, NILAI_DISC 20 and QTY 4
            ' give 95. A NULL term or a zero QTY makes the whole expression NULL, which IFNULL
            ' turns into 0.
            sSQL &= "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(B.HDISC/B.QTY)+(B.HONGKOS/B.QTY)+(B.HPPN/B.QTY)+(B.HLAIN2/B.QTY),0) AS HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(B.HDISC/B.QTY)+(B.HONGKOS/B.QTY)+(B.HPPN/B.QTY)+(B.HLAIN2/B.QTY),0) AS HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT IFNULL(B.HARGA2,0) AS HARGA,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2='" & sSN & "' AND B.INPOS3<'" & INPOS & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT IFNULL(B.HPP_SN,0) AS HARGA,B.INPOS2 AS INPOS FROM TTUKARSNJUAL B WHERE B.SN_LAMA='" & sSN & "' AND B.INPOS2<'" & INPOS & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS FROM TTERIMARETUR2B B WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
            ' INPOS is compared and sorted as text, so positions order lexically, and LIMIT 1
            ' keeps the latest one.
            sSQL &= ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim MyDs As New DataSet
            MyDs = GetDataSet("HARGA", sSQL)
            If MyDs.Tables("HARGA").Rows.Count > 0 Then
                sHarga = MyDs.Tables("HARGA").Rows(0).Item("HARGA")
                sPOS = MyDs.Tables("HARGA").Rows(0).Item("INPOS").ToString
            Else
                sSQL = "SELECT IFNULL(B.HARGA-(IFNULL(B.NILAI_DISC,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' ORDER BY C.INPOS DESC LIMIT 1"
                Dim dsS3 As New DataSet
                dsS3 = GetDataSet("HARGA", sSQL)
                If dsS3.Tables("HARGA").Rows.Count > 0 Then
                    sHarga = dsS3.Tables("HARGA").Rows(0).Item("HARGA")
                    sPOS = dsS3.Tables("HARGA").Rows(0).Item("INPOS").ToString
                End If
            End If

            ' This runs after either branch, so a refund row replaces the price found above. The
            ' refund row is chosen by the highest RECNUM rather than by position.
            If GetFieldValue("MSYSTEM", "", "HPP_REFUND_RL", "").ToString = "0" Then
                sSQL = "SELECT IFNULL(B.HARGA,0) AS HARGA FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' ORDER BY C.RECNUM DESC LIMIT 1"
                Dim dsRetR As New DataSet
                dsRetR = GetDataSet("SN3", sSQL)
                If dsRetR.Tables("SN3").Rows.Count > 0 Then
                    sHarga = dsRetR.Tables("SN3").Rows(0).Item("HARGA")
                End If
            End If

            Return sHarga
        Catch ex As Exception
            Return 0
        End Try
    End Function


End Class
