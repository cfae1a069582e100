' Shows one TSERVICEB service record for viewing, or a blank form for a new entry, depending on
' sRecnum when the form loads. Load sets the button images and then calls RefreshData. RefreshData
' queries the table and either fills every field from the returned row or clears the form through
' ClearForm. ControlLocked then switches the editable fields, and bEdit records which of the two
' modes is active for other code in the class. Keyboard handling maps Escape to close, Enter to
' the next field and F12 to the save button.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Partial Public Class frmServiceInput
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This runs on every activation, not just the first, so returning to this form always puts the
    ''' cursor back in the serial number box.
    ''' </summary>
    Private Sub frmServiceInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSN.Focus()
    End Sub
    Private Sub frmServiceInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is sent on as a Tab keystroke, so it moves focus to the next control in tab
            ' order.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F12 Then
            ' PerformClick runs the save button's own Click handler, so F12 follows the same path
            ' as clicking it.
            cmdSimpan.PerformClick()
        End If
    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    Private Sub frmServiceInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
        ' RefreshData runs after the button icons are set, so the record or blank form is prepared
        ' each time the form loads.
        RefreshData()
    End Sub
    ''' <summary>
    ''' Resets every input to its empty state: text to an empty string, the year/month/day labels to
    ''' 0, check boxes off, numeric editors to 0 and both combos to their first item. Index 0 is
    ''' also what RefreshData uses when GARANSI or KONDISI is null.
    ''' </summary>
    Private Sub ClearForm()
        txtSN.Text = ""
        txtTipeBarang.Text = ""
        txtSupp.Text = ""
        txtFakturBeli.Text = ""
        dtTglBeli.Text = ""
        lblTahunBeli.Text = 0
        lblBulanBeli.Text = 0
        lblHariBeli.Text = 0
        txtPelanggan.Text = ""
        txtNamaPelanggan.Text = ""
        txtTelp.Text = ""
        txtFakturJual.Text = ""
        dtTglJual.Text = ""
        lblTahunJual.Text = 0
        lblBulanJual.Text = 0
        lblHariJual.Text = 0
        txtKerusakan1.Text = ""
        txtKerusakan2.Text = ""
        txtKerusakan3.Text = ""
        CheckEdit0.Checked = False
        CheckEdit1.Checked = False
        CheckEdit2.Checked = False
        cboGaransi.SelectedIndex = 0
        CheckEdit3.Checked = False
        CheckEdit4.Checked = False
        CheckEdit5.Checked = False
        CheckEdit6.Checked = False
        CheckEdit7.Checked = False
        CheckEdit8.Checked = False
        CheckEdit9.Checked = False
        CheckEdit10.Checked = False
        CheckEdit11.Checked = False
        CheckEdit12.Checked = False
        CheckEdit13.Checked = False
        txtLain2.Text = ""
        txtNoKG.Text = ""
        txtTerm.Value = 0
        dtJTGL.Text = ""
        txtBiaya.Value = 0
        cboKondisi.SelectedIndex = 0
        txtKet.Text = ""
    End Sub
    ''' <summary>
    ''' Passing True makes the listed editors writable and shows the first button of txtSN and
    ''' txtPelanggan. Passing False makes them read-only and hides those buttons. Fields not listed,
    ''' such as txtTipeBarang, txtSupp, the invoice and date fields and txtLain2, keep whatever
    ''' ReadOnly state they already have.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSN.Properties.ReadOnly = Not blocked
        txtSN.Properties.Buttons(0).Visible = blocked
        txtPelanggan.Properties.ReadOnly = Not blocked
        txtPelanggan.Properties.Buttons(0).Visible = blocked
        txtNamaPelanggan.Properties.ReadOnly = Not blocked
        txtTelp.Properties.ReadOnly = Not blocked
        txtKerusakan1.Properties.ReadOnly = Not blocked
        txtKerusakan2.Properties.ReadOnly = Not blocked
        txtKerusakan3.Properties.ReadOnly = Not blocked
        CheckEdit0.Properties.ReadOnly = Not blocked
        CheckEdit1.Properties.ReadOnly = Not blocked
        CheckEdit2.Properties.ReadOnly = Not blocked
        cboGaransi.Properties.ReadOnly = Not blocked
        CheckEdit3.Properties.ReadOnly = Not blocked
        CheckEdit4.Properties.ReadOnly = Not blocked
        CheckEdit5.Properties.ReadOnly = Not blocked
        CheckEdit6.Properties.ReadOnly = Not blocked
        CheckEdit7.Properties.ReadOnly = Not blocked
        CheckEdit8.Properties.ReadOnly = Not blocked
        CheckEdit9.Properties.ReadOnly = Not blocked
        CheckEdit10.Properties.ReadOnly = Not blocked
        CheckEdit11.Properties.ReadOnly = Not blocked
        CheckEdit12.Properties.ReadOnly = Not blocked
        CheckEdit13.Properties.ReadOnly = Not blocked
        txtNoKG.Properties.ReadOnly = Not blocked
        txtTerm.Properties.ReadOnly = Not blocked
        txtBiaya.Properties.ReadOnly = Not blocked
        cboKondisi.Properties.ReadOnly = Not blocked
        txtKet.Properties.ReadOnly = Not blocked

    End Sub
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TSERVICEB "
            ' An empty sRecnum gives a query that matches no rows, so the table comes back with
            ' zero rows and the new-entry branch below runs.
            If sRecnum = "" Then
                sSQL = sSQL + "WHERE 1=0"
            Else
                ' Val reads the leading number of sRecnum and CLng makes it a whole number, so
                ' only a number reaches the SQL text. For example, "42x" becomes RECNUM = 42, and
                ' text with no leading number becomes 0.
                sSQL = sSQL + "WHERE(RECNUM = " + CLng(Val(sRecnum)).ToString + ")"
            End If
            Dim ds = New DataSet
            ds = GetDataSet("TSERVICEB", sSQL)
            ' Only row 0 is read, even if more than one row matches.
            If ds.Tables("TSERVICEB").Rows.Count > 0 Then
                txtSN.Text = ds.Tables("TSERVICEB").Rows(0)("SN").ToString
                txtTipeBarang.Text = ds.Tables("TSERVICEB").Rows(0)("NAMA").ToString
                txtSupp.Text = ds.Tables("TSERVICEB").Rows(0)("SUPP").ToString
                txtFakturBeli.Text = ds.Tables("TSERVICEB").Rows(0)("FAKTUR_BELI").ToString
                ' A null date leaves the date field empty, as ClearForm does.
                If IsDBNull(ds.Tables("TSERVICEB").Rows(0)("TGL_BELI")) Then dtTglBeli.Text = "" Else dtTglBeli.DateTime = CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_BELI"))
                lblTahunBeli.Text = ds.Tables("TSERVICEB").Rows(0)("THN_BELI").ToString
                lblBulanBeli.Text = ds.Tables("TSERVICEB").Rows(0)("BLN_BELI").ToString
                lblHariBeli.Text = ds.Tables("TSERVICEB").Rows(0)("HARI_BELI").ToString
                txtPelanggan.Text = ds.Tables("TSERVICEB").Rows(0)("PELANGGAN").ToString
                txtNamaPelanggan.Text = ds.Tables("TSERVICEB").Rows(0)("NPELANGGAN").ToString
                txtFakturJual.Text = ds.Tables("TSERVICEB").Rows(0)("FAKTUR_JUAL").ToString
                If IsDBNull(ds.Tables("TSERVICEB").Rows(0)("TGL_JUAL")) Then dtTglJual.Text = "" Else dtTglJual.DateTime = CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_JUAL"))
                txtTelp.Text = ds.Tables("TSERVICEB").Rows(0)("TELP").ToString
                lblTahunJual.Text = ds.Tables("TSERVICEB").Rows(0)("THN_JUAL").ToString
                lblBulanJual.Text = ds.Tables("TSERVICEB").Rows(0)("BLN_JUAL").ToString
                lblHariJual.Text = ds.Tables("TSERVICEB").Rows(0)("HARI_JUAL").ToString
                txtKerusakan1.Text = ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN1").ToString
                txtKerusakan2.Text = ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN2").ToString
                txtKerusakan3.Text = ds.Tables("TSERVICEB").Rows(0)("KERUSAKAN3").ToString
                ' A cause box is ticked only when its column is exactly "Y"; null, lowercase or
                ' any other value leaves it unticked. The KELENGKAPAN boxes below follow the same
                ' rule.
                CheckEdit0.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("SEBAB1").ToString = "Y", True, False)
                CheckEdit1.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("SEBAB2").ToString = "Y", True, False)
                CheckEdit2.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("SEBAB3").ToString = "Y", True, False)
                ' GARANSI is used directly as the combo index, so a null selects the first item,
                ' matching ClearForm.
                cboGaransi.SelectedIndex = If(IsDBNull(ds.Tables("TSERVICEB").Rows(0)("GARANSI")), 0, CInt(ds.Tables("TSERVICEB").Rows(0)("GARANSI")))
                CheckEdit3.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN1").ToString = "Y", True, False)
                CheckEdit4.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN2").ToString = "Y", True, False)
                CheckEdit5.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN3").ToString = "Y", True, False)
                CheckEdit6.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN4").ToString = "Y", True, False)
                CheckEdit7.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN5").ToString = "Y", True, False)
                CheckEdit8.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN6").ToString = "Y", True, False)
                CheckEdit9.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN7").ToString = "Y", True, False)
                CheckEdit10.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN8").ToString = "Y", True, False)
                CheckEdit11.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN9").ToString = "Y", True, False)
                CheckEdit12.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN10").ToString = "Y", True, False)
                CheckEdit13.Checked = IIf(ds.Tables("TSERVICEB").Rows(0)("KELENGKAPAN11").ToString = "Y", True, False)
                txtLain2.Text = ds.Tables("TSERVICEB").Rows(0)("LAIN2").ToString
                txtNoKG.Text = ds.Tables("TSERVICEB").Rows(0)("NO_KG").ToString
                ' Null numeric columns become 0, the same value ClearForm writes.
                txtTerm.Value = If(IsDBNull(ds.Tables("TSERVICEB").Rows(0)("TERM")), 0, CDbl(ds.Tables("TSERVICEB").Rows(0)("TERM")))
                If IsDBNull(ds.Tables("TSERVICEB").Rows(0)("TGL_FINISH")) Then dtJTGL.Text = "" Else dtJTGL.DateTime = CDate(ds.Tables("TSERVICEB").Rows(0)("TGL_FINISH"))
                txtBiaya.Value = If(IsDBNull(ds.Tables("TSERVICEB").Rows(0)("BIAYA")), 0, CDbl(ds.Tables("TSERVICEB").Rows(0)("BIAYA")))
                cboKondisi.SelectedIndex = If(IsDBNull(ds.Tables("TSERVICEB").Rows(0)("KONDISI")), 0, CInt(ds.Tables("TSERVICEB").Rows(0)("KONDISI")))
                txtKet.Text = ds.Tables("TSERVICEB").Rows(0)("KETERANGAN").ToString
                ' A loaded record is shown read-only with the lookup buttons hidden, and bEdit =
                ' True marks the form as holding an existing record.
                ControlLocked(False)
                bEdit = True
            Else
                ' With no matching row the form is cleared and opened for input. CheckEdit2 is
                ' ticked after ClearForm has set it to False, so every new entry starts with it
                ' checked.
                ClearForm()
                ControlLocked(True)
                CheckEdit2.Checked = True
                bEdit = False
            End If
        Catch ex As Exception
            ' Any failure in the query or a conversion is only reported. Fields assigned before
            ' the error keep their new values, and ControlLocked and bEdit are left as they were.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

End Class
