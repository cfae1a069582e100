' Handles keys for MemoEdit5 so that Enter submits through cmdOK while Ctrl+Enter adds a line
' break, and declares the enums for the form. sForm and sFormB share the same numbering for their
' first seventeen members.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Layout
Imports System.Math
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Moving Right"
    Private Sub MemoEdit5_KeyDown(sender As Object, e As KeyEventArgs) Handles MemoEdit5.KeyDown
        ' Ctrl+Enter is tested first, so a plain Enter reaches the submit branch only when Ctrl is
        ' not held.
        If e.Control And e.KeyCode = Keys.Enter Then
            ' The break is always added at the end of the text, not at the caret.
            MemoEdit5.Text = MemoEdit5.Text & vbNewLine
            ' Moving the caret to the end lets typing continue on the new line.
            MemoEdit5.SelectionStart = MemoEdit5.Text.Length
        Else
            If e.KeyCode = Keys.Enter Then cmdOK.PerformClick()
        End If
    End Sub
#End Region

#Region "option"
    ''' <summary>
    ''' The two members take implicit values 0 and 1.
    ''' </summary>
    Public Enum enumTukarTambah
        Masuk
        Keluar
    End Enum
    ''' <summary>
    ''' Members take implicit values in this order; the first seventeen, 0 to 16, are the kinds that
    ''' sFormB lists in the same order. Inserting or moving one shifts every later value.
    ''' </summary>
    Public Enum sForm
        TPERSEDIAANAWALC
        TBELIC
        TJUALC
        TRETURBELIC
        TRETURJUALC
        TPENGAJUANREFUNDBELIC
        TPENGAJUANREFUNDJUALC
        TTRANSFERGUDANGC
        TTUKARTAMBAHC
        TREFUNDBELIC
        TREFUNDJUALC
        TADJUSTMENTSTOCKC
        TGANTIRETURC
        TTERIMARETURC
        TORDERC
        TRETURBELI2C
        TRETURJUAL2C
        ''' <summary>
        ''' Values from here, 17 to 25, have no matching member in sFormB.
        ''' </summary>
        TBELI
        TTERIMACABANG
        TRETUR_JUAL_MODIF
        TPRODUKSI
        TPRODUKSI_DETIL
        TKERUSAKAN
        TKERUSAKAN2
        TTERIMAGUDANGC
        TKIRIMGUDANGC
    End Enum
    ''' <summary>
    ''' Each member has the value of its sForm counterpart; for example, TJUALB and TJUALC are both
    ''' 2.
    ''' </summary>
    Public Enum sFormB
        TPERSEDIAANAWALB
        TBELIB
        TJUALB
        TRETURBELIB
        TRETURJUALB
        TPENGAJUANREFUNDBELIB
        TPENGAJUANREFUNDJUALB
        TTRANSFERGUDANGB
        TTUKARTAMBAHB
        TREFUNDBELIB
        TREFUNDJUALB
        TADJUSTMENTSTOCKB
        TGANTIRETURB
        TTERIMARETURB
        TORDERB
        TRETURBELI2B
        TRETURJUAL2B
    End Enum
#End Region
End Class
