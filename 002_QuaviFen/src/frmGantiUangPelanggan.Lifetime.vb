' Holds the form's constructor, its disposal logic and a set of form-level Boolean flags plus a
' row counter. The constructor builds the controls, and Dispose releases the component container
' before handing off to the base form.
Imports DevExpress.XtraPrinting
Imports BELREVEX.Connection.DBConn
Imports BELREVEX.Connection.Konfig
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports DevExpress.XtraReports.UI
Imports BELREVEX
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class frmGantiUangPelanggan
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

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before any other form code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the components only on an explicit Dispose call, and skips the call when no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose always runs, whichever path was taken above.
        MyBase.Dispose(disposing)
    End Sub

End Class
