' Stands in for Scripting.FileSystemObject (the Microsoft Scripting Runtime), whose Drives the program reads for the
' system drive's volume serial. The drives are the file systems mounted on this machine, as Mono's DriveInfo lists them.
Imports System.IO
Imports Mono.Unix.Native

Namespace Global.Scripting

    Public Class FileSystemObject
        Public ReadOnly Property Drives As List(Of Drive)
            Get
                Return DriveInfo.GetDrives().Select(Function(d) New Drive(d)).ToList()
            End Get
        End Property
    End Class

    Public Class Drive
        Private ReadOnly info As DriveInfo

        Friend Sub New(info As DriveInfo)
            Me.info = info
        End Sub

        Public ReadOnly Property IsReady As Boolean
            Get
                Return info.IsReady
            End Get
        End Property

        ''' <summary>
        ''' A mount point has no letter: the root file system, which holds the system, gives "", as Mono gives "" for
        ''' the System folder; any other gives its mount path without the leading "/".
        ''' </summary>
        Public ReadOnly Property DriveLetter As String
            Get
                Return info.Name.TrimStart("/"c)
            End Get
        End Property

        ''' <summary>The file system's id (statvfs f_fsid; ext4 takes it from its UUID), folded to 31 bits; 0 when unknown.</summary>
        Public ReadOnly Property SerialNumber As Integer
            Get
                Dim st As Statvfs
                If Syscall.statvfs(info.RootDirectory.FullName, st) <> 0 Then Return 0
                Return CInt((st.f_fsid Xor (st.f_fsid >> 32)) And &H7FFFFFFFUL)
            End Get
        End Property
    End Class

End Namespace
