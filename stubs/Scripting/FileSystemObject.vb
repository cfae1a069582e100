' Stand-in for Scripting.FileSystemObject of the Windows Script Runtime, which CELLULAR.GetDriveSerialNumber
' creates with CreateObject. Only GetDrive and the Drive members IsReady and SerialNumber are called.
' On Linux a drive letter stands for the root file system; its serial number is that file system's id.
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetDrive(ByVal DriveSpec As String) As Drive
            Return New Drive(If(IO.Path.DirectorySeparatorChar = "/"c, "/", DriveSpec.Substring(0, 1) & ":\"))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly sRoot As String

        Friend Sub New(ByVal sPath As String)
            sRoot = sPath
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return IO.Directory.Exists(sRoot)
            End Get
        End Property

        ' struct statvfs on 64-bit Linux: f_fsid is the unsigned long at byte 64.
        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(ByVal path As String, ByVal buf As Byte()) As Integer
        End Function

        Public ReadOnly Property SerialNumber As Long
            Get
                Dim buf(255) As Byte
                If statvfs(sRoot, buf) <> 0 Then Throw New IO.IOException("statvfs " & sRoot & " failed: " & Marshal.GetLastWin32Error())
                Return BitConverter.ToUInt32(buf, 64) Xor BitConverter.ToUInt32(buf, 68)
            End Get
        End Property
    End Class

End Namespace
