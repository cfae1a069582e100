' Builds a serial-number lookup query suited to whichever form opened this dialog, shows it in a
' prompt grid, and copies the chosen serial into txtSerial. The click handler reads shared state
' set elsewhere (sn_Form, snGD, snKLP, snKode, bCtrl_F4, and user and branch flags) and writes the
' query into the shared sSQL before passing it to ShowPrompt. Text values placed inside quotes in
' the query go through EscapeSqlValue first. Three form values leave the handler at once, with no
' prompt and no focus change.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Turns Nothing into an empty string so the concatenation never fails; any other value goes to
    ''' MySqlHelper.EscapeString, which backslash-escapes quotes, so O'Neil becomes O\'Neil and
    ''' stays inside its surrounding single quotes.
    ''' </summary>
    Private Shared Function EscapeSqlValue(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' The columns in every branch line up, in order, with the seven grid headers passed to
    ''' ShowPrompt below, and SN is always the first column.
    ''' </summary>
    Private Sub cmdPrompt_Click(sender As Object, e As EventArgs) Handles cmdPrompt.Click
        Try
            ' If sn_Form matches no Case, sSQL keeps whatever it last held and the prompt still
            ' runs with it.
            Select Case sn_Form
                Case sForm.TPERSEDIAANAWALC
                    Exit Sub
                Case sForm.TBELIC
                    Exit Sub
                Case sForm.TRETURBELIC, sForm.TRETURBELI2C
                    ' When bCtrl_F4 is False, the list is narrowed to the current warehouse, group
                    ' and item; when it is True, the IIf adds an empty string and every row with
                    ' MK='M' is listed.
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='M' " & _
                           IIf(bCtrl_F4 = False, "AND A.GD='" & EscapeSqlValue(snGD) & "' AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'", "") & _
                           "" & vbCrLf
                ' Unlike the return branch above, the warehouse filter stays even when bCtrl_F4 is
                ' True; only the group and item filters are dropped.
                Case sForm.TTRANSFERGUDANGC
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='M' " & _
                           "AND A.GD='" & EscapeSqlValue(snGD) & "' " & _
                           IIf(bCtrl_F4 = False, "AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'", "") & _
                           "" & vbCrLf
                ' Reads the supplier straight from txtSupp on frmRefundPembelian. Rows come from
                ' TBELIA, TBELIB and TBELIC joined through RECNUM_BARANG rather than from
                ' STATUS_SN, and GD here is the bare code without the warehouse name.
                Case sForm.TREFUNDBELIC
                    sSQL = "SELECT C.SN,(SELECT NAMA FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS NAMA,A.NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),B.GD,B.HARGA,"
                    sSQL += "(SELECT NAMA FROM MSUPPLIER WHERE KODE=A.SUPP) AS NRELASI FROM TBELIA A "
                    sSQL += "INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR "
                    sSQL += "INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " & _
                    "WHERE A.SUPP='" & EscapeSqlValue(frmRefundPembelian.txtSupp.Text) & "' " & _
                    "AND B.KLP='" & EscapeSqlValue(snKLP) & "' AND B.KODE='" & EscapeSqlValue(snKode) & "' "
                ' The MK value follows eTukarTambah: Keluar searches rows with 'M', and any other
                ' value searches rows with 'K'.
                Case sForm.TTUKARTAMBAHC
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='" & IIf(eTukarTambah = enumTukarTambah.Keluar, "M", "K") & "' " & _
                           "AND A.GD='" & EscapeSqlValue(snGD) & "' " & _
                           "AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'" & vbCrLf
                ' There is no MK or warehouse filter here; rows are limited to the JFORM codes C,
                ' E, G, H or L plus the current group and item.
                Case sForm.TRETURJUALC, sForm.TRETURJUAL2C
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.JFORM IN ('C','E','G','H','L') " & _
                           "AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'" & vbCrLf
                ' Filters only by the customer in txtPelanggan on frmRefundPenjualan, with no item
                ' filter, so every serial on that customer's TJUALA rows appears.
                Case sForm.TREFUNDJUALC
                    sSQL = "SELECT C.SN,(SELECT NAMA FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS NAMA,A.NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),B.GD,B.HARGA,"
                    sSQL += "(SELECT NAMA FROM MPELANGGAN WHERE KODE=A.PELANGGAN) AS NRELASI FROM TJUALA A "
                    sSQL += "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR "
                    sSQL += "INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & _
                    "WHERE A.PELANGGAN='" & EscapeSqlValue(frmRefundPenjualan.txtPelanggan.Text) & "' "
                Case sForm.TADJUSTMENTSTOCKC
                    ' Looks up MK on the TADJUSTMENTSTOCKB row whose RECNUM equals sRecnuMBARANG.
                    ' "KELUAR" selects 'M', and anything else, including an empty result, selects
                    ' 'K'.
                    Dim sMK As String = GetFieldValue("TADJUSTMENTSTOCKB", "RECNUM='" & EscapeSqlValue(sRecnuMBARANG) & "'", "MK", "").ToString
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='" & IIf(sMK = "KELUAR", "M", "K") & "' " & _
                           "AND A.GD='" & EscapeSqlValue(snGD) & "' " & _
                           "AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'" & vbCrLf
                ' The most branching case: bCtrl_F4 widens the search, and bMultiCabang together
                ' with the MSYSTEM.MLOGIN_GD setting decides which warehouse limit applies.
                Case sForm.TJUALC
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='M' "
                    If bCtrl_F4 = True Then
                        ' In multi-branch mode the search covers the warehouses whose CABANG is
                        ' sToko, but only when bAdaToko is False; otherwise no warehouse filter is
                        ' added at all.
                        If bMultiCabang = True Then
                            'ALL GUDANG
                            If bAdaToko = False Then
                                sSQL &= "AND A.GD IN (SELECT KODE FROM MGUDANG WHERE CABANG='" & EscapeSqlValue(sToko) & "')"
                            End If
                        Else
                            'ALL GUDANG
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlValue(sUserName) & "'") = False Then
                                        sSQL &= "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSqlValue(sUserName) & "')"
                                    End If
                                End If
                            End If
                        End If
                    Else
                        If bMultiCabang = False Then
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSqlValue(sUserName) & "'") = False Then
                                        sSQL &= "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & EscapeSqlValue(sUserName) & "') "
                                    End If
                                End If
                                ' In this branch the group and item filter is added whatever the
                                ' user check found, but the warehouse is not fixed to snGD; the
                                ' user's allowed list applies instead.
                                sSQL &= "AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "' "
                            Else
                                ' When MLOGIN_GD is anything other than "0", the search is pinned
                                ' to the single warehouse snGD.
                                sSQL &= "AND A.GD='" & EscapeSqlValue(snGD) & "' AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'"
                            End If
                        Else
                            sSQL &= "AND A.GD='" & EscapeSqlValue(snGD) & "' AND A.KLP='" & EscapeSqlValue(snKLP) & "' AND A.KODE='" & EscapeSqlValue(snKode) & "'"
                        End If
                    End If
                ' Filters by warehouse only, so every serial with MK='M' in snGD is listed,
                ' whatever the item.
                Case sForm.TGANTIRETURC
                    sSQL = "SELECT A.SN,B.NAMA,A.BUKTI AS NO_FAKTUR,DATE_FORMAT(A.TGL,'%d/%m/%Y'),CONCAT(A.GD,' - ',C.NAMA) AS GD,A.HARGA,A.NRELASI " & _
                           "FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                           "INNER JOIN MGUDANG C ON A.GD=C.KODE " & _
                           "WHERE A.MK='M' AND A.GD='" & EscapeSqlValue(snGD) & "'" & vbCrLf
                Case sForm.TTERIMARETURC
                    Exit Sub
            End Select
            ' bShow sets the visibility of the last grid column. It becomes False only for SALES
            ' users when MSYSTEM.HIDE_SUPP_LEVEL_SALES is "0"; every other case leaves it True.
            Dim bShow As Boolean = True
            If iLevelUser = "SALES" Then
                If GetFieldValue("MSYSTEM", "", "HIDE_SUPP_LEVEL_SALES", "").ToString = "0" Then
                    bShow = False
                Else
                    bShow = True
                End If
            End If
            ' The arrays give the column headers, the key column SN, the column widths and a
            ' visibility flag per column. The sixth flag equals bHideHPP, and the seventh is
            ' bShow.
            If ShowPrompt("Prompt Serial Number", sSQL, "STATUS_SN", _
                          {"Serial Numbers", "Nama Barang", _
                           "No. Faktur", "Tanggal", "Gudang", "Harga", "Pelanggan/Supplier"}, True, _
                          {"SN"}, _
                          {130, 250, 150, 100, 150, 100, 200}, {True, True, True, True, True, IIf(bHideHPP = True, True, False), bShow}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
                ' The first entry of sValues is taken as the chosen serial, matching SN as the
                ' only key column.
                txtSerial.Text = sValues(0)
            End If
            ' Runs whether or not a row was picked. It selects the whole text so that the next
            ' serial typed or scanned replaces it.
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
        Catch ex As Exception
        End Try
    End Sub

End Class
