' Loads four master lists (warehouses, item groups, suppliers and customers) into the form's
' grids, each row with its account codes and the matching account descriptions. Each Refresh
' method builds one SELECT that left-joins the account tables, wraps it in a MySqlDataAdapter on
' CN with a MySqlCommandBuilder, fills a new DataTable and binds it to its own GridControl. Each
' grid has its own daRetailN, cbRetailN and dtRetailN variables. The three methods that build SQL
' in pieces all reuse the shared sSQL variable, so each call overwrites it. Each
' CustomColumnDisplayText handler turns one numbering column into a running "1.", "2." row
' counter.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports BELREVEX.DBA
Imports BELREVEX.REPORT
Imports BELREVEX.ENUMS
Imports BELREVEX.REPORT.CREATEPDF
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI

Partial Public Class frmSettingAkunMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads warehouses and their sub-accounts into GridControl1. Any exception is shown in a
    ''' message box, and after a failed query the grid keeps the table it showed before, because
    ''' DataSource is only assigned after Fill returns.
    ''' </summary>
    Sub RefreshGudang()
        Try
            ' The LEFT JOIN keeps warehouses that have no matching sub-account, and IFNULL turns
            ' their missing name into an empty KET rather than NULL.
            daRetail1 = New MySqlDataAdapter("SELECT A.KODE,A.NAMA,A.SUB_PERKIRAAN,IFNULL(B.NAMA,'') AS KET FROM MGUDANG A LEFT JOIN MSUBPERKIRAAN B ON A.SUB_PERKIRAAN=B.KODE ORDER BY A.KODE", CN)
            ' The builder attaches to this adapter so that a later Update on daRetail1 can derive
            ' its INSERT, UPDATE and DELETE statements from this SELECT.
            cbRetail1 = New MySqlCommandBuilder(daRetail1)
            dtRetail1 = New DataTable
            ' If CN is closed, Fill opens it and closes it again afterwards, leaving the
            ' connection in the state it found it.
            daRetail1.Fill(dtRetail1)
            GridControl1.DataSource = dtRetail1
            ' This closes CN_MULTI, not the CN connection the adapter used, and it is reached only
            ' when the fill and the binding succeed.
            CN_MULTI.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NO_GUDANG"
                ' ListSourceRowIndex is the 0-based position in the bound table, so index 0 shows
                ' "1." and index 4 shows "5.". Because it is the data-source position, the numbers
                ' follow the query's ORDER BY and stay with their rows if the grid is re-sorted.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    ' A row with a negative list-source index is not backed by a data row, so it
                    ' shows the view's row count instead; with 12 rows that is "12.".
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Sub RefreshKelBarang()
        Try
            ' The CASE indents NAMA by three spaces per level from SUB_INDEX 2 upward: 2 gets no
            ' padding, 3 gets three spaces and 4 gets six. Any SUB_INDEX outside 2 to 7 has no
            ' branch, so NAMA comes back NULL.
            sSQL = "SELECT A.KODE,A.INISIAL,CASE WHEN A.SUB_INDEX=2 THEN A.NAMA WHEN A.SUB_INDEX=3 THEN CONCAT('   ',A.NAMA) WHEN A.SUB_INDEX=4 THEN CONCAT('      ',A.NAMA) WHEN A.SUB_INDEX=5 THEN CONCAT('         ',A.NAMA) WHEN A.SUB_INDEX=6 THEN CONCAT('            ',A.NAMA) WHEN A.SUB_INDEX=7 THEN CONCAT('               ',A.NAMA) END AS NAMA," & vbCrLf
            sSQL = sSQL + "A.AC_PERSEDIAAN,IFNULL(B.KET,'') AS KET1,A.AC_PENJUALAN,IFNULL(C.KET,'') AS KET2,A.AC_HPPJUAL,IFNULL(D.KET,'') AS KET3,A.AC_RETURBELI,IFNULL(E.KET,'') AS KET4,A.AC_RETURJUAL,IFNULL(F.KET,'') AS KET5,A.AC_ADJUSTMENT,IFNULL(G.KET,'') AS KET6,A.AC_SERVICE,IFNULL(H.KET,'') AS KET7,A.AC_HPPBAHAN,IFNULL(I.KET,'') AS KET8,A.AC_REFUNDBELI,IFNULL(J.KET,'') AS KET9,A.AC_REFUNDJUAL,IFNULL(K.KET,'') AS KET10,A.AC_TUKARBELI,IFNULL(L.KET,'') AS KET11,A.AC_TUKARJUAL,IFNULL(M.KET,'') AS KET12, " & vbCrLf
            sSQL = sSQL + "A.AC_TERIMARETUR,IFNULL(N.KET,'') AS KET13,A.AC_POTNOTASUPPLIER,IFNULL(O.KET,'') AS KET14,A.AC_TERIMAUANG,IFNULL(P.KET,'') AS KET15,A.AC_GANTIRETUR,IFNULL(Q.KET,'') AS KET16,A.AC_POTNOTAPELANGGAN,IFNULL(R.KET,'') AS KET17,A.AC_GANTIUANG,IFNULL(S.KET,'') AS KET18 " & vbCrLf
            sSQL = sSQL + "FROM MKLPBARANG A " & vbCrLf
            ' These fragments end without a trailing space, so the vbCrLf on each is what
            ' separates "B.KODE" from the next "LEFT JOIN". Each of the 18 account columns gets
            ' its own alias (B to S), which gives KET1 to KET18 in column order.
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN B ON A.AC_PERSEDIAAN=B.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN C ON A.AC_PENJUALAN=C.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN D ON A.AC_HPPJUAL=D.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN E ON A.AC_RETURBELI=E.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN F ON A.AC_RETURJUAL=F.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN G ON A.AC_ADJUSTMENT=G.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN H ON A.AC_SERVICE=H.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN I ON A.AC_HPPBAHAN=I.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN J ON A.AC_REFUNDBELI=J.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN K ON A.AC_REFUNDJUAL=K.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN L ON A.AC_TUKARBELI=L.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN M ON A.AC_TUKARJUAL=M.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN N ON A.AC_TERIMARETUR=N.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN O ON A.AC_POTNOTASUPPLIER=O.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN P ON A.AC_TERIMAUANG=P.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN Q ON A.AC_GANTIRETUR=Q.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN R ON A.AC_POTNOTAPELANGGAN=R.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN S ON A.AC_GANTIUANG=S.KODE" & vbCrLf
            ' Item groups are ordered by INISIAL, not by KODE as the other three lists are.
            sSQL = sSQL + "ORDER BY A.INISIAL"
            daRetail2 = New MySqlDataAdapter(sSQL, CN)
            cbRetail2 = New MySqlCommandBuilder(daRetail2)
            dtRetail2 = New DataTable
            daRetail2.Fill(dtRetail2)
            ' The grid's columns must match the aliases built above (KET1 to KET18, NAMA and the
            ' AC_ fields), or those columns will show blank.
            GridControl2.DataSource = dtRetail2
            CN_MULTI.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NO_KLPBARANG"
                ' The numbering follows the same rule as the warehouse grid: the 0-based source
                ' index plus one, with the row count used for rows that have no source index.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Sub RefreshSupplier()
        Try
            ' Two of the joins differ: SUB_PERKIRAAN is looked up in MSUBPERKIRAAN and takes its
            ' NAMA, while every AC_ field is looked up in MPERKIRAAN and takes its KET. An
            ' unmatched code yields an empty KET, not a dropped supplier.
            sSQL = "SELECT A.KODE,A.NAMA,A.AC_HUTANG,IFNULL(B.KET,'') AS KET1,A.SUB_PERKIRAAN,IFNULL(C.NAMA,'') AS KET2,A.AC_UANGMUKA,IFNULL(D.KET,'') AS KET3,A.AC_DISCOUNT,IFNULL(E.KET,'') AS KET4,A.AC_SERVICE,IFNULL(F.KET,'') AS KET5,A.AC_HUTANGAWAL,IFNULL(G.KET,'') AS KET6,A.AC_ONGKOS,IFNULL(H.KET,'') AS KET7,A.AC_LAIN2,IFNULL(I.KET,'') AS KET8  " & vbCrLf
            sSQL = sSQL + "FROM MSUPPLIER A" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN B ON A.AC_HUTANG=B.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MSUBPERKIRAAN C ON A.SUB_PERKIRAAN=C.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN D ON A.AC_UANGMUKA=D.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN E ON A.AC_DISCOUNT=E.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN F ON A.AC_SERVICE=F.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN G ON A.AC_HUTANGAWAL=G.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN H ON A.AC_ONGKOS=H.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN I ON A.AC_LAIN2=I.KODE" & vbCrLf
            ' The trailing vbCrLf after ORDER BY is harmless to MySQL.
            sSQL = sSQL + "ORDER BY A.KODE" & vbCrLf

            daRetail3 = New MySqlDataAdapter(sSQL, CN)
            cbRetail3 = New MySqlCommandBuilder(daRetail3)
            dtRetail3 = New DataTable
            daRetail3.Fill(dtRetail3)
            ' If Fill throws, this assignment is skipped and GridControl3 keeps its previous
            ' table.
            GridControl3.DataSource = dtRetail3
            CN_MULTI.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub GridView3_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView3.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NO_SUPPLIER"
                If e.ListSourceRowIndex >= 0 Then
                    ' Numbering here works the same way: source index 2 displays "3.".
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView3.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Sub RefreshPelanggan()
        Try
            ' The customer query mirrors the supplier query with receivable fields (AC_PIUTANG and
            ' AC_PIUTANGAWAL) in place of the payable ones, so the KET1 to KET8 positions line up
            ' between the two grids.
            sSQL = "SELECT A.KODE,A.NAMA,A.AC_PIUTANG,IFNULL(B.KET,'') AS KET1,A.SUB_PERKIRAAN,IFNULL(C.NAMA,'') AS KET2,A.AC_UANGMUKA,IFNULL(D.KET,'') AS KET3,A.AC_DISCOUNT,IFNULL(E.KET,'') AS KET4,A.AC_SERVICE,IFNULL(F.KET,'') AS KET5,A.AC_PIUTANGAWAL,IFNULL(G.KET,'') AS KET6,A.AC_ONGKOS,IFNULL(H.KET,'') AS KET7,A.AC_LAIN2,IFNULL(I.KET,'') AS KET8  " & vbCrLf
            sSQL = sSQL + "FROM MPELANGGAN A" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN B ON A.AC_PIUTANG=B.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MSUBPERKIRAAN C ON A.SUB_PERKIRAAN=C.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN D ON A.AC_UANGMUKA=D.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN E ON A.AC_DISCOUNT=E.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN F ON A.AC_SERVICE=F.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN G ON A.AC_PIUTANGAWAL=G.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN H ON A.AC_ONGKOS=H.KODE" & vbCrLf
            sSQL = sSQL + "LEFT JOIN MPERKIRAAN I ON A.AC_LAIN2=I.KODE" & vbCrLf
            sSQL = sSQL + "ORDER BY A.KODE" & vbCrLf

            daRetail4 = New MySqlDataAdapter(sSQL, CN)
            cbRetail4 = New MySqlCommandBuilder(daRetail4)
            dtRetail4 = New DataTable
            daRetail4.Fill(dtRetail4)
            ' GridControl4 is bound to the new dtRetail4 only after Fill succeeds, so a failed
            ' query leaves the old rows on screen.
            GridControl4.DataSource = dtRetail4
            CN_MULTI.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub GridView4_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView4.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "NO_PELANGGAN"
                If e.ListSourceRowIndex >= 0 Then
                    ' Customers are numbered the same way as the other grids, keyed on the
                    ' NO_PELANGGAN column name, so renaming that column in the designer would turn
                    ' the numbering off.
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView4.RowCount.ToString + "."
                End If
        End Select
    End Sub

End Class
