' Shows a modal dialog describing the document behind a serial number's recorded status in
' KARTUSN. STATUS selects which KARTUSN reference column is read and which header and detail
' tables are searched. Each value comes from its own GetFieldValue call. Every branch writes the
' same layout into sMsg, which goes into frmMsgStatusSN under an optional uppercase heading and is
' shown with ShowDialog. An empty reference ends the routine without showing anything, and any
' exception is reported in a message box instead of the dialog.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors

Partial Module ModuleProject

    ''' <summary>
    ''' SN is the serial as typed and is the form shown in the message. sAtas, when not empty,
    ''' becomes an uppercase heading above the details.
    ''' </summary>
    Public Sub StatusSNold(ByVal SN As String, Optional sAtas As String = "")
        Try
            ' Backslashes are doubled and single quotes doubled so the serial can sit inside the
            ' quoted SN='...' filters. Only sSN goes into SQL, and the unescaped SN is what the
            ' user sees.
            Dim sSN As String = Replace(Replace(SN, "\", "\\"), "'", "''")
            Dim sMsg As String = ""
            ' KLP and KODE identify the item. Several detail lookups below also filter by them, so
            ' the amount and warehouse come from the line for this item and not from another line
            ' of the same document.
            Dim sKlp As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "KLP", "").ToString
            Dim sKode As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "KODE", "").ToString
            ' When the serial has no KARTUSN row, KLP and KODE are both empty, so the name lookup
            ' and the STATUS below both give empty strings.
            Dim sNama As String = GetFieldValue("MBARANG", "KLP='" & sKlp & "' AND KODE='" & sKode & "'", "NAMA", "").ToString
            ' STATUS is compared as text. A value outside "0" to "8", including the empty string
            ' for an unknown serial, matches no case. sMsg then stays empty and the dialog still
            ' opens, showing only the heading.
            Select Case GetFieldValue("KARTUSN", "SN='" & sSN & "'", "STATUS", "").ToString
                ' Status 0 describes how the serial came in: a purchase, initial stock, a
                ' trade-in, or a purchase refund.
                Case "0"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "BELI", "").ToString
                    ' With no BELI reference the routine returns before the dialog, so the user
                    ' sees nothing at all.
                    If sNota = "" Then Exit Sub
                    ' These purchase-header values are defaults. Each later block that finds its
                    ' own reference overwrites them.
                    Dim sSupp As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "SUPP", "").ToString
                    Dim sRef As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sTgl As String = ""
                    Dim sNamaPlg As String = ""
                    Dim dHarga As Double = 0
                    Dim sGd As String = ""
                    Dim sNamaGd As String = ""

                    ' A trade-in reference replaces the purchase data. The partner comes from the
                    ' PELANGGAN column and is looked up in MPELANGGAN, and the amount and
                    ' warehouse come from the header's HARGA and GD.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString <> "" Then
                        sNota = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString
                        sRef = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                        sKet = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                        sSupp = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "PELANGGAN", "").ToString
                        ' CDate on an empty string throws. A missing header row therefore ends in
                        ' the error box, not in a partly filled dialog.
                        sTgl = Format(CDate(GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                        sNamaPlg = GetFieldValue("MPELANGGAN", "KODE='" & sSupp & "'", "NAMA", "").ToString
                        ' The text is converted to Double implicitly. An empty or non-numeric
                        ' HARGA throws and is caught below.
                        dHarga = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "HARGA", "").ToString
                        sGd = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "GD", "").ToString
                        sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    Else
                        ' Only the first two characters of the number are compared, without regard
                        ' to case, with MSYSTEM's PREFIKS1. For example, "pb0123" against "PB"
                        ' matches and the purchase tables are read, while any other prefix reads
                        ' the initial-stock tables. Substring(0, 2) needs at least two characters,
                        ' and a shorter number throws.
                        If sNota.Substring(0, 2).ToUpper = GetFieldValue("MSYSTEM", "", "PREFIKS1", "").ToString.ToUpper Then
                            sTgl = Format(CDate(GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                            sRef = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                            sKet = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                            sNamaPlg = GetFieldValue("MSUPPLIER", "KODE='" & sSupp & "'", "NAMA", "").ToString
                            ' The price and warehouse come from the purchase detail row matching
                            ' this item's KLP and KODE within the invoice.
                            dHarga = GetFieldValue("TBELIB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                            sGd = GetFieldValue("TBELIB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                            sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                        Else
                            ' This branch reads the header from TPERSEDIAANAWALA and the detail
                            ' from TPERSEDIAANAWALB. The partner name still comes from the sSupp
                            ' read from TBELIA for this number.
                            sTgl = Format(CDate(GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                            sRef = GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                            sKet = GetFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                            sNamaPlg = GetFieldValue("MSUPPLIER", "KODE='" & sSupp & "'", "NAMA", "").ToString
                            dHarga = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                            sGd = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                            sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                        End If
                    End If

                    ' Runs after the trade-in and purchase blocks, so when REFUND_BELI is set its
                    ' document overwrites whatever they filled in.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_BELI", "").ToString <> "" Then
                        sNota = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_BELI", "").ToString
                        sRef = GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & sNota & "'", "REF", "").ToString
                        sKet = GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & sNota & "'", "KET", "").ToString
                        sSupp = GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & sNota & "'", "SUPP", "").ToString
                        sTgl = Format(CDate(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                        sNamaPlg = GetFieldValue("MSUPPLIER", "KODE='" & sSupp & "'", "NAMA", "").ToString
                        dHarga = GetFieldValue("TREFUNDBELIB", "NO_NOTA='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                        sGd = GetFieldValue("TREFUNDBELIB", "NO_NOTA='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                        sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    End If

                    ' The layout shared by every case is: item name, serial, blank line, kind
                    ' label, blank line, number, reference, date, blank line, partner, warehouse
                    ' code with its name in brackets, blank line, amount, then the note.
                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    ' The label is chosen by its own order: trade-in first, then refund, then the
                    ' prefix test on the remaining number.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString <> "" Then
                        sMsg += vbCrLf & "TUKAR TAMBAH" & vbCrLf
                    Else
                        If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_BELI", "").ToString <> "" Then
                            sMsg += vbCrLf & "REFUND PEMBELIAN" & vbCrLf
                        Else
                            ' This repeats the prefix test of the data branch, so the label
                            ' matches the tables read when neither trade-in nor refund is set.
                            sMsg += vbCrLf & IIf(sNota.Substring(0, 2).ToUpper = GetFieldValue("MSYSTEM", "", "PREFIKS1", "").ToString.ToUpper, "PEMBELIAN", "PERSEDIAAN") & vbCrLf
                        End If
                    End If

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    ' #,##0.00 groups thousands and keeps two decimals. Under a culture with comma
                    ' grouping, 1500000 prints as "1,500,000.00". The separators follow the
                    ' current culture.
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Status 1 describes how the serial went out: a sale, a trade-in, or a sales
                ' refund.
                Case "1"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "BELI", "").ToString
                    ' The guard tests the purchase reference BELI. A serial without BELI therefore
                    ' shows nothing, even if JUAL is set.
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "SUPP", "").ToString
                    Dim sRef As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TBELIA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sTgl As String = ""
                    Dim sNamaPlg As String = ""
                    Dim dHarga As Double = 0
                    Dim sGd As String = ""
                    Dim sNamaGd As String = ""

                    ' On this side the trade-in's second amount and warehouse, HARGA2 and GD2, are
                    ' used instead of HARGA and GD.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString <> "" Then
                        sNota = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString
                        sRef = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                        sKet = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                        sSupp = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "PELANGGAN", "").ToString
                        sTgl = Format(CDate(GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                        sNamaPlg = GetFieldValue("MPELANGGAN", "KODE='" & sSupp & "'", "NAMA", "").ToString
                        dHarga = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "HARGA2", "").ToString
                        sGd = GetFieldValue("TTUKARTAMBAH", "NO_FAKTUR='" & sNota & "'", "GD2", "").ToString
                        sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    End If

                    ' The blocks run in order trade-in, sale, refund, and each overwrites the one
                    ' before. When several references are set, the refund's data wins, then the
                    ' sale's. If none is set, the BELI header values remain, with an empty date
                    ' and an amount of 0.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "JUAL", "").ToString <> "" Then
                        sNota = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "JUAL", "").ToString
                        sRef = GetFieldValue("TJUALA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                        sKet = GetFieldValue("TJUALA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                        sSupp = GetFieldValue("TJUALA", "NO_FAKTUR='" & sNota & "'", "PELANGGAN", "").ToString
                        sTgl = Format(CDate(GetFieldValue("TJUALA", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                        sNamaPlg = GetFieldValue("MPELANGGAN", "KODE='" & sSupp & "'", "NAMA", "").ToString
                        dHarga = GetFieldValue("TJUALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                        sGd = GetFieldValue("TJUALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                        sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    End If

                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_JUAL", "").ToString <> "" Then
                        sNota = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_JUAL", "").ToString
                        sRef = GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & sNota & "'", "REF", "").ToString
                        sKet = GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & sNota & "'", "KET", "").ToString
                        sSupp = GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & sNota & "'", "PELANGGAN", "").ToString
                        sTgl = Format(CDate(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                        sNamaPlg = GetFieldValue("MPELANGGAN", "KODE='" & sSupp & "'", "NAMA", "").ToString
                        dHarga = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                        sGd = GetFieldValue("TREFUNDJUALB", "NO_NOTA='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                        sNamaGd = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    End If

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    ' The label checks TUKAR_TAMBAH before REFUND_JUAL and falls back to
                    ' PENJUALAN, independently of which block filled the data above.
                    If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_TAMBAH", "").ToString <> "" Then
                        sMsg += vbCrLf & "TUKAR TAMBAH" & vbCrLf
                    Else
                        If GetFieldValue("KARTUSN", "SN='" & sSN & "'", "REFUND_JUAL", "").ToString <> "" Then
                            sMsg += vbCrLf & "REFUND PENJUALAN" & vbCrLf
                        Else
                            sMsg += vbCrLf & "PENJUALAN" & vbCrLf
                        End If
                    End If

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Status 2 reads only the purchase-return reference. The partner is a supplier,
                ' and the detail row is matched by item.
                Case "2"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "RETUR_BELI", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & sNota & "'", "SUPP", "").ToString
                    Dim sRef As String = GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sTgl As String = Format(CDate(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sNamaPlg As String = GetFieldValue("MSUPPLIER", "KODE='" & sSupp & "'", "NAMA", "").ToString
                    ' As elsewhere, the amount is implicitly converted from text, and a missing
                    ' detail row throws.
                    Dim dHarga As Double = GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    Dim sGd As String = GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "RETUR PEMBELIAN" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Status 3 mirrors status 2 for sales returns. The partner comes from PELANGGAN
                ' and is looked up in MPELANGGAN.
                Case "3"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "RETUR_JUAL", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & sNota & "'", "PELANGGAN", "").ToString
                    Dim sRef As String = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sTgl As String = Format(CDate(GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sNamaPlg As String = GetFieldValue("MPELANGGAN", "KODE='" & sSupp & "'", "NAMA", "").ToString
                    Dim dHarga As Double = GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    Dim sGd As String = GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "GD", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "RETUR PENJUALAN" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Status 4 is a warehouse transfer. It has no partner, and the document is found
                ' by NO_NOTA, not NO_FAKTUR.
                Case "4"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TRANSFER_GD", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = ""
                    Dim sTgl As String = Format(CDate(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sRef As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "KET", "").ToString
                    Dim sNamaPlg As String = ""
                    ' The amount is taken from the transfer detail line for this item. The
                    ' warehouses come from the header.
                    Dim dHarga As Double = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    ' DR_GD is the source warehouse and KE_GD the destination, and both are named
                    ' through MGUDANG.
                    Dim sGd As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "DR_GD", "").ToString
                    Dim sGd2 As String = GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNota & "'", "KE_GD", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString
                    Dim sNamaGd2 As String = GetFieldValue("MGUDANG", "KODE='" & sGd2 & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "TRANSFER GUDANG" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    ' Unlike the other cases, there is no partner line here. The source warehouse
                    ' follows the blank line, then "KE", then the destination.
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf & "KE"
                    sMsg += vbCrLf & sGd2
                    sMsg += " [" & sNamaGd2 & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Status 5 is the old serial of a purchase serial swap. Status 6 reads the same
                ' TUKAR_BELI document but shows the replacement side.
                Case "5"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_BELI", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = ""
                    Dim sTgl As String = Format(CDate(GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sRef As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sNamaPlg As String = ""
                    ' TTUKARSNBELI serves as both header and detail, so the price filter adds KLP
                    ' and KODE to the same table.
                    Dim dHarga As Double = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    ' The old serial uses GD. The replacement in status 6 uses GD2.
                    Dim sGd As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "GD", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "TUKAR IMEI PEMBELIAN" & vbCrLf & "(IMEI Lama)" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Identical to status 5 except for GD2 and the "(IMEI Pengganti)" tag. Both
                ' statuses point at one swap document.
                Case "6"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_BELI", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = ""
                    Dim sTgl As String = Format(CDate(GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sRef As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sNamaPlg As String = ""
                    Dim dHarga As Double = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    Dim sGd As String = GetFieldValue("TTUKARSNBELI", "NO_FAKTUR='" & sNota & "'", "GD2", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "TUKAR IMEI PEMBELIAN" & vbCrLf & "(IMEI Pengganti)" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Statuses 7 and 8 repeat the swap pattern for sales: 7 shows GD for the old
                ' serial and 8 shows GD2 for the new one, both taken from TTUKARSNJUAL.
                Case "7"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_JUAL", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = ""
                    Dim sTgl As String = Format(CDate(GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sRef As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sNamaPlg As String = ""
                    Dim dHarga As Double = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    Dim sGd As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "GD", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "TUKAR IMEI PENJUALAN" & vbCrLf & "(IMEI Lama)" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
                ' Same TUKAR_JUAL document as status 7. Only the warehouse column and the label
                ' differ.
                Case "8"
                    Dim sNota As String = GetFieldValue("KARTUSN", "SN='" & sSN & "'", "TUKAR_JUAL", "").ToString
                    If sNota = "" Then Exit Sub
                    Dim sSupp As String = ""
                    Dim sTgl As String = Format(CDate(GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "TGL", "").ToString), "dd/MM/yyyy").ToString
                    Dim sRef As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "REF", "").ToString
                    Dim sKet As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "KET", "").ToString
                    Dim sNamaPlg As String = ""
                    Dim dHarga As Double = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'" & " AND KLP='" & sKlp & "' AND KODE='" & sKode & "'", "HARGA", "").ToString
                    ' GD2 is the warehouse of the new serial in the sales swap.
                    Dim sGd As String = GetFieldValue("TTUKARSNJUAL", "NO_FAKTUR='" & sNota & "'", "GD2", "").ToString
                    Dim sNamaGd As String = GetFieldValue("MGUDANG", "KODE='" & sGd & "'", "NAMA", "").ToString

                    sMsg = sNama & vbCrLf & SN & vbCrLf
                    sMsg += vbCrLf & "TUKAR IMEI PENJUALAN" & vbCrLf & "(IMEI Baru)" & vbCrLf

                    sMsg += vbCrLf & sNota
                    sMsg += vbCrLf & sRef
                    sMsg += vbCrLf & sTgl & vbCrLf & vbCrLf
                    sMsg += sNamaPlg & ""
                    sMsg += vbCrLf & sGd
                    sMsg += " [" & sNamaGd & "]" & vbCrLf
                    sMsg += vbCrLf & "RP " & dHarga.ToString("#,##0.00") & vbCrLf
                    sMsg += sKet
            End Select

            ' With a heading, the text starts with the uppercase heading and two line breaks, then
            ' one more break before the details. Without a heading, the details still start after
            ' one blank line.
            frmMsgStatusSN.lblInfo.Text = IIf(sAtas <> "", sAtas.ToUpper & vbCrLf & vbCrLf, "") & vbCrLf & sMsg
            ' ShowDialog is modal, so the routine returns only after the user closes the status
            ' form.
            frmMsgStatusSN.ShowDialog()
        Catch ex As Exception
            ' Only the exception text is shown. Nothing is retried, and the status form is not
            ' opened.
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
