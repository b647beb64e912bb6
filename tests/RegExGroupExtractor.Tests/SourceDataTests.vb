''' <summary>
''' Covers getting text into the source box and tidying it: loading a chosen file, taking clipboard
''' text or a clipboard file list, the Cut, Copy, Paste and Clear menu, and the trim,
''' delete-empty-lines and change-case buttons.
''' </summary>
Public Class SourceDataTests

    <Fact>
    Public Sub FromFileLoadsTheChosenFile()
        Ui.Run(Sub()
                   Dim path = TempFile(".txt")
                   IO.File.WriteAllText(path, "one" & vbNewLine & "two")
                   Dim main = OpenMain()
                   Answering(Sub() main.cmdFromFile.PerformClick(), ChooseFile(path))
                   ' The file's two lines arrive as two lines, with no empty line after them.
                   Assert.Equal({"one", "two"}, main.inpSourceData.Lines)
               End Sub)
    End Sub

    <Fact>
    Public Sub FromClipboardTakesTextOrFileNamesAndAsksBeforeOverwriting()
        Ui.Run(Sub()
                   Dim main = OpenMain()
                   Clipboard.SetText("first line")
                   ' Text goes in without any prompt while the box is still empty.
                   Assert.Empty(Answering(Sub() main.cmdFromClipBoard.PerformClick()))
                   Assert.Equal("first line", main.inpSourceData.Text)

                   Dim files As New Specialized.StringCollection From {"/data/in/one.txt", "/data/two.log"}
                   Clipboard.SetFileDropList(files)
                   ' With data present, the overwrite question comes first. After Yes, answering
                   ' No to the full-path question keeps only the file names, one per line, each
                   ' followed by a line break, hence the trailing empty line.
                   Dim seen = Answering(Sub() main.cmdFromClipBoard.PerformClick(), Reply(DialogResult.Yes), Reply(DialogResult.No))
                   Assert.StartsWith("Overwrite Data|There is already some data loaded.", seen(0))
                   Assert.StartsWith("Full Path|The clipboard contains a list of filenames.", seen(1))
                   Assert.Equal({"one.txt", "two.log", ""}, main.inpSourceData.Lines)

                   ' Answering Yes to the full-path question keeps the whole paths.
                   Answering(Sub() main.cmdFromClipBoard.PerformClick(), Reply(DialogResult.Yes), Reply(DialogResult.Yes))
                   Assert.Equal({"/data/in/one.txt", "/data/two.log", ""}, main.inpSourceData.Lines)

                   ' Cancel, the default button of the question, keeps the data.
                   Answering(Sub() main.cmdFromClipBoard.PerformClick(), Reply(DialogResult.Cancel))
                   Assert.Equal("/data/in/one.txt", main.inpSourceData.Lines(0))

                   Clipboard.Clear()
                   ' An empty clipboard gives a message instead of changing the box.
                   seen = Answering(Sub() main.cmdFromClipBoard.PerformClick(), Reply(DialogResult.OK))
                   Assert.Equal({"No text available|The clipboard currently doesn't contain any usable text"}, seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub SourceContextMenuCutsCopiesPastesAndClears()
        Ui.Run(Sub()
                   Dim main = OpenMain("one two")
                   Dim menu = main.inpSourceData.ContextMenu.MenuItems
                   Assert.Equal({"Cut", "Copy", "Paste", "Clear"}, menu.Cast(Of MenuItem).Select(Function(item) item.Text))

                   ' Characters 4 to 6 are two, so cutting them leaves one with its space.
                   main.inpSourceData.Select(4, 3)
                   menu(0).PerformClick()
                   Assert.Equal("one ", main.inpSourceData.Text)
                   Assert.Equal("two", Clipboard.GetText())

                   main.inpSourceData.Select(0, 3)
                   menu(1).PerformClick()
                   Assert.Equal("one", Clipboard.GetText())
                   ' Pasting at caret 4 inserts the copied one there.
                   main.inpSourceData.Select(4, 0)
                   menu(2).PerformClick()
                   Assert.Equal("one one", main.inpSourceData.Text)

                   menu(3).PerformClick()
                   Assert.Equal(String.Empty, main.inpSourceData.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreProcessingTrimsChangesCaseAndDeletesEmptyLines()
        Ui.Run(Sub()
                   Dim main = OpenMain("  Ab c  " & vbLf & vbLf & "   " & vbLf & " De")
                   main.cmdTrimInputs.PerformClick()
                   ' Each line is trimmed, so the whitespace-only line becomes empty. Every line
                   ' also gets a break after it, which leaves an empty last line even though the
                   ' source ended in De.
                   Assert.Equal({"Ab c", "", "", "De", ""}, main.inpSourceData.Lines)

                   main.cmdDelEmptyLines.PerformClick()
                   ' Deleting empty lines removes the two inner ones; the last one, after the
                   ' final break, stays.
                   Assert.Equal({"Ab c", "De", ""}, main.inpSourceData.Lines)

                   ' The change-case button is clicked before its menu items; upper then lower
                   ' case are applied, checked on the first line.
                   main.cmdChangeCase.PerformClick()
                   main.AllUpperCaseToolStripMenuItem.PerformClick()
                   Assert.Equal("AB C", main.inpSourceData.Lines(0))
                   main.AllLowerCaseToolStripMenuItem.PerformClick()
                   Assert.Equal("ab c", main.inpSourceData.Lines(0))
               End Sub)
    End Sub

End Class
