''' <summary>
''' Drives the main window through its keys and through the program's own start. Starting through
''' Main shows the Reg-Ex Group Extractor window with its two tabs, and File Exit closes it. F2 and
''' F3 pick the tabs, F5 processes, and F1 shows the about box.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartOpensTheMainWindowAndFileExitEndsTheProgram()
        Ui.Run(Sub()
                   Dim tabs As String() = Nothing
                   Dim seen = Answering(Sub() My.MyApplication.Main(New String() {}),
                                        WithDialog(Of frmMain)(Sub(main)
                                                                   tabs = main.Tabs.TabPages.Cast(Of TabPage).Select(Function(page) page.Text).ToArray()
                                                                   main.mnuExitApplication.PerformClick()
                                                               End Sub))
                   Assert.Equal({"Reg-Ex Group Extractor|"}, seen)
                   Assert.Equal({"Source Data (F2)", "Regex Group Extraction (F3)"}, tabs)
               End Sub)
    End Sub

    <Fact>
    Public Sub FunctionKeysSwitchTabsProcessAndShowAbout()
        Ui.Run(Sub()
                   Dim main = OpenMain("a=1", "(?<key>\w)=(?<value>\d)")
                   PressKey(main, Keys.F2)
                   Assert.Equal(0, main.Tabs.SelectedIndex)
                   PressKey(main, Keys.F3)
                   Assert.Equal(1, main.Tabs.SelectedIndex)
                   PressKey(main, Keys.F2)

                   ' F5 is pressed on the source tab, so the later check shows that processing
                   ' itself moves to the results tab; the one line a=1 gives one valid result.
                   Dim seen = Answering(Sub() PressKey(main, Keys.F5), Reply(DialogResult.OK))
                   Assert.Equal({"Process completed|The extracting process was completed: 1 valid results found."}, seen)
                   Assert.Equal(1, main.Tabs.SelectedIndex)

                   seen = Answering(Sub() PressKey(main, Keys.F1), Reply(DialogResult.OK))
                   Assert.StartsWith("About Reg-Ex Group Extractor|Reg-Ex Group Extractor 1.2", seen.Single())
               End Sub)
    End Sub

End Class
