''' <summary>
''' Choosing a language from the menu must recaption the window at once and store the file name
''' under SOFTWARE\Cleanse\Language, so a newly made main window still shows German. Finally writes
''' English.lan back so that later tests start with English captions.
''' </summary>
Public Class LanguageTests
    <Fact>
    Public Sub ChoosingALanguageRecaptionsTheWindowAndIsKept()
        Try
            Ui.Run(Sub()
                       Dim Main = Ui.MainWindow()
                       Main.RadMenuItem9.PerformClick()
                       Assert.Equal("Programmname", Main.ColumnHeader1.Text)
                       Assert.Equal("Alle Programme", Main.TabPage1.Text)
                       Assert.Equal("German.lan", Registry.CurrentUser.OpenSubKey("SOFTWARE\Cleanse").GetValue("Language"))
                       Main = Ui.MainWindow()
                       Assert.Equal("Programmname", Main.ColumnHeader1.Text)
                       Main.RadMenuItem8.PerformClick()
                       Assert.Equal("Program Name", Main.ColumnHeader1.Text)
                   End Sub)
        Finally
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Cleanse").SetValue("Language", "English.lan")
        End Try
    End Sub
End Class
