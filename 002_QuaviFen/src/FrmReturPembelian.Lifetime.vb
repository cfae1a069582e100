' Holds the form's flags and row counter, builds the designer controls on construction, and on
' disposal frees the designer's component container before passing control to the base XtraForm.
Imports BELREVEX.C_MODUL
Imports BELREVEX.CLASS_KONEKSI
Imports BELREVEX.FUNGSI_BARANG
Imports BELREVEX.FUNGSI_FORM
Imports BELREVEX.MENU_TOOLBAR
Imports BELREVEX.FUNGSI_VALIDASI
Imports BELREVEX.FUNGSI_GRID
Imports BELREVEX.FUNGSI_COMBOBOX
Imports BELREVEX.FUNGSI_SQL
Imports BELREVEX.MEnU_TOOLBAR_TRANSAKSI
Partial Public Class frmReturPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
    Dim bTAB(0 To 1) As Boolean
    Dim bEdit As Boolean = False

    Dim bPromptGrid As Boolean = False
    Dim bEscGrid As Boolean = False
    Dim bPrint As Boolean = False
    Dim iLastRow As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, and only
        ' when the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in either case, so the base form's own cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

End Class
