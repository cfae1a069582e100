' Data-entry dialog that adds one item line to the shipment whose number sits in
' frmLogistik.txtFaktur. Pressing Enter moves focus field by field from item type through tariff,
' and Enter on the tariff field saves the line. The item type and destination fields can open a
' lookup prompt by F1, by their button, or by Enter when the entry is empty (or, for destination,
' unknown). Weight, volume and tariff feed the computed total in txtJumlah. Saving inserts a row
' into TLOGISTIKB, asks frmLogistik to reload its grid for that number, then clears the fields for
' the next item.
Imports DevExpress
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModulGlobal
Imports DevExpress.XtraEditors.Controls

Public Class frmLogistikInput

    ''' <summary>
    ''' Runs on every activation, not only the first show, so each return to this form puts the
    ''' cursor back on the item type field.
    ''' </summary>
    Private Sub frmLogistikInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtJenisBarang.Focus()
    End Sub

    Private Sub frmLogistikInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmLogistikInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the dialog without saving the current entry; lines saved earlier remain in
        ' TLOGISTIKB.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtJenisBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJenisBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only an empty entry opens the prompt; typed text is accepted as it is and moves on
            ' without being checked against MBARANG.
            If txtJenisBarang.Text = "" Then
                ' The prompt lists only MBARANG rows with TRACKING '3'. On a confirmed choice,
                ' sValues holds the row by SELECT column position (0 NAMA, 1 TRACKING, 2 KLP, 3
                ' KODE), which is why the indexes below differ from the order the fields are
                ' filled. Focus stays here, so a second Enter is needed to advance.
                If ShowPrompt("Prompt Jenis Barang", "SELECT NAMA,TRACKING,KLP,KODE FROM MBARANG WHERE TRACKING='3'", "MBARANG", {"Nama", " ", "Kelompok", "Kode"}, False, {"NAMA"}, {350, 20, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtKlp.Text = sValues(2)
                    Me.txtKode.Text = sValues(3)
                    Me.txtJenisBarang.Text = sValues(0)
                    Me.txtTracking.Text = sValues(1)
                End If

            Else
                Me.txtKetBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt even when a value is already present, so the user can
            ' replace it.
            If ShowPrompt("Prompt Jenis Barang", "SELECT NAMA,TRACKING,KLP,KODE FROM MBARANG WHERE TRACKING='3'", "MBARANG", {"Nama", " ", "Kelompok", "Kode"}, False, {"NAMA"}, {350, 20, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtKlp.Text = sValues(2)
                Me.txtKode.Text = sValues(3)
                Me.txtJenisBarang.Text = sValues(0)
                Me.txtTracking.Text = sValues(1)
            End If

        End If
    End Sub

    Private Sub txtKetBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKetBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtAWB_SMU.Focus()
        End If
    End Sub

    Private Sub txtAWB_SMU_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAWB_SMU.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtAWB_No.Focus()
        End If
    End Sub

    Private Sub txtAWB_No_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAWB_No.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFlight.Focus()
        End If
    End Sub

    Private Sub txtFlight_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFlight.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTglBerangkat.Focus()
        End If
    End Sub
    Private Sub txtTglBerangkat_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTglBerangkat.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTujuan.Focus()
        End If
    End Sub
    Private Sub txtTujuan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTujuan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on only when the code exists in MKLPPELANGGAN; an empty or unknown code
            ' opens the prompt instead. Because Or does not short-circuit, bValidFieldValue is
            ' also called for an empty entry.
            If Me.txtTujuan.Text = "" Or Not bValidFieldValue("MKLPPELANGGAN", "KODE='" & SqlText(Me.txtTujuan.Text) & "'") Then
                ' The CASE indents NAMA by three spaces for each level above SUB_INDEX 2 (level 4
                ' gets six spaces), so the list reads as a tree; a SUB_INDEX outside 2–7 leaves
                ' NAMA null. KODE is aliased KODE2 and read back as sValues(2); the Index column
                ' is passed zero width and False.
                If ShowPrompt("Prompt Tujuan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                    "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {200, 50, 100, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    ' Setting the text fires txtTujuan_EditValueChanged, which fills in the
                    ' destination name.
                    Me.txtTujuan.Text = sValues(2)
                End If
            Else
                Me.txtColli.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tujuan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {200, 50, 100, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtTujuan.Text = sValues(2)
            End If
        End If
    End Sub
    Private Sub txtColli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtColli.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtKG.Focus()
        End If
    End Sub
    Private Sub txtKG_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKG.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtVol.Focus()
        End If
    End Sub
    Private Sub txtVol_KeyDown(sender As Object, e As KeyEventArgs) Handles txtVol.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtTarif.Focus()
        End If
    End Sub

    Private Sub txtTarif_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTarif.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last field saves the line through the same path as the save button.
            Me.cmdSimpan.PerformClick()
        End If
    End Sub
    Private Sub txtJenisBarang_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtJenisBarang.ButtonClick

        ' Same lookup and column mapping as the Enter and F1 paths, so all three must be changed
        ' together.
        If ShowPrompt("Prompt Jenis Barang", "SELECT NAMA,TRACKING,KLP,KODE FROM MBARANG WHERE TRACKING='3'", "MBARANG", {"Nama", " ", "Kelompok", "Kode"}, False, {"NAMA"}, {350, 20, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtKlp.Text = sValues(2)
            Me.txtKode.Text = sValues(3)
            Me.txtJenisBarang.Text = sValues(0)
            Me.txtTracking.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTujuan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTujuan.ButtonClick
        If ShowPrompt("Prompt Tujuan", "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) " & _
                      "WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE AS KODE2,SUB_INDEX FROM MKLPPELANGGAN", "MKLPPELANGGAN", {"Kelompok Pelanggan", "Inisial", "Kode", "Index"}, False, {"INISIAL", "SUB_INDEX"}, {200, 50, 100, 0}, {True, True, True, False}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtTujuan.Text = sValues(2)
        End If

    End Sub

    Private Sub txtTujuan_EditValueChanged(sender As Object, e As EventArgs) Handles txtTujuan.EditValueChanged
        ' Looks up the name for the code on every edit, so txtNamaTujuan follows each keystroke
        ' and is what gets saved as NTUJUAN.
        Me.txtNamaTujuan.Text = GetFieldValue("MKLPPELANGGAN", "KODE='" & SqlText(Me.txtTujuan.Text) & "'", "NAMA", "")
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' The total is recomputed here because a change to txtVol alone does not call
        ' HitungJumlah, so the saved JUMLAH matches the current volume.
        HitungJumlah()
        ' Only item type and destination are required; the numeric fields may be saved as zero.
        If Me.txtJenisBarang.Text = "" Then
            MsgBox("Pilih Jenis Barang dahulu..", vbOKOnly + vbInformation, "Error")
            Me.txtJenisBarang.Focus()
            Exit Sub
        End If

        If Me.txtTujuan.Text = "" Then
            MsgBox("Tujuan tidak boleh kosong..", vbOKOnly + vbInformation, "Error")
            Me.txtTujuan.Focus()
            Exit Sub
        End If

        sSQL = "INSERT INTO TLOGISTIKB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,KET_NAMA,AWB_SMU,AWB_NO,FLIGHT,TGL_BERANGKAT,TUJUAN,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH) VALUES (" & vbCrLf

        ' Text fields pass through SqlText before being quoted. Numbers use InvariantCulture, so a
        ' value like 12.5 is written with a period whatever the regional settings. NO_FAKTUR comes
        ' from the open frmLogistik, so that form must hold the target number before saving.
        sSQL = sSQL & "'" & SqlText(frmLogistik.txtFaktur.Text) & "','" & SqlText(Me.txtKlp.Text) & "','" & SqlText(Me.txtKode.Text) & "','" & SqlText(Me.txtTracking.Text) & "','" & SqlText(Me.txtJenisBarang.Text) & "','" & SqlText(Me.txtKetBarang.Text) & "','" & SqlText(Me.txtAWB_SMU.Text) & "','" & SqlText(Me.txtAWB_No.Text) & "','" & SqlText(Me.txtFlight.Text) & "','" & SqlText(Me.txtTglBerangkat.Text) & "','" & SqlText(Me.txtTujuan.Text) & "','" & SqlText(Me.txtNamaTujuan.Text) & "','" & Me.txtColli.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & Me.txtKG.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & Me.txtVol.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & Me.txtTarif.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & Me.txtJumlah.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "') " & vbCrLf
        ExecuteSQL(sSQL)

        ' Reloads the parent's grid for the same number so the new line appears there.
        frmLogistik.RefreshGrid(frmLogistik.txtFaktur.Text, "")
        Me.txtJenisBarang.Text = ""
        Me.txtKlp.Text = ""
        Me.txtKode.Text = ""
        Me.txtTracking.Text = ""
        Me.txtKetBarang.Text = ""
        Me.txtAWB_SMU.Text = ""
        Me.txtAWB_No.Text = ""
        Me.txtFlight.Text = ""
        Me.txtTglBerangkat.Text = ""
        ' Clearing the code fires the name lookup again instead of clearing txtNamaTujuan
        ' directly.
        Me.txtTujuan.Text = ""
        ' Zeroing KG and Tarif also fires HitungJumlah through their change handlers; txtJumlah is
        ' then set to zero explicitly.
        Me.txtColli.Value = 0
        Me.txtKG.Value = 0
        Me.txtVol.Value = 0
        Me.txtTarif.Value = 0
        Me.txtJumlah.Value = 0

        Me.txtJenisBarang.Focus()
    End Sub

    Private Sub txtTarif_EditValueChanged(sender As Object, e As EventArgs) Handles txtTarif.EditValueChanged
        HitungJumlah()
    End Sub

    Private Sub txtKG_EditValueChanged(sender As Object, e As EventArgs) Handles txtKG.EditValueChanged
        HitungJumlah()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
#Region "Sub-Sub"
    ''' <summary>
    ''' Volume takes priority over weight whenever it is above zero. For example, Vol 0, KG 12.5 and
    ''' Tarif 8000 give 100000; Vol 3 with the same tariff gives 24000, ignoring KG.
    ''' </summary>
    Private Sub HitungJumlah()
        If Me.txtVol.Value > 0 Then
            Me.txtJumlah.Value = Me.txtVol.Value * Me.txtTarif.Value
        Else
            Me.txtJumlah.Value = Me.txtKG.Value * Me.txtTarif.Value
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing, otherwise the MySQL-escaped form of the text, for
    ''' placing between quotes in the SQL strings built above.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
#End Region
End Class
