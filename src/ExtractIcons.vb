''' <summary>
''' The startup lists' icon loader: hands on to frmMain.IconHandler and gives the image's index.
''' </summary>
Public Class ExtractIcons
    Inherits frmMain.IconHandler

    Public Function Extract(ByVal Images As ImageList, ByVal FileName As String) As Integer
        Return AddIconByFile(FileName, 0, Images)
    End Function
End Class
