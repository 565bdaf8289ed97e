' Stand-in for the COM class Scripting.FileSystemObject, which CreateObject makes by its ProgId:
' Drives lists this machine's drives with the members that Functions.LKey reads.
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices
Imports Mono.Unix.Native

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject
    Public ReadOnly Property Drives As Drive()
        Get
            Return DriveInfo.GetDrives().Select(Function(info) New Drive(info)).ToArray()
        End Get
    End Property
End Class

' A drive as the file system object gives it. The drive holding the system root, "/", stands as
' the fixed drive "C"; the others have no letter.
Public Class Drive
    Private ReadOnly Info As DriveInfo

    Friend Sub New(ByVal Info As DriveInfo)
        Me.Info = Info
    End Sub

    Private ReadOnly Property IsSystemRoot As Boolean
        Get
            Return Info.Name = "/"
        End Get
    End Property

    Public ReadOnly Property DriveLetter As String
        Get
            Return If(IsSystemRoot, "C", "")
        End Get
    End Property

    ' The file system object's codes: 0 unknown, 1 removable, 2 fixed, 3 network, 4 CD-ROM, 5 RAM disk.
    Public ReadOnly Property DriveType As Integer
        Get
            If IsSystemRoot Then Return 2
            Return {0, 0, 1, 2, 3, 4, 5}(Info.DriveType)
        End Get
    End Property

    ' The volume's serial number as a signed 32-bit number: the low 32 bits of its file system id.
    Public ReadOnly Property SerialNumber As Integer
        Get
            Dim volume As Statvfs
            Syscall.statvfs(Info.Name, volume)
            Return BitConverter.ToInt32(BitConverter.GetBytes(volume.f_fsid), 0)
        End Get
    End Property
End Class
