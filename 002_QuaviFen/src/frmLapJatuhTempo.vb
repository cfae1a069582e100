' Builds a due-date list of open payables and receivables and shows or prints it. sQuery empties
' the LJATUHTEMPO table and refills it with one INSERT…SELECT that unions supplier-side and
' customer-side documents, nets each against its payments, and keeps only rows with a balance
' left. RefreshGrid runs sQuery, reads the table back (optionally narrowed to one salesman) and
' binds it to the grid. The print button calls the same refresh before opening the report, so the
' table always holds the last run's filters. cboTipe decides which relation master is looked up
' and whether the salesman filter is available.
Imports System.Data
Imports System.Data.OleDb
Imports System.Linq
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Public Class frmLapJatuhTempo

    ''' <summary>
    ''' Result of the last refresh; the grid is bound to dtRetail, and both it and the adapter are
    ''' replaced on each refresh.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False

    ''' <summary>
    ''' Makes a value fit inside a single-quoted MySQL literal by doubling backslashes and single
    ''' quotes, e.g. O'Neil becomes O''Neil and a\b becomes a\\b; Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub sQuery()

        frmProgress2.Show()

        'HAPUS RECORD
        sSQL = "DELETE FROM LJATUHTEMPO " & vbCrLf
        ' Every row is removed first, so the table afterwards contains only the rows inserted by
        ' this run.
        Call ExecuteSQL(sSQL)

        ' Kriteria1 filters the supplier-side sources on SUPP and Kriteria2 the customer-side ones
        ' on PELANGGAN; both receive the same due-date condition taken from cboBatasan (0 equal to
        ' today, 1 after today, 2 before today).
        Dim Kriteria1 As String = ""
        Dim Kriteria2 As String = ""
        If txtRelasi.Text <> "" Then
            Kriteria1 = "WHERE A.SUPP='" & SqlText(txtRelasi.Text) & "' " & vbCrLf
            Kriteria2 = "WHERE A.PELANGGAN='" & SqlText(txtRelasi.Text) & "' " & vbCrLf
            If cboBatasan.SelectedIndex = 0 Then
                Kriteria1 = Kriteria1 & "AND DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "AND DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            ElseIf cboBatasan.SelectedIndex = 1 Then
                Kriteria1 = Kriteria1 & "AND DATE(A.JTGL)>'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "AND DATE(A.JTGL)>'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            ElseIf cboBatasan.SelectedIndex = 2 Then
                Kriteria1 = Kriteria1 & "AND DATE(A.JTGL)<'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "AND DATE(A.JTGL)<'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            End If
        Else
            If cboBatasan.SelectedIndex = 0 Then
                Kriteria1 = Kriteria1 & "WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "WHERE DATE(A.JTGL)='" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            ElseIf cboBatasan.SelectedIndex = 1 Then
                Kriteria1 = Kriteria1 & "WHERE DATE(A.JTGL)>'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "WHERE DATE(A.JTGL)>'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            ElseIf cboBatasan.SelectedIndex = 2 Then
                Kriteria1 = Kriteria1 & "WHERE DATE(A.JTGL)<'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
                Kriteria2 = Kriteria2 & "WHERE DATE(A.JTGL)<'" & Format(Now, "yyyy/MM/dd") & "' " & vbCrLf
            End If
        End If

        ' The chosen column is copied into SORT1, so anything ordering on SORT1 follows either
        ' days-to-due (index 0) or name (any other index).
        Dim sIndex As String = ""
        If cboIndex.SelectedIndex = 0 Then
            sIndex = "T3.UMUR"
        Else
            sIndex = "T3.NAMA"
        End If

        ' Three layers: T1 (payables) and T2 (receivables) each union several document sources, T3
        ' unions them, and the outer SELECT resolves the salesman code to a name before inserting.
        ' UMUR is DATEDIFF(JTGL, NOW()), the days left until due: 5 for a document due in five
        ' days, -3 for one three days overdue.
        sSQL = "INSERT INTO LJATUHTEMPO(SORT1,TIPE,CABANG,BUKTI,REF,TGL,JTGL,RELASI,NAMA,SALESMAN,NETTO,BAYAR,UMUR)" & vbCrLf
        sSQL = sSQL & "SELECT " & sIndex & " AS SORT1,T3.TIPE,T3.CABANG,T3.BUKTI,T3.REF,T3.TGL,T3.JTGL,T3.RELASI,T3.NAMA,(SELECT NAMA FROM MSALESMAN WHERE KODE=T3.SALESMAN) AS SALESMAN,T3.NETTO,T3.BAYAR,T3.UMUR AS UMUR FROM(" & vbCrLf

        sSQL = sSQL & "SELECT T1.TIPE,T1.CABANG,T1.NO_FAKTUR AS BUKTI,T1.REF,T1.TGL,T1.JTGL,T1.SUPP AS RELASI,(SELECT NAMA FROM MSupplier WHERE KODE=T1.SUPP) AS NAMA,T1.SALESMAN,T1.NETTO,T1.BAYAR,DATEDIFF(T1.JTGL,NOW()) AS UMUR FROM (" & vbCrLf

        '********************************************************************************************** HUTANG DAGANG
        'HUTANG DAGANG AWAL
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,'' AS SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM THutangDagangAwal A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR AND A.SUPP=B.SUPP " & Kriteria1 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'BELI
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,'' AS SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TBeliA A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria1 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'RETUR BELI
        sSQL = sSQL & "SELECT DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,'' AS SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TReturBeliA A LEFT JOIN TNotaDebetB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria1 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'RETUR REFUND
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TRefundBeliA A LEFT JOIN TRefundBeliB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNotaDebetB B ON A.NO_NOTA=B.NO_FAKTUR " & Kriteria1.Replace("A.JTGL", "A.TGL") & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'TERIMA RETUR
        sSQL = sSQL & "Select DISTINCT 'Hutang' AS TIPE,A.CABANG,A.SUPP,'' AS SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TTerimaReturA A LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria1 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & ") T1 " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        ' T2 carries the customer's salesman code, whereas every supplier-side source uses '' so
        ' the outer salesman lookup finds no name for payables.
        sSQL = sSQL & "SELECT T2.TIPE,T2.CABANG,T2.NO_FAKTUR AS BUKTI,T2.REF,T2.TGL,T2.JTGL,T2.PELANGGAN AS RELASI,(SELECT NAMA FROM MPelanggan WHERE KODE=T2.PELANGGAN) AS NAMA,T2.SALESMAN,T2.NETTO,T2.BAYAR,DATEDIFF(T2.JTGL,NOW()) AS UMUR FROM (" & vbCrLf
        '********************************************************************************************** PIUTANG DAGANG
        'PIUTANG DAGANG AWAL
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO AS NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TPiutangDagangAwal A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria2 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SALDO" & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'JUAL
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TJualA A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria2 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'RETUR JUAL
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,(-1 * A.NETTO) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TReturJualA A LEFT JOIN TNotaKreditB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria2 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'RETUR REFUND
        sSQL = sSQL & "Select DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,'' AS SALESMAN,A.TGL,A.TGL AS JTGL,A.NO_NOTA AS NO_FAKTUR,A.REF,(-1 * (C.HARGA_LAMA-C.HARGA)) AS NETTO,SUM(IFNULL(B.DK,0)) AS BAYAR FROM TRefundJualA A LEFT JOIN TRefundJualB C ON A.NO_NOTA=C.NO_NOTA LEFT JOIN TNotaKreditB B ON A.NO_NOTA=B.NO_FAKTUR " & Kriteria2.Replace("A.JTGL", "A.TGL") & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.TGL,A.NO_NOTA,A.REF,C.HARGA_LAMA,C.HARGA" & vbCrLf

        sSQL = sSQL & "UNION ALL" & vbCrLf

        'GANTI RETUR
        sSQL = sSQL & "SELECT DISTINCT 'Piutang' AS TIPE,A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO,SUM(IFNULL(B.BAYAR,0))+SUM(IFNULL(B.DISC,0)) AS BAYAR FROM TGantiReturA A LEFT JOIN TPenerimaanB B ON A.NO_FAKTUR=B.NO_FAKTUR " & Kriteria2 & " " & vbCrLf
        sSQL = sSQL & "GROUP BY A.CABANG,A.PELANGGAN,A.SALESMAN,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.NETTO " & vbCrLf

        sSQL = sSQL & ") T2" & vbCrLf
        sSQL = sSQL & ") T3" & vbCrLf
        ' Keeps only documents with an open balance: NETTO 1000 and BAYAR 400 leave 600 and are
        ' kept; NETTO 1000 and BAYAR 1000 are dropped.
        sSQL = sSQL & "WHERE T3.NETTO-T3.BAYAR > 0" & vbCrLf
        ' Index 2 means both types; otherwise the combo's displayed text is compared with TIPE, so
        ' it must read exactly Hutang or Piutang for rows to match.
        If cboTipe.SelectedIndex <> 2 Then sSQL = sSQL & "AND T3.TIPE='" & SqlText(cboTipe.Text) & "' " & vbCrLf
        Call ExecuteSQL(sSQL)

        frmProgress2.Close()

    End Sub

    Private Sub RefreshGrid()
        Try
            Call sQuery()
            sSQL = "SELECT * FROM LJATUHTEMPO " & vbCrLf
            If txtSalesman.Text <> "" Then
                ' The filter is switched on by the salesman code, but the value compared is the
                ' looked-up name from txtNamaSalesman, because the SALESMAN column in LJATUHTEMPO
                ' holds the name resolved during the insert.
                sSQL = sSQL & "WHERE SALESMAN=@SALESMAN "
            End If
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@SALESMAN", txtNamaSalesman.Text)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' The count is read from the view after binding, so it reflects the rows the grid
            ' actually shows.
            lblTotal.Text = "Total : " & GridView6.RowCount & " faktur"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click
        Call RefreshGrid()
    End Sub

    Private Sub frmLapJatuhTempo_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the shared bAdaPopup flag when the form closes.
        bAdaPopup = False
    End Sub

    Private Sub frmLapJatuhTempo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRelasi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is supplier, 1 customer, 2 both. The salesman fields are shown only for customers;
    ''' switching to 0 or 2 empties the salesman code so a hidden filter cannot stay active, and 2
    ''' also clears and disables the relation code.
    ''' </summary>
    Private Sub cboTipe_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTipe.SelectedIndexChanged
        If cboTipe.SelectedIndex = 0 Then
            LabelControl5.Text = "Supplier"
            txtRelasi.Enabled = True
            txtSalesman.Text = ""
            txtSalesman.Visible = False
            txtNamaSalesman.Visible = False
            LabelControl2.Visible = False
            LabelControl6.Visible = False
        ElseIf cboTipe.SelectedIndex = 1 Then
            LabelControl5.Text = "Pelanggan"
            txtRelasi.Enabled = True
            txtSalesman.Visible = True
            txtNamaSalesman.Visible = True
            LabelControl2.Visible = True
            LabelControl6.Visible = True
        ElseIf cboTipe.SelectedIndex = 2 Then
            txtRelasi.Enabled = False
            txtSalesman.Visible = False
            txtNamaSalesman.Visible = False
            LabelControl2.Visible = False
            LabelControl6.Visible = False
            txtRelasi.Text = ""
            txtSalesman.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' ShowPrompt's query lists NAMA, KODE, AL1, so sValues(1) is the selected code; with both
    ''' types selected no lookup is offered.
    ''' </summary>
    Private Sub txtRelasi_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtRelasi.ButtonClick
        If cboTipe.SelectedIndex = 0 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                  New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtRelasi.Text = sValues(1)
            End If
        ElseIf cboTipe.SelectedIndex = 1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                  New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtRelasi.Text = sValues(1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any type other than 0 looks the code up in the customer master; an unknown code gives the
    ''' empty default name.
    ''' </summary>
    Private Sub txtRelasi_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRelasi.EditValueChanged
        If cboTipe.SelectedIndex = 0 Then
            txtNama.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtRelasi.Text) & "'", "NAMA", "").ToString
        Else
            txtNama.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtRelasi.Text) & "'", "NAMA", "").ToString
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same lookup as the button, and Enter moves focus on, giving the keyboard path
    ''' type, relation, limit, then refresh.
    ''' </summary>
    Private Sub txtRelasi_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtRelasi.KeyDown
        If e.KeyCode = Keys.F1 Then
            If cboTipe.SelectedIndex = 0 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtRelasi.Text = sValues(1)
                End If
            ElseIf cboTipe.SelectedIndex = 1 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtRelasi.Text = sValues(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            cboBatasan.Focus()
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN",
                      "MSALESMAN", New String() {"Nama", "Kode"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100},
                      New Boolean() {True, True}, enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboBatasan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the date limit runs the refresh through the button's own handler.
            SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub cboBatasan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBatasan.SelectedIndexChanged
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click

        ' The table is rebuilt first so the printed data matches the current filters; the pause
        ' and DoEvents let pending UI messages run before the report window opens.
        RefreshGrid()
        Thread.Sleep(200)
        System.Windows.Forms.Application.DoEvents()

        ' The criteria text lists type, relation name (only when a code is set and a single type
        ' is chosen) and date limit on separate lines; the salesman filter is not part of it.
        Dim Kriteria As String = "TIPE : " & cboTipe.Text
        If txtRelasi.Text <> "" Then
            If cboTipe.SelectedIndex = 0 Then
                Kriteria = Kriteria & vbCrLf & "SUPPLIER : " & txtNama.Text
            ElseIf cboTipe.SelectedIndex = 1 Then
                Kriteria = Kriteria & vbCrLf & "PELANGGAN : " & txtNama.Text
            End If
        End If
        Kriteria = Kriteria & vbCrLf & "BATASAN : " & cboBatasan.Text

        ' Names and values are paired by index: position 0 is Kriteria and position 1 the company
        ' name read from MSYSTEM.
        Dim param(1) As String
        Dim values(1) As String

        param(0) = "Kriteria"
        param(1) = "NamaPerusahaan"

        values(0) = Kriteria
        values(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ShowReportRibbon(Application.StartupPath & "\Report\LJatuhTempo.repx", "", param, values, "Print Lap. Jatuh Tempo", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapJatuhTempo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Starts with both types selected, so the relation code is disabled and the first refresh
        ' covers all suppliers and customers.
        cboTipe.SelectedIndex = 2
        txtRelasi.Enabled = False
        txtNama.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a one-based number and a dot, e.g. the third source row shows
    ''' "3."; a negative source index shows the view's row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As GridColumn = CType(e.Column, GridColumn)

        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        ' Same salesman lookup as the button; sValues(1) is the KODE column, and setting it
        ' triggers the name lookup used by the filter.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN",
                          "MSALESMAN", New String() {"Nama", "Kode"}, False,
                          New String() {"NAMA"}, New Integer() {250, 100},
                          New Boolean() {True, True}, enumMaster.SALESMAN, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

End Class
