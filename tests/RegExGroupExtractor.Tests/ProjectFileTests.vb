''' <summary>
''' Round-trips a project through a .regex file: Ctrl+S saves and Ctrl+L loads. The file uses
''' [section] headers and key=value lines. The pattern, the six option boxes and the string
''' builder's settings come back, and a second save replaces its own keys while keeping other
''' sections. Keys that are missing or unreadable load as defaults.
''' </summary>
Public Class ProjectFileTests

    ''' <summary>
    ''' The order here is the order of the Boolean arrays that Options returns and the tests
    ''' compare.
    ''' </summary>
    Private Shared Function OptionBoxes(main As frmMain) As CheckBox()
        Return {main.chkTrim, main.chkExcludeEmptyInputLines, main.chkTrimDataFields, main.chkExcludeEmptyLines, main.chkIgnoreCase, main.chkIncludeUnnamedGroups}
    End Function

    Private Shared Function Options(main As frmMain) As Boolean()
        Return OptionBoxes(main).Select(Function(box) box.Checked).ToArray()
    End Function

    ''' <summary>
    ''' Opens the string builder only to read its template and its two check boxes, then cancels so
    ''' that reading changes nothing.
    ''' </summary>
    Private Shared Function BuilderSettings(main As frmMain) As Object()
        Dim shown As Object() = Nothing
        Answering(Sub() main.cmdStringBuilder.PerformClick(),
                  WithDialog(Of frmStringBuilder)(Sub(builder)
                                                      shown = {builder.inpTemplateString.Text, builder.chkNoNewLines.Checked, builder.chkExcludeMissing.Checked}
                                                      builder.cmdCancel.PerformClick()
                                                  End Sub))
        Return shown
    End Function

    <Fact>
    Public Sub SaveProjectThenLoadProjectBringsTheSettingsBack()
        Ui.Run(Sub()
                   Dim path = TempFile(".regex")
                   Dim saved = OpenMain("k=v", "(?<key>\w+)=(?<value>\w+)")
                   ProcessTests.Process(saved)
                   Answering(Sub() saved.cmdStringBuilder.PerformClick(),
                             WithDialog(Of frmStringBuilder)(Sub(builder)
                                                                 builder.inpTemplateString.Text = "<key>: <value>"
                                                                 builder.chkNoNewLines.Checked = True
                                                                 builder.chkExcludeMissing.Checked = True
                                                                 builder.cmdOk.PerformClick()
                                                             End Sub))
                   saved.chkTrim.Checked = True
                   saved.chkTrimDataFields.Checked = True
                   saved.chkIgnoreCase.Checked = True
                   Dim seen = Answering(Sub() PressKey(saved, Keys.Control Or Keys.S), ChooseFile(path), Reply(DialogResult.OK))
                   Assert.Equal("File Written|The project has been written", seen(1))

                   ' The loading window starts with an empty pattern, so the pattern checked after
                   ' loading can only come from the file.
                   Dim loaded = OpenMain("a=b", String.Empty)
                   Answering(Sub() PressKey(loaded, Keys.Control Or Keys.L), ChooseFile(path))
                   Assert.Equal("(?<key>\w+)=(?<value>\w+)", loaded.inpRegEx.Text)
                   ' True falls on the trim, trim-data-fields and ignore-case boxes, the three
                   ' ticked before saving.
                   Assert.Equal({True, False, True, False, True, False}, Options(loaded))
                   ProcessTests.Process(loaded)
                   Assert.Equal({"<key>: <value>", True, True}, BuilderSettings(loaded))
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingAgainReplacesValuesAndKeepsTheRestOfTheFile()
        Ui.Run(Sub()
                   Dim path = TempFile(".regex")
                   IO.File.WriteAllLines(path, {"[Notes]", "author=me"})
                   Dim main = OpenMain("x", "(?<a>x)")
                   For Each pattern In {"(?<a>x)", "(?<b>y)"}
                       main.inpRegEx.Text = pattern
                       Answering(Sub() PressKey(main, Keys.Control Or Keys.S), ChooseFile(path), Reply(DialogResult.Yes), Reply(DialogResult.OK))
                   Next
                   Dim lines = IO.File.ReadAllLines(path)
                   ' [Notes] stays first and unchanged, with [General] after it. The second save
                   ' replaced RegEx in place, and TrimLines appears once rather than once per
                   ' save.
                   Assert.Equal({"[Notes]", "author=me", "[General]", "AppVersion=1.0", "RegEx=(?<b>y)"}, lines.Take(5))
                   Assert.Single(lines, Function(line) line.StartsWith("TrimLines="))
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadProjectFallsBackToTheDefaultsForMissingKeys()
        Ui.Run(Sub()
                   Dim path = TempFile(".regex")
                   ' Lowercase section and key names are still found. yes is neither True nor
                   ' False, so TrimLines loads as its default, and every other key is missing.
                   IO.File.WriteAllLines(path, {"[general]", "regex=(?<a>x)", "[PreProcessing]", "TrimLines=yes"})
                   Dim main = OpenMain("x", "(?<b>y)")
                   ' Ticking every box first shows that the load clears them rather than leaving
                   ' them alone.
                   For Each box In OptionBoxes(main)
                       box.Checked = True
                   Next
                   Answering(Sub() PressKey(main, Keys.Control Or Keys.L), ChooseFile(path))
                   Assert.Equal("(?<a>x)", main.inpRegEx.Text)
                   Assert.Equal({False, False, False, False, False, False}, Options(main))
                   ProcessTests.Process(main)
                   ' The builder falls back to an empty template with both boxes clear.
                   Assert.Equal({"", False, False}, BuilderSettings(main))
               End Sub)
    End Sub

End Class
