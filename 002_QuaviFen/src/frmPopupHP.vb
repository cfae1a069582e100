' Shows a popup grid of payables ('Hutang') and receivables ('Piutang') that fall due today and
' are not yet settled. On load it builds one UNION query over supplier and customer documents:
' opening balances, purchases and sales, returns, refunds and exchanged returns. Each branch nets
' its payments or credit notes into BAYAR. If any rows come back, they are bound to the grid and a
' sound plays; otherwise the form closes itself. It relies on the shared sSQL, CN, GetDataSet and
' fPlaySound.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Public Class frmPopupHP
    ''' <summary>
    ''' These fields hold the table, adapter and command builder behind the grid, and they stay
    ''' alive for as long as the form does.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Private Sub frmPopupHP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sSQL = "SELECT T3.TIPE,T3.NAMA AS RELASI,T3.BUKTI AS NO_FAKTUR,T3.NETTO,T3.TGL,T3.JTGL FROM(" & vbCrLf
        ' NAMA is looked up from the supplier master with a correlated subquery. UMUR gives the
        ' days left until JTGL. The outer select drops CABANG, REF, BAYAR and UMUR after they have
        ' been filtered on.
        sSQL = sSQL & "SELECT T1.TIPE,T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,(SELECT NAMA FROM MSupplier WHERE KODE=T1.SUPP) AS NAMA,T1.NETTO,T1.BAYAR,DATEDIFF(T1.JTGL,NOW()) AS UMUR FROM (" & vbCrLf
        ' Supplier opening balances join payments on both invoice number and supplier, while the
        ' other branches join on invoice number only. IFNULL turns unmatched left-join rows into 0
        ' paid. Today's date is formatted into the literal each branch uses.
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM THutangDagangAwal A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TBeliA A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' A return's NETTO is negated and set against debit notes. For example, a 500 return with
        ' 200 of notes becomes -500 and 200, which leaves 300 open.
        sSQL = sSQL & "SELECT DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TReturBeliA A LEFT JOIN TNotaDebetB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Refunds have no due date, so TGL doubles as JTGL and the rows are filtered on TGL. NETTO
        ' is minus the price drop: an old price of 1000 and a new price of 900 gives -100.
        ' Grouping includes both prices, so each distinct price pair gives its own row.
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TRefundBeliA A LEFT JOIN TRefundBeliB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNotaDebetB B ON A.NO_NOTA=B.NO_FAKTUR WHERE DATE(A.TGL)='" & Format(Now, "yyyy/MM/dd") & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TTerimaReturA A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & ") T1 " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' The receivable half mirrors the payable half, with customers in place of suppliers,
        ' receipts in place of payments and credit notes in place of debit notes.
        sSQL = sSQL & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPelanggan WHERE KODE=T2.PELANGGAN) AS NAMA,T2.NETTO,T2.BAYAR,DATEDIFF(T2.JTGL,NOW()) AS UMUR FROM (" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TPiutangDagangAwal A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TJualA A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TReturJualA A LEFT JOIN TNotaKreditB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "Select DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TRefundJualA A LEFT JOIN TRefundJualB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNotaKreditB B ON A.NO_NOTA=B.NO_FAKTUR WHERE DATE(A.TGL)='" & Format(Now, "yyyy/MM/dd") & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TGantiReturA A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf
        sSQL = sSQL & ") T2" & vbCrLf
        sSQL = sSQL & ") T3" & vbCrLf
        ' Fully settled documents are dropped. Returns and refunds carry a negated NETTO, so the
        ' remainder is taken on its absolute value. A NULL NETTO also drops the row.
        sSQL = sSQL & "WHERE ABS(T3.NETTO)-T3.BAYAR > 0" & vbCrLf
        Dim dsPopup As New DataSet
        ' This first run only decides whether the popup has anything to show.
        dsPopup = GetDataSet("POPUP", sSQL)
        If dsPopup.Tables("POPUP").Rows.Count > 0 Then
            ' The query runs again through an adapter, and its result is the table the grid
            ' actually displays.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl2.DataSource = dtRetail
            ' The sound file is resolved under the application's startup folder.
            fPlaySound(Application.StartupPath & "\Sound\PopUp.wav")
        Else
            ' The form closes during Load when nothing is due today, so the user never sees an
            ' empty popup.
            Me.Close()
        End If
    End Sub
End Class
