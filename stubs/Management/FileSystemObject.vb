' Stand-in for the COM class Scripting.FileSystemObject (no COM here; CreateObject finds this class
' by its ProgId). It answers GetDriveName, GetDrive, IsReady and SerialNumber from this machine:
' the "drive" of a path is the mount point that holds it, and its serial number is the file-system
' id that statvfs gives for it.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting
    <ComVisible(True), ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public Function GetDriveName(ByVal path As String) As String
            Dim full As String = IO.Path.GetFullPath(path)
            Dim best As String = "/"
            For Each line As String In File.ReadAllLines("/proc/mounts")
                Dim mount As String = line.Split(" "c)(1).Replace("\040", " ")
                If (full = mount OrElse full.StartsWith(mount.TrimEnd("/"c) & "/")) AndAlso mount.Length > best.Length Then best = mount
            Next
            Return best
        End Function

        Public Function GetDrive(ByVal driveSpec As String) As Drive
            Return New Drive(driveSpec)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly root As String

        Friend Sub New(ByVal path As String)
            root = path
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return Directory.Exists(root)
            End Get
        End Property

        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim st As Mono.Unix.Native.Statvfs
                If Mono.Unix.Native.Syscall.statvfs(root, st) <> 0 Then Throw New IOException("Drive not ready: " & root)
                Return BitConverter.ToInt32(BitConverter.GetBytes(st.f_fsid), 0)
            End Get
        End Property
    End Class
End Namespace
