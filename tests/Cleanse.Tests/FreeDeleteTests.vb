''' <summary>
''' Calls FreeDelete's overwrite methods directly, with no window. Parar is shared, so each test
''' sets it before the call, and the second test puts it back to False in Finally so that no later
''' test starts in the stopped state. With Parar set, the method must raise Cancelled and leave the
''' 100 zero bytes as they were.
''' </summary>
Public Class FreeDeleteTests
    <Fact>
    Public Sub MethodOverwritesAndDeletesTheFile()
        Dim FileName = Path.GetTempFileName()
        File.WriteAllBytes(FileName, New Byte(999) {})
        Dim Shredder As New FreeDelete(FileName)
        Dim Finished As Boolean
        AddHandler Shredder.Fin, Sub() Finished = True
        FreeDelete.Parar = False
        Shredder.Simple(FileName)
        Assert.True(Finished)
        Assert.False(File.Exists(FileName))
    End Sub

    <Fact>
    Public Sub StopLeavesTheFileAndRaisesCancelled()
        Dim FileName = Path.GetTempFileName()
        File.WriteAllBytes(FileName, New Byte(99) {})
        Dim Shredder As New FreeDelete(FileName)
        Dim Cancelled As Boolean
        AddHandler Shredder.Cancelled, Sub() Cancelled = True
        FreeDelete.Parar = True
        Try
            Shredder.Russian_GOST_P50739(FileName)
        Finally
            FreeDelete.Parar = False
        End Try
        Assert.True(Cancelled)
        Assert.Equal(New Byte(99) {}, File.ReadAllBytes(FileName))
        File.Delete(FileName)
    End Sub
End Class
