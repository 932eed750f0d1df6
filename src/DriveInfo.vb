Namespace DriveInfo

    ''' <summary>
    ''' Sizes, in bytes, of one drive.
    ''' </summary>
    Public Class CDrive
        Public TotalSize As Long
        Public FreeSpace As Long
    End Class

    Public Class CDriveInfo
        ''' <summary>
        ''' Describes the drive that holds Path; "" means the current directory's drive.
        ''' </summary>
        Public Shared Function GetDriveInfo(ByVal Path As String) As CDrive
            Dim FullPath As String = IO.Path.GetFullPath(If(Path = "", ".", Path))
            Dim Holder As IO.DriveInfo = Nothing
            For Each Drive As IO.DriveInfo In IO.DriveInfo.GetDrives()
                Dim Root As String = Drive.RootDirectory.FullName
                If FullPath.StartsWith(Root, StringComparison.OrdinalIgnoreCase) AndAlso (Holder Is Nothing OrElse Root.Length > Holder.RootDirectory.FullName.Length) Then Holder = Drive
            Next
            Return New CDrive With {.TotalSize = Holder.TotalSize, .FreeSpace = Holder.TotalFreeSpace}
        End Function
    End Class
End Namespace
