''' <summary>
''' Tests the results list after a processing run: exporting it as CSV to a file or to the
''' clipboard, feeding rows to the string builder, jumping from a row to its source line, and
''' finding text. Processed builds the shared three-row list, and RightClickList sets the menu
''' state. Where rows are selected, the asserted prompts show whether the whole list or only the
''' selection is used.
''' </summary>
Public Class ListOutputTests

    ''' <summary>
    ''' The expected CSV uses the current culture's list separator, so it changes with the machine's
    ''' culture; the semicolons in the source data only serve the pattern.
    ''' </summary>
    Private Shared ReadOnly separator As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
    ''' <summary>
    ''' The three rows as CSV: the quotes in say "hi" are doubled inside a quoted field, and the
    ''' unmatched middle row becomes an empty line. plain is written bare, while 3.5 and " b" are
    ''' quoted.
    ''' </summary>
    Private Shared ReadOnly csvLines As String() = {"""say """"hi""""""" & separator & """3.5""", "", "plain" & separator & """ b"""}

    ''' <summary>
    ''' [^;]* stops the text group at the first semicolon and the value group takes the rest.
    ''' nothing has no semicolon, so it leaves an empty middle row, and plain; b keeps the space in
    ''' " b".
    ''' </summary>
    Private Shared Function Processed() As frmMain
        Dim main = OpenMain("say ""hi"";3.5" & vbLf & "nothing" & vbLf & "plain; b", "(?<text>[^;]*);(?<value>.*)")
        ProcessTests.Process(main)
        Return main
    End Function

    ''' <summary>
    ''' Raises the list's own mouse-down with the right button, after which the tests read the menu
    ''' items' Enabled state, then closes mnuOutputOptions so no menu stays open.
    ''' </summary>
    Private Shared Sub RightClickList(main As frmMain)
        Raise(main.lstResults, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        main.mnuOutputOptions.Close()
    End Sub

    <Fact>
    Public Sub ExportListAsCsvWritesTheWholeListOrTheSelectedRows()
        Ui.Run(Sub()
                   Dim main = Processed()
                   Dim path = TempFile(".csv")
                   Dim seen = Answering(Sub() main.cmdExport.PerformClick(), ChooseFile(path), Reply(DialogResult.OK))
                   Assert.Equal({"Select a filename|", "list saved|The list was saved successfully."}, seen)
                   Assert.Equal(csvLines, IO.File.ReadAllLines(path))

                   main.lstResults.Items(2).Selected = True
                   path = TempFile(".csv")
                   ' With only the third row selected, a question follows the file prompt, and
                   ' answering Yes writes just that row.
                   seen = Answering(Sub() main.cmdExport.PerformClick(), ChooseFile(path), Reply(DialogResult.Yes), Reply(DialogResult.OK))
                   Assert.StartsWith("Expand selection?|You selected only certain items in the list.", seen(1))
                   Assert.Equal({csvLines(2)}, IO.File.ReadAllLines(path))
               End Sub)
    End Sub

    <Fact>
    Public Sub ToClipboardCopiesTheCsvOfTheListOrTheSelectedRows()
        Ui.Run(Sub()
                   Dim main = Processed()
                   Dim seen = Answering(Sub() main.mnuCopyListClipboard.PerformClick(), Reply(DialogResult.OK))
                   Assert.Equal({"Data copied|The data was copied to your clipboard."}, seen)
                   ' Each row, the last one too, ends with a line break, hence the extra NewLine
                   ' after the join.
                   Dim wholeList = String.Join(Environment.NewLine, csvLines) & Environment.NewLine
                   Assert.Equal(wholeList, Clipboard.GetText())

                   main.lstResults.Items(2).Selected = True
                   ' With a selection, No to the question copies the whole list and Yes copies
                   ' only the selected row.
                   Answering(Sub() main.mnuCopyListClipboard.PerformClick(), Reply(DialogResult.No), Reply(DialogResult.OK))
                   Assert.Equal(wholeList, Clipboard.GetText())
                   Answering(Sub() main.mnuCopyListClipboard.PerformClick(), Reply(DialogResult.Yes), Reply(DialogResult.OK))
                   Assert.Equal(csvLines(2) & Environment.NewLine, Clipboard.GetText())

                   ' An empty first field keeps its separator, and a lone carriage return, which
                   ' stays inside its line, is quoted with the field.
                   main.inpSourceData.Text = ";a" & vbCr & "b"
                   ProcessTests.Process(main)
                   Answering(Sub() main.mnuCopyListClipboard.PerformClick(), Reply(DialogResult.OK))
                   Assert.Equal(separator & """a" & vbCr & "b""" & Environment.NewLine, Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub StringBuilderBuildsALinePerRowAndKeepsItsSettingsOnlyOnOk()
        Ui.Run(Sub()
                   Dim main = Processed()
                   ' In the dialog the template starts as <value>=, the first field name from the
                   ' menu goes in at the caret, the rows are copied, and OK keeps the settings.
                   Dim seen = Answering(Sub() main.cmdStringBuilder.PerformClick(),
                                        WithDialog(Of frmStringBuilder)(Sub(builder)
                                                                            builder.inpTemplateString.Text = "<value>="
                                                                            ' Select(8, 0) puts the caret after all eight
                                                                            ' characters of <value>=, so the inserted field,
                                                                            ' <text> as the next dialog shows, lands at the end.
                                                                            builder.inpTemplateString.Select(8, 0)
                                                                            builder.cmdFields.PerformClick()
                                                                            builder.mnuVarNames.Items(0).PerformClick()
                                                                            builder.mnuVarNames.Close()
                                                                            builder.cmdCopy.PerformClick()
                                                                            builder.cmdOk.PerformClick()
                                                                        End Sub),
                                        Reply(DialogResult.OK))
                   Assert.Equal("Text copied|The text has been copied to the clipboard", seen(1))
                   ' There is one line per row in list order; for the unmatched middle row the
                   ' line is <value>= as asserted.
                   Assert.Equal("3.5=say ""hi""" & Environment.NewLine & "<value>=" & Environment.NewLine & " b=plain" & Environment.NewLine, Clipboard.GetText())

                   Dim path = TempFile(".txt")
                   Dim shownTemplate As String = Nothing
                   Answering(Sub() main.cmdStringBuilder.PerformClick(),
                             WithDialog(Of frmStringBuilder)(Sub(builder)
                                                                 ' This is read before anything changes: the template
                                                                 ' from the first dialog survived because that dialog
                                                                 ' closed with OK.
                                                                 shownTemplate = builder.inpTemplateString.Text
                                                                 builder.chkExcludeMissing.Checked = True
                                                                 builder.chkNoNewLines.Checked = True
                                                                 builder.cmdSave.PerformClick()
                                                                 builder.cmdCancel.PerformClick()
                                                             End Sub),
                             ChooseFile(path), Reply(DialogResult.OK))
                   Assert.Equal("<value>=<text>", shownTemplate)
                   ' Excluding missing rows drops the middle row, and no-new-lines joins the rest
                   ' directly; the space before b is the leading space of the value field.
                   Assert.Equal("3.5=say ""hi"" b=plain", IO.File.ReadAllText(path))

                   Dim shownOptions As Boolean() = Nothing
                   Answering(Sub() main.cmdStringBuilder.PerformClick(),
                             WithDialog(Of frmStringBuilder)(Sub(builder)
                                                                 shownOptions = {builder.chkExcludeMissing.Checked, builder.chkNoNewLines.Checked}
                                                                 builder.cmdCancel.PerformClick()
                                                             End Sub))
                   ' Both boxes were ticked in the second dialog, but it closed with Cancel, so
                   ' they show unticked again.
                   Assert.Equal({False, False}, shownOptions)
               End Sub)
    End Sub

    <Fact>
    Public Sub StringBuilderFromTheListMenuTakesOnlyTheSelectedRows()
        Ui.Run(Sub()
                   Dim main = Processed()
                   main.lstResults.Items(2).Selected = True
                   ' Right-clicking with a selected row enables the list menu's string builder
                   ' entry.
                   RightClickList(main)
                   Assert.True(main.mnuLaunchStringBuilder.Enabled)
                   Answering(Sub() main.mnuLaunchStringBuilder.PerformClick(),
                             WithDialog(Of frmStringBuilder)(Sub(builder)
                                                                 builder.inpTemplateString.Text = "[<text>]"
                                                                 builder.cmdCopy.PerformClick()
                                                                 builder.cmdOk.PerformClick()
                                                             End Sub),
                             Reply(DialogResult.OK))
                   ' Only the selected third row reaches the template, so the copy holds a single
                   ' line.
                   Assert.Equal("[plain]" & Environment.NewLine, Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowCorrespondingSourceLineSelectsTheRowsLine()
        Ui.Run(Sub()
                   Dim main = Processed()
                   main.lstResults.Items(0).Selected = True
                   main.lstResults.Items(2).Selected = True
                   RightClickList(main)
                   ' With two rows selected the entry is disabled; after one is deselected it is
                   ' enabled again.
                   Assert.False(main.mnuShowCorrespondingSourceLine.Enabled)

                   main.lstResults.Items(0).Selected = False
                   RightClickList(main)
                   Assert.True(main.mnuShowCorrespondingSourceLine.Enabled)
                   main.mnuShowCorrespondingSourceLine.PerformClick()
                   Assert.Equal(0, main.Tabs.SelectedIndex)
                   ' The jump switches to the source tab and selects the whole source line of the
                   ' third row.
                   Assert.Equal("plain; b", main.inpSourceData.SelectedText)

                   ' The test goes back to the results tab so that the double-click's switch to
                   ' tab 0 can be seen; the unmatched second row still maps to its line, nothing.
                   main.Tabs.SelectedIndex = 1
                   main.lstResults.SelectedItems.Clear()
                   main.lstResults.Items(1).Selected = True
                   Raise(main.lstResults, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                   Assert.Equal(0, main.Tabs.SelectedIndex)
                   Assert.Equal("nothing", main.inpSourceData.SelectedText)
               End Sub)
    End Sub

    <Fact>
    Public Sub FindSelectsMatchesAndFindNextGoesOnFromThere()
        Ui.Run(Sub()
                   Dim main = OpenMain("ab1" & vbLf & "cd2" & vbLf & "ab3" & vbLf & "AB4", "(?<word>\w\w)(?<digit>\d)")
                   ProcessTests.Process(main)
                   Dim selected = Function() main.lstResults.SelectedIndices.Cast(Of Integer).ToArray()

                   ' Ctrl+F asks for text, then, with several matches, asks whether to select them
                   ' all; No selects only the first match and enables Find Next. AB also finds the
                   ' lowercase ab rows.
                   Dim seen = Answering(Sub() PressKey(main, Keys.Control Or Keys.F), Typing("AB"), Reply(DialogResult.No))
                   Assert.Equal("Select all matches?|There are more matching results. Do you want to select them all?", seen(1))
                   Assert.Equal({0}, selected())
                   Assert.True(main.mnuFindNext.Enabled)

                   PressKey(main, Keys.F3)
                   Assert.Equal({2}, selected())
                   PressKey(main, Keys.F3)
                   Assert.Equal({3}, selected())
                   ' Past the last match a message appears; answering Yes starts over and selects
                   ' the first match again.
                   seen = Answering(Sub() PressKey(main, Keys.F3), Reply(DialogResult.Yes))
                   Assert.StartsWith("Text not found|No more instances of this text were found.", seen.Single())
                   Assert.Equal({0}, selected())

                   ' Answering Yes to select all selects every row containing b and disables Find
                   ' Next.
                   Answering(Sub() PressKey(main, Keys.Control Or Keys.F), Typing("b"), Reply(DialogResult.Yes))
                   Assert.Equal({0, 2, 3}, selected())
                   Assert.False(main.mnuFindNext.Enabled)

                   seen = Answering(Sub() PressKey(main, Keys.Control Or Keys.F), Typing("zz"), Reply(DialogResult.OK))
                   Assert.Equal("Text not found|This text was not found in the list", seen(1))
               End Sub)
    End Sub

End Class
