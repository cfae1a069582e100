' Holds the form's status flags and last-row counter, builds the designer controls when
' constructed, and frees the designer component container on disposal.
Imports BELREVEX

Imports MySql.Data.MySqlClient

Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bDariForm As Boolean = False
    Dim bDariFormKey As Boolean = False
    Dim bDariNavigasi As Boolean = False

    ''' <summary>
    ''' The declared bound is the upper index, so this array has two elements, indexes 0 and 1.
    ''' </summary>
    Dim bTAB(1) As Boolean
    Dim bValid As Boolean = True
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
        ' Frees components only on an explicit dispose, not during finalization, and skips it when
        ' the designer created none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
