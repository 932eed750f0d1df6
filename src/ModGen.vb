Imports Microsoft.Win32
Module ModGen
    Public fMain As frmMain
    ''' <summary>
    ''' Asks the user whether to remove a key or value that failed to open; returns True only when
    ''' the user answers Yes, otherwise the default False.
    ''' </summary>
    Public Function ShowMissingElementErrorAndRemove(ByVal mElementName As String, ByVal IsKeyMissing As Boolean) As Boolean
        Dim ReturnBoolean As Boolean
        Dim mErrorString As String = If(IsKeyMissing, "key", "value")
        If MessageBox.Show("Error while opening the " & mErrorString & ". Would you like to remove this " & mErrorString & " from the editor ?", "Bobo RegEdit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ReturnBoolean = True
        Return ReturnBoolean
    End Function

    ''' <summary>
    ''' Reads only the first line of the file; a Nul character anywhere in it makes the result True,
    ''' otherwise the function falls through with False.
    ''' </summary>
    Public Function IsImportBinary(ByVal sInFile As String) As Boolean
        Dim stream As New System.IO.StreamReader(sInFile)
        Dim sln As String = stream.ReadLine()
        stream.Close()
        If InStr(1, sln, vbNullChar) <> 0 Then IsImportBinary = True
    End Function
    Public Function AddBackSlash(ByVal mPath As String) As String
        Return If(mPath.EndsWith("\"), mPath, mPath + "\")
    End Function
    ''' <summary>
    ''' Returns the text after the last backslash, for example "C:\dir\a.txt" gives "a.txt"; a path
    ''' without backslashes is returned unchanged.
    ''' </summary>
    Function FileOnly(ByVal filepath As String) As String
        Dim parts() As String
        Try
            If filepath.IndexOf("\") <> -1 Then
                parts = filepath.Split(New Char() {"\"c})
                FileOnly = parts(parts.GetUpperBound(0))
            Else
                FileOnly = filepath
            End If
        Catch ex As Exception
            FileOnly = "xxxxx.xxx\"
        End Try
  End Function

    ''' <summary>
    ''' Cuts the FileOnly part off the end and then drops the trailing backslash, so "C:\dir\a.txt"
    ''' gives "C:\dir"; a blank path leaves the result as Nothing.
    ''' </summary>
    Function PathOnly(ByVal filepath As String) As String
  If Trim(filepath) <> "" Then
    Dim mPath As String = FileOnly(filepath)
    mPath = filepath.Remove(filepath.Length - mPath.Length, mPath.Length)
    PathOnly = RemoveBackSlash(mPath)
  End If
End Function

    Public Function RemoveBackSlash(ByVal mPath As String) As String
        Return If(mPath.EndsWith("\"), mPath.Remove(mPath.Length - 1, 1), mPath)
    End Function
    Private Declare Function PathFileExists Lib "shlwapi.dll" Alias "PathFileExistsA" (ByVal pszPath As String) As _
  Integer
    Public Function FileExists(ByVal mPath As String) As Boolean
        Return PathFileExists(mPath)
    End Function


    Private Declare Function GetShortPathName Lib "kernel32" Alias "GetShortPathNameA" _
      (ByVal lpszLongPath As String, ByVal lpszShortPath As String, _
       ByVal cchBuffer As Integer) As Integer

    ''' <summary>
    ''' The buffer is LongPath.Length + 1 default Chars, which are Nul, so room remains for a
    ''' terminator; StripTerminator then cuts the API output at its first Nul.
    ''' </summary>
    Public Function GetDosPath(ByVal LongPath As String) As String
        Dim mChar As Char
        Dim mLength As Integer = LongPath.Length + 1
        Dim mShortPath, mBuffer As String
        mBuffer = New String(mChar, mLength)
        Dim lgreturn As Integer = GetShortPathName(LongPath, mBuffer, mLength)
        mShortPath = StripTerminator(mBuffer)
        Return mShortPath
    End Function

    Public Function StripTerminator(ByVal mString As String) As String
        Dim mIndex As Integer
        Dim mChar As Char
        ' A Char that is never assigned holds Nul, so this finds the first Nul and everything from
        ' it on is removed.
        mIndex = mString.IndexOf(mChar)
        Return mString.Remove(mIndex, mString.Length - mIndex)
    End Function

    Public Sub FileAppend(ByVal mFile As String, ByVal mText As String)
        ' OpenOrCreate keeps existing content, and the seek to the end makes the write append
        ' rather than overwrite the start of the file.
        Dim mStream As New System.IO.FileStream(mFile, IO.FileMode.OpenOrCreate)
        Dim mWriter As New System.IO.StreamWriter(mStream)
        mWriter.BaseStream.Seek(0, IO.SeekOrigin.End)
    mWriter.Write(mText)
    mWriter.Flush()
        mWriter.Close()
  End Sub

  Private Declare Function ShellExecute Lib "shell32.dll" _
    Alias "ShellExecuteA" _
    (ByVal hwnd As Integer, _
    ByVal lpOperation As String, ByVal lpFile As String, _
    ByVal lpParameters As String, ByVal lpDirectory As String, _
    ByVal nShowCmd As Integer) As Integer

    Public Function ShellFile(ByVal mfile As String, ByVal mParams As String, ByVal ShowStyle As Integer) As Integer
        Dim lngResult As Integer
        ' An empty verb lets ShellExecute use the file's default action, with the current
        ' directory as the working folder; its raw return code is passed back.
        lngResult = ShellExecute(0, "", mfile, mParams, CurDir(), ShowStyle)
        ShellFile = lngResult
    End Function

    Public Function IsCharDigit(ByVal cH As Char) As Boolean
        Return Char.IsDigit(cH)
    End Function

    Public Function IsCharHex(ByVal cH As Char) As Boolean
        Return Char.ToString(cH) Like "[A-Fa-f0-9]"
    End Function

    Public Function IsCharLetter(ByVal cH As Char) As Boolean
        Return Char.IsLetter(cH)
    End Function


    Public Function PrevInstance() As Boolean
        Dim ArrInst() As Process
        ArrInst = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        ' The list includes this process, so an upper bound above zero means at least two
        ' processes share the name.
        If UBound(ArrInst) > 0 Then PrevInstance = True
    End Function

    ''' <summary>
    ''' Keeps everything up to the last backslash, then the last segment up to three characters
    ''' after its first dot, so "C:\dir\app.exe /x" gives "C:\dir\app.exe"; any path containing
    ''' "java" yields an empty string.
    ''' </summary>
    Public Function Striper(ByVal FilePath As String) As String
        Dim I As Object
        Dim StripStart As Object
        Dim StripLength As Object
        Dim Location As Object
        StripLength = InStr(FilePath, "\")
        Location = Right(FilePath, Len(FilePath) - StripLength)
        ' Each pass drops text up to the next backslash; once none is left InStr returns 0 and
        ' Right keeps the whole remainder, so extra passes change nothing.
        For I = 0 To Len(Location)
            StripLength = InStr(Location, "\")
            Location = Right(Location, Len(Location) - StripLength)
        Next
        StripLength = Len(FilePath) - Len(Location)

        StripStart = InStr(Location, ".")
        Striper = Left(FilePath, StripLength) & Left(Location, StripStart + 3)
        If InStr(FilePath, "java") Then
            Striper = ""
        End If
    End Function
    Public StringValueEditReturn As String
    Public DWORDValueEditReturn As Integer
    Public FavoritePaths As New Collection
    Public FavoriteNames As New Collection

    ''' <summary>
    ''' Takes the file part of the command line and, if it has a slash, returns the text after the
    ''' last slash with "/" in front, so "C:\app.exe /s" gives "/s".
    ''' </summary>
    Public Function GetCommand(FileExe) As String
        Dim Parse
        Parse = FileOnly(FileExe)
        If (Parse.IndexOf("/") <> -1) Then
            Dim Split() As String = Parse.Split("/")
            Return "/" & Split(Split.GetUpperBound(0))
        Else
            Return Parse
        End If
    End Function
End Module
