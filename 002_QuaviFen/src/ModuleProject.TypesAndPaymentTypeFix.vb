' Holds the shared transaction-kind enumerations and two database routines that work through the
' shared sSQL string, GetDataSet and ExecuteSQL. FixInposTipeBayar goes through every payment type
' and collects each payment, receipt, debit and credit note, cash, down-payment, payment-type
' transfer and retail sale that uses it, in input-date order. For each of those rows it asks
' GetInposTB for an INPOS value for that type and date and writes it back to the row's INPOS_TB
' column, showing its progress in frmProgress. GetNamaSupplier_SN finds the supplier of the latest
' inbound record of a serial number before a given INPOS and returns that supplier's name. Both
' escape every value they paste into SQL.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports BELREVEX.CONTROLS
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Net.Mail
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting.BarCode

Partial Module ModuleProject
    ''' <summary>
    ''' Company identity fields as plain strings; a freshly declared value has all seven fields set
    ''' to Nothing until they are filled.
    ''' </summary>
    Public Structure AttributPerusahaan
        Public sNama As String
        Public sAlamat1 As String
        Public sAlamat2 As String
        Public sKota As String
        Public sTelp As String
        Public sFax As String
        Public sNPWP As String
    End Structure
    ''' <summary>
    ''' Every member has an explicit number, 0 through 35 with no gaps, so reordering the lines
    ''' keeps the values, but a new member needs its own unused number.
    ''' </summary>
    Public Enum Trans
        TPERSEDIAANAWALA = 0
        TBELIA = 1
        TJUALA = 2
        TRETURBELIA = 3
        TRETURJUALA = 4
        TREFUNDBELIA = 5
        TREFUNDJUALA = 6
        TTRANSFERGUDANGA = 7
        TPEMBAYARANA = 8
        TPENERIMAANA = 9
        TNOTADEBETA = 10
        TNOTAKREDITA = 11
        TTUKARTAMBAHA = 12
        TPENGAJUANREFUNDBELIA = 13
        TPENGAJUANREFUNDJUALA = 14
        TADJUSTMENTSTOCKA = 15
        TSERVICEA = 16
        TKERJASERVICEA = 17
        TKIRIMSERVICEA = 18
        TKEMBALISERVICEA = 19
        TPENGEMBALIANSERVICEA = 20
        TKASMASUK = 21
        TKASKELUAR = 22
        TJURNALUMUMA = 23
        TGANTIRETURA = 24
        TTERIMARETURA = 25
        TTAGIHANA = 26
        TAMBILPOINA = 27
        TGANTIRETUR2A = 28
        TTERIMARETUR2A = 29
        TPOTONGNOTA1A = 30
        TPOTONGNOTA2A = 31
        TRETURBELI2A = 32
        TRETURJUAL2A = 33
        TTERIMAUANGA = 34
        TGANTIUANGA = 35
    End Enum
    ''' <summary>
    ''' Three-way direction flag with fixed values: opening (0), in (1) and out (2).
    ''' </summary>
    Public Enum eType
        AWAL = 0
        MASUK = 1
        KELUAR = 2
    End Enum
    ''' <summary>
    ''' The base members are numbered implicitly from 0, so FakturPembelian is 0, PengerjaanService
    ''' 26, ServiceKembali 30 and BonusPOS 55; inserting a member anywhere before BonusPOS shifts
    ''' every later value and every alias tied to it.
    ''' </summary>
    Public Enum eJTrans
        FakturPembelian
        ReturPembelian
        FakturPenjualan
        ReturPenjualan
        RefundPembelian
        RefundPenjualan
        Pembayaran
        NotaDebet
        Penerimaan
        NotaKredit
        PersediaanBarang
        HutangDagang
        PiutangDagang
        TransferGudang
        Master
        TukarTambah
        KasMasuk
        KasKeluar
        TransPOS
        TukarImeiBeli
        TukarImeiJual
        PengajuanRefundBeli
        PengajuanRefundJual
        AdjustmentStock
        Kanvaser
        FormService
        PengerjaanService
        KirimService
        PotongNotaService
        SwapStockService
        ServiceKembali
        PengembalianService
        RejecTSERVICE
        JurnalUmum
        GantiRetur
        TerimaRetur
        Tagihan
        PotongNotaService2
        UangMukaBeli
        UangMukaJual
        StockOpname
        PenjualanRetail
        PengambilanPoin
        GantiRetur2
        TerimaRetur2
        PotongNota1
        PotongNota2
        ReturPembelian2
        ReturPenjualan2
        TerimaUang
        GantiUang
        FixedAsset
        Logistik
        Bundle
        TransferTipeBayar
        BonusPOS
        ' The names that GetAutoNumber, UpdateCetakFaktur and the forms use for the kinds above.
        PEMBELIAN = FakturPembelian
        ''' <summary>
        ''' Each alias takes the exact value of a base member, so TransaksiBeliA, PEMBELIAN and
        ''' FakturPembelian are all 0; because .NET does not fix which name ToString returns for a
        ''' shared value, compare these as values, not as names.
        ''' </summary>
        TransaksiBeliA = FakturPembelian
        RETURBELI = ReturPembelian
        TransaksiRBeliA = ReturPembelian
        PENJUALAN = FakturPenjualan
        TransaksiJualA = FakturPenjualan
        JualA = FakturPenjualan
        ReturJual = ReturPenjualan
        TransaksiRJualA = ReturPenjualan
        REFUNDBELI = RefundPembelian
        RefundBeliA = RefundPembelian
        REFUNDJUAL = RefundPenjualan
        RefundJualA = RefundPenjualan
        PembayaranHutangA = Pembayaran
        NotaDebetA = NotaDebet
        PenerimaanPiutangA = Penerimaan
        NotaKreditA = NotaKredit
        PERSEDIAANAWAL = PersediaanBarang
        PersediaanAwalA = PersediaanBarang
        HUTANGAWAL = HutangDagang
        HutangAwalA = HutangDagang
        PIUTANGAWAL = PiutangDagang
        PiutangAwalA = PiutangDagang
        TransferGudangA = TransferGudang
        TUKARTAMBAHHANDPHONE = TukarTambah
        TukarTambahBarang = TukarTambah
        KASDISTRIBUTOR = KasMasuk
        KasMasukA = KasMasuk
        KASCABANG = KasKeluar
        KasKeluarA = KasKeluar
        POS = TransPOS
        POSA = TransPOS
        TUKARSNBELI = TukarImeiBeli
        TukarSNBeliA = TukarImeiBeli
        TUKARSNJUAL = TukarImeiJual
        TukarSNJualA = TukarImeiJual
        PengajuanRefundBeliA = PengajuanRefundBeli
        PengajuanRefundJualA = PengajuanRefundJual
        AdjustmentStockA = AdjustmentStock
        CASHINVOICE = Kanvaser
        PEMBUATANSERVICEHP = FormService
        ServiceA = FormService
        PENCATATANHASILKERJASERVICE = PengerjaanService
        KerjaServiceA = PengerjaanService
        PENGIRIMANKESERVICECENTER = KirimService
        KirimServiceA = KirimService
        NotaSerService = PotongNotaService
        SWAPBARANGDISERVICECENTER = SwapStockService
        KembaliServiceA = ServiceKembali
        INVOICESERVICE = PengembalianService
        PengembalianServiceA = PengembalianService
        BatalService = RejecTSERVICE
        JurnalUmumA = JurnalUmum
        Retur = GantiRetur
        GantiReturA = GantiRetur
        ''' <summary>
        ''' PurchaseOrderSPC, Retur and GantiReturA all equal GantiRetur (34), so code cannot tell
        ''' these kinds apart by value.
        ''' </summary>
        PurchaseOrderSPC = GantiRetur
        TerimaBarangRetur = TerimaRetur
        TerimaReturA = TerimaRetur
        TagihanFeeSWAP = Tagihan
        PotonganServiceBaru = PotongNotaService2
        PEMBELIANUM = UangMukaBeli
        ''' <summary>
        ''' HargaBeli and HargaJual are aliases of the down-payment kinds (38 and 39), not separate
        ''' kinds.
        ''' </summary>
        HargaBeli = UangMukaBeli
        DPUM = UangMukaJual
        HargaJual = UangMukaJual
        POS2 = PenjualanRetail
        PENUKARANPOIN = PengambilanPoin
        TambilPOIN = PengambilanPoin
        GantiRetur2A = GantiRetur2
        PotongNota1A = PotongNota1
        PotongNota2A = PotongNota2
        RETURBELI2 = ReturPembelian2
        ReturBeli2A = ReturPembelian2
        RETURJUAL2 = ReturPenjualan2
        ReturJual2A = ReturPenjualan2
        TerimaUang2A = TerimaUang
        GantiUangA = GantiUang
        TRANSFER_TYPEBAYAR = TransferTipeBayar
        BONUS_POS = BonusPOS
    End Enum

    ''' <summary>
    ''' The document kinds of LockTransaksi (the codes of its Select Case) under the names that the
    ''' forms give them.
    ''' </summary>
    Public Enum eLockTrans
        ''' <summary>
        ''' These numbers belong to a separate scheme: TukarImeiJual here is 14, while
        ''' eJTrans.TukarImeiJual is 20, so values must not be cast between the two enums.
        ''' </summary>
        UBAH_PENERIMAAN_GUDANG = 9
        TukarImeiJual = 14
    End Enum
    Public Enum SImTransaksi
        ''' <summary>
        ''' A fixed code of 15 with no link to eJTrans, where ReturPembelian is 1.
        ''' </summary>
        ePurchaseReturn = 15
    End Enum
    ''' <summary>
    ''' Service work and service returns, passed to LockTransaksi as their eJTrans kinds (it has no
    ''' case of their own for them).
    ''' </summary>
    Public Enum JenisTransaksiTertutup
        ''' <summary>
        ''' Resolves to 26, the PengerjaanService value.
        ''' </summary>
        TS2 = eJTrans.PengerjaanService
    End Enum
    Public Enum JTrans
        ''' <summary>
        ''' Resolves to 30, the ServiceKembali value.
        ''' </summary>
        KembaliService = eJTrans.ServiceKembali
    End Enum

    ''' <summary>
    ''' Rewrites INPOS_TB on every row that uses a payment type: one SELECT per type over thirteen
    ''' UNION ALL branches, then one UPDATE per returned row, routed by the JFORM tag each branch
    ''' adds.
    ''' </summary>
    Public Sub FixInposTipeBayar()
        Try
            ' Payment types are processed in KODE order, and each type gets its own query and
            ' progress run.
            sSQL = "SELECT * FROM MTIPEBAYAR ORDER BY KODE"
            Dim _dsT As DataSet = GetDataSet("TB", sSQL)
            ' With no payment types, the progress form is never shown and no completion message
            ' appears.
            If _dsT.Tables("TB").Rows.Count > 0 Then
                frmProgress.Show()
                For t As Integer = 0 To _dsT.Tables("TB").Rows.Count - 1
                    ' The escaped code is used only inside the SQL text; GetInposTB and the label
                    ' get the raw KODE.
                    Dim sKode As String = MySqlHelper.EscapeString(_dsT.Tables("TB").Rows(t).Item("KODE").ToString)
                    sSQL = "SELECT * FROM (" & vbCrLf
                    ' "1" covers payment detail lines with their own payment type, while "1B"
                    ' covers lines paid from a purchase down payment (TUMBELI) whose type matches;
                    ' both tags later update TPEMBAYARANB by RECNUM.
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'1' AS JFORM,B.TIPE_BAYAR,B.RECNUM FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER "
                    sSQL += "WHERE IFNULL(B.TIPE_BAYAR,'')<>'' AND B.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'1B' AS JFORM,C.TIPE_BAYAR,B.RECNUM FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON B.UANG_MUKA=C.NO_FAKTUR "
                    sSQL += "WHERE IFNULL(B.UANG_MUKA,'')<>'' AND C.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Debit and credit note lines are filtered only on equality with the code,
                    ' with no separate empty check.
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'2' AS JFORM,B.TIPE_BAYAR,B.RECNUM FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER "
                    sSQL += "WHERE B.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'3' AS JFORM,B.TIPE_BAYAR,B.RECNUM FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER "
                    sSQL += "WHERE IFNULL(B.TIPE_BAYAR,'')<>'' AND B.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Same split as for payments: "3" for a receipt line's own type, "3B" for a
                    ' sales down payment (TUMJUAL) whose type matches.
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'3B' AS JFORM,C.TIPE_BAYAR,B.RECNUM FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON B.UANG_MUKA=C.NO_FAKTUR "
                    sSQL += "WHERE IFNULL(B.UANG_MUKA,'')<>'' AND C.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.VOUCHER AS BUKTI,A.TGL,B.TGL_INPUT,'4' AS JFORM,B.TIPE_BAYAR,B.RECNUM FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER "
                    sSQL += "WHERE B.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' One row for each cash detail line, taking the payment type from the TKas
                    ' header; header and detail are matched on both JFORM and NO_FAKTUR.
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,B.TGL_INPUT,'5' AS JFORM,A.TIPE_BAYAR,B.RECNUM FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR "
                    sSQL += "WHERE A.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Down-payment headers have no detail table, so RECNUM is fixed at 0 and TGL
                    ' doubles as TGL_INPUT; the inner join to MSUPPLIER keeps only down payments
                    ' whose supplier exists.
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'6' AS JFORM,A.TIPE_BAYAR,0 AS RECNUM FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
                    sSQL += "WHERE A.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' Down payments carry a second payment type in TIPE_BAYAR2; tag "6B" sends its
                    ' INPOS to INPOS_TB2 instead of INPOS_TB.
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'6B' AS JFORM,A.TIPE_BAYAR2 AS TIPE_BAYAR,0 AS RECNUM FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE "
                    sSQL += "WHERE A.TIPE_BAYAR2='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'7' AS JFORM,A.TIPE_BAYAR,0 AS RECNUM FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
                    sSQL += "WHERE A.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'7B' AS JFORM,A.TIPE_BAYAR2 AS TIPE_BAYAR,0 AS RECNUM FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
                    sSQL += "WHERE A.TIPE_BAYAR2='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' A payment-type transfer appears once for its destination type (TIPE_BAYAR_D,
                    ' tag "8") and once for its source type (TIPE_BAYAR_S, tag "9"), and each side
                    ' has its own INPOS column.
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'8' AS JFORM,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS RECNUM FROM TTRANSFER_TIPEBAYAR A "
                    sSQL += "WHERE A.TIPE_BAYAR_D='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT A.NO_FAKTUR AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'9' AS JFORM,A.TIPE_BAYAR_S AS TIPE_BAYAR,0 AS RECNUM FROM TTRANSFER_TIPEBAYAR A "
                    sSQL += "WHERE A.TIPE_BAYAR_S='" & sKode & "'" & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    ' The join to TPOS2B plus the GROUP BY, which applies only to this last
                    ' branch, gives one row per invoice that has detail lines, however many lines
                    ' it has.
                    sSQL += "SELECT A.INV AS BUKTI,A.TGL,A.TGL AS TGL_INPUT,'10' AS JFORM,A.TIPE_BAYAR,0 AS RECNUM FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV "
                    sSQL += "WHERE A.TIPE_BAYAR='" & sKode & "'" & vbCrLf
                    sSQL += "GROUP BY A.INV,A.TGL" & vbCrLf
                    ' Rows from all sources are merged and handled in TGL_INPUT order, so each
                    ' one's GetInposTB call and UPDATE follow input sequence across tables.
                    sSQL += ") TA ORDER BY TA.TGL_INPUT" & vbCrLf

                    Dim _dsTR As New DataSet
                    _dsTR = GetDataSet("TR", sSQL)
                    If _dsTR.Tables("TR").Rows.Count > 0 Then
                        Dim _inpos As String = ""
                        frmProgress.PB.Properties.Minimum = 0
                        ' The bar is reset for each payment type, so it fills once per type; for
                        ' example, 40 matching rows give Maximum 40, and each row steps it once.
                        frmProgress.PB.Properties.Maximum = _dsTR.Tables("TR").Rows.Count
                        frmProgress.PB.Properties.Step = 1
                        frmProgress.PB.Position = 0
                        For tr As Integer = 0 To _dsTR.Tables("TR").Rows.Count - 1
                            ' The INPOS comes from GetInposTB, using the type's code and the row's
                            ' transaction date (TGL), not its input date.
                            _inpos = GetInposTB(_dsT.Tables("TB").Rows(t).Item("KODE").ToString, _dsTR.Tables("TR").Rows(tr).Item("TGL")).ToString
                            Dim sInpos As String = MySqlHelper.EscapeString(If(_inpos, ""))
                            Dim sRecnum As String = MySqlHelper.EscapeString(_dsTR.Tables("TR").Rows(tr).Item("RECNUM").ToString)
                            Dim sBukti As String = MySqlHelper.EscapeString(_dsTR.Tables("TR").Rows(tr).Item("BUKTI").ToString)
                            ' Detail-line sources (tags 1 to 5) are updated by RECNUM, and
                            ' header-only sources (tags 6 to 10) by their document number in
                            ' BUKTI.
                            Select Case _dsTR.Tables("TR").Rows(tr).Item("JFORM").ToString
                                Case "1", "1B"
                                    ' A payment line that has its own matching type and also a
                                    ' matching down payment comes back under both "1" and "1B", so
                                    ' the same RECNUM is written twice.
                                    ExecuteSQL("UPDATE TPEMBAYARANB SET INPOS_TB='" & sInpos & "' WHERE RECNUM='" & sRecnum & "'")
                                Case "2"
                                    ExecuteSQL("UPDATE TNOTADEBETB SET INPOS_TB='" & sInpos & "' WHERE RECNUM='" & sRecnum & "'")
                                Case "3", "3B"
                                    ExecuteSQL("UPDATE TPENERIMAANB SET INPOS_TB='" & sInpos & "' WHERE RECNUM='" & sRecnum & "'")
                                Case "4"
                                    ExecuteSQL("UPDATE TNOTAKREDITB SET INPOS_TB='" & sInpos & "' WHERE RECNUM='" & sRecnum & "'")
                                Case "5"
                                    ExecuteSQL("UPDATE TKASDETIL SET INPOS_TB='" & sInpos & "' WHERE RECNUM='" & sRecnum & "'")
                                Case "6"
                                    ' Updates by NO_FAKTUR affect every TUMBELI row with that
                                    ' number.
                                    ExecuteSQL("UPDATE TUMBELI SET INPOS_TB='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "6B"
                                    ExecuteSQL("UPDATE TUMBELI SET INPOS_TB2='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "7"
                                    ExecuteSQL("UPDATE TUMJUAL SET INPOS_TB='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "7B"
                                    ExecuteSQL("UPDATE TUMJUAL SET INPOS_TB2='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "8"
                                    ExecuteSQL("UPDATE TTRANSFER_TIPEBAYAR SET INPOS_TB_D='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "9"
                                    ExecuteSQL("UPDATE TTRANSFER_TIPEBAYAR SET INPOS_TB_S='" & sInpos & "' WHERE NO_FAKTUR='" & sBukti & "'")
                                Case "10"
                                    ' Retail sales are keyed by INV, which the query returns as
                                    ' BUKTI.
                                    ExecuteSQL("UPDATE TPOS2A SET INPOS_TB='" & sInpos & "' WHERE INV='" & sBukti & "'")
                            End Select

                            ' Shows "[code] name -> document -> INPOS" for the row just written;
                            ' the Update calls repaint the label and bar while the loop runs.
                            frmProgress.lblInfo.Text = "[" & _dsT.Tables("TB").Rows(t).Item("KODE").ToString & "] " & _dsT.Tables("TB").Rows(t).Item("NAMA").ToString & " -> " & _dsTR.Tables("TR").Rows(tr).Item("BUKTI").ToString & " -> " & _inpos
                            frmProgress.lblInfo.Update()
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                        Next
                    End If
                Next
                ' The completion message comes once, after every payment type has been processed.
                MsgBox("Proses Selesai.", vbInformation + vbOKOnly, "Pesan")
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' Any error stops the whole run at that row and shows Err.Description; UPDATEs already
            ' sent through ExecuteSQL are not undone here.
            MsgBox(Err.Description, vbOKOnly + vbInformation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of the supplier on the most recent inbound record of serial number sSN
    ''' whose INPOS is below the given INPOS, or an empty string on error.
    ''' </summary>
    Public Function GetNamaSupplier_SN(ByVal sSN As String, ByVal INPOS As String) As String
        Try
            Dim sPartner As String = ""
            Dim sPIC As String = ""
            ' A Nothing argument becomes an empty string before escaping, so the comparisons below
            ' never receive Nothing.
            sSN = If(sSN Is Nothing, "", MySqlHelper.EscapeString(sSN))
            INPOS = If(INPOS Is Nothing, "", MySqlHelper.EscapeString(INPOS))
            sSQL = "SELECT * FROM(" & vbCrLf
            ' The strict less-than leaves out the record at the given INPOS itself and anything
            ' after it.
            sSQL += "SELECT A.SUPP,C.INPOS FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALC C ON A.NO_FAKTUR=C.NO_FAKTUR WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.SUPP,C.INPOS FROM TBELIA A INNER JOIN TBELIC C ON A.NO_FAKTUR=C.NO_FAKTUR WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.SUPP,C.INPOS FROM TTERIMARETURA A INNER JOIN TTERIMARETURC C ON A.NO_FAKTUR=C.NO_FAKTUR WHERE C.SN='" & sSN & "' AND C.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' For serial-number swaps on purchases, the incoming serial is SN2 and its position is
            ' INPOS3.
            sSQL += "SELECT B.SUPP,B.INPOS3 AS INPOS FROM TTUKARSNBELI B WHERE B.SN2='" & sSN & "' AND B.INPOS3<'" & INPOS & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.SUPP,B.INPOS FROM TPOTONGNOTA1A A INNER JOIN TPOTONGNOTA1B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.SUPP,B.INPOS FROM TTERIMARETUR2A A INNER JOIN TTERIMARETUR2B B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.SN='" & sSN & "' AND B.INPOS<'" & INPOS & "'" & vbCrLf
            ' Sorting all inbound sources by INPOS descending and taking one row picks the newest
            ' qualifying record, whichever table it came from.
            sSQL += ") T1 ORDER BY T1.INPOS DESC LIMIT 1" & vbCrLf
            Dim _dsS As New DataSet
            _dsS = GetDataSet("SUPPLIER", sSQL)
            ' When no record qualifies, sPartner stays empty and that empty code is what gets
            ' looked up.
            If _dsS.Tables("SUPPLIER").Rows.Count > 0 Then
                sPartner = _dsS.Tables("SUPPLIER").Rows(0).Item("SUPP").ToString
            End If
            ' The supplier code is turned into its NAMA through MSUPPLIER, and the code is escaped
            ' because it is placed into the filter text.
            GetNamaSupplier_SN = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(sPartner) & "'", "NAMA", "").ToString
        Catch ex As Exception
            ' Any failure in the query or the lookup yields an empty name rather than an error.
            GetNamaSupplier_SN = ""
        End Try
    End Function

End Module
