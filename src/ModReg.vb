Imports Microsoft.Win32

''' <summary>
''' The program's registry layer: every read, write, listing and export of a key goes through here.
''' Paths are relative to the hive given; a trailing backslash is allowed.
''' </summary>
Public Module ModReg

    Public Enum SaveStringType
        REG_SZ = 1
    End Enum

    Private Function OpenKey(ByVal hKey As RegistryKey, ByVal strPath As String, Optional ByVal Writable As Boolean = False) As RegistryKey
        If hKey Is Nothing Then Return Nothing
        Return hKey.OpenSubKey(RemoveBackSlash(strPath), Writable)
    End Function

    ''' <summary>
    ''' Splits "My Computer\HKEY_LOCAL_MACHINE\SOFTWARE\X\" into Registry.LocalMachine and
    ''' "SOFTWARE\X". The "My Computer\" prefix may be left out. The path comes back without a
    ''' trailing backslash, which Mono's registry would take for one more, empty, key name.
    ''' </summary>
    Public Sub GetRootKeyAndPath(ByVal FullPath As String, ByRef RootKey As RegistryKey, ByRef strPath As String)
        If FullPath.StartsWith("My Computer\", StringComparison.OrdinalIgnoreCase) Then FullPath = FullPath.Substring(12)
        Dim Slash As Integer = FullPath.IndexOf("\")
        Dim Hive As String = If(Slash < 0, FullPath, FullPath.Substring(0, Slash))
        strPath = If(Slash < 0, "", RemoveBackSlash(FullPath.Substring(Slash + 1)))
        Select Case UCase(Hive)
            Case "HKEY_CLASSES_ROOT" : RootKey = Registry.ClassesRoot
            Case "HKEY_CURRENT_USER" : RootKey = Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE" : RootKey = Registry.LocalMachine
            Case "HKEY_USERS" : RootKey = Registry.Users
            Case "HKEY_CURRENT_CONFIG" : RootKey = Registry.CurrentConfig
            Case Else : RootKey = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The value as text, "" when the key or the value is missing. With ShowErrors set a missing
    ''' key or value is reported to the user.
    ''' </summary>
    Public Function GetSettingString(ByVal hKey As RegistryKey, ByVal strPath As String, ByVal strValue As String, ByVal ShowErrors As Boolean) As String
        Using Key As RegistryKey = OpenKey(hKey, strPath)
            Dim Value As Object = If(Key Is Nothing, Nothing, Key.GetValue(strValue))
            If Value Is Nothing Then
                If ShowErrors Then ShowMissingElementErrorAndRemove(strPath & strValue, Key Is Nothing)
                Return ""
            End If
            Return Value.ToString
        End Using
    End Function

    ''' <summary>
    ''' A DWORD value, 0 when the key or the value is missing or holds no number.
    ''' </summary>
    Public Function GetSettingInteger(ByVal hKey As RegistryKey, ByVal strPath As String, ByVal strValue As String) As Integer
        Using Key As RegistryKey = OpenKey(hKey, strPath)
            If Key Is Nothing Then Return 0
            Dim Value As Object = Key.GetValue(strValue)
            If Value Is Nothing OrElse Not IsNumeric(Value) Then Return 0
            Return CInt(Value)
        End Using
    End Function

    ''' <summary>
    ''' Writes a string value, creating the key when it is missing.
    ''' </summary>
    Public Sub SaveSettingString(ByVal hKey As RegistryKey, ByVal strPath As String, ByVal strValue As String, ByVal strData As String, ByVal ValueType As SaveStringType)
        Using Key As RegistryKey = hKey.CreateSubKey(RemoveBackSlash(strPath))
            Key.SetValue(strValue, strData, RegistryValueKind.String)
        End Using
    End Sub

    ''' <summary>
    ''' The names of the subkeys; an empty array when the key is missing.
    ''' </summary>
    Public Function GetAllKeys(ByVal hKey As RegistryKey, ByVal strPath As String) As String()
        Using Key As RegistryKey = OpenKey(hKey, strPath)
            If Key Is Nothing Then Return New String() {}
            Return Key.GetSubKeyNames()
        End Using
    End Function

    Public Function IsKey(ByVal hKey As RegistryKey, ByVal strPath As String) As Boolean
        Using Key As RegistryKey = OpenKey(hKey, strPath)
            Return Key IsNot Nothing
        End Using
    End Function

    Public Sub CreateKey(ByVal hKey As RegistryKey, ByVal strParentPath As String, ByVal strName As String)
        hKey.CreateSubKey(AddBackSlash(strParentPath) & RemoveBackSlash(strName)).Close()
    End Sub

    ''' <summary>
    ''' Deletes the key with all its subkeys; a missing key is no error.
    ''' </summary>
    Public Sub DeleteKey(ByVal hKey As RegistryKey, ByVal strPath As String)
        hKey.DeleteSubKeyTree(RemoveBackSlash(strPath), False)
    End Sub

    ''' <summary>
    ''' Writes the key tree under Hive (such as "HKEY_CURRENT_USER\") and strPath as a .reg file
    ''' that Regedit can import again.
    ''' </summary>
    Public Sub ExportKey(ByVal Hive As String, ByVal strPath As String, ByVal FileName As String)
        Dim RootKey As RegistryKey = Nothing, Path As String = ""
        GetRootKeyAndPath(AddBackSlash(Hive) & strPath, RootKey, Path)
        Dim Text As New System.Text.StringBuilder("Windows Registry Editor Version 5.00" & vbCrLf)
        Using Key As RegistryKey = OpenKey(RootKey, Path)
            If Key IsNot Nothing Then ExportTree(Key, Text)
        End Using
        System.IO.File.WriteAllText(FileName, Text.ToString, System.Text.Encoding.Unicode)
    End Sub

    Private Sub ExportTree(ByVal Key As RegistryKey, ByVal Text As System.Text.StringBuilder)
        Text.Append(vbCrLf & "[" & Key.Name & "]" & vbCrLf)
        For Each Name As String In Key.GetValueNames()
            Dim Value As Object = Key.GetValue(Name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
            Text.Append(If(Name = "", "@", Quote(Name)) & "=")
            Select Case Key.GetValueKind(Name)
                Case RegistryValueKind.String
                    Text.Append(Quote(Value))
                Case RegistryValueKind.DWord
                    Text.Append("dword:" & CUInt(CInt(Value) And &HFFFFFFFFL).ToString("x8"))
                Case RegistryValueKind.ExpandString
                    Text.Append("hex(2):" & HexBytes(System.Text.Encoding.Unicode.GetBytes(Value & vbNullChar)))
                Case RegistryValueKind.MultiString
                    Text.Append("hex(7):" & HexBytes(System.Text.Encoding.Unicode.GetBytes(Join(Value, vbNullChar) & vbNullChar & vbNullChar)))
                Case RegistryValueKind.QWord
                    Text.Append("hex(b):" & HexBytes(BitConverter.GetBytes(CLng(Value))))
                Case Else
                    Text.Append("hex:" & HexBytes(Value))
            End Select
            Text.Append(vbCrLf)
        Next
        For Each SubName As String In Key.GetSubKeyNames()
            Using SubKey As RegistryKey = Key.OpenSubKey(SubName)
                ExportTree(SubKey, Text)
            End Using
        Next
    End Sub

    Private Function Quote(ByVal Value As String) As String
        Return """" & Value.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    Private Function HexBytes(ByVal Bytes As Byte()) As String
        Return String.Join(",", Array.ConvertAll(Bytes, Function(B) B.ToString("x2")))
    End Function
End Module
