' Drives frmMain's startup list through real registry values in HKCU, HKLM and HKU. It plants
' enabled and disabled Run entries, ticks and unticks their boxes, deletes one, and checks where
' each value ends up. Disabled values are expected under HKCU's Startup Defender key, in a subkey
' named after the hive and path they came from. Tick fakes a click through the list's protected
' handlers, Entry finds a row by its text, and Value reads a value back.
Imports System.Reflection

Public Class StartupManagerTests
    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' Where a disabled current-user Run value must land: its own hive and path, under HKCU's
    ''' Startup Defender key.
    ''' </summary>
    Private Const DisabledKey As String = "Software\Startup Defender\HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' Single throws unless exactly one row has the name, so every lookup also asserts the row is
    ''' listed once.
    ''' </summary>
    Private Shared Function Entry(ByVal Main As frmMain, Optional ByVal Name As String = "CleanseTestRun") As ListViewItem
        Return Main.startList.Items.Cast(Of ListViewItem).Single(Function(R) R.Text = Name)
    End Function

    ''' <summary>
    ''' A click on an entry's box: the mouse button comes up, and the list asks whether the box may
    ''' change.
    ''' </summary>
    Private Shared Sub Tick(ByVal Main As frmMain, ByVal Checked As Boolean, Optional ByVal Name As String = "CleanseTestRun")
        ' OnMouseUp and OnItemCheck are protected, so they are reached by reflection; the mouse-up
        ' comes first, as in a real click.
        Dim Flags = BindingFlags.NonPublic Or BindingFlags.Instance
        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(Main.startList, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        ' ItemCheckEventArgs takes the row index, the new state and the current state; Checked =
        ' False passes Unchecked as new and Checked as current, and True the reverse.
        GetType(ListView).GetMethod("OnItemCheck", Flags).Invoke(Main.startList, {New ItemCheckEventArgs(Entry(Main, Name).Index, If(Checked, CheckState.Checked, CheckState.Unchecked), If(Checked, CheckState.Unchecked, CheckState.Checked))})
    End Sub

    ''' <summary>
    ''' Gives Nothing both when the key is missing and when the value is, so Assert.Null covers
    ''' either; the hive defaults to HKCU.
    ''' </summary>
    Private Shared Function Value(ByVal Key As String, Optional ByVal Hive As RegistryKey = Nothing, Optional ByVal Name As String = "CleanseTestRun") As Object
        Using Opened = If(Hive, Registry.CurrentUser).OpenSubKey(Key)
            Return If(Opened Is Nothing, Nothing, Opened.GetValue(Name))
        End Using
    End Function

    <Fact>
    Public Sub RunEntryIsListedDisabledEnabledAndDeleted()
        Registry.CurrentUser.CreateSubKey(RunKey).SetValue("CleanseTestRun", "/bin/true --cleanse-test")
        Registry.LocalMachine.CreateSubKey(RunKey).SetValue("CleanseTestMachineRun", "/bin/true --machine")
        Dim MachineDisabledKey = "Software\Startup Defender\HKEY_LOCAL_MACHINE\" & RunKey
        ' A value already disabled from HKEY_USERS\.DEFAULT, planted straight into its disabled
        ' place.
        Dim UsersDisabledKey = "Software\Startup Defender\HKEY_USER\.DEFAULT\" & RunKey
        Registry.CurrentUser.CreateSubKey(UsersDisabledKey).SetValue("CleanseTestUsersRun", "/bin/true --users")
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.TabItem2.PerformClick()
                       Assert.True(Main.Panel1.Visible)
                       Assert.True(Entry(Main).Checked)
                       Assert.Equal("/bin/true --cleanse-test", Entry(Main).SubItems(1).Text)
                       Assert.Same(Main.startList.Groups(0), Entry(Main).Group)

                       Tick(Main, False)
                       ' The box change is waited for; afterwards the value has left Run and sits
                       ' under DisabledKey with the same data.
                       Assert.True(Waiting.Until(Function() Not Entry(Main).Checked))
                       Assert.Null(Value(RunKey))
                       Assert.Equal("/bin/true --cleanse-test", Value(DisabledKey))

                       Tick(Main, True)
                       Assert.True(Waiting.Until(Function() Entry(Main).Checked))
                       Assert.Equal("/bin/true --cleanse-test", Value(RunKey))
                       Assert.Null(Value(DisabledKey))

                       ' A machine-wide entry stays in the machine group while disabled, and comes back to HKLM.
                       Tick(Main, False, "CleanseTestMachineRun")
                       Assert.True(Waiting.Until(Function() Not Entry(Main, "CleanseTestMachineRun").Checked))
                       Assert.Same(Main.startList.Groups(1), Entry(Main, "CleanseTestMachineRun").Group)
                       ' The fourth column holds the hive the entry came from.
                       Assert.Equal("HKEY_LOCAL_MACHINE\", Entry(Main, "CleanseTestMachineRun").SubItems(3).Text)
                       Tick(Main, True, "CleanseTestMachineRun")
                       Assert.True(Waiting.Until(Function() Entry(Main, "CleanseTestMachineRun").Checked))
                       Assert.Equal("/bin/true --machine", Value(RunKey, Registry.LocalMachine, "CleanseTestMachineRun"))
                       Assert.Null(Value(MachineDisabledKey, Name:="CleanseTestMachineRun"))

                       ' An entry disabled from another user's key comes back to that key.
                       Tick(Main, True, "CleanseTestUsersRun")
                       ' The value is back in HKU at once; only the row's removal from the list is
                       ' waited for.
                       Assert.Equal("/bin/true --users", Value(".DEFAULT\" & RunKey, Registry.Users, "CleanseTestUsersRun"))
                       Assert.True(Waiting.Until(Function() Not Main.startList.Items.Cast(Of ListViewItem).Any(Function(R) R.Text = "CleanseTestUsersRun")))

                       ' The last row is deleted; Delete and Search then find no row selected.
                       Assert.Equal(Main.startList.Items.Count - 1, Entry(Main).Index)
                       Entry(Main).Selected = True
                       Ui.Answer("Yes")
                       ' With "Yes" given, ActionButtonElement19 removes the selected entry's
                       ' value from Run and its row from the list.
                       Main.ActionButtonElement19.PerformClick()
                       Assert.Null(Value(RunKey))
                       Assert.DoesNotContain("CleanseTestRun", Main.startList.Items.Cast(Of ListViewItem).Select(Function(R) R.Text))
                       Ui.Answer("OK")
                       Main.ActionButtonElement19.PerformClick()
                       Assert.StartsWith("An entry has not been selected.", Ui.Said.Last())
                       Main.ActionButtonElement5.PerformClick()
                   End Sub)
        Finally
            ' CreateSubKey opens or makes the key, and DeleteValue with False ignores a missing
            ' value, so cleanup works whatever state the test stopped in.
            Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue("CleanseTestRun", False)
            Registry.CurrentUser.CreateSubKey(DisabledKey).DeleteValue("CleanseTestRun", False)
            Registry.LocalMachine.CreateSubKey(RunKey).DeleteValue("CleanseTestMachineRun", False)
            Registry.CurrentUser.CreateSubKey(MachineDisabledKey).DeleteValue("CleanseTestMachineRun", False)
            Registry.CurrentUser.CreateSubKey(UsersDisabledKey).DeleteValue("CleanseTestUsersRun", False)
            Registry.Users.CreateSubKey(".DEFAULT\" & RunKey).DeleteValue("CleanseTestUsersRun", False)
        End Try
    End Sub
End Class
