''' <summary>
''' Covers editing the pattern. The new-variable dialog turns a name and an expression into a named
''' group, placed at the caret or over the selection, and it refuses names and expressions it cannot
''' use. The match-complete-line box follows the ^ and $ anchors and also sets them.
''' </summary>
Public Class PatternTests

    ''' <summary>
    ''' This dialog handler covers the accepted path: it fills in the name and the expression and
    ''' confirms.
    ''' </summary>
    Private Shared Function NewVariable(name As String, expression As String) As Action(Of Form)
        Return WithDialog(Of frmNewVariable)(Sub(dialog)
                                                 dialog.inpVariable.Text = name
                                                 dialog.inpRegEx.Text = expression
                                                 dialog.cmdOk.PerformClick()
                                             End Sub)
    End Function

    <Fact>
    Public Sub InsertVariablePutsTheNamedGroupAtTheCursor()
        Ui.Run(Sub()
                   Dim main = OpenMain(pattern:="a-b")
                   ' The caret is after a with nothing selected, so the group is inserted between
                   ' a and -b.
                   main.inpRegEx.Select(1, 0)
                   Answering(Sub() main.cmdAddVariable.PerformClick(), NewVariable("year", "\d{4}"))
                   Assert.Equal("a(?<year>\d{4})-b", main.inpRegEx.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InsertVariableReplacesTheSelectionAndOffersPredefinedExpressions()
        Ui.Run(Sub()
                   Dim main = OpenMain(pattern:="a-b")
                   ' The dash is selected, so the group replaces it; predefined entry 1 supplies
                   ' [0-9]+ as the expression, and the inserted group is left selected.
                   main.inpRegEx.Select(1, 1)
                   Answering(Sub() main.cmdAddVariable.PerformClick(),
                             WithDialog(Of frmNewVariable)(Sub(dialog)
                                                               dialog.inpVariable.Text = "n"
                                                               dialog.cmbPredefinedValues.SelectedIndex = 1
                                                               dialog.cmdOk.PerformClick()
                                                           End Sub))
                   Assert.Equal("a(?<n>[0-9]+)b", main.inpRegEx.Text)
                   Assert.Equal("(?<n>[0-9]+)", main.inpRegEx.SelectedText)

                   ' With the caret at 0, the next group goes in front of everything, before the
                   ' a.
                   main.inpRegEx.Select(0, 0)
                   Answering(Sub() main.cmdAddVariable.PerformClick(), NewVariable("x", "."))
                   Assert.Equal("(?<x>.)a(?<n>[0-9]+)b", main.inpRegEx.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub InsertVariableRejectsBadNamesAndEmptyExpressions()
        Ui.Run(Sub()
                   Dim main = OpenMain(pattern:="a")
                   Dim errors As New List(Of String)
                   Dim seen = Answering(Sub() main.cmdAddVariable.PerformClick(),
                                        WithDialog(Of frmNewVariable)(Sub(dialog)
                                                                          ' Each name gets one try with a blank expression. A
                                                                          ' leading digit, an underscore and twenty-one
                                                                          ' letters each get an Invalid variable error, while
                                                                          ' twenty letters get none. The blank expression's
                                                                          ' error is the one left, and the dialog stays open.
                                                                          For Each name In {"1a", "a_b", "abcdefghijklmnopqrstu", "abcdefghijklmnopqrst"}
                                                                              dialog.inpVariable.Text = name
                                                                              dialog.inpRegEx.Text = " "
                                                                              dialog.cmdOk.PerformClick()
                                                                              errors.Add(dialog.EP.GetError(dialog.inpVariable))
                                                                          Next
                                                                          errors.Add(dialog.EP.GetError(dialog.inpRegEx))
                                                                          Assert.True(dialog.Visible)
                                                                          dialog.cmdCancel.PerformClick()
                                                                      End Sub))
                   Assert.Equal({"Insert new variable|"}, seen)
                   Assert.All(errors.Take(3), Sub(message) Assert.StartsWith("Invalid variable", message))
                   Assert.Equal({"", "You need to specify a regular Expression"}, errors.Skip(3))
                   ' Cancelling after the failed tries leaves the pattern unchanged.
                   Assert.Equal("a", main.inpRegEx.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub MatchCompleteLineFollowsAndSetsTheAnchors()
        Ui.Run(Sub()
                   Dim main = OpenMain(pattern:="^(?<a>x)")
                   Assert.False(main.chkMatchCompleteLine.Checked)
                   ' With ^ alone the box stays clear; adding $ ticks it.
                   main.inpRegEx.Text = "^(?<a>x)$"
                   Assert.True(main.chkMatchCompleteLine.Checked)

                   ' Unticking strips both anchors; ticking with only $ present adds just the ^,
                   ' without a second $.
                   main.chkMatchCompleteLine.Checked = False
                   Assert.Equal("(?<a>x)", main.inpRegEx.Text)
                   main.inpRegEx.Text = "(?<a>x)$"
                   main.chkMatchCompleteLine.Checked = True
                   Assert.Equal("^(?<a>x)$", main.inpRegEx.Text)
               End Sub)
    End Sub

End Class
