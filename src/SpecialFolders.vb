''' <summary>
''' Returns Environment.GetFolderPath for the given special folder, unchanged.
''' </summary>
Public Class SpecialFolders
    Public Shared Function GetSpecialFolderPath(ByVal Folder As Environment.SpecialFolder) As String
        Return Environment.GetFolderPath(Folder)
    End Function
End Class
