Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one long-lived thread, so the program's default form instances (which
''' belong to the thread that makes them) are the same in every test, and answers the modal
''' dialogs a handler opens.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Stuck As Boolean
    Private ReadOnly Answers As New List(Of String)
    Private AnswerTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' The messages of the message boxes answered, in turn.
    ''' </summary>
    Public ReadOnly Said As New List(Of String)

    Public Sub Run(ByVal Body As Action)
        If Stuck Then Throw New InvalidOperationException("The UI thread is still held by an earlier test.")
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each Item In Work.GetConsumingEnumerable()
                                          Item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         Answers.Clear()
                         Said.Clear()
                         CloseForms()
                         Done.Set()
                     End Try
                 End Sub)
        If Not Done.Wait(TimeSpan.FromSeconds(90)) Then
            Stuck = True
            Throw New TimeoutException("The test body did not end; a dialog may be waiting for an answer.")
        End If
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>
    ''' Disposes the program's forms after each test, so the next one starts anew and none is left
    ''' to Mono's finalizers, which fail on a form when the test domain unloads.
    ''' </summary>
    Private Sub CloseForms()
        Dim Forms = Global.Cleanse.My.MyProject.Forms
        For Each Field In Forms.GetType().GetFields(BindingFlags.Public Or BindingFlags.Instance).Where(Function(F) F.Name.StartsWith("m_"))
            Dim Made As Form = Field.GetValue(Forms)
            If Made IsNot Nothing Then Made.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' The next modal dialogs are answered in turn by clicking the button with each text.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray ButtonTexts As String())
        For Each ButtonText In ButtonTexts
            Answers.Add(ButtonText)
        Next
        If AnswerTimer Is Nothing Then
            AnswerTimer = New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler AnswerTimer.Tick, AddressOf AnswerDialog
        End If
        AnswerTimer.Start()
    End Sub

    ''' <summary>
    ''' An answer "file:PATH" types the path into a file dialog and presses its Save or Open button.
    ''' </summary>
    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        If Answers.Count = 0 Then AnswerTimer.Stop() : Return
        Dim Dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Not Dialog.Modal Then Return
        Dim Wanted = Answers(0)
        If Wanted.StartsWith("file:") Then
            Dim NameBox = AllControls(Dialog).OfType(Of ComboBox).FirstOrDefault(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown)
            If NameBox Is Nothing Then Return
            NameBox.Text = Wanted.Substring(5)
            Wanted = AllControls(Dialog).OfType(Of Button).Select(Function(B) B.Text.Replace("&", "")).First(Function(T) T = "Save" Or T = "Open")
            Answers(0) = Wanted
        End If
        For Each Found In AllControls(Dialog).OfType(Of Button)()
            If Found.Text.Replace("&", "") = Wanted Then
                Answers.RemoveAt(0)
                Dim Message = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If Message IsNot Nothing Then Said.Add(Message.GetValue(Dialog))
                Dialog.BeginInvoke(New MethodInvoker(AddressOf Found.PerformClick))
                Return
            End If
        Next
    End Sub

    Private Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(C) {C}.Concat(AllControls(C)))
    End Function

    ''' <summary>
    ''' Raises a control's Click as a user's click does.
    ''' </summary>
    Public Sub Click(ByVal Target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Writes the program's settings under HKCU\SOFTWARE\Cleanse.
    ''' </summary>
    Public Sub Settings(ByVal ParamArray NamesAndValues As String())
        Using Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\Cleanse")
            For i = 0 To NamesAndValues.Length - 1 Step 2
                Key.SetValue(NamesAndValues(i), NamesAndValues(i + 1))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A new main window as the program makes it, loaded; the one before is closed.
    ''' </summary>
    Public Function MainWindow() As frmMain
        If Global.Cleanse.My.MyProject.Forms.m_frmMain IsNot Nothing Then Global.Cleanse.My.MyProject.Forms.m_frmMain.Dispose()
        Dim Main = Global.Cleanse.My.MyProject.Forms.frmMain
        Main.Show()
        Return Main
    End Function
End Module

''' <summary>
''' Uninstall entries of the tests' own, removed again afterwards.
''' </summary>
Public Class UninstallEntries
    Implements IDisposable

    Public Const UninstallKey As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall\"
    Private ReadOnly Made As New List(Of Tuple(Of RegistryKey, String))

    ''' <summary>
    ''' Makes the entry in the hive given; one of that name left in either hive by an interrupted run
    ''' goes first.
    ''' </summary>
    Public Function Add(ByVal Hive As RegistryKey, ByVal Name As String, ByVal ParamArray Values As Object()) As UninstallEntries
        Registry.CurrentUser.DeleteSubKeyTree(UninstallKey & Name, False)
        Registry.LocalMachine.DeleteSubKeyTree(UninstallKey & Name, False)
        Using Key = Hive.CreateSubKey(UninstallKey & Name)
            For i = 0 To Values.Length - 1 Step 2
                Key.SetValue(Values(i), Values(i + 1))
            Next
        End Using
        Made.Add(Tuple.Create(Hive, UninstallKey & Name))
        Return Me
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Entry In Made
            Entry.Item1.DeleteSubKeyTree(Entry.Item2, False)
        Next
    End Sub
End Class

''' <summary>
''' Programs the code starts, put first on PATH: the stand-ins of stubs/bin, or recorders that
''' write what they were asked into a file.
''' </summary>
Public Module Programs
    Public Sub StandInsOnPath()
        Dim Folder As New DirectoryInfo(Environment.CurrentDirectory)
        Do Until Directory.Exists(Path.Combine(Folder.FullName, "stubs", "bin"))
            Folder = Folder.Parent
        Loop
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Folder.FullName, "stubs", "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>
    ''' Puts a program of this name first on PATH that writes its arguments into the file returned.
    ''' </summary>
    Public Function Recorder(ByVal Name As String) As String
        Dim Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cleanse-test-bin")).FullName
        Dim Record = Path.Combine(Folder, Name & ".txt")
        File.Delete(Record)
        File.WriteAllText(Path.Combine(Folder, Name), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & Record & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(Folder, Name)).WaitForExit()
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Folder) Then Environment.SetEnvironmentVariable("PATH", Folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Record
    End Function
End Module

Public Module Waiting
    ''' <summary>
    ''' Lets the UI thread handle its messages until the condition holds or the seconds pass.
    ''' </summary>
    Public Function Until(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim Limit = Date.Now.AddSeconds(Seconds)
        Do Until Condition() OrElse Date.Now > Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Condition()
    End Function
End Module
