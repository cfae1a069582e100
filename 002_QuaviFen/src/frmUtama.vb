Imports BELREVEX

Partial Public Class frmUtama
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Set once when the form is built, before InitializeComponent, and never refreshed afterwards.
    ''' </summary>
    Private TGL_SERVER As Date = CELLULAR.GetFieldValue("DUAL", "", "CURDATE()", "")

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on every path, so base cleanup always runs.
        MyBase.Dispose(disposing)
    End Sub

End Class
