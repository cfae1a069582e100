' Recomputes per-line quantities and totals on several B tables from the serial rows recorded
' against each line in the matching C table, and writes the results back as SQL text through the
' CELLULAR helpers. The TJUALB, TTRANSFERGUDANGB and TRETURBELIB methods work in one of two ways.
' When bCtrl_F4 is set they walk every TRACKING=1 line of the document in txtNoFaktur. Otherwise
' they update only the line named by the shared sRecnuMBARANG, snKLP and snKode values, which must
' be set first; the TRETURJUALB method only uses that single-line path, and the refund methods
' always walk every TRACKING=1 line. Quantity is the number of SN rows whose RECNUM_BARANG points
' at the line. Six methods then call sp_HitungStock for sToko and the line's KLP and KODE, and
' three of them ask another open form to recompute its totals.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Utils.ToolTipTitleBoldHyperlinkText.NavigateUrlParser
Imports DevExpress.XtraBars
Imports BELREVEX.CELLULAR
Imports BELREVEX.CELLULARGraphic
Imports BELREVEX.MLM
Imports BELREVEX.LOG2
Imports System.Drawing.Color
Imports System.Drawing.ColorTranslator
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Drawing.Image
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraEditors.Frames
Imports BELREVEX
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the txtNoFaktur text passed through MySqlHelper.EscapeString, so quotes and
    ''' backslashes in it are escaped before it is placed inside the single-quoted NO_FAKTUR and
    ''' NO_NOTA literals below; every document-number filter in this file goes through it.
    ''' </summary>
    Private Function NoFakturSQL() As String
        Return MySqlHelper.EscapeString(txtNoFaktur.Text)
    End Function

    ''' <summary>
    ''' Rewrites QTY, NILAI_DISC, TOTAL and POIN on TJUALB lines, copies each line's HARGA into
    ''' MBARANG.JUAL, calls sp_HitungStock and then has frmPenjualan2 recompute its totals. DISC is
    ''' treated as a percent of HARGA times QTY: HARGA 100000, DISC 10 and three SN rows give
    ''' NILAI_DISC 30000 and TOTAL 270000.
    ''' </summary>
    Private Sub UpdateGridJual()
        Dim dQTy As Double = 0
        Dim dQTY2 As Double

        ' bCtrl_F4 selects the whole-document pass; otherwise only the line in sRecnuMBARANG is
        ' touched.
        If bCtrl_F4 = True Then
            Dim dsData As New DataSet
            CELLULAR.sSQL = "SELECT * FROM TJUALB WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND TRACKING=1"
            dsData = CELLULAR.GetDataSet("TJUALB", CELLULAR.sSQL)
            If dsData.Tables("TJUALB").Rows.Count > 0 Then
                For i As Integer = 0 To dsData.Tables("TJUALB").Rows.Count - 1
                    Dim dsSN As New DataSet
                    ' Counts SN rows linked to this line by RECNUM_BARANG alone, while the
                    ' single-line branch also filters by NO_FAKTUR. A line with no SN rows gets
                    ' QTY 0, so its TOTAL and POIN become 0 as well.
                    dsSN = CELLULAR.GetDataSet("TJUALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TJUALC WHERE RECNUM_BARANG='" & dsData.Tables("TJUALB").Rows(i)("RECNUM").ToString & "' ")
                    dQTy = dsSN.Tables("TJUALC").Rows(0)("QTY")
                    ' DISC and HARGA are fetched by document, KLP and KODE rather than by the
                    ' row's RECNUM.
                    Dim dDisc As Double = CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND KLP='" & dsData.Tables("TJUALB").Rows(i)("KLP").ToString & "' AND KODE='" & dsData.Tables("TJUALB").Rows(i)("KODE").ToString & "'", "DISC", "")
                    Dim dHarga As Double = CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND KLP='" & dsData.Tables("TJUALB").Rows(i)("KLP").ToString & "' AND KODE='" & dsData.Tables("TJUALB").Rows(i)("KODE").ToString & "'", "HARGA", "")
                    Dim dNilaiDisc As Double = dDisc / 100 * (dHarga * dQTy)
                    Dim dTotal As Double = (dHarga * dQTy) - dNilaiDisc
                    Dim dPoin As Double = 0
                    ' POIN is filled only when bAdaPoin is set: the item's MBARANG.POIN times the
                    ' SN count, so 2 points per unit and 3 serials give 6. It is written into the
                    ' SQL as a quoted string.
                    If bAdaPoin = True Then dPoin = CDbl(CELLULAR.GetFieldValue("MBARANG", "KLP='" & dsData.Tables("TJUALB").Rows(i)("KLP").ToString & "' AND KODE='" & dsData.Tables("TJUALB").Rows(i)("KODE").ToString & "'", "POIN", "")) * dQTy

                    ' InvariantCulture formatting keeps the decimal separator in the SQL text a
                    ' dot whatever the machine's regional settings are.
                    CELLULAR.sSQL = "UPDATE TJUALB SET QTY=" & dQTy.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",NILAI_DISC=" & dNilaiDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE RECNUM='" & dsData.Tables("TJUALB").Rows(i)("RECNUM").ToString & "'"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                    ' The line's HARGA becomes the item's JUAL in MBARANG, so the last line
                    ' processed for a given KLP and KODE decides the stored value.
                    CELLULAR.ExecuteSQL("UPDATE MBARANG SET JUAL=" & dHarga & " WHERE KLP='" & dsData.Tables("TJUALB").Rows(i)("KLP").ToString & "' AND KODE='" & dsData.Tables("TJUALB").Rows(i)("KODE").ToString & "'")

                    ' The stock procedure is called only after the line's new QTY has been
                    ' written, so any read of this line by the procedure sees the new count.
                    CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & dsData.Tables("TJUALB").Rows(i)("KLP").ToString & "','" & dsData.Tables("TJUALB").Rows(i)("KODE").ToString & "')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Next

            End If
        Else
            Dim dsSN As New DataSet
            ' In the single-line path the SN count is restricted to this document and the line in
            ' sRecnuMBARANG. snKLP and snKode must describe that same line, because POIN,
            ' MBARANG.JUAL and the stock call use them instead of values read from the row.
            dsSN = CELLULAR.GetDataSet("TJUALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TJUALC WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "'")
            dQTy = dsSN.Tables("TJUALC").Rows(0)("QTY")

            Dim dHarga As Double = CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", "")
            Dim dDisc As Double = CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "DISC", "")
            Dim dNilaiDisc As Double = dDisc / 100 * (dHarga * dQTy)
            Dim dTotal As Double = (dHarga * dQTy) - dNilaiDisc
            Dim dPoin As Double = 0
            If bAdaPoin = True Then dPoin = CDbl(CELLULAR.GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "POIN", "")) * dQTy

            ' Besides the fields the bulk pass sets, this update also resets HPP to 0 on the line.
            CELLULAR.sSQL = "UPDATE TJUALB SET HPP=0,QTY=" & dQTy & ",NILAI_DISC=" & dNilaiDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)


            CELLULAR.ExecuteSQL("UPDATE MBARANG SET JUAL=" & dHarga & " WHERE KLP='" & snKLP & "' AND KODE='" & snKode & "'")

            CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        End If

        dQTY2 = CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "TOTAL", "")

        If CELLULAR.GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString = "1" Then
            ' Runs after all database writes, so frmPenjualan2 totals the rewritten TJUALB rows.
            frmPenjualan2.HitungTotal()
        Else
            frmPenjualan2.HitungTotal()
        End If
    End Sub

    ''' <summary>
    ''' Performs the same recount for TTRANSFERGUDANGB lines, without discount or points. TOTAL is
    ''' HARGA times the SN count, so HARGA 250000 with four TTRANSFERGUDANGC rows gives TOTAL
    ''' 1000000. No form is refreshed afterwards.
    ''' </summary>
    Private Sub UpdateGridTransferGudang()
        If bCtrl_F4 = True Then
            Dim dsData As New DataSet
            ' These documents are keyed by NO_NOTA rather than NO_FAKTUR, though the value still
            ' comes from txtNoFaktur.
            CELLULAR.sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & NoFakturSQL() & "' AND TRACKING=1"
            dsData = CELLULAR.GetDataSet("TTRANSFERGUDANGB", CELLULAR.sSQL)
            If dsData.Tables("TTRANSFERGUDANGB").Rows.Count > 0 Then
                For i As Integer = 0 To dsData.Tables("TTRANSFERGUDANGB").Rows.Count - 1
                    Dim dsSN As New DataSet
                    dsSN = CELLULAR.GetDataSet("TTRANSFERGUDANGC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TTRANSFERGUDANGC WHERE RECNUM_BARANG='" & dsData.Tables("TTRANSFERGUDANGB").Rows(i)("RECNUM").ToString & "'")
                    Dim dQTy As Double = dsSN.Tables("TTRANSFERGUDANGC").Rows(0)("QTY")
                    ' In the bulk pass HARGA comes from the fetched row itself and is written back
                    ' unchanged alongside QTY and TOTAL.
                    Dim dHarga As Double = dsData.Tables("TTRANSFERGUDANGB").Rows(i)("HARGA")
                    Dim dTotal As Double = dHarga * dQTy
                    Dim dRecNum As Double = dsData.Tables("TTRANSFERGUDANGB").Rows(i)("RECNUM").ToString
                    CELLULAR.sSQL = "UPDATE TTRANSFERGUDANGB SET QTY=" & dQTy & ",HARGA=" & dHarga & ",TOTAL=" & dTotal & " WHERE RECNUM='" & dRecNum & "'"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                    CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & dsData.Tables("TTRANSFERGUDANGB").Rows(i)("KLP").ToString & "','" & dsData.Tables("TTRANSFERGUDANGB").Rows(i)("KODE").ToString & "')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Next

            End If
        Else
            Dim dsSN As New DataSet
            ' The single-line count filters by both NO_NOTA and the line in sRecnuMBARANG.
            dsSN = CELLULAR.GetDataSet("TTRANSFERGUDANGC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "'")
            Dim dQTy As Double = dsSN.Tables("TTRANSFERGUDANGC").Rows(0)("QTY")
            Dim dHarga As Double = CELLULAR.GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", "")
            Dim dTotal As Double = dHarga * dQTy

            CELLULAR.sSQL = "UPDATE TTRANSFERGUDANGB SET QTY=" & dQTy & ",TOTAL=" & dTotal & " WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            ' Uses the shared snKLP and snKode, so they must match the line in sRecnuMBARANG.
            CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        End If
    End Sub

    ''' <summary>
    ''' Recounts TRETURBELIB lines from TRETURBELIC. In either mode, after all line updates, it then
    ''' has frmReturPembelian recompute its totals and passes that form's supplier text to
    ''' UpdateBatasKreditSupplier.
    ''' </summary>
    Private Sub UpdateGridReturBeli()
        Dim dQTY2 As Double = 0

        If bCtrl_F4 = True Then
            CELLULAR.sSQL = "SELECT * FROM TRETURBELIB WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND TRACKING='1'"
            Dim dsData As New DataSet
            dsData = CELLULAR.GetDataSet("TRETURBELIB", CELLULAR.sSQL)

            If dsData.Tables("TRETURBELIB").Rows.Count > 0 Then
                ' The progress form appears only when there is at least one line. Its bar runs
                ' from 0 to the line count in steps of one, and the label shows each line's NAMA
                ' while that line is processed.
                frmProgress.Show()
                frmProgress.Text = ("Hitung Ulang QTY :")
                frmProgress.PB.Properties.Maximum = dsData.Tables("TRETURBELIB").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1

                For i As Integer = 0 To dsData.Tables("TRETURBELIB").Rows.Count - 1
                    frmProgress.lblInfo.Text = dsData.Tables("TRETURBELIB").Rows(i)("NAMA").ToString
                    frmProgress.lblInfo.Update()

                    ' QTY here comes from GetFieldValue, with COUNT(SN) as the field expression
                    ' over the TRETURBELIC rows of this line.
                    Dim dQTY As Double = CELLULAR.GetFieldValue("TRETURBELIC", "RECNUM_BARANG='" & dsData.Tables("TRETURBELIB").Rows(i)("RECNUM").ToString & "'", "COUNT(SN)", "")
                    Dim dPoin As Double = 0
                    If bAdaPoin = True Then dPoin = CDbl(CELLULAR.GetFieldValue("MBARANG", "KLP='" & dsData.Tables("TRETURBELIB").Rows(i)("KLP").ToString & "' AND KODE='" & dsData.Tables("TRETURBELIB").Rows(i)("KODE").ToString & "'", "POIN", "")) * dQTY

                    ' Only QTY and POIN are written per line; discount and total are left to the
                    ' single statement after the loop.
                    CELLULAR.ExecuteSQL("UPDATE TRETURBELIB SET QTY=" & dQTY & ",POIN='" & dPoin & "' WHERE RECNUM='" & dsData.Tables("TRETURBELIB").Rows(i)("RECNUM").ToString & "'")

                    CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & dsData.Tables("TRETURBELIB").Rows(i)("KLP").ToString & "','" & dsData.Tables("TRETURBELIB").Rows(i)("KODE").ToString & "')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                ' Closed after the loop, and only on the path where it was shown.
                frmProgress.Close()
            End If

            ' Recomputes discount and total for every line of the document, not just TRACKING
            ' ones. MySQL applies single-table SET assignments left to right, so TOTAL uses the
            ' NILAI_DISC just set. For example, NILAI_DISC1 5000, NILAI_DISC2 NULL, NILAI_DISC3
            ' 1000, QTY 2 and HARGA 50000 give NILAI_DISC 12000 and TOTAL 88000. In this statement
            ' the discount is a per-unit amount.
            CELLULAR.ExecuteSQL("UPDATE TRETURBELIB SET NILAI_DISC=(IFNULL(NILAI_DISC1,0)+IFNULL(NILAI_DISC2,0)+IFNULL(NILAI_DISC3,0))*QTY,TOTAL=(HARGA*QTY)-NILAI_DISC WHERE NO_FAKTUR='" & NoFakturSQL() & "'")
        Else
            Dim dsSN As New DataSet
            dsSN = CELLULAR.GetDataSet("TRETURBELIC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURBELIC WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "'")
            Dim dQTy As Double = dsSN.Tables("TRETURBELIC").Rows(0)("QTY")
            Dim dHarga As Double = CELLULAR.GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", "")
            Dim dDisc As Double = CELLULAR.GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "DISC", "")
            ' The single-line discount is instead the DISC percent of HARGA times QTY, as in
            ' UpdateGridJual.
            Dim dNilaiDisc As Double = dDisc / 100 * (dHarga * dQTy)
            Dim dTotal As Double = (dHarga * dQTy) - dNilaiDisc
            Dim dPoin As Double = 0
            If bAdaPoin = True Then dPoin = CDbl(CELLULAR.GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "POIN", "")) * dQTy

            CELLULAR.sSQL = "UPDATE TRETURBELIB SET QTY=" & dQTy & ",NILAI_DISC=" & dNilaiDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)

            CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        End If

        frmReturPembelian.HitungTotal()

        UpdateBatasKreditSupplier(frmReturPembelian.txtSupp.Text)
    End Sub

    ''' <summary>
    ''' Recounts one TRETURJUALB line and has no whole-document mode. It applies the same percent
    ''' discount and POIN rules as UpdateGridJual. frmReturPenjualan then recomputes its totals, and
    ''' its txtPelanggan text goes to UpdateBatasKreditPelanggan before sp_HitungStock runs for
    ''' snKLP and snKode.
    ''' </summary>
    Private Sub UpdateGridReturJual()
        Dim dsSN As New DataSet
        dsSN = CELLULAR.GetDataSet("TRETURJUALC", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURJUALC WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & sRecnuMBARANG & "'")
        Dim dQTy As Double = dsSN.Tables("TRETURJUALC").Rows(0)("QTY")
        Dim dHarga As Double = CELLULAR.GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "HARGA", "")
        Dim dDisc As Double = CELLULAR.GetFieldValue("TRETURJUALB", "NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'", "DISC", "")
        Dim dNilaiDisc As Double = dDisc / 100 * (dHarga * dQTy)
        Dim dTotal As Double = (dHarga * dQTy) - dNilaiDisc
        Dim dPoin As Double = 0
        If bAdaPoin = True Then dPoin = CDbl(CELLULAR.GetFieldValue("MBARANG", "KLP='" & snKLP & "' AND KODE='" & snKode & "'", "POIN", "")) * dQTy

        CELLULAR.sSQL = "UPDATE TRETURJUALB SET QTY=" & dQTy & ",NILAI_DISC=" & dNilaiDisc.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=" & dTotal.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",POIN='" & dPoin.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & NoFakturSQL() & "' AND RECNUM='" & sRecnuMBARANG & "'"
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        frmReturPenjualan.HitungTotal()

        UpdateBatasKreditPelanggan(frmReturPenjualan.txtPelanggan.Text)

        CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & snKLP & "','" & snKode & "')"
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)
    End Sub

    ''' <summary>
    ''' Recounts every TRACKING=1 line of TPENGAJUANREFUNDBELIB from TPENGAJUANREFUNDBELIC. TOTAL is
    ''' set to HARGA_LAMA minus HARGA times that count, computed in SQL from the row's own columns:
    ''' HARGA_LAMA 1200000, HARGA 1000000 and two SN rows give TOTAL 400000. No stock procedure is
    ''' called and no form is refreshed.
    ''' </summary>
    Private Sub UpdateGridRefundBeli()
        Dim dKLP As String = ""
        Dim dKode As String = ""
        Dim dQty As Double = 0
        Dim dHarga As Double = 0
        Dim dNilaiDISC As Double = 0
        Dim dRecNum_Beli As String = ""
        CELLULAR.sSQL = "SELECT * FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & NoFakturSQL() & "' AND TRACKING=1"
        Dim dsData As New DataSet
        dsData = CELLULAR.GetDataSet("TPENGAJUANREFUNDBELIB", CELLULAR.sSQL)

        If dsData.Tables("TPENGAJUANREFUNDBELIB").Rows.Count > 0 Then
            For i As Integer = 0 To dsData.Tables("TPENGAJUANREFUNDBELIB").Rows.Count - 1
                dRecNum_Beli = dsData.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("RECNUM").ToString
                dKLP = dsData.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("KLP").ToString
                dKode = dsData.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("KODE").ToString

                ' dQty comes from CELLULAR.GetFieldCount over the SN column for this NO_NOTA and
                ' line.
                dQty = CELLULAR.GetFieldCount("TPENGAJUANREFUNDBELIC", "NO_NOTA='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & dRecNum_Beli & "'", "SN")
                dNilaiDISC = CDbl(dsData.Tables("TPENGAJUANREFUNDBELIB").Rows(i)("HARGA")) * dQty
                ' Only QTY is put into the SQL text; HARGA_LAMA and HARGA are read by the database
                ' from the row being updated.
                CELLULAR.sSQL = "UPDATE TPENGAJUANREFUNDBELIB SET QTY=" & dQty & ",TOTAL=(HARGA_LAMA-HARGA)*" & dQty & " WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & dRecNum_Beli & "'"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Performs the same recount as UpdateGridRefundBeli for TREFUNDBELIB and TREFUNDBELIC, but
    ''' each line's update is followed by sp_HitungStock.
    ''' </summary>
    Private Sub UpdateGridRefundBeli2()
        Dim dKLP As String = ""
        Dim dKode As String = ""
        Dim dQty As Double = 0
        Dim dHarga As Double = 0
        Dim dNilaiDISC As Double = 0
        Dim dRecNum_Beli As String = ""
        CELLULAR.sSQL = "SELECT * FROM TREFUNDBELIB WHERE NO_NOTA='" & NoFakturSQL() & "' AND TRACKING=1"
        Dim dsData As New DataSet
        dsData = CELLULAR.GetDataSet("TREFUNDBELIB", CELLULAR.sSQL)

        If dsData.Tables("TREFUNDBELIB").Rows.Count > 0 Then
            For i As Integer = 0 To dsData.Tables("TREFUNDBELIB").Rows.Count - 1
                dRecNum_Beli = dsData.Tables("TREFUNDBELIB").Rows(i)("RECNUM").ToString
                dKLP = dsData.Tables("TREFUNDBELIB").Rows(i)("KLP").ToString
                dKode = dsData.Tables("TREFUNDBELIB").Rows(i)("KODE").ToString

                dQty = CELLULAR.GetFieldCount("TREFUNDBELIC", "NO_NOTA='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & dRecNum_Beli & "'", "SN")
                dNilaiDISC = CDbl(dsData.Tables("TREFUNDBELIB").Rows(i)("HARGA")) * dQty
                CELLULAR.sSQL = "UPDATE TREFUNDBELIB SET QTY=" & dQty & ",TOTAL=(HARGA_LAMA-HARGA)*" & dQty & " WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & dRecNum_Beli & "'"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                ' KLP and KODE come from the fetched row, so this method does not depend on the
                ' shared snKLP and snKode values.
                CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & dKLP & "','" & dKode & "')"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like UpdateGridRefundBeli, over TPENGAJUANREFUNDJUALB and TPENGAJUANREFUNDJUALC, with
    ''' no stock procedure call.
    ''' </summary>
    Private Sub UpdateGridRefundJual()
        Dim dKLP As String = ""
        Dim dKode As String = ""
        Dim dQty As Double = 0
        Dim dHarga As Double = 0
        Dim dNilaiDISC As Double = 0
        Dim dRecNum_Beli As String = ""
        CELLULAR.sSQL = "SELECT * FROM TPENGAJUANREFUNDJUALB WHERE NO_NOTA='" & NoFakturSQL() & "' AND TRACKING=1"
        Dim dsData As New DataSet
        dsData = CELLULAR.GetDataSet("TPENGAJUANREFUNDJUALB", CELLULAR.sSQL)

        If dsData.Tables("TPENGAJUANREFUNDJUALB").Rows.Count > 0 Then
            For i As Integer = 0 To dsData.Tables("TPENGAJUANREFUNDJUALB").Rows.Count - 1
                dRecNum_Beli = dsData.Tables("TPENGAJUANREFUNDJUALB").Rows(i)("RECNUM").ToString
                dKLP = dsData.Tables("TPENGAJUANREFUNDJUALB").Rows(i)("KLP").ToString
                dKode = dsData.Tables("TPENGAJUANREFUNDJUALB").Rows(i)("KODE").ToString

                dQty = CELLULAR.GetFieldCount("TPENGAJUANREFUNDJUALC", "NO_NOTA='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & dRecNum_Beli & "'", "SN")
                dNilaiDISC = CDbl(dsData.Tables("TPENGAJUANREFUNDJUALB").Rows(i)("HARGA")) * dQty
                CELLULAR.sSQL = "UPDATE TPENGAJUANREFUNDJUALB SET QTY=" & dQty & ",TOTAL=(HARGA_LAMA-HARGA)*" & dQty & " WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & dRecNum_Beli & "'"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like UpdateGridRefundBeli2, over TREFUNDJUALB and TREFUNDJUALC, with sp_HitungStock
    ''' after each line's update.
    ''' </summary>
    Private Sub UpdateGridRefundJual2()
        Dim dKLP As String = ""
        Dim dKode As String = ""
        Dim dQty As Double = 0
        Dim dHarga As Double = 0
        Dim dNilaiDISC As Double = 0
        Dim dRecNum_Beli As String = ""
        CELLULAR.sSQL = "SELECT * FROM TREFUNDJUALB WHERE NO_NOTA='" & NoFakturSQL() & "' AND TRACKING=1"
        Dim dsData As New DataSet
        dsData = CELLULAR.GetDataSet("TREFUNDJUALB", CELLULAR.sSQL)

        If dsData.Tables("TREFUNDJUALB").Rows.Count > 0 Then
            For i As Integer = 0 To dsData.Tables("TREFUNDJUALB").Rows.Count - 1
                dRecNum_Beli = dsData.Tables("TREFUNDJUALB").Rows(i)("RECNUM").ToString
                dKLP = dsData.Tables("TREFUNDJUALB").Rows(i)("KLP").ToString
                dKode = dsData.Tables("TREFUNDJUALB").Rows(i)("KODE").ToString

                dQty = CELLULAR.GetFieldCount("TREFUNDJUALC", "NO_NOTA='" & NoFakturSQL() & "' AND RECNUM_BARANG='" & dRecNum_Beli & "'", "SN")
                dNilaiDISC = CDbl(dsData.Tables("TREFUNDJUALB").Rows(i)("HARGA")) * dQty
                CELLULAR.sSQL = "UPDATE TREFUNDJUALB SET QTY=" & dQty & ",TOTAL=(HARGA_LAMA-HARGA)*" & dQty & " WHERE NO_NOTA='" & NoFakturSQL() & "' AND RECNUM='" & dRecNum_Beli & "'"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)

                CELLULAR.sSQL = "CALL sp_HitungStock('" & sToko & "','" & dKLP & "','" & dKode & "')"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            Next
        End If
    End Sub
End Class
