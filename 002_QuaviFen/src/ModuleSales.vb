Imports MySql.Data.MySqlClient

''' <summary>
''' What the sales forms share: ExecuteSQL and GetDataSet with their values passed as parameters
''' (@p0, @p1 ... take the values in the order given; both open CELLULAR's connection the way
''' ExecuteSQL does, so the same licence check runs first), the serial recount of a document, the
''' serial dialog of a sale and the line edit dialog; the input dialogs' rollback after a failed save.
''' </summary>
Module ModuleSales
    ''' <summary>Returns the number of rows the statement matched, or -1 when it did not run.</summary>
    Public Function ExecuteSQLParam(ByVal sQuery As String, ByVal ParamArray oValues() As Object) As Integer
        Dim cmd As MySqlCommand = CommandParam(sQuery, oValues)
        If cmd Is Nothing Then Return -1
        Try
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return -1
        Finally
            cmd.Dispose()
            CN.Close()
        End Try
    End Function

    ''' <summary>After a save failed: rolls its open transaction back and closes its connection.</summary>
    Public Sub BatalkanTransaksi(ByVal oTrans As MySqlTransaction, ByVal oCon As MySqlConnection)
        If oTrans Is Nothing Then Return
        Try
            oTrans.Rollback()
        Catch
        End Try
        If oCon IsNot Nothing Then oCon.Close()
    End Sub

    ''' <summary>The rows land in a table named sTable; Nothing when the query did not run.</summary>
    Public Function GetDataSetParam(ByVal sTable As String, ByVal sQuery As String, ByVal ParamArray oValues() As Object) As DataSet
        Dim cmd As MySqlCommand = CommandParam(sQuery, oValues)
        If cmd Is Nothing Then Return Nothing
        Try
            Dim ds As New DataSet
            Using da As New MySqlDataAdapter(cmd)
                da.Fill(ds, sTable)
            End Using
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        Finally
            cmd.Dispose()
            CN.Close()
        End Try
    End Function

    ''' <summary>
    ''' A report filter clause for report rows that carry no branch: it keeps the documents of
    ''' sTable (a header table with NO_FAKTUR and CABANG) saved for branch sCabang. The empty
    ''' entry keeps the list valid when the branch has none.
    ''' </summary>
    Public Function FilterFakturCabang(ByVal sTable As String, ByVal sCabang As String) As String
        Return " AND " & FilterIn("[NO_FAKTUR]", "SELECT NO_FAKTUR FROM " & sTable & " WHERE CABANG=@p0", sCabang)
    End Function

    ''' <summary>
    ''' A report filter clause that keeps the rows whose sField is one of the values in the first
    ''' column of sQuery (its values given as @p0, @p1 ...). The empty entry keeps the list valid
    ''' when the query gives none.
    ''' </summary>
    Public Function FilterIn(ByVal sField As String, ByVal sQuery As String, ByVal ParamArray oValues() As Object) As String
        Dim sFilter As String = sField & " In (''"
        For Each r As DataRow In GetDataSetParam("FILTER", sQuery, oValues).Tables("FILTER").Rows
            sFilter &= ", '" & r(0).ToString.Replace("'", "''") & "'"
        Next
        Return sFilter & ") "
    End Function

    ''' <summary>
    ''' The serial-tracked lines (TRACKING 1) of one document take as quantity the number of
    ''' serials stored for them; a line whose count differs gets that quantity, its discount and
    ''' its total rebuilt from it, and the item's stock is recounted for the session shop.
    ''' </summary>
    Public Sub QtyFromSerials(ByVal sLines As String, ByVal sSerials As String, ByVal sFaktur As String)
        Dim ds As DataSet = GetDataSetParam(sLines, "SELECT B.RECNUM,B.KLP,B.KODE,B.QTY,B.HARGA,B.DISC,(SELECT COUNT(C.SN) FROM " & sSerials &
                                            " C WHERE C.RECNUM_BARANG=B.RECNUM) AS QTY_SN FROM " & sLines & " B WHERE B.NO_FAKTUR=@p0 AND B.TRACKING=1", sFaktur)
        If ds Is Nothing Then Exit Sub
        For Each row As DataRow In ds.Tables(sLines).Rows
            Dim dQty As Double = CDbl(row("QTY_SN"))
            If CDbl(row("QTY")) <> dQty Then
                Dim dTotal As Double = CDbl(row("HARGA")) * dQty
                Dim dDisc As Double = dTotal * CDbl(row("DISC")) / 100
                ExecuteSQLParam("UPDATE " & sLines & " SET QTY=@p0,NILAI_DISC=@p1,TOTAL=@p2 WHERE RECNUM=@p3", dQty, dDisc, dTotal - dDisc, row("RECNUM"))
                ExecuteSQLParam("CALL sp_HitungStock(@p0,@p1,@p2)", sToko, row("KLP"), row("KODE"))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The serials of a sale (TJUALC) are edited in frmNewSN through IMEITEMP: those of one line,
    ''' by its RECNUM, or with sRecnum "" those of the whole invoice (bCtrl_F4, the Shift+F4 mode).
    ''' The caller sets snNota, snKLP, snKode and snGD first.
    ''' </summary>
    Public Sub ShowSNJual(ByVal sFaktur As String, ByVal sRecnum As String, ByVal sNama As String)
        ExecuteSQLParam("DELETE FROM IMEITEMP WHERE NO_FAKTUR=@p0 AND (@p1='' OR RECNUM_BARANG=@p1)", sFaktur, sRecnum)
        ExecuteSQLParam("INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' " &
                        "FROM TJUALC WHERE NO_FAKTUR=@p0 AND (@p1='' OR RECNUM_BARANG=@p1) ORDER BY RECNUM", sFaktur, sRecnum)
        bCtrl_F4 = (sRecnum = "")
        frmNewSN.Refresh()
        If sRecnum <> "" Then frmNewSN.sRecnuMBARANG = sRecnum
        frmNewSN.Text = "Serial Number - Penjualan"
        frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
        frmNewSN.txtNamaBarang.Text = sNama
        frmNewSN.txtNoFaktur.Text = sFaktur
        frmNewSN.ShowDialog()
        frmNewSN = Nothing
    End Sub

    ''' <summary>
    ''' Writes the header of a voucher (credit note, receipt) to sTable: the first save inserts it
    ''' with print count 0, the session shop and the creating user; every later save updates it.
    ''' </summary>
    Public Sub SimpanVoucher(ByVal sTable As String, ByVal sVoucher As String, ByVal sRef As String, ByVal sCabang As String, ByVal dTgl As Date,
                             ByVal sKet As String, ByVal sTipeBayar As String)
        Dim oNilai() As Object = {sRef, sCabang, dTgl, sKet, sTipeBayar, sUserName, Now, sVoucher, sToko}
        If ExecuteSQLParam("UPDATE " & sTable & " SET REF=@p0,CABANG=@p1,TGL=@p2,KET=@p3,TIPE_BAYAR=@p4,USER_EDIT=@p5,TGL_EDIT=@p6 WHERE VOUCHER=@p7", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO " & sTable & "(REF,CABANG,TGL,KET,TIPE_BAYAR,USER_NAME,TGL_INPUT,VOUCHER,TOKO,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' The focused line of a document's grid goes to frmEditTransaksi as text; the dialog saves it
    ''' and, on closing, reloads the document that eForm names.
    ''' </summary>
    Public Sub ShowEditTransaksi(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal eForm As frmEditTransaksi.sForm, ByVal sFaktur As String)
        frmEditTransaksi.sEditForm = eForm
        With frmEditTransaksi.sEdit
            .FAKTUR = sFaktur
            .KLP = view.GetRowCellValue(view.FocusedRowHandle, "KLP").ToString
            .KODE = view.GetRowCellValue(view.FocusedRowHandle, "KODE").ToString
            .PERINCIAN = view.GetRowCellValue(view.FocusedRowHandle, "NAMA").ToString
            .GUDANG = view.GetRowCellValue(view.FocusedRowHandle, "GD").ToString
            .QTY = view.GetRowCellValue(view.FocusedRowHandle, "QTY").ToString
            .HARGA = view.GetRowCellValue(view.FocusedRowHandle, "HARGA").ToString
            .DISC = view.GetRowCellValue(view.FocusedRowHandle, "DISC").ToString
            .NILAI_DISC = view.GetRowCellValue(view.FocusedRowHandle, "NILAI_DISC").ToString
            .TOTAL = view.GetRowCellValue(view.FocusedRowHandle, "TOTAL").ToString
            .RECNUM = view.GetRowCellValue(view.FocusedRowHandle, "RECNUM").ToString
        End With
        frmEditTransaksi.ShowDialog()
    End Sub

    Private Function CommandParam(ByVal sQuery As String, ByVal oValues() As Object) As MySqlCommand
        Dim sState() As String = OpenConnection().Split(";"c)
        If sState(0) = "0" OrElse sState(0) = "1" Then
            MsgBox(sState(sState.Length - 1))
            Return Nothing
        End If
        Dim cmd As New MySqlCommand(sQuery, CN)
        For i As Integer = 0 To oValues.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, oValues(i))
        Next
        Return cmd
    End Function
End Module
