' Holds one part of a refund form: its state flags and last-row counter, a constructor that builds
' the designer controls, and a disposal override that frees the component container before base
' cleanup.
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False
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
        ' The container is only freed on explicit disposal, and it can be Nothing when the form
        ' holds no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base disposal runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
