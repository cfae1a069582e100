' Turns a bundle record into an automatic purchase invoice. SimpleButton2 checks the supplier and
' warehouse and takes a number from GetAutoNumber. It then inserts one TBELIA row and one TBELIB
' row built from the form's single item, links the number back to TBUNDLEA and runs
' sp_HitungStock. CreateFakturBeli builds the TBELIB lines from the TBUNDLEB rows of txtFaktur
' instead, either under a new number or by replacing the lines of the number already in
' txtFakturBeli, and then fills in per-line totals. Both paths share the sSQL field and rely on
' txtFakturBeli to carry the invoice number between steps.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BELREVEX
Partial Public Class frmProsesBundle
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedures"

    ''' <summary>
    ''' Checks run in a fixed order: supplier not empty, supplier KODE present in MSUPPLIER,
    ''' warehouse not empty, warehouse KODE present in MGUDANG. Each failure focuses the offending
    ''' box and leaves before anything is written.
    ''' </summary>
    Private Sub SimpleButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        If txtSupp.Text = "" Then
            MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Validasi")
            txtSupp.Focus()
            Exit Sub
        Else
            If Not bValidFieldValue("MSUPPLIER", "KODE='" & EscSql(txtSupp.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Supplier.", MsgBoxStyle.Information, "Validasi")
                txtSupp.Focus()
                Exit Sub
            End If
        End If
        If txtGD_d.Text = "" Then
            MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Validasi")
            txtGD_d.Focus()
            Exit Sub
        Else
            If Not bValidFieldValue("MGUDANG", "KODE='" & EscSql(txtGD_d.Text) & "'") Then
                MsgBox("Salah pengisian di kolom Gudang.", MsgBoxStyle.Information, "Validasi")
                txtGD_d.Focus()
                Exit Sub
            End If
        End If
        ' An empty number from GetAutoNumber stops the process here, so no rows are inserted
        ' without an invoice number.
        Dim sNoFaktur As String = GetAutoNumber(eJTrans.FakturPembelian, dtTgl.DateTime, "")
        If sNoFaktur = "" Then
            Exit Sub
        End If
        Try
            ' TGL, TGL2, JTGL and TGL_INPUT all take dtTgl in yyyy/MM/dd HH:mm:ss form, NETTO
            ' takes txtTotalBeli, and REF 'PROSES-BUNDLE' tags the row so the cleanup delete below
            ' can target it.
            sSQL = "INSERT INTO TBELIA(CABANG,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,SUPP,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,TGL_INPUT,USER_NAME,ICETAK,INPOS) VALUES (" & vbCrLf
            sSQL = sSQL & "'00','" & sNoFaktur & "','PROSES-BUNDLE','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','0','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & EscSql(txtSupp.Text) & "'," & vbCrLf
            sSQL = sSQL & "'',0,0,0,0,0,0," & txtTotalBeli.Value & ",'" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sUserName & "','0','" & GetINPOS(txtSupp.Text) & "')" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End Try
        Try
            sSQL = "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,POIN) VALUES (" & vbCrLf
            ' Writes a single line with TRACKING '2'; SATUAN is read from MBARANG by the same KLP
            ' and KODE, passing an empty default.
            sSQL = sSQL & "'" & sNoFaktur & "','" & EscSql(txtKlpBarang.Text) & "','" & EscSql(txtKodeBarang.Text) & "','2','" & _
            EscSql(txtNamaBarang.Text) & "','" & EscSql(txtGD_d.Text) & "'," & txtQty.Value & ",'" & _
            EscSql(GetFieldValue("MBARANG", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "SATUAN", "").ToString()) & "'," & vbCrLf
            ' HARGA comes from txtHargaBeli, while TOTAL and HPP both take txtTotalBeli; all
            ' discount and cost columns are zero.
            sSQL = sSQL & "0,0,0,0,0,0,0,0," & txtHargaBeli.Value & "," & txtTotalBeli.Value & ",0,0,0,0," & txtTotalBeli.Value & ",'" & GetINPOS(txtKlpBarang.Text & txtKodeBarang.Text) & "','',0)" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
            ' If the line insert fails, the TBELIA row inserted just before is deleted so no
            ' invoice remains without lines.
            ExecuteSQL("DELETE FROM TBELIA WHERE NO_FAKTUR='" & sNoFaktur & "' AND REF='PROSES-BUNDLE'")
            Exit Sub
        End Try
        ' Shows the new number and stores it in TBUNDLEA.FAKTUR_BELI for the bundle in txtFaktur.
        txtFakturBeli.Text = sNoFaktur
        ExecuteSQL("UPDATE TBUNDLEA SET FAKTUR_BELI='" & sNoFaktur & "' WHERE NO_FAKTUR='" & EscSql(txtFaktur.Text) & "'")
        MsgBox("Pembelian Otomatis berhasil dibuat.", MsgBoxStyle.Information, "Pesan")
        ' Stock is recalculated for the store in sToko and this KLP/KODE after the purchase rows
        ' exist.
        ExecuteSQL("CALL sp_HitungStock('" & sToko & "','" & EscSql(txtKlpBarang.Text) & "','" & EscSql(txtKodeBarang.Text) & "')")
        panelPembelianOtomatis.Visible = False
    End Sub

    ''' <summary>
    ''' With bNew True, creates TBELIA and TBELIB under a new number; with False, rebuilds only the
    ''' TBELIB lines of the number in txtFakturBeli. In both cases it ends by computing TOTAL, HPP
    ''' and INPOS per line.
    ''' </summary>
    Private Sub CreateFakturBeli(ByVal bNew As Boolean)
        Try
            If bNew Then
                Dim sNoFaktur As String = GetAutoNumber(eJTrans.FakturPembelian, dtTgl.DateTime, "")
                txtFakturBeli.Text = sNoFaktur

                Try
                    sSQL = "INSERT INTO TBELIA(CABANG,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,SUPP,KET,DISC_PERSEN,DISC,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,TGL_INPUT,USER_NAME,ICETAK,INPOS) VALUES (" & vbCrLf
                    sSQL = sSQL & "'00','" & EscSql(txtFakturBeli.Text) & "','PROSES-BUNDLE','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','0','" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & EscSql(txtSupp.Text) & "'," & vbCrLf
                    sSQL = sSQL & "'',0,0,0,0,0,0," & txtTotalBeli.Value & ",'" & dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & sUserName & "','0','" & GetINPOS(txtSupp.Text) & "')" & vbCrLf
                    ExecuteSQL(sSQL)
                Catch ex As Exception
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
                    Exit Sub
                End Try
                Try
                    sSQL = "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,POIN) " & vbCrLf
                    ' Groups TBUNDLEB rows by KLP, KODE and HARGA_BELI and sums QTY. For example,
                    ' rows of 2 and 3 at price 100 become one line with QTY 5, while the same item
                    ' at two prices stays as two lines. TOTAL, HPP and INPOS are left as 0 or
                    ' empty for the update loop below.
                    sSQL = sSQL & "SELECT '" & EscSql(txtFakturBeli.Text) & "',A.KLP,A.KODE,'2' AS TRACKING,B.NAMA,'" & EscSql(txtGD_d.Text) & "',SUM(A.QTY) AS QTY,A.SATUAN,0,0,0,0,0,0,0,0,A.HARGA_BELI,0 AS TOTAL,0,0,0,0,0 AS HPP,'' AS INPOS,'',0 FROM TBUNDLEB A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.NO_FAKTUR='" & EscSql(txtFaktur.Text) & "' GROUP BY A.KLP,A.KODE,A.HARGA_BELI" & vbCrLf
                    ExecuteSQL(sSQL)
                Catch ex As Exception
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
                    ExecuteSQL("DELETE FROM TBELIA WHERE NO_FAKTUR='" & sNoFaktur & "' AND REF='PROSES-BUNDLE'")
                    Exit Sub
                End Try

                ExecuteSQL("UPDATE TBUNDLEA SET FAKTUR_BELI='" & sNoFaktur & "' WHERE NO_FAKTUR='" & EscSql(txtFaktur.Text) & "'")
            Else
                Try
                    ' Existing lines are deleted before the re-insert, so running this again
                    ' replaces the lines rather than duplicating them.
                    ExecuteSQL("DELETE FROM TBELIB WHERE NO_FAKTUR='" & EscSql(txtFakturBeli.Text) & "'")
                    sSQL = "INSERT INTO TBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,HDISC,HONGKOS,HPPN,HLAIN2,HPP,INPOS,SN,POIN) " & vbCrLf
                    sSQL = sSQL & "SELECT '" & EscSql(txtFakturBeli.Text) & "',A.KLP,A.KODE,'2' AS TRACKING,B.NAMA,'" & EscSql(txtGD_d.Text) & "',SUM(A.QTY) AS QTY,A.SATUAN,0,0,0,0,0,0,0,0,A.HARGA_BELI,0 AS TOTAL,0,0,0,0,0 AS HPP,'' AS INPOS,'',0 FROM TBUNDLEB A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.NO_FAKTUR='" & EscSql(txtFaktur.Text) & "' GROUP BY A.KLP,A.KODE,A.HARGA_BELI" & vbCrLf
                    ExecuteSQL(sSQL)
                Catch ex As Exception
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
                    Exit Sub
                End Try
            End If
            Try
                Dim ds As DataSet

                ' The DataSet table is named "TBELIA" even though the query reads TBELIB; that
                ' name is only the key used to read rows below.
                ds = GetDataSet("TBELIA", "SELECT * FROM TBELIB WHERE NO_FAKTUR='" & EscSql(txtFakturBeli.Text) & "'")
                If ds.Tables("TBELIA").Rows.Count > 0 Then
                    For i As Integer = 0 To ds.Tables("TBELIA").Rows.Count - 1
                        ' Each line is updated by its RECNUM, with TOTAL and HPP set to QTY*HARGA
                        ' (QTY 5 at HARGA 100 gives 500). INPOS comes from GetINPOS on KLP & KODE,
                        ' which the INSERT…SELECT could not compute.
                        sSQL = "UPDATE TBELIB SET TOTAL=QTY*HARGA,HPP=QTY*HARGA,INPOS='" & GetINPOS(ds.Tables("TBELIA").Rows(i).Item("KLP").ToString() & ds.Tables("TBELIA").Rows(i).Item("KODE").ToString()) & "' WHERE RECNUM='" & ds.Tables("TBELIA").Rows(i).Item("RECNUM").ToString() & "' "
                        ExecuteSQL(sSQL)
                    Next
                End If

            Catch ex As Exception
                ' If this step fails, the lines already inserted keep their zero TOTAL and HPP.
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
            End Try
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Every text-box value put inside single-quoted SQL literals in this form passes through
    ''' MySqlHelper.EscapeString, which escapes quotes and backslashes.
    ''' </summary>
    Private Function EscSql(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Total = qty × price, recomputed only when the price changes. For example, qty 3 at 1500
    ''' gives 4500.
    ''' </summary>
    Private Sub txtHargaBeli_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHargaBeli.EditValueChanged
        txtTotalBeli.Value = txtQty.Value * txtHargaBeli.Value
    End Sub

    Private Sub GridControl3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridControl3.Click

    End Sub

    ''' <summary>
    ''' Each committed row edit in GridView4 triggers SaveGridDataBarcode.
    ''' </summary>
    Private Sub GridView4_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView4.RowUpdated
        SaveGridDataBarcode()
    End Sub
#End Region

End Class
