''' <summary>
''' Covers the processing run, which makes one result row per source line and one column per named
''' group. It also holds helpers the other test classes share: Rows joins each row's cells with |,
''' Columns reads the headers, and Process clicks the process button and returns the messages
''' answered with OK.
''' </summary>
Public Class ProcessTests

    Friend Shared Function Rows(main As frmMain) As String()
        Return main.lstResults.Items.Cast(Of ListViewItem).Select(Function(item) String.Join("|", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))).ToArray()
    End Function

    Friend Shared Function Columns(main As frmMain) As String()
        Return main.lstResults.Columns.Cast(Of ColumnHeader).Select(Function(column) column.Text).ToArray()
    End Function

    Friend Shared Function Process(main As frmMain) As List(Of String)
        Return Answering(Sub() main.cmdProcessAllData.PerformClick(), Reply(DialogResult.OK))
    End Function

    <Fact>
    Public Sub ProcessMakesAColumnPerGroupAndARowPerLine()
        Ui.Run(Sub()
                   Dim main = OpenMain("2024-01 a" & vbLf & "none" & vbLf & "2023-11 b", "(?<year>\d{4})-(?<month>\d\d)")
                   Dim seen = Process(main)
                   Assert.Equal({"Process completed|The extracting process was completed: 2 valid results found."}, seen)
                   Assert.Equal({"year", "month"}, Columns(main))
                   ' The unmatched line keeps its place as an empty red row, so rows line up with
                   ' source lines, and only the two matches count as valid results.
                   Assert.Equal({"2024|01", "", "2023|11"}, Rows(main))
                   Assert.Equal(Color.Red, main.lstResults.Items(1).BackColor)
                   Assert.True(main.grpOutputs.Enabled)
                   Assert.True(main.mnuFind.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ProcessOptionsShapeTheRowsAndCells()
        Ui.Run(Sub()
                   ' Without options only b-2 matches: the pattern is anchored and lowercase, so
                   ' the capital A stops the first line, and the unnamed (\d) group gets no
                   ' column.
                   Dim main = OpenMain(" A-1 " & vbLf & "   " & vbLf & "b-2" & vbLf & "c", "^(?<name>[a-z ]+)-(\d)")
                   Process(main)
                   Assert.Equal({"name"}, Columns(main))
                   Assert.Equal({"", "", "b", ""}, Rows(main))

                   ' Trimming and ignoring case let A-1 match, and the blank input line is
                   ' dropped. The unnamed group's column 1 comes before name, since .NET numbers
                   ' unnamed groups first. The unmatched c still leaves an empty row.
                   main.chkTrim.Checked = True
                   main.chkIgnoreCase.Checked = True
                   main.chkExcludeEmptyInputLines.Checked = True
                   main.chkIncludeUnnamedGroups.Checked = True
                   Process(main)
                   Assert.Equal({"1", "name"}, Columns(main))
                   Assert.Equal({"1|A", "2|b", ""}, Rows(main))

                   ' Excluding empty result lines drops the row for c. With line trimming off, the
                   ' unanchored pattern keeps the space in " A" until trimming data fields removes
                   ' it.
                   main.chkExcludeEmptyLines.Checked = True
                   main.chkTrim.Checked = False
                   main.inpRegEx.Text = "(?<name>[a-z ]+)-"
                   Process(main)
                   Assert.Equal({" A", "b"}, Rows(main))
                   main.chkTrimDataFields.Checked = True
                   Process(main)
                   Assert.Equal({"A", "b"}, Rows(main))
               End Sub)
    End Sub

    <Fact>
    Public Sub ProcessRefusesWhatItCannotRun()
        Ui.Run(Sub()
                   Dim main = OpenMain(" " & vbLf, "(?<a>x)")
                   Assert.Equal({"No source data|There is no source data to process!"}, Process(main))

                   main.inpSourceData.Text = "x"
                   ' A pattern with only an unnamed group counts as having no variables.
                   main.inpRegEx.Text = "(x)(?=y)"
                   Assert.StartsWith("No variables defined|You didn't specify any RegEx group variables.", Process(main).Single())

                   ' Duplicate names are compared ignoring case, so a and A clash.
                   main.inpRegEx.Text = "(?<a>x)(?<b>y)(?<A>z)"
                   Assert.Equal({"Incorrect Reg-Ex|There are duplicate variables detected. Each variable should be unique. Incorrect variables: a,A"}, Process(main))

                   main.inpRegEx.Text = "(?<a>x)(?<abcdefghijklmnopqrstu>y)(?<b1>z)"
                   Assert.EndsWith("Incorrect variables: abcdefghijklmnopqrstu", Process(main).Single())

                   main.inpRegEx.Text = "(?<a>x)(?<b>[y)"
                   Assert.StartsWith("Incorrect Reg-Ex|There is an error in your Reg-Ex expression.", Process(main).Single())
               End Sub)
    End Sub

End Class
