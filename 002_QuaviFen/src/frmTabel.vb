' Loads sales documents (TJUALA rows with JFORM=1, joined to customer names) into grdGrid when the
' form opens. The load handler builds the query in the shared CELLULAR.sSQL, then passes it to
' RefreshGrid. RefreshGrid adds filter, order and limit clauses, overwrites CELLULAR.sSQL, runs it
' on CELLULAR.CN and binds the result to the grid.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Public Class frmTabel
    Dim JTransaksi As ModuleProject.eJTrans 'Tipenya Jural Transaksi
    Public Sub RefreshGrid(ByVal sQuery As String, ByVal sOrder() As String, ByVal sLimit As String, ByVal sWhere As String)

        Try
            Dim DS As DataSet
            If sWhere <> "" Then
                ' Wrapping the query as derived table TABA lets the filter and ordering use output
                ' aliases such as BUKTI; sWhere must begin with a column name.
                CELLULAR.sSQL = "SELECT * FROM(" & sQuery & ") TABA WHERE TABA." & sWhere

                ' For example, {"BUKTI","TGL"} appends " ORDER BY TABA.BUKTI,TABA.TGL"; an empty
                ' array appends nothing.
                For i As Integer = 0 To sOrder.Length - 1
                    If i = 0 Then CELLULAR.sSQL += " ORDER BY "
                    CELLULAR.sSQL += "TABA." & sOrder(i)
                    If i <> sOrder.Length - 1 Then CELLULAR.sSQL += ","
                Next
            Else
                CELLULAR.sSQL = sQuery
                For i As Integer = 0 To sOrder.Length - 1
                    If i = 0 Then CELLULAR.sSQL += " ORDER BY "
                    CELLULAR.sSQL = CELLULAR.sSQL + sOrder(i)
                    If i <> sOrder.Length - 1 Then CELLULAR.sSQL += ","
                Next
            End If

            ' sLimit is appended verbatim, so callers pass the whole clause, e.g. "LIMIT 100".
            If sLimit <> "" Then CELLULAR.sSQL = CELLULAR.sSQL & " " & sLimit & vbCrLf

            'Jalankan query
            rsCMD = New MySqlCommand(CELLULAR.sSQL, CELLULAR.CN)
            rsCMD.CommandType = CommandType.Text
            rsDA = New MySqlDataAdapter(rsCMD)
            DS = New Data.DataSet
            rsDA.Fill(DS)
            ' Only the first result table is shown.
            grdGrid.DataSource = DS.Tables(0)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmTabel_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' When bAdaToko is false, rows are limited to branch sToko, escaped before concatenation.
        If bMultiCabang Then
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT,A.CABANG" & _
            " FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE" & _
            " WHERE A.JFORM=1 " & IIf(bAdaToko, "", "AND A.CABANG='" & MySqlHelper.EscapeString(sToko) & "' ")
        Else
            CELLULAR.sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,CASE WHEN A.NAMA_UMUM='-' THEN IFNULL(B.NAMA,'') ELSE CONCAT(B.NAMA,' ',A.NAMA_UMUM) END AS NAMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT,A.CABANG" & _
                       " FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE" & _
                       " WHERE A.JFORM=1 "
        End If
        ' Each base query ends with a space, so this clause joins cleanly.
        If bONLINE = True Then CELLULAR.sSQL += "AND A.TGL >= NOW()-INTERVAL 3 MONTH "
        RefreshGrid(CELLULAR.sSQL, {"BUKTI"}, "", "")
    End Sub
End Class
