''' <summary>
''' Checks the state the shared main window starts in. The Welcome dialog was answered while
''' starting, and the tabs, saved settings, province list and sort choice are loaded from the files
''' that ProgramWindow.Start copies in.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowStartsWithSettingsAndData()
        Dim window As MainView = ProgramWindow.Main
        ' StartupDialogs is filled only while Start waits for the window, so this holds whichever
        ' test runs first.
        Assert.Contains("FormWelcome", ProgramWindow.StartupDialogs)
        ProgramWindow.Run(Sub()
                              Assert.True(window.Visible)
                              Assert.Equal(4, window.TabControl1.TabPages.Count)
                              Assert.Equal("Ontario", window.mySettings("State or province"))
                              Assert.Contains("Ontario: Canada", window.ComboBox_ProfileProvince.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                              Assert.Equal(13 + 51, window.ComboBox_ProfileProvince.Items.Count)
                              Assert.Equal("Name", window.ComboBox_SortAgencies.Text)
                          End Sub)
    End Sub

End Class
