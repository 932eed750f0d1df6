''' <summary>
''' Tests ModReg against a scratch key under HKEY_CURRENT_USER. xUnit makes a new instance for each
''' test, so the constructor deletes the key before every one. Paths may carry a "My Computer\"
''' prefix and a trailing backslash, and GetRootKeyAndPath drops both. Missing keys and values read
''' as an empty string, as 0 or as no subkeys, and DeleteKey removes the whole tree. ExportKey must
''' write a UTF-16 .reg file with the version header, escaped backslashes and quotes, DWORDs as
''' eight hex digits and one bracketed header per key, here two.
''' </summary>
Public Class ModRegTests
    Private Const TestKey As String = "SOFTWARE\CleanseTests\ModReg"

    Public Sub New()
        ModReg.DeleteKey(Registry.CurrentUser, TestKey)
    End Sub

    <Fact>
    Public Sub RootKeyAndPathComeFromTheFullPath()
        Dim RootKey As RegistryKey = Nothing, Path As String = ""
        ModReg.GetRootKeyAndPath("My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\", RootKey, Path)
        Assert.Same(Registry.LocalMachine, RootKey)
        Assert.Equal("SOFTWARE\Microsoft\Windows", Path)
        ModReg.GetRootKeyAndPath("HKEY_CURRENT_USER\Software\X", RootKey, Path)
        Assert.Same(Registry.CurrentUser, RootKey)
        Assert.Equal("Software\X", Path)
    End Sub

    <Fact>
    Public Sub SavedValueIsReadBackAndMissingOnesAreEmpty()
        Assert.False(ModReg.IsKey(Registry.CurrentUser, TestKey))
        Assert.Equal("", ModReg.GetSettingString(Registry.CurrentUser, TestKey, "Name", False))
        Assert.Empty(ModReg.GetAllKeys(Registry.CurrentUser, TestKey & "\"))
        ModReg.SaveSettingString(Registry.CurrentUser, TestKey & "\", "Name", "Value", ModReg.SaveStringType.REG_SZ)
        Assert.True(ModReg.IsKey(Registry.CurrentUser, TestKey))
        Assert.Equal("Value", ModReg.GetSettingString(Registry.CurrentUser, TestKey, "Name", False))
        Assert.Equal("", ModReg.GetSettingString(Registry.CurrentUser, TestKey, "Other", False))
        Assert.Equal(0, ModReg.GetSettingInteger(Registry.CurrentUser, TestKey, "Other"))
    End Sub

    <Fact>
    Public Sub KeysAreCreatedListedAndDeletedAsATree()
        ModReg.CreateKey(Registry.CurrentUser, TestKey & "\", "Child\Grandchild")
        Registry.CurrentUser.CreateSubKey(TestKey).SetValue("Count", 7, RegistryValueKind.DWord)
        Assert.Equal(7, ModReg.GetSettingInteger(Registry.CurrentUser, TestKey, "Count"))
        Assert.Equal({"child"}, ModReg.GetAllKeys(Registry.CurrentUser, TestKey).Select(Function(K) K.ToLower))
        ModReg.DeleteKey(Registry.CurrentUser, TestKey)
        Assert.False(ModReg.IsKey(Registry.CurrentUser, TestKey & "\Child"))
    End Sub

    <Fact>
    Public Sub ExportWritesTheTreeAsARegFile()
        ModReg.SaveSettingString(Registry.CurrentUser, TestKey, "Path", "C:\a ""b""", ModReg.SaveStringType.REG_SZ)
        Registry.CurrentUser.CreateSubKey(TestKey & "\Sub").SetValue("Flag", 1, RegistryValueKind.DWord)
        Dim FileName = Path.GetTempFileName()
        ModReg.ExportKey("HKEY_CURRENT_USER\", TestKey, FileName)
        Dim Lines = File.ReadAllLines(FileName, Text.Encoding.Unicode)
        Assert.Equal("Windows Registry Editor Version 5.00", Lines(0))
        Assert.Contains("""Path""=""C:\\a \""b\""""", Lines)
        Assert.Contains("""Flag""=dword:00000001", Lines)
        Assert.Equal(2, Lines.Count(Function(L) L.StartsWith("[HKEY_CURRENT_USER\", StringComparison.OrdinalIgnoreCase)))
        File.Delete(FileName)
    End Sub
End Class
