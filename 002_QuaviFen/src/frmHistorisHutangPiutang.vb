' Shows how far one document number has been settled: the amount it carries and every payment,
' receipt, debit note or credit note booked against it. The number sits in txtSN, typed or picked
' from a lookup that unions the document tables of both the supplier side and the customer side.
' Changing txtSN picks the header table from the number's three-character prefix, fills date,
' relation and netto, then calls RefreshGrid, which loads the settlement rows, sums them and
' derives the remaining balance and a status text. RefreshGrid reads txtNetto, so the header has
' to be loaded before it runs. The shared sSQL string is overwritten by each of these steps.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Public Class frmHistorisHutangPiutang
    ''' <summary>
    ''' Table, adapter and command builder behind grdGrid; RefreshGrid replaces all three on every
    ''' call, so they always belong to the latest load.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Header table chosen for the current prefix in txtSN_EditValueChanged.
    ''' </summary>
    Dim sNamaTabel As String = ""
    Dim sFieldNetto As String = ""

    ''' <summary>
    ''' Reloads the settlement rows and totals for the number in txtSN. With bClear it binds one
    ''' blank row instead, which is how txtSN_EditValueChanged empties the grid when no header
    ''' matches.
    ''' </summary>
    Private Sub RefreshGrid(Optional ByVal bClear As Boolean = False)
        ' Any exception is shown in a message. A failed load can still leave the grid and
        ' totals partly updated.
        Try
            ' An empty number stops here with a prompt, leaving grid and totals as they were.
            If txtSN.Text = "" Then
                MsgBox("Cari No Faktur dahulu..")
                txtSN.Focus()
            Else
                ' The number is escaped once and reused inside every quoted literal below.
                Dim sNoFaktur As String = MySqlHelper.EscapeString(txtSN.Text)

                ' Six branches gather settlement rows: payments, debit notes, receipts and credit
                ' notes whose detail line names this number, plus payments and receipts naming it
                ' in FAKTUR_POT_NOTA. Note branches carry no discount, so they supply 0 as DISC
                ' and their DK amount as BAYAR, keeping the five columns aligned as UNION ALL
                ' requires.
                sSQL = "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,B.DISC,B.BAYAR FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.NO_FAKTUR='" & sNoFaktur & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,0 AS DISC,B.DK AS BAYAR FROM TNOTADEBETA A INNER JOIN TNOTADEBETB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.NO_FAKTUR='" & sNoFaktur & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,B.DISC,B.BAYAR FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.NO_FAKTUR='" & sNoFaktur & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,0 AS DISC,B.DK AS BAYAR FROM TNOTAKREDITA A INNER JOIN TNOTAKREDITB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.NO_FAKTUR='" & sNoFaktur & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,B.DISC,B.BAYAR FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.FAKTUR_POT_NOTA='" & sNoFaktur & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.VOUCHER,A.TGL,C.NAMA AS TIPE_BAYAR,B.DISC,B.BAYAR FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE WHERE B.FAKTUR_POT_NOTA='" & sNoFaktur & "'" & vbCrLf
                ' The whole query is replaced by a single row of empty text and zero amounts, so
                ' the total below comes out as 0.
                If bClear = True Then
                    sSQL = "SELECT '' AS VOUCHER,'' AS TGL,'' AS NAMA,0 AS DISC,0 AS BAYAR"
                End If
                ' The grid is rebound to a fresh table on every call.
                daRetail = New MySqlDataAdapter(sSQL, CN)
                cbRetail = New MySqlCommandBuilder(daRetail)
                dtRetail = New DataTable
                daRetail.Fill(dtRetail)
                grdGrid.DataSource = dtRetail

                ' The same query, including the blank-row variant, is wrapped as a derived table
                ' so the total counts exactly the rows shown. Example: a payment with DISC 5000
                ' and BAYAR 95000 plus a credit note with DK 20000 gives 120000; IFNULL turns the
                ' NULL sum of zero rows into 0.
                Dim sSQLBayar As String = "SELECT IFNULL(SUM(T1.DISC+T1.BAYAR),0) AS TOTAL FROM(" & vbCrLf & sSQL & vbCrLf & ") T1"
                Dim DS As DataSet = GetDataSet("TOTAL", sSQLBayar)
                If DS.Tables("TOTAL").Rows.Count > 0 Then
                    txtTotalBayar.Value = CDbl(DS.Tables("TOTAL").Rows(0).Item("TOTAL"))
                Else
                    txtTotalBayar.Value = 0
                End If

                ' Remaining balance is netto minus settled total. Example: netto 150000 and total
                ' 120000 leave 30000, which gives "BELUM LUNAS"; a total of 150000 or more leaves
                ' zero or less and gives "LUNAS".
                txtSisa.Value = txtNetto.Value - txtTotalBayar.Value
                ' Status depends on whether the grid has rows at all. The blank row from bClear
                ' also counts, so callers reset the status after calling with bClear.
                If GridView6.RowCount > 0 Then
                    If txtSisa.Value > 0 Then
                        txtStatus.Text = "BELUM LUNAS"
                    Else
                        txtStatus.Text = "LUNAS"
                    End If
                Else
                    txtStatus.Text = "BELUM ADA PEMBAYARAN"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the document lookup. The same union is built in txtSN_KeyDown twice, and each table in
    ''' it has a prefix case in txtSN_EditValueChanged, so a new document type has to be added in
    ''' all four places.
    ''' </summary>
    Private Sub txtSN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSN.ButtonClick
        sSQL = "SELECT NO_FAKTUR,TGL FROM THUTANGDAGANGAWAL" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TBELIA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETURA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURBELIA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Refund headers key on NO_NOTA, aliased here so every branch yields NO_FAKTUR and TGL.
        sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDBELIA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE2" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPIUTANGDAGANGAWAL" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TJUALA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETURA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Point-of-sale headers key on INV; txtSN_EditValueChanged matches the same column for the
        ' "POS" prefix.
        sSQL = sSQL & "SELECT INV AS NO_FAKTUR,TGL FROM TPOSA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPENGEMBALIANSERVICEA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURJUALA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDJUALA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETUR2A" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETUR2A" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA1A" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA2A" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMAUANGA" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIUANGA" & vbCrLf
        ' TLOGISTIKA is listed only when system setting AD7 is "1", the same test that enables it
        ' in the Case Else of txtSN_EditValueChanged.
        If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TLOGISTIKA" & vbCrLf
        End If
        ' The prompt is keyed on NO_FAKTUR; on confirmation sValues(0) holds the picked value.
        If ShowPrompt("Prompt Serial Number", sSQL, "FAKTUR", {"No Faktur", "Tanggal"}, False, {"NO_FAKTUR"}, {200, 200}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Setting the text raises txtSN_EditValueChanged when the value changes, which loads
            ' the header; the call after it then reloads the grid with that netto.
            txtSN.Text = sValues(0)
            Call RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty box opens the lookup, Enter with a number only refreshes, and F1 always
    ''' opens the lookup.
    ''' </summary>
    Private Sub txtSN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSN.Text = "" Then
                sSQL = "SELECT NO_FAKTUR,TGL FROM THUTANGDAGANGAWAL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TBELIA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETURA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURBELIA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDBELIA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE2" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPIUTANGDAGANGAWAL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TJUALA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETURA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT INV AS NO_FAKTUR,TGL FROM TPOSA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPENGEMBALIANSERVICEA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURJUALA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDJUALA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETUR2A" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETUR2A" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA1A" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA2A" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMAUANGA" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIUANGA" & vbCrLf
                If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TLOGISTIKA" & vbCrLf
                End If
                If ShowPrompt("Prompt Serial Number", sSQL, "FAKTUR", {"No Faktur", "Tanggal"}, False, {"NO_FAKTUR"}, {200, 200}, {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtSN.Text = sValues(0)
                    Call RefreshGrid()
                End If
            Else
                ' The header was already loaded when the text changed, so only the settlement rows
                ' are reloaded here.
                Call RefreshGrid()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the lookup even when a number is present, letting the user replace it.
            sSQL = "SELECT NO_FAKTUR,TGL FROM THUTANGDAGANGAWAL" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TBELIA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETURA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURBELIA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDBELIA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE2" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPIUTANGDAGANGAWAL" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TJUALA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETURA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT INV AS NO_FAKTUR,TGL FROM TPOSA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPENGEMBALIANSERVICEA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TRETURJUALA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_NOTA AS NO_FAKTUR,TGL FROM TREFUNDJUALA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTASERVICE" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMARETUR2A" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIRETUR2A" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA1A" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TPOTONGNOTA2A" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TTERIMAUANGA" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TGANTIUANGA" & vbCrLf
            If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT NO_FAKTUR,TGL FROM TLOGISTIKA" & vbCrLf
            End If
            If ShowPrompt("Prompt Serial Number", sSQL, "FAKTUR", {"No Faktur", "Tanggal"}, False, {"NO_FAKTUR"}, {200, 200}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSN.Text = sValues(0)
                Call RefreshGrid()
            End If
        End If
    End Sub

    Private Sub frmHistorisHutangPiutang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from this form-level handler.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHistorisHutangPiutang_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads settlement rows only; date, relation and netto stay as last loaded by
    ''' txtSN_EditValueChanged.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Call RefreshGrid()
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a 1-based number and a period, so the first data row shows
    ''' "1.".
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    ' A call without a data-source row, marked by a negative index, shows the
                    ' current row count instead, e.g. "3." for three rows.
                    e.DisplayText = GridView6.RowCount.ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Loads the header for the typed or picked number: the three-character prefix chooses the
    ''' document table and the query that returns TGL, NETTO and NRELASI, then the settlement grid
    ''' is refreshed.
    ''' </summary>
    Private Sub txtSN_EditValueChanged(sender As Object, e As EventArgs) Handles txtSN.EditValueChanged
        Try
            ' Cleared first so that an unmatched prefix, with AD7 off, reaches the clearing branch
            ' below.
            sSQL = ""
            ' Numbers of three characters or fewer, such as a bare "SI-", do nothing and leave the
            ' previous document's figures on screen.
            If txtSN.Text.Length > 3 Then
                Dim sNoFaktur As String = MySqlHelper.EscapeString(txtSN.Text)
                ' The match is exact and case-sensitive, so "si-001" falls to Case Else.
                Select Case txtSN.Text.Substring(0, 3)
                    Case "AP-"
                        sNamaTabel = "THUTANGDAGANGAWAL"
                        ' Supplier-side cases inner-join MSUPPLIER on SUPP, so a document whose
                        ' supplier code is missing from the master returns no row and is cleared
                        ' like an unknown number. Here the amount is the SALDO column.
                        sSQL = "SELECT A.TGL,A.SALDO AS NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM THUTANGDAGANGAWAL A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "PI-"
                        sNamaTabel = "TBELIA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "RI-"
                        sNamaTabel = "TTERIMARETURA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TTERIMARETURA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "ST-"
                        sNamaTabel = "TTERIMARETUR2A"
                        ' Only a row with positive NETTO counts; zero or negative yields no row
                        ' and the form is cleared.
                        sSQL = "SELECT A.TGL,A.NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TTERIMARETUR2A A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "' AND A.NETTO>0"
                    Case "PS-"
                        sNamaTabel = "TPOTONGNOTA1A"
                        ' These documents carry their amount in TOTAL.
                        sSQL = "SELECT A.TGL,A.TOTAL AS NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TPOTONGNOTA1A A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "PR-"
                        sNamaTabel = "TRETURBELIA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TRETURBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "PX-"
                        sNamaTabel = "TREFUNDBELIA"
                        ' Netto is the sum of the detail lines, e.g. lines of 40000 and 60000 give
                        ' 100000. A document without detail lines returns no row through the inner
                        ' join.
                        sSQL = "SELECT A.TGL,SUM(B.TOTAL) AS NETTO,A.SUPP AS RELASI,C.NAMA AS NRELASI FROM TREFUNDBELIA A INNER JOIN MSUPPLIER C ON A.SUPP=C.KODE INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & sNoFaktur & "' GROUP BY A.TGL,A.SUPP,C.NAMA"
                    Case "OV-"
                        sNamaTabel = "TPOTONGNOTASERVICE2"
                        ' The amount comes from NILAI_PR.
                        sSQL = "SELECT A.TGL,A.NILAI_PR AS NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TPOTONGNOTASERVICE2 A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "TU-"
                        sNamaTabel = "TTERIMAUANGA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.SUPP AS RELASI,B.NAMA AS NRELASI FROM TTERIMAUANGA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"

                    ' Customer-side cases inner-join MPELANGGAN on PELANGGAN, mirroring the
                    ' supplier cases above.
                    Case "AR-"
                        sNamaTabel = "TPIUTANGDAGANGAWAL"
                        sSQL = "SELECT A.TGL,A.SALDO AS NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TPIUTANGDAGANGAWAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "SI-"
                        sNamaTabel = "TJUALA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "RS-"
                        sNamaTabel = "TGANTIRETURA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TGANTIRETURA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "POS"
                        sNamaTabel = "TPOSA"
                        ' Netto is what is still unpaid at the till: TOTAL_HARGA 500000 with
                        ' TOTAL_BAYAR 200000 gives 300000. Only rows with STATUS 'BAYAR' match.
                        sSQL = "SELECT A.TGL,(A.TOTAL_HARGA-A.TOTAL_BAYAR) AS NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TPOSA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.STATUS='BAYAR' AND A.INV='" & sNoFaktur & "'"
                    Case "OI-"
                        sNamaTabel = "TPENGEMBALIANSERVICEA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TPENGEMBALIANSERVICEA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "SG-"
                        sNamaTabel = "TGANTIRETUR2A"
                        ' As with the supplier-side ST- case, only positive NETTO counts.
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TGANTIRETUR2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "' AND A.NETTO>0"
                    Case "PP-"
                        sNamaTabel = "TPOTONGNOTA2A"
                        sSQL = "SELECT A.TGL,A.TOTAL AS NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TPOTONGNOTA2A A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "SR-"
                        sNamaTabel = "TRETURJUALA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "SX-"
                        sNamaTabel = "TREFUNDJUALA"
                        sSQL = "SELECT A.TGL,SUM(B.TOTAL) AS NETTO,A.PELANGGAN AS RELASI,C.NAMA AS NRELASI FROM TREFUNDJUALA A INNER JOIN MPELANGGAN C ON A.PELANGGAN=C.KODE INNER JOIN TREFUNDJUALB B ON A.NO_NOTA=B.NO_NOTA WHERE A.NO_NOTA='" & sNoFaktur & "' GROUP BY A.TGL,A.PELANGGAN,C.NAMA"
                    Case "OP-"
                        sNamaTabel = "TPOTONGNOTASERVICE"
                        sSQL = "SELECT A.TGL,A.NILAI_PR AS NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TPOTONGNOTASERVICE A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    Case "GU-"
                        sNamaTabel = "TGANTIUANGA"
                        sSQL = "SELECT A.TGL,A.NETTO,A.PELANGGAN AS RELASI,B.NAMA AS NRELASI FROM TGANTIUANGA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                    ' Any other prefix is looked up in TLOGISTIKA when AD7 is "1", where sender
                    ' code and name come from the table itself; otherwise sSQL stays empty.
                    Case Else
                        If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
                            sNamaTabel = "TLOGISTIKA"
                            sSQL = "SELECT A.TGL,A.NETTO,A.PENGIRIM AS RELASI,A.NPENGIRIM AS NRELASI FROM TLOGISTIKA A WHERE A.NO_FAKTUR='" & sNoFaktur & "'"
                        End If
                End Select
                ' With no query the form is cleared. Netto is zeroed before RefreshGrid(True), and
                ' the totals and status are reset after it, because that call sets a status from
                ' its blank row.
                If sSQL = "" Then
                    txtTgl.Text = ""
                    txtRelasi.Text = ""
                    txtNetto.Value = 0
                    Call RefreshGrid(True)
                    txtTotalBayar.Value = 0
                    txtSisa.Value = 0
                    txtStatus.Text = ""
                Else
                    Dim DS As New DataSet
                    DS = GetDataSet("AC", sSQL)
                    If DS.Tables("AC").Rows.Count > 0 Then
                        ' The date is formatted with the current culture's month name. A NULL date
                        ' or amount makes CDate or CDbl throw, which ends in the Catch.
                        txtTgl.Text = CDate(DS.Tables("AC").Rows(0).Item("TGL")).ToString("dd MMMM yyyy")
                        txtRelasi.Text = DS.Tables("AC").Rows(0).Item("NRELASI").ToString
                        txtNetto.Value = CDbl(DS.Tables("AC").Rows(0).Item("NETTO"))

                        ' Totals are cleared before the reload so that a load that fails
                        ' does not leave the previous invoice's figures.
                        txtTotalBayar.Value = 0
                        txtSisa.Value = 0
                        txtStatus.Text = ""
                        Call RefreshGrid()
                    Else
                        ' A query that returns no row clears the form in the same order as the
                        ' branch above.
                        txtTgl.Text = ""
                        txtRelasi.Text = ""
                        txtNetto.Value = 0
                        Call RefreshGrid(True)
                        txtTotalBayar.Value = 0
                        txtSisa.Value = 0
                        txtStatus.Text = ""
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception here is shown in a message and the remaining steps are skipped.
            MsgBox(Err.ToString)
        End Try
    End Sub
End Class
