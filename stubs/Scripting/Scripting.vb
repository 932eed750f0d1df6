' Stand-in for the Microsoft Scripting Runtime (COM, scrrun.dll). A drive is a folder named like
' "C:" in the working directory (with MONO_IOMAP=all, "C:\x" is the relative path C:/x); its sizes
' are those of the file system that holds it.
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Enum DriveTypeConst
        UnknownType = 0
        Fixed = 2
        Remote = 3
        RamDisk = 5
    End Enum

    Public Class Drive
        Private ReadOnly Folder As DirectoryInfo

        Friend Sub New(ByVal Folder As DirectoryInfo)
            Me.Folder = Folder
        End Sub

        Public ReadOnly Property DriveLetter As String
            Get
                Return Folder.Name.Substring(0, 1)
            End Get
        End Property

        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                Return DriveTypeConst.Fixed
            End Get
        End Property

        Public ReadOnly Property TotalSize As Double
            Get
                Return Holder().TotalSize
            End Get
        End Property

        Public ReadOnly Property FreeSpace As Double
            Get
                Return Holder().AvailableFreeSpace
            End Get
        End Property

        ''' <summary>
        ''' The mounted file system whose root is the longest one that the folder lies under.
        ''' </summary>
        Private Function Holder() As System.IO.DriveInfo
            Return System.IO.DriveInfo.GetDrives().Where(Function(D) Folder.FullName.StartsWith(D.RootDirectory.FullName)).
                OrderByDescending(Function(D) D.RootDirectory.FullName.Length).First()
        End Function
    End Class

    Public Class File
        Private ReadOnly Info As FileInfo

        Friend Sub New(ByVal Info As FileInfo)
            Me.Info = Info
        End Sub

        Public ReadOnly Property Size As Double
            Get
                Return Info.Length
            End Get
        End Property
    End Class

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        Public ReadOnly Property Drives As List(Of Drive)
            Get
                Return New DirectoryInfo(Directory.GetCurrentDirectory()).GetDirectories().
                    Where(Function(D) D.Name Like "[A-Za-z]:").OrderBy(Function(D) D.Name.ToUpper).
                    Select(Function(D) New Drive(D)).ToList()
            End Get
        End Property

        Public Function GetFile(ByVal FilePath As String) As File
            Return New File(New FileInfo(FilePath))
        End Function
    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class
End Namespace
