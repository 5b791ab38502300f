' Stand-in for the Windows Scripting Runtime's Scripting.FileSystemObject, a COM object that is
' not here: only the members that clsReg.GetDriveSerial calls. Drive "C:" is the root file
' system, and its serial number is that file system's id (statvfs f_fsid).
Imports System.Runtime.InteropServices
Imports Mono.Unix.Native

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")> _
    Public Class FileSystemObject

        Public Function GetAbsolutePathName(ByVal Path As String) As String
            If Path Like "[A-Za-z]:*" Then Return Path
            Return System.IO.Path.GetFullPath(Path)
        End Function

        Public Function GetDriveName(ByVal Path As String) As String
            If Path Like "[A-Za-z]:*" Then Return Path.Substring(0, 2)
            Return ""
        End Function

        Public Function GetDrive(ByVal DriveName As String) As Drive
            If Not DriveName.Equals("C:", StringComparison.OrdinalIgnoreCase) Then
                Throw New System.IO.DriveNotFoundException(DriveName)
            End If
            Return New Drive("/")
        End Function
    End Class

    Public Class Drive
        Private strRoot As String

        Friend Sub New(ByVal Root As String)
            strRoot = Root
        End Sub

        Public ReadOnly Property SerialNumber() As ULong
            Get
                Dim objStat As Statvfs
                If Syscall.statvfs(strRoot, objStat) <> 0 Then
                    Throw New System.IO.IOException("statvfs " & strRoot & ": " & Stdlib.GetLastError().ToString())
                End If
                Return objStat.f_fsid
            End Get
        End Property
    End Class
End Namespace
