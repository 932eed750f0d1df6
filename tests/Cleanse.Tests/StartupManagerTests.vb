Imports System.Reflection

Public Class StartupManagerTests
    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const DisabledKey As String = "Software\Startup Defender\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"

    Private Shared Function Entry(ByVal Main As frmMain) As ListViewItem
        Return Main.startList.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = "CleanseTestRun")
    End Function

    ''' <summary>
    ''' A click on an entry's box: the mouse button comes up, and the list asks whether the box may
    ''' change.
    ''' </summary>
    Private Shared Sub Tick(ByVal Main As frmMain, ByVal Checked As Boolean)
        Dim Flags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(Main.startList, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        GetType(ListView).GetMethod("OnItemCheck", Flags).Invoke(Main.startList, {New ItemCheckEventArgs(Entry(Main).Index, If(Checked, CheckState.Checked, CheckState.Unchecked), If(Checked, CheckState.Unchecked, CheckState.Checked))})
    End Sub

    Private Shared Function Value(ByVal Key As String) As Object
        Using Opened = Registry.CurrentUser.OpenSubKey(Key)
            Return If(Opened Is Nothing, Nothing, Opened.GetValue("CleanseTestRun"))
        End Using
    End Function

    <Fact>
    Public Sub RunEntryIsListedDisabledEnabledAndDeleted()
        Registry.CurrentUser.CreateSubKey(RunKey).SetValue("CleanseTestRun", "/bin/true --cleanse-test")
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem2.PerformClick()
                       Assert.True(Main.Panel1.Visible)
                       Assert.True(Entry(Main).Checked)
                       Assert.Equal("/bin/true --cleanse-test", Entry(Main).SubItems(1).Text)
                       Assert.Same(Main.startList.Groups(0), Entry(Main).Group)

                       Tick(Main, False)
                       Assert.True(Waiting.Until(Function() Not Entry(Main).Checked))
                       Assert.Null(Value(RunKey))
                       Assert.Equal("/bin/true --cleanse-test", Value(DisabledKey))

                       Tick(Main, True)
                       Assert.True(Waiting.Until(Function() Entry(Main).Checked))
                       Assert.Equal("/bin/true --cleanse-test", Value(RunKey))
                       Assert.Null(Value(DisabledKey))

                       Entry(Main).Selected = True
                       Ui.Answer("Yes")
                       Main.ActionButtonElement19.PerformClick()
                       Assert.Null(Value(RunKey))
                       Assert.DoesNotContain("CleanseTestRun", Main.startList.Items.Cast(Of ListViewItem).Select(Function(R) R.Text))
                   End Sub)
        Finally
            Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue("CleanseTestRun", False)
            Registry.CurrentUser.CreateSubKey(DisabledKey).DeleteValue("CleanseTestRun", False)
        End Try
    End Sub
End Class
