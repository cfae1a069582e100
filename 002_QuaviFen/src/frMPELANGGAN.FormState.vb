' Keeps the toolbar buttons and input fields in step. setTombol switches between two states and
' passes field locking to LockedControl, SetIconToolbar assigns button images, and ClearForm
' resets every input and returns focus to cmdTambah.
Imports DevExpress.XtraEditors
Partial Public Class frMPELANGGAN
    Inherits DevExpress.XtraEditors.XtraForm

    Public WithEvents GridControl2 As DevExpress.XtraGrid.GridControl

    ''' <summary>
    ''' All seven buttons share frmUtama's ToolbarImageList2 and use indices 1 through 7, so that
    ''' list needs at least eight images for every button to show its image.
    ''' </summary>
    Private Sub SetIconToolbar()
        cmdTambah.ImageList = frmUtama.ToolbarImageList2
        cmdTambah.ImageIndex = 1
        cmdUbah.ImageList = frmUtama.ToolbarImageList2
        cmdUbah.ImageIndex = 2
        cmdHapus.ImageList = frmUtama.ToolbarImageList2
        cmdHapus.ImageIndex = 3
        cmdTabel.ImageList = frmUtama.ToolbarImageList2
        cmdTabel.ImageIndex = 4
        cmdCetak.ImageList = frmUtama.ToolbarImageList2
        cmdCetak.ImageIndex = 5
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7
    End Sub
	
	''' <summary>
	''' True enables only cmdTambah and calls LockedControl(False), which makes the fields
	''' read-only. False reverses each button's state and makes the fields editable.
	''' </summary>
	Private Sub setTombol(bCheck As Boolean)
		cmdTambah.Enabled	= bCheck 
		cmdUbah.Enabled		= Not bCheck 
		cmdHapus.Enabled	= Not bCheck 
		cmdSimpan.Enabled	= Not bCheck 
		LockedControl(Not bCheck)
    End Sub

	
	Private Sub ClearForm()
		txtKode.Text	= ""
		txtNama.Text	= ""
		txtKontak.Text	= ""
		txtAL1.Text		= ""
		txtAL2.Text		= ""
		txtTelp.Text	= ""
        txtFax.Text		= ""
		txtHP.Text		= ""
		txtEmail.Text	= ""
		txtNPWP.Text	= ""
		txtKlp.Text			= ""
		txtNamaKlp.Text		= ""
		txtSalesman.Text	= ""
		txtKlpHarga.Text	= ""
		' An index of -1 clears the combo box selection instead of choosing its first item.
		cboPiutang.SelectedIndex	= -1
		txtTerms.Value		= 0
		txtDisc.Value		= 0
        cboTipePelanggan.SelectedIndex = -1
        txtKreditLimit.Value		= 0
        txtSaldoPiutang.Value = 0
        txtBatasKredit.Value = 0
        txtToko.Text		= ""
		chkAktif.Checked		= False
        chkPelangganUmum.Checked = False
        chkIsiKTP.Checked = False
		cmdTambah.Focus()
	End Sub
	
	''' <summary>
	''' True makes the fields editable and shows the first button of txtKlp, txtSalesman,
	''' txtKlpHarga and txtToko; False does the opposite. Each of those editors needs at least one
	''' button, or Buttons(0) fails.
	''' </summary>
	Private Sub LockedControl(bLocked As Boolean)
		txtKode.Properties.ReadOnly			= Not bLocked
		txtNama.Properties.ReadOnly			= Not bLocked
		txtKontak.Properties.ReadOnly		= Not bLocked
		txtAL1.Properties.ReadOnly			= Not bLocked
		txtAL2.Properties.ReadOnly			= Not bLocked
		txtTelp.Properties.ReadOnly			= Not bLocked
        txtFax.Properties.ReadOnly			= Not bLocked
		txtHP.Properties.ReadOnly			= Not bLocked
		txtEmail.Properties.ReadOnly		= Not bLocked
		txtNPWP.Properties.ReadOnly			= Not bLocked
		txtKlp.Properties.ReadOnly			= Not bLocked 
		txtKlp.Properties.Buttons(0).Visible	= bLocked 
		' Whatever bLocked is, txtNamaKlp and txtBatasKredit stay read-only and chkIsiKTP stays
		' disabled.
		txtNamaKlp.Properties.ReadOnly	= True
		txtSalesman.Properties.ReadOnly	    = Not bLocked 
		txtSalesman.Properties.Buttons(0).Visible	= bLocked 
		txtKlpHarga.Properties.ReadOnly	    = Not bLocked 
		txtKlpHarga.Properties.Buttons(0).Visible	= bLocked 
		cboPiutang.Properties.ReadOnly	    = Not bLocked
        txtTerms.Properties.ReadOnly	    = Not bLocked
        txtDisc.Properties.ReadOnly	        = Not bLocked
        cboTipePelanggan.Properties.ReadOnly = Not bLocked
        txtKreditLimit.Properties.ReadOnly	    = Not bLocked
        txtBatasKredit.Properties.ReadOnly = True
        txtToko.Properties.ReadOnly	        = Not bLocked 
		txtToko.Properties.Buttons(0).Visible	= bLocked 
		cmdRefreshPiutang.Enabled = bLocked
        chkAktif.Properties.ReadOnly		= Not bLocked
        chkPelangganUmum.Properties.ReadOnly = Not bLocked
        chkIsiKTP.Enabled                   = False
    End Sub
	
End Class
