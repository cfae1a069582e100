' Builds and shows a text summary of a serial number's last recorded status, read from STATUS_SN
' or, in service mode, from STATUS_SERVICE. StatusSN reads the first matching row, adds the item
' name and warehouse names through GetFieldValue lookups, then picks a price query by the row's
' JFORM code. All SQL is built by string concatenation, so every value is first passed through
' SqlTextStatusSN. The shared sSQL variable is overwritten on each query. The finished text goes
' into frmMsgStatusSN, which is shown modally.
Imports DevExpress
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters
Partial Module ModuleProject

    ''' <summary>
    ''' Prepares a value for a single-quoted MySQL literal by doubling backslashes first and then
    ''' quotes, so O'K\1 becomes O''K\\1. Nothing becomes an empty string, so a null SN searches for
    ''' SN=''.
    ''' </summary>
    Private Function SqlTextStatusSN(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' sAtas becomes the upper-cased dialog heading. bService switches the source table and
    ''' suppresses the service notice.
    ''' </summary>
    Public Sub StatusSN(ByVal SN As String, Optional ByVal sAtas As String = "", Optional ByVal bService As Boolean = False)
        Try
            Dim sSNq As String = SqlTextStatusSN(SN)
            If bService = False Then
                sSQL = "SELECT * FROM STATUS_SN WHERE SN='" & sSNq & "'"
            Else
                sSQL = "SELECT * FROM STATUS_SERVICE WHERE SN='" & sSNq & "'"
            End If
            Dim ds As New DataSet
            ds = GetDataSet("SN", sSQL)
            ' Only row 0 is used, even if several rows share the SN.
            If ds.Tables("SN").Rows.Count > 0 Then
                Dim s As String = ""
                Dim sKlp As String = ds.Tables("SN").Rows(0).Item("KLP").ToString
                Dim sKode As String = ds.Tables("SN").Rows(0).Item("KODE").ToString
                ' The item name is looked up in MBARANG by the row's KLP and KODE pair. Both are
                ' escaped because they are read back from the database.
                Dim sNBrg As String = GetFieldValue("MBARANG", "KLP='" & SqlTextStatusSN(sKlp) & "' AND KODE='" & SqlTextStatusSN(sKode) & "'", "NAMA", "").ToString
                s = sNBrg & vbNewLine & SN & vbNewLine
                s &= vbNewLine & ds.Tables("SN").Rows(0).Item("NFORM").ToString.ToUpper & vbNewLine
                s &= vbNewLine & ds.Tables("SN").Rows(0).Item("BUKTI").ToString
                s &= vbNewLine & ds.Tables("SN").Rows(0).Item("REF").ToString
                ' CDate fails on a null or non-date TGL, and the Catch then reports only the
                ' exception message.
                s &= vbNewLine & CDate(ds.Tables("SN").Rows(0).Item("TGL")).ToString("dd/MM/yyyy")
                s &= vbNewLine & ds.Tables("SN").Rows(0).Item("NRELASI").ToString & vbNewLine
                ' A warehouse transfer shows both the source and destination warehouse codes, with
                ' each name in brackets and "KE" between them. Every other form shows the single
                ' GD warehouse.
                If ds.Tables("SN").Rows(0).Item("NFORM").ToString.ToUpper = "TRANSFER GUDANG" Then
                    ' DR_GD and KE_GD are fetched in two separate lookups keyed by the document
                    ' number in BUKTI.
                    Dim sDr As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlTextStatusSN(ds.Tables("SN").Rows(0).Item("BUKTI").ToString) & "'", "DR_GD", "").ToString
                    Dim sKe As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlTextStatusSN(ds.Tables("SN").Rows(0).Item("BUKTI").ToString) & "'", "KE_GD", "").ToString
                    s &= vbNewLine & sDr
                    s &= " [" & GetFieldValue("MGUDANG", "KODE='" & SqlTextStatusSN(sDr) & "'", "NAMA", "") & "]" & vbNewLine & "KE"
                    s &= vbNewLine & sKe
                    s &= " [" & GetFieldValue("MGUDANG", "KODE='" & SqlTextStatusSN(sKe) & "'", "NAMA", "") & "]" & vbNewLine
                Else
                    s &= vbNewLine & ds.Tables("SN").Rows(0).Item("GD").ToString
                    s &= " [" & GetFieldValue("MGUDANG", "KODE='" & SqlTextStatusSN(ds.Tables("SN").Rows(0).Item("GD").ToString) & "'", "NAMA", "") & "]" & vbNewLine
                End If
                ' dHPP stays 0 when JFORM matches no case or its query returns no row.
                Dim dHPP As Double = 0
                ' Each JFORM code selects a pair of tables joined on document number and RECNUM =
                ' RECNUM_BARANG, filtered by the serial number.
                Select Case ds.Tables("SN").Rows(0).Item("JFORM").ToString
                    Case "1"
                        sSQL = "SELECT B.HARGA,C.SN FROM TPERSEDIAANAWALB B INNER JOIN TPERSEDIAANAWALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            ' The price is kept only when bHideHPP is True; otherwise 0 is shown.
                            dHPP = IIf(bHideHPP, CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA")), 0)
                        End If
                    Case "2"
                        ' The net price subtracts three discounts, treating NULL as 0. For
                        ' example, HARGA 100000 with discounts 5000, NULL and 2000 gives 93000.
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TBELIB B INNER JOIN TBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = IIf(bHideHPP, CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA")), 0)
                        End If
                    ' Codes 3 and B share the same transfer tables and use the undiscounted HARGA.
                    Case "3", "B"
                        sSQL = "SELECT B.HARGA,C.SN FROM TTRANSFERGUDANGB B INNER JOIN TTRANSFERGUDANGC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = IIf(bHideHPP, CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA")), 0)
                        End If
                    Case "4"
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TRETURJUALB B INNER JOIN TRETURJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            ' Unlike most cases, codes 4, C and L take the price without checking
                            ' bHideHPP.
                            dHPP = CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA"))
                        End If
                    Case "A"
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TRETURBELIB B INNER JOIN TRETURBELIC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = IIf(bHideHPP, CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA")), 0)
                        End If
                    Case "C"
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TJUALB B INNER JOIN TJUALC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA"))
                        End If
                    Case "K"
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TTERIMARETURB B INNER JOIN TTERIMARETURC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = IIf(bHideHPP, CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA")), 0)
                        End If
                    Case "L"
                        sSQL = "SELECT (B.HARGA-IFNULL(B.NILAI_DISC1,0)-IFNULL(B.NILAI_DISC2,0)-IFNULL(B.NILAI_DISC3,0)) AS HARGA,C.SN FROM TGANTIRETURB B INNER JOIN TGANTIRETURC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSNq & "'"
                        Dim dsHPP As New DataSet
                        dsHPP = GetDataSet("HARGA", sSQL)
                        If dsHPP.Tables("HARGA").Rows.Count > 0 Then
                            dHPP = CDbl(dsHPP.Tables("HARGA").Rows(0).Item("HARGA"))
                        End If
                End Select
                ' With comma grouping and a dot for decimals, 93000 prints as "RP 93,000.00".
                ' Other cultures use their own separators.
                s &= vbNewLine & "RP " & dHPP.ToString("#,##0.00") & vbNewLine
                s &= ds.Tables("SN").Rows(0).Item("KET").ToString
                ' Only STATUS_SN rows are checked for the SERVICE column. When it reads Y,
                ' case-insensitively, an "under service" notice is appended.
                If bService = False Then
                    If ds.Tables("SN").Rows(0).Item("SERVICE").ToString.ToUpper = "Y" Then
                        s &= vbNewLine & vbNewLine & ".::IMEI sedang diservice::." & vbNewLine
                    End If
                End If
                ' frmMsgStatusSN is filled through its default instance before ShowDialog, which
                ' blocks until the user closes it.
                frmMsgStatusSN.lblInfo.Text = s
                frmMsgStatusSN.Text = "Status Akhir SN"
                frmMsgStatusSN.lblJudul.Text = sAtas.ToUpper
                frmMsgStatusSN.ShowDialog()
            Else
                ' This message appears when the selected table has no row for the SN.
                MsgBox("SN tidak ditemukan", MsgBoxStyle.Exclamation, "Error")
            End If
        Catch ex As Exception
            ' Any failure, whether database, conversion or lookup, ends the routine with just the
            ' exception message.
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
