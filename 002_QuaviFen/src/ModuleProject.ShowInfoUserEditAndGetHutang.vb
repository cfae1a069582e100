' Holds two helpers that each build one SQL string in the shared module variable sSQL, run it
' through GetDataSet and read the first row of the result. ShowInfoUserEdit picks the header table
' of a transaction type, loads who created and who last changed one document and when, and shows
' this in the frmInfoUser dialog. GetHutang totals a supplier's payable balance by stacking every
' kind of document that raises or lowers it into one ledger and summing it. Both overwrite sSQL,
' so a caller must not depend on its earlier contents after either call.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Module ModuleProject


    ''' <summary>
    ''' Fills the info dialog for one document and shows it modally, so the call returns only after
    ''' the dialog closes.
    ''' </summary>
    Public Sub ShowInfoUserEdit(ByVal iTrans As eJTrans, ByVal BUKTI As String)
        ' The boxes are blanked first because the same form instance is reused, and a document
        ' with no matching row must not show the previous document's values.
        frmInfoUser.txtNoFaktur.Text = ""
        frmInfoUser.txtUserBuat.Text = ""
        frmInfoUser.txtTglBuat.Text = ""
        frmInfoUser.txtUserEdit.Text = ""
        frmInfoUser.txtTglEdit.Text = ""
        ' The raw BUKTI is kept for display, while the value passed through EscapeSqlValue is the
        ' one placed inside the quoted SQL literal.
        Dim sBukti As String = EscapeSqlValue(BUKTI)
        ' Each case selects the same four columns so the reader below works for every type. Only
        ' the table and the key column change: NO_FAKTUR, VOUCHER or NO_NOTA. An eJTrans value
        ' with no Case here leaves sSQL with the text it last held.
        Select Case iTrans
            Case eJTrans.AdjustmentStock
                ' IFNULL falls back to the creator and creation time when a record was never
                ' edited. For example, USER_EDIT NULL and USER_NAME "ADMIN" gives LAST_USER
                ' "ADMIN".
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TADJUSTMENTSTOCKA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.FakturPembelian
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TBELIA WHERE NO_FAKTUR='" & sBukti & "'"
            ' Sales invoices and canvasser sales share the TJUALA header table.
            Case eJTrans.FakturPenjualan, eJTrans.Kanvaser
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TJUALA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.HutangDagang
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM THUTANGDAGANGAWAL WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.TerimaRetur
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TTERIMARETURA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.NotaDebet
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TNOTADEBETA WHERE VOUCHER='" & sBukti & "'"
            Case eJTrans.NotaKredit
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TNOTAKREDITA WHERE VOUCHER='" & sBukti & "'"
            Case eJTrans.Pembayaran
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TPEMBAYARANA WHERE VOUCHER='" & sBukti & "'"
            Case eJTrans.Penerimaan
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TPENERIMAANA WHERE VOUCHER='" & sBukti & "'"
            Case eJTrans.PersediaanBarang
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TPERSEDIAANAWALA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.PiutangDagang
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TPIUTANGDAGANGAWAL WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.RefundPembelian
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TREFUNDBELIA WHERE NO_NOTA='" & sBukti & "'"
            Case eJTrans.RefundPenjualan
                ' This table's fallback reads a column named LOE rather than TGL_EDIT, but it
                ' returns the same alias.
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(LOE,TGL_INPUT) AS LOE FROM TREFUNDJUALA WHERE NO_NOTA='" & sBukti & "'"
            Case eJTrans.ReturPembelian
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TRETURBELIA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.ReturPenjualan
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TRETURJUALA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.Tagihan
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TTAGIHANA WHERE VOUCHER='" & sBukti & "'"
            Case eJTrans.GantiRetur
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TGANTIRETURA WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.TransferGudang
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TTRANSFERGUDANGA WHERE NO_NOTA='" & sBukti & "'"
            Case eJTrans.TukarImeiBeli
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TTUKARSNBELI WHERE NO_FAKTUR='" & sBukti & "'"
            Case eJTrans.TukarImeiJual
                sSQL = "SELECT USER_NAME,TGL_INPUT,IFNULL(USER_EDIT,USER_NAME) AS LAST_USER,IFNULL(TGL_EDIT,TGL_INPUT) AS LOE FROM TTUKARSNJUAL WHERE NO_FAKTUR='" & sBukti & "'"
        End Select
        Dim DS As New DataSet
        DS = GetDataSet("EDIT", sSQL)
        ' Only the first row is read. When nothing matches, the boxes stay empty but the dialog
        ' still opens.
        If DS.Tables("EDIT").Rows.Count > 0 Then
            frmInfoUser.txtNoFaktur.Text = BUKTI
            frmInfoUser.txtUserBuat.Text = DS.Tables("EDIT").Rows(0)("USER_NAME").ToString
            ' Both timestamps use a day-first, 24-hour format, for example 05/03/2024 - 14:07:09.
            frmInfoUser.txtTglBuat.Text = CDate(DS.Tables("EDIT").Rows(0)("TGL_INPUT")).ToString("dd/MM/yyyy - HH:mm:ss")
            frmInfoUser.txtUserEdit.Text = DS.Tables("EDIT").Rows(0)("LAST_USER").ToString
            frmInfoUser.txtTglEdit.Text = CDate(DS.Tables("EDIT").Rows(0)("LOE")).ToString("dd/MM/yyyy - HH:mm:ss")
        End If
        frmInfoUser.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the outstanding payable for one supplier code as AWAL + DEBET - KREDIT - DISC summed
    ''' over all its documents.
    ''' </summary>
    Public Function GetHutang(ByVal SUPPLIER As String) As Double
        Try
            Dim sSupp As String = EscapeSqlValue(SUPPLIER)
            ' The outer SUM is wrapped in IFNULL so a supplier with no documents yields 0 instead
            ' of NULL. The aggregate always returns one row. Worked case: opening 1000, purchase
            ' 500 and a payment of 300 with 20 discount give 1000 + 500 - 300 - 20 = 1180.
            sSQL = "SELECT IFNULL(SUM(T3.AWAL+T3.DEBET-T3.KREDIT-T3.DISC),0) AS AKHIR FROM(" & vbCrLf
            ' T2 groups the ledger lines by branch and document, so every movement for one invoice
            ' collapses into a single line before T3 adds everything up.
            sSQL += "SELECT T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA,SUM(T2.AWAL) AS AWAL,SUM(T2.DEBET) AS DEBET,SUM(T2.KREDIT) AS KREDIT,SUM(T2.DISC) AS DISC FROM (" & vbCrLf
            sSQL += "SELECT T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,T1.VOUCHER,(SELECT NAMA FROM MSUPPLIER WHERE KODE=T1.SUPP) AS NAMA,T1.AWAL,T1.DEBET,T1.KREDIT,T1.DISC AS DISC FROM (" & vbCrLf
            ' Opening payable balances go in as AWAL. Every branch of the UNION ALL must list the
            ' same eleven columns in the same order.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS AWAL,0 AS DEBET,0 AS KREDIT,0 AS DISC FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Payments against opening balances lower the debt through both the paid amount and
            ' the payment discount. The inner join to TPEMBAYARANA counts only detail lines that
            ' have a payment header.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' The net amount of each purchase invoice raises the debt as DEBET.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TBELIA A WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' These are payments booked under the invoice's SUPP2 code. Such invoices count here
            ' when the requested supplier is the second supplier, and they are grouped under that
            ' code.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP2 AS SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TBELIA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP2=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP2='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Purchase returns lower the debt by their net amount.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NETTO AS KREDIT,0 AS DISC FROM TRETURBELIA A WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Debit notes tied to a purchase return add back to the debt. This join matches on
            ' document number alone, without comparing suppliers.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TRETURBELIA A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Refund amounts come from summed detail lines, which is why this branch alone needs
            ' its own GROUP BY. The refund date also serves as the due date.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET, SUM(B.TOTAL) AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "GROUP BY A.CABANG,A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Debit notes against a refund note, matched through NO_FAKTUR, add back to the debt.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TREFUNDBELIA A INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            ' Received returns from TTERIMARETURA raise the debt, and the payments against them in
            ' the next branch lower it.
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS AWAL,A.NETTO AS DEBET,0 AS KREDIT,0 AS DISC FROM TTERIMARETURA A WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,0 AS DEBET,C.BAYAR AS KREDIT,C.DISC AS DISC FROM TTERIMARETURA A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            ' Only service-center builds add the service deduction notes and their debit notes to
            ' the ledger.
            Select Case sVersi
                Case eVersi.ServiceCenter, eVersi.ServiceCenterLite
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS AWAL,0 AS DEBET,A.NILAI_PR AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A WHERE A.SUPP='" & sSupp & "' " & vbCrLf
                    sSQL += "UNION ALL" & vbCrLf
                    sSQL += "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS AWAL,C.DK AS DEBET,0 AS KREDIT,0 AS DISC FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & sSupp & "' " & vbCrLf
            End Select
            ' The closing brackets must follow the optional branches, since those branches extend
            ' T1's union.
            sSQL += ") T1 " & vbCrLf
            sSQL += ") T2 " & vbCrLf
            ' NAMA comes from a subquery per row and is part of the grouping key, so it does not
            ' split a document's lines.
            sSQL += "GROUP BY T2.CABANG,T2.BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.RELASI,T2.NAMA" & vbCrLf
            sSQL += ") T3 " & vbCrLf
            Dim DS As New DataSet
            DS = GetDataSet("HUTANG", sSQL)
            If DS.Tables("HUTANG").Rows.Count > 0 Then
                ' CDbl works here because IFNULL already turned an empty sum into 0.
                Return CDbl(DS.Tables("HUTANG").Rows(0)("AKHIR"))
            End If
        Catch ex As Exception
            ' Any failure, whether in running the query or in converting the value, reports a zero
            ' balance instead of raising an error. Reaching End Function without a Return also
            ' yields 0.
            Return 0.0
        End Try
    End Function


End Module
