' Shows the price history of one item, keyed by the txtKLP and txtKODE values, taken from purchase
' invoice lines or sales invoice lines depending on sRelasi. The list can be narrowed to one
' supplier or customer. On load the form fills the relation lookup, loads the grid, sets the
' captions, and hides the price column for users whose HARGA_HISTORIS_SN flag is "1". Picking a
' code in the lookup resolves its name and reloads the grid. sRelasi must be set before the form
' loads, because every query and caption branches on it.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX
Public Class frmPromptHistorisHarga
    Public Enum eRelasi
        SUPPLIER
        PELANGGAN
    End Enum
    ''' <summary>
    ''' Defaults to SUPPLIER, the first enum member, when the caller never assigns it.
    ''' </summary>
    Public sRelasi As eRelasi
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmPromptHistorisHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPromptHistorisHarga_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call RefreshRelasi()
        Call RefreshGrid()
        If luNamaRelasi.Text = "" Then
            luNamaRelasi.Text = "SEMUA " & sRelasi.ToString
        End If
        If sRelasi = eRelasi.PELANGGAN Then
            LabelControl2.Text = "Pelanggan"
            GridView1.Columns("RELASI").Caption = "Pelanggan"
        Else
            LabelControl2.Text = "Supplier"
            GridView1.Columns("RELASI").Caption = "Supplier"
        End If
        ' Only the exact text "1" hides prices; any other value read for the current user,
        ' including an empty one, leaves the HARGA column visible.
        If (CELLULAR.GetFieldValue("MLOGIN", "UID='" & EscapeSql(sUserName) & "'", "HARGA_HISTORIS_SN", "")).ToString = "1" Then
            GridView1.Columns("HARGA").Visible = False
        Else
            GridView1.Columns("HARGA").Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Turns a value into a quoted SQL literal for the string-built filters. For example, O'Neil
    ''' becomes O''Neil and a\b becomes a\\b. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Public Sub RefreshRelasi()
        Try
            ' The first row has an empty KODE and stands for "all". Choosing it leaves
            ' luRelasi.Text empty, and RefreshGrid then adds no relation filter.
            CELLULAR.sSQL = "SELECT '' AS KODE,CONCAT('SEMUA ','" & sRelasi.ToString & "') AS NAMA " & vbCrLf
            CELLULAR.sSQL += "UNION ALL " & vbCrLf
            CELLULAR.sSQL += "SELECT KODE,NAMA FROM " & IIf(sRelasi = eRelasi.PELANGGAN, "MPELANGGAN", "MSUPPLIER")
            Dim DSRELASI As New DataSet
            Dim DARELASI As New MySqlDataAdapter(CELLULAR.sSQL, CELLULAR.CN)
            DARELASI.Fill(DSRELASI, "RELASI")
            Dim bsRELASI As New BindingSource(DSRELASI, "RELASI")
            luRelasi.Properties.Columns.Clear()
            luRelasi.Properties.DataSource = bsRELASI
            ' KODE is both the displayed and the stored value, so luRelasi.Text holds the code.
            ' Both RefreshGrid and the name lookup use that code.
            luRelasi.Properties.DisplayMember = "KODE"
            luRelasi.Properties.ValueMember = "KODE"
            luRelasi.Properties.PopupWidth = 450

            With luRelasi.Properties.Columns
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KODE", 100, "Kode"))
                .Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAMA", 350, "Supplier/Pelanggan"))
            End With
            luRelasi.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' Autocomplete matches on the first column, KODE, not on the name.
            luRelasi.Properties.AutoSearchColumnIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub RefreshGrid()
        Try
            If sRelasi = eRelasi.SUPPLIER Then
                CELLULAR.sSQL = "SELECT A.NO_FAKTUR,A.SUPP,MSUPPLIER.NAMA AS RELASI,B.HARGA " & _
                                "FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                                "WHERE B.KLP=@KLP AND B.KODE=@KODE "
                ' The relation clause is added only for a non-empty code. The @RELASI parameter is
                ' still added below; it simply goes unreferenced when this clause is absent.
                If luRelasi.Text <> "" Then
                    CELLULAR.sSQL += "AND A.SUPP=@RELASI "
                End If
            Else
                CELLULAR.sSQL = "SELECT A.NO_FAKTUR,A.PELANGGAN,MPELANGGAN.NAMA AS RELASI,B.HARGA " & _
                                "FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & _
                                "WHERE B.KLP=@KLP AND B.KODE=@KODE "
                If luRelasi.Text <> "" Then
                    CELLULAR.sSQL += "AND A.PELANGGAN=@RELASI "
                End If
            End If
            CELLULAR.sSQL += "ORDER BY A.NO_FAKTUR"
            ' rsCMD and rsDA are replaced on every refresh, so each call runs a fresh query built
            ' from the current text boxes.
            rsCMD = New MySqlCommand(CELLULAR.sSQL, CELLULAR.CN)
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@KLP", txtKLP.Text)
            rsCMD.Parameters.AddWithValue("@KODE", txtKODE.Text)
            rsCMD.Parameters.AddWithValue("@RELASI", luRelasi.Text)
            rsDA = New MySqlDataAdapter(rsCMD)
            Dim dsGRID As New DataSet
            rsDA.Fill(dsGRID)
            ' Fill was given no table name, so the result lands in the first table of the new
            ' DataSet.
            grdGrid.DataSource = dsGRID.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        ' Numbers rows from the list index: index 2 shows "3.". A negative index, which is not a
        ' data row, shows the view's RowCount instead.
        If column.Name = "ROW_NO" Then
            Dim I As Integer = e.ListSourceRowIndex
            If I >= 0 Then
                e.DisplayText = (I + 1).ToString & "."
            Else
                e.DisplayText = Me.GridView1.RowCount.ToString & "."
            End If
        End If

    End Sub

    Private Sub luRelasi_EditValueChanged(sender As Object, e As EventArgs) Handles luRelasi.EditValueChanged
        If sRelasi = eRelasi.SUPPLIER Then
            ' For the empty "all" code, no supplier or customer name matches. The empty-text
            ' fallback below then restores the "SEMUA ..." label.
            luNamaRelasi.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" & EscapeSql(luRelasi.Text) & "'", "NAMA", "").ToString
        Else
            luNamaRelasi.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(luRelasi.Text) & "'", "NAMA", "").ToString
        End If
        If luNamaRelasi.Text = "" Then
            luNamaRelasi.Text = "SEMUA " & sRelasi.ToString
        End If
        ' The grid reloads on every lookup change, because luRelasi.Text feeds the @RELASI filter.
        Call RefreshGrid()
    End Sub
End Class
