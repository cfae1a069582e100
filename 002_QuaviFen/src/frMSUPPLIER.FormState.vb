' Manages one supplier record on this form: it assigns toolbar images, switches the form between
' browsing and editing, clears the entry fields and loads a single MSUPPLIER row by KODE.
' setTombol sets the button states and calls LockedControl with the opposite flag, so both always
' change together. RefreshData fills every field from the first matching row and enables Ubah and
' Hapus, or calls ClearForm when no row matches.
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports System.Data.Odbc

Partial Public Class frMSUPPLIER
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl2 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' Each command button takes its image from the shared ToolbarImageList2 on frmUtama, using
    ''' indexes 1 through 7 in toolbar order.
    ''' </summary>
    Private Sub SetIconToolbar()
        Me.cmdTambah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTambah.ImageIndex = 1

        Me.cmdUbah.ImageList = frmUtama.ToolbarImageList2
        Me.cmdUbah.ImageIndex = 2

        Me.cmdHapus.ImageList = frmUtama.ToolbarImageList2
        Me.cmdHapus.ImageIndex = 3

        Me.cmdTabel.ImageList = frmUtama.ToolbarImageList2
        Me.cmdTabel.ImageIndex = 4

        Me.cmdCetak.ImageList = frmUtama.ToolbarImageList2
        Me.cmdCetak.ImageIndex = 5

        Me.cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        Me.cmdSimpan.ImageIndex = 6

        Me.cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        Me.cmdKeluar.ImageIndex = 7
    End Sub

    ''' <summary>
    ''' True gives the browse state: only Tambah is enabled and LockedControl(False) makes the
    ''' fields read-only. False reverses this, enabling Ubah, Hapus and Simpan and making the fields
    ''' editable.
    ''' </summary>
    Private Sub setTombol(ByVal bCheck As Boolean)
        Me.cmdTambah.Enabled = bCheck
        Me.cmdUbah.Enabled = Not bCheck
        Me.cmdHapus.Enabled = Not bCheck
        Me.cmdSimpan.Enabled = Not bCheck
        LockedControl(Not bCheck)
    End Sub

    ''' <summary>
    ''' Numeric editors are reset to 0 and cboHutang to index -1 (no selection), so a blank form
    ''' shows no stale supplier values.
    ''' </summary>
    Private Sub ClearForm()
        txtKode.Text = ""
        txtNama.Text = ""
        txtKontak.Text = ""
        txtAL1.Text = ""
        txtAL2.Text = ""
        txtTelp.Text = ""
        txtFax.Text = ""
        txtHP.Text = ""
        txtEmail.Text = ""
        txtNPWP.Text = ""
        txtKlp.Text = ""
        txtNamaKlp.Text = ""
        txtNoSeri.Text = ""
        cboHutang.SelectedIndex = -1
        txtTerms.Value = 0
        txtDisc.Value = 0
        txtKreditLimit.Value = 0
        txtSaldoHutang.Value = 0
        txtBatasKredit.Value = 0

        txtToko.Text = ""

        cmdTambah.Focus()
    End Sub

    ''' <summary>
    ''' Despite the parameter name, True makes the fields editable and False makes them read-only.
    ''' The lookup buttons on txtKlp and txtToko are shown only while editing.
    ''' </summary>
    Private Sub LockedControl(ByVal bLocked As Boolean)
        txtKode.Properties.ReadOnly = Not bLocked
        txtNama.Properties.ReadOnly = Not bLocked
        txtKontak.Properties.ReadOnly = Not bLocked
        txtAL1.Properties.ReadOnly = Not bLocked
        txtAL2.Properties.ReadOnly = Not bLocked
        txtTelp.Properties.ReadOnly = Not bLocked
        txtFax.Properties.ReadOnly = Not bLocked
        txtHP.Properties.ReadOnly = Not bLocked
        txtEmail.Properties.ReadOnly = Not bLocked
        txtNPWP.Properties.ReadOnly = Not bLocked
        txtKlp.Properties.ReadOnly = Not bLocked
        txtKlp.Properties.Buttons.Item(0).Visible = bLocked
        ' txtNamaKlp and txtBatasKredit stay read-only in both states. txtSaldoHutang is not
        ' changed here, so it keeps whatever read-only setting it already has.
        txtNamaKlp.Properties.ReadOnly = True
        txtNoSeri.Properties.ReadOnly = Not bLocked
        cboHutang.Properties.ReadOnly = Not bLocked
        txtTerms.Properties.ReadOnly = Not bLocked
        txtDisc.Properties.ReadOnly = Not bLocked
        txtKreditLimit.Properties.ReadOnly = Not bLocked
        txtBatasKredit.Properties.ReadOnly = True

        txtToko.Properties.ReadOnly = Not bLocked
        txtToko.Properties.Buttons.Item(0).Visible = bLocked

        cmdRefreshHutang.Enabled = bLocked
        chkAktif.Properties.ReadOnly = Not bLocked
    End Sub

    Private Sub RefreshData(ByVal sKey As String)
        Try
            ' Backslashes are doubled and single quotes are doubled before sKey is placed inside
            ' the quoted KODE literal; for example, O'Neil becomes O''Neil.
            sSQL = "SELECT * FROM MSUPPLIER WHERE KODE='" & Replace(Replace(sKey, "\", "\\"), "'", "''") & "'"
            Dim mydataset As New DataSet
            mydataset = GetDataSet("MSUPPLIER", sSQL)

            If mydataset.Tables("MSUPPLIER").Rows.Count > 0 Then
                txtKode.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("KODE").ToString
                txtNama.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("NAMA").ToString
                txtKontak.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("KONTAK").ToString
                txtAL1.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("AL1").ToString
                txtAL2.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("AL2").ToString
                txtTelp.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("TELP").ToString
                txtFax.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("FAX").ToString
                txtHP.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("HP").ToString
                txtEmail.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("EMAIL").ToString
                txtNPWP.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("NPWP").ToString
                txtKlp.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("KLP").ToString
                txtNoSeri.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("NOSERI").ToString
                ' HUTANG is stored starting at 1 while combo indexes start at 0, so HUTANG 1
                ' selects item 0 and HUTANG 0 gives -1, which means no selection.
                cboHutang.SelectedIndex = CInt(mydataset.Tables("MSUPPLIER").Rows(0).Item("HUTANG")) - 1
                ' CDbl on a null column throws. The Catch then shows the message, and fields
                ' filled before the failing column keep their new values.
                txtTerms.Value = CDbl(mydataset.Tables("MSUPPLIER").Rows(0).Item("TERM"))
                txtDisc.Value = CDbl(mydataset.Tables("MSUPPLIER").Rows(0).Item("DISC"))
                txtKreditLimit.Value = CDbl(mydataset.Tables("MSUPPLIER").Rows(0).Item("KREDIT_LIMIT"))
                txtSaldoHutang.Value = CDbl(mydataset.Tables("MSUPPLIER").Rows(0).Item("SALDO_HUTANG"))
                txtBatasKredit.Value = CDbl(mydataset.Tables("MSUPPLIER").Rows(0).Item("BATAS_KREDIT"))

                txtToko.Text = mydataset.Tables("MSUPPLIER").Rows(0).Item("CABANG").ToString

                ShowPopUpHutang()

                If CBool(mydataset.Tables("MSUPPLIER").Rows(0).Item("AKTIF")) = True Then
                    chkAktif.Checked = True
                Else
                    chkAktif.Checked = False
                End If

                ' Ubah and Hapus are enabled only when a record was found. The not-found branch
                ' leaves the button states unchanged.
                cmdUbah.Enabled = True
                cmdHapus.Enabled = True
                bEdit = True
            Else
                ClearForm()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

End Class
