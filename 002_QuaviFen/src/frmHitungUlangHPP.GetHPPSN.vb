' Finds the unit cost of one serial number as of a given position by querying MySQL through the
' form's shared sSQL string and its GetDataSet and GetFieldValue helpers. The main query unions
' cost-bearing records dated before INPOS and keeps the latest one. A sales return is the fallback
' when that finds nothing, and refund or trade-in sources are the fallback when the price is still
' zero. A purchase-refund price can then override the result. MSYSTEM settings choose which
' sources join each query and which cost formula applies, and any exception returns 0.
Imports BELREVEX.CELLULAR
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlTypes

Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' INPOS is compared as text in every query, so "before" and "latest" follow string order of
    ''' the position values. PUSAT other than "Y" adds warehouse transfers as a source.
    ''' </summary>
    Private Function GetHPPSN(ByVal sSN As String, ByVal INPOS As String, Optional ByVal PUSAT As String = "Y") As Double
        Try
            ' Nothing becomes an empty string before escaping, because both values are spliced
            ' inside quoted SQL literals.
            sSN = MySqlHelper.EscapeString(If(sSN, ""))
            INPOS = MySqlHelper.EscapeString(If(INPOS, ""))
            'mencari harga pembelian pertama
            Dim nHrg As Double = 0
            Dim sPos As String = ""
            Dim sUnion As String = ""
            ' Every branch yields the same two columns, HARGA and INPOS, so UNION ALL lines up.
            ' The outer query keeps the single row with the greatest INPOS that is still below the
            ' given position.
            sSQL = "SELECT * FROM(" & vbCrLf
            ' Opening stock cost is price minus per-unit discount. For example, HARGA 1000,
            ' NILAI_DISC 200 and QTY 4 give 950.
            sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            ' With setting "0", purchase and received-return costs also subtract HDISC and add
            ' HONGKOS, HPPN and HLAIN2 per unit. For example, HARGA 1000, NILAI_DISC 100, QTY 2,
            ' HONGKOS 20, HPPN 100 and the rest 0 give 1000-50+10+50 = 1010. Any other value uses
            ' price minus discount only.
            If GetFieldValue("MSYSTEM", "", "HPP_LR_ONGKOSLAIN2", "").ToString = "0" Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(IFNULL(B.HDISC,0)/B.QTY)+(IFNULL(B.HONGKOS,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)-(IFNULL(B.HDISC,0)/B.QTY)+(IFNULL(B.HONGKOS,0)/B.QTY)+(IFNULL(B.HPPN,0)/B.QTY)+(IFNULL(B.HLAIN2,0)/B.QTY),0) AS HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            Else
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TBELIB B INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            End If
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Serial swaps store their serial, price and position under other column names, so
            ' they are aliased to HARGA and INPOS.
            sSQL = sSQL & "SELECT IFNULL(B.HARGA2,0) AS HARGA,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2='" & sSN & "' AND B.INPOS3<'" & INPOS & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT IFNULL(B.HPP_SN,0) AS HARGA,B.INPOS2 AS INPOS FROM TTUKARSNJUAL B WHERE B.SN_LAMA='" & sSN & "' AND B.INPOS2<'" & INPOS & "'" & vbCrLf
            If PUSAT <> "Y" Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TTRANSFERGUDANGB B INNER JOIN TTRANSFERGUDANGC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            End If
            ' With "1", refund and trade-in records compete in the main search. With "0" they are
            ' searched only in the zero-price fallback below. Any other value leaves them out of
            ' both.
            If GetFieldValue("MSYSTEM", "", "HPP_PENJUALAN", "").ToString = "1" Then 'REFUND LANGSUNG
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS FROM TTERIMARETUR2B B WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                ' The two TGANTIRETUR2B branches have opposite SN_RETUR/SN conditions, so each row
                ' counts once, with HARGA_MODAL or HARGA_RETUR.
                sSQL = sSQL & "SELECT IFNULL(B.HARGA_MODAL,0) AS HARGA,B.INPOS_RETUR AS INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & sSN & "' AND B.INPOS_RETUR<'" & INPOS & "' AND B.SN_RETUR<>B.SN" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA_RETUR,0) AS HARGA,B.INPOS_RETUR AS INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & sSN & "' AND B.INPOS_RETUR<'" & INPOS & "' AND B.SN_RETUR=B.SN" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.NILAI_RETUR,0) AS HARGA,B.INPOS FROM TPOTONGNOTA2B B WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TTUKARTAMBAHB B INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TIPE_BARANG='M' AND C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            End If
            sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim dsHrg As New DataSet
            dsHrg = GetDataSet("HARGA", sSQL)
            If dsHrg.Tables("HARGA").Rows.Count > 0 Then
                nHrg = dsHrg.Tables("HARGA").Rows(0)("HARGA")
                sPos = dsHrg.Tables("HARGA").Rows(0)("INPOS").ToString
            Else
                'cari retur jual, pokoknya yang ada history retur jual kita harus patuh
                If GetFieldValue("MSYSTEM", "", "HPP_LR_ONGKOSLAIN2", "").ToString = "0" Then
                    ' This fallback has no INPOS bound and takes the latest sales return ever
                    ' recorded for the serial. HPPN and HLAIN2 are not wrapped in IFNULL here, so
                    ' a NULL in either makes the sum NULL and the price 0.
                    sSQL = "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY)+(B.HPPN/B.QTY)+(B.HLAIN2/B.QTY),0) AS HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' ORDER BY C.INPOS DESC LIMIT 1"
                Else
                    sSQL = "SELECT IFNULL(B.HARGA-(B.NILAI_DISC/B.QTY),0) AS HARGA,C.INPOS FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' ORDER BY C.INPOS DESC LIMIT 1"
                End If
                Dim dsRet As New DataSet
                dsRet = GetDataSet("HARGA", sSQL)
                If dsRet.Tables("HARGA").Rows.Count > 0 Then
                    nHrg = dsRet.Tables("HARGA").Rows(0)("HARGA")
                    sPos = dsRet.Tables("HARGA").Rows(0)("INPOS").ToString
                End If
            End If
            'jika harga tidak ditemukan, cari refund dan barang tukar tambah
            If nHrg = 0 Then
                If GetFieldValue("MSYSTEM", "", "HPP_PENJUALAN", "").ToString = "0" Then
                    'cari retur atas jual, tukar tambah
                    sSQL = "SELECT * FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,B.INPOS FROM TTERIMARETUR2B B WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT IFNULL(B.HARGA_MODAL,0) AS HARGA,B.INPOS_RETUR AS INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & sSN & "' AND B.INPOS_RETUR<'" & INPOS & "' AND B.SN_RETUR<>B.SN" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT IFNULL(B.HARGA_RETUR,0) AS HARGA,B.INPOS_RETUR AS INPOS FROM TGANTIRETUR2B B WHERE B.SN_RETUR='" & sSN & "' AND B.INPOS_RETUR<'" & INPOS & "' AND B.SN_RETUR=B.SN" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT IFNULL(B.NILAI_RETUR,0) AS HARGA,B.INPOS FROM TPOTONGNOTA2B B WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT IFNULL(B.HARGA,0) AS HARGA,C.INPOS FROM TTUKARTAMBAHB B INNER JOIN TTUKARTAMBAHC C ON B.RECNUM=C.RECNUM_BARANG WHERE B.TIPE_BARANG='M' AND C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
                    sSQL = sSQL & ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
                    Dim dsTT As New DataSet
                    dsTT = GetDataSet("HARGA", sSQL)
                    If dsTT.Tables("HARGA").Rows.Count > 0 Then
                        ' Only the price is taken here, and sPos keeps whatever the earlier steps
                        ' set.
                        nHrg = dsTT.Tables("HARGA").Rows(0)("HARGA")
                    End If
                End If
            End If
            'jika harga refund amka refund diprioritaskan
            If GetFieldValue("MSYSTEM", "", "HPP_REFUND_RL", "").ToString = "0" Then
                'HRG REFUND
                Dim sIn_1 As String = ""
                ' Ascending order picks the earliest purchase position before INPOS, not the
                ' latest. sIn_1 stays empty when there is none.
                sSQL = "SELECT INPOS FROM TBELIC WHERE SN='" & sSN & "' AND INPOS<'" & INPOS & "' ORDER BY INPOS LIMIT 1"
                Dim dsNomor As New DataSet
                dsNomor = GetDataSet("TBELIC", sSQL)
                If dsNomor.Tables("TBELIC").Rows.Count > 0 Then
                    sIn_1 = dsNomor.Tables("TBELIC").Rows(0)("INPOS").ToString
                End If
                ' The default upper bound is the current year and month written without padding,
                ' followed by a fixed suffix. It is used only when no later purchase exists.
                Dim sIn_2 As String = Now.Year.ToString & Now.Month.ToString & "9999"
                ' The next purchase after INPOS closes the window, so refunds belonging to a later
                ' purchase cycle are excluded.
                sSQL = "SELECT INPOS FROM TBELIC WHERE SN='" & sSN & "' AND INPOS>'" & INPOS & "' ORDER BY INPOS LIMIT 1"
                Dim dsNomor2 As New DataSet
                dsNomor2 = GetDataSet("TBELIC", sSQL)
                If dsNomor2.Tables("TBELIC").Rows.Count > 0 Then
                    sIn_2 = dsNomor2.Tables("TBELIC").Rows(0)("INPOS").ToString
                End If
                ' BETWEEN is inclusive at both ends, and the newest refund is chosen by RECNUM
                ' rather than by INPOS.
                sSQL = "SELECT IFNULL(B.HARGA,0) AS HARGA FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' AND C.INPOS BETWEEN '" & sIn_1 & "' AND '" & sIn_2 & "' ORDER BY C.RECNUM DESC LIMIT 1"
                Dim dsSN3 As New DataSet
                dsSN3 = GetDataSet("SN3", sSQL)
                If dsSN3.Tables("SN3").Rows.Count > 0 Then
                    nHrg = dsSN3.Tables("SN3").Rows(0)("HARGA")
                End If
            End If
            Return nHrg
        Catch ex As Exception
            ' A failed query or conversion returns 0, the same value as "no price found", so
            ' callers cannot tell the two apart.
            Return 0
        End Try
    End Function
End Class
