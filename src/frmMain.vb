' Applies a regular expression with named groups to each line of source text and shows the
' captured values as rows of a details list, with one column per group. Text reaches inpSourceData
' from the clipboard, a file or typing. cmdProcessAllData validates the pattern (group names,
' duplicates, whether it compiles), and doProcess then rebuilds lstResults, tagging each row with
' a SourceDataPointer that links back to its source line. The list feeds CSV export to a file or
' the clipboard, the string-builder dialog, code generation and find/find-next, all of which work
' on the current selection. Settings and the string-builder template are kept in an ini-style
' project file, and the tempIgnoreTextboxChanges flag stops the pattern textbox and the
' complete-line checkbox from rewriting each other in a loop.
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Text

Public Class frmMain

    ''' <summary>
    ''' Re-entrancy guard shared by inpRegEx_TextChanged, changeTextBox and
    ''' chkMatchCompleteLine_CheckedChanged. While it is True, a text change does not re-sync the
    ''' checkbox and a checkbox change does not rewrite the text, so the two handlers cannot trigger
    ''' each other endlessly.
    ''' </summary>
    Private tempIgnoreTextboxChanges As Boolean = False
    ''' <summary>
    ''' Set to True in frmMain_Shown once the form has been displayed.
    ''' </summary>
    Private formIsLoaded As Boolean = False

    ''' <summary>
    ''' String-builder dialog state (template, skip-invalid-lines and single-line options) kept
    ''' between dialog runs. cmdStringBuilder_Click passes it in and takes it back only on OK, and
    ''' saveFile/loadFile persist it in the StringBuilder section.
    ''' </summary>
    Private currentStringBuilderTemplate As String
    Private stringBuilderExcludeMissing As Boolean
    Private stringBuilderNoNewLines As Boolean
    ''' <summary>
    ''' Row index of the last find hit, or -1 when there is none. initializeGrid resets it whenever
    ''' the list is rebuilt, so it never points into an earlier result set.
    ''' </summary>
    Private lastFoundIndex As Integer = -1
    ''' <summary>
    ''' Last non-blank search text entered in mnuFind_Click, reused by mnuFindNext_Click.
    ''' </summary>
    Private gTextToFind As String


    ' ========================   Keyboard Navigation  =================
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F2 shows the first tab (source data) and F3 the second (results). F5 switches to results
        ' and runs the same path as the Process button, passing Nothing because that handler
        ' ignores its arguments.
        Select Case e.KeyCode
            Case Keys.F2
                Tabs.SelectedIndex = 0
            Case Keys.F3
                Tabs.SelectedIndex = 1
            Case Keys.F5
                Tabs.SelectedIndex = 1
                cmdProcessAllData_Click(Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Export and clipboard copy use this to decide whether to ask about exporting only the
    ''' selection. With no rows or every row selected it returns False, so the whole list is taken
    ''' without a question; 3 of 10 rows selected gives True.
    ''' </summary>
    Private Function isPartialSelection() As Boolean
        'return true if not all selected or none selected
        If lstResults.SelectedIndices.Count = 0 Then
            Return False
        Else
            Return Not (lstResults.SelectedIndices.Count = lstResults.Items.Count)
        End If
    End Function


    ' ========================   FORM EVENTS HANDLING  =================
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Startup order: empty grid, output options disabled until a run yields rows, context menu
        ' attached to the source box, find disabled because there is nothing to search yet, focus
        ' on the source box.
        initializeGrid()
        enableOutputOptions(False)
        AddContextMenu()
        mnuFind.Enabled = False
        mnuFindNext.Enabled = False
        inpSourceData.Select()
    End Sub

    Private Sub enableOutputOptions(state As Boolean)

        ' grpOutputs holds the export and further-processing controls; doProcess enables it only
        ' when at least one row was produced.
        grpOutputs.Enabled = state
    End Sub
    ''' <summary>
    ''' Rebuilds lstResults from scratch: one column per selected group name, then one row per kept
    ''' source line, filled with the group captures or left as an empty red row when the line does
    ''' not match. Assumes testRegularExpression() has already accepted inpRegEx.Text, since the
    ''' Regex constructors here are not guarded.
    ''' </summary>
    Private Sub doProcess()
        initializeGrid()
        ' Built without options and used only to read group names; per-line matching uses a
        ' separate instance that honours the ignore-case checkbox.
        Dim rex As New Regex(inpRegEx.Text)

        'first, create columns
        Dim strGroupName As String
        Dim myItem As ListViewItem

        ' GetGroupNames yields numbered groups first, then named ones. Named groups always become
        ' columns; numbered ones only when chkIncludeUnnamedGroups is ticked, and group "0" (the
        ' whole match) never does. Example: "(\d+)-(?<code>\w+)" has names 0, 1 and code, giving
        ' columns 1 and code with the box ticked, otherwise only code.
        For Each strGroupName In rex.GetGroupNames
            If Not IsNumeric(strGroupName) Or (IsNumeric(strGroupName) And strGroupName <> "0" And chkIncludeUnnamedGroups.Checked) Then
                lstResults.Columns.Add(strGroupName)

            End If

        Next

        myItem = New ListViewItem()


        Dim i As Integer
        Dim mLine As String
        ' i counts every source line, including those skipped below, so originalLineNumber (i + 1,
        ' 1-based) always points at the right entry of inpSourceData.Lines.
        For i = 0 To inpSourceData.Lines.Count() - 1
            mLine = inpSourceData.Lines(i)
            ' Trimming happens before matching, so anchors such as ^ and $ see the trimmed line,
            ' while the stored line number still refers to the untrimmed source line.
            If chkTrim.Checked Then
                mLine = mLine.Trim
            End If
            ' Empty lines pass unless chkExcludeEmptyInputLines is ticked; with chkTrim also
            ' ticked, whitespace-only lines count as empty.
            If mLine <> String.Empty Or (mLine = String.Empty And Not chkExcludeEmptyInputLines.Checked) Then
                Dim currentTryRegEx As Regex
                If chkIgnoreCase.Checked Then
                    currentTryRegEx = New Regex(inpRegEx.Text, RegexOptions.IgnoreCase)
                Else
                    currentTryRegEx = New Regex(inpRegEx.Text)
                End If

                ' Only the first match on each line is used; further matches on the same line
                ' produce no extra rows.
                Dim mMatch As Match = currentTryRegEx.Match(mLine)


                myItem = New ListViewItem

                If mMatch.Success Then

                    ' The tag links the row back to its source line for double-click and the
                    ' context menu, and isValidRegEx marks it as a real result for countResults.
                    myItem.Tag = New SourceDataPointer With {.originalLineNumber = i + 1, .isValidRegEx = True}
                    Dim j As Integer
                    ' Column text is the group-name lookup key, and column order follows group
                    ' order. Column 0 fills the item's own Text and every later column becomes a
                    ' SubItem; a group that took no part in the match yields an empty string.
                    For j = 0 To lstResults.Columns.Count - 1
                        Dim groupname As String = lstResults.Columns(j).Text
                        Dim mResult As String = mMatch.Groups(groupname).ToString
                        If chkTrimDataFields.Checked Then
                            mResult = mResult.Trim
                        End If
                        If j = 0 Then
                            myItem.Text = mResult
                        Else
                            myItem.SubItems.Add(mResult)
                        End If
                    Next
                    lstResults.Items.Add(myItem)
                Else
                    ' Non-matching lines are kept as empty red rows unless chkExcludeEmptyLines is
                    ' ticked. Such rows have only Text and no SubItems, and countResults does not
                    ' count them.
                    If Not chkExcludeEmptyLines.Checked Then
                        myItem.Text = String.Empty
                        myItem.Tag = New SourceDataPointer With {.originalLineNumber = i + 1, .isValidRegEx = False}
                        myItem.BackColor = Color.Red
                        lstResults.Items.Add(myItem)
                    End If
                End If

            End If


        Next

        ' Output options and Find depend on there being at least one row; with zero rows both stay
        ' disabled.
        enableOutputOptions(lstResults.Items.Count > 0)
        lstResults.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        mnuFind.Enabled = lstResults.Items.Count > 0


    End Sub

    ''' <summary>
    ''' Validation run before doProcess: duplicate group names first, then name syntax, then whether
    ''' the pattern compiles. The first failing check shows a message and returns False.
    ''' </summary>
    Private Function testRegularExpression() As Boolean
        Dim regularExpression As String = inpRegEx.Text
        Dim invalidItems As New List(Of String)()
        Dim variableList As List(Of String) = extractVariablesFromString(regularExpression)

        ' Because the duplicate check comes first, a pattern with both a duplicate and a bad name
        ' reports only the duplicate.
        If hasDoubleEntries(variableList, invalidItems) Then
            MsgBox("There are duplicate variables detected. Each variable should be unique. Incorrect variables: " & String.Join(",", invalidItems), MsgBoxStyle.Information, "Incorrect Reg-Ex")
            Return False
        Else
            If hasInvalidVariableNames(variableList, invalidItems) Then
                MsgBox("There are incorrect variable names detected: A variable name should start with a letter and may contain up to 20 letters/numbers. Incorrect variables: " & String.Join(",", invalidItems), MsgBoxStyle.Information, "Incorrect Reg-Ex")
                Return False
            Else

                Dim doAutoEscape As Boolean = False
                Dim errorMessage As String = String.Empty

                ' A second compile attempt with the pattern escaped decides which message to show.
                ' errorMessage keeps the exception text from the first, unescaped attempt, because
                ' a successful call leaves it untouched.
                If testRegularExpression(regularExpression, doAutoEscape, errorMessage) Then
                    Return True
                Else
                    If testRegularExpression(regularExpression, True, errorMessage) Then
                        MsgBox("There is an error in your Reg-Ex expression. It seems you used a character that is misused, or is not escaped properly (by preciding them by the backslash-character):" & vbNewLine & errorMessage, MsgBoxStyle.Information, "Incorrect Reg-Ex")
                        Return False
                    Else
                        MsgBox("There is an error in your Reg-Ex expression:" & errorMessage, MsgBoxStyle.Information, "Incorrect Reg-Ex")
                        Return False
                    End If
                End If
            End If

        End If


    End Function

    ''' <summary>
    ''' Compiles the pattern, optionally after Regex.Escape, and reports success. Any exception from
    ''' the constructor or the sample match becomes False, with its message placed in errorMessage.
    ''' </summary>
    Private Function testRegularExpression(regularExpression As String, autoEscape As Boolean, ByRef errorMessage As String) As Boolean
        If (autoEscape) Then
            regularExpression = Regex.Escape(regularExpression)
        End If
        Try
            Dim mRegex = New Regex(regularExpression)
            Dim mMatch As Match = mRegex.Match("some random blabla 123")
            Return True

        Catch e As Exception
            errorMessage = e.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counts only rows whose SourceDataPointer marks a successful match, so red non-matching rows
    ''' are left out. An item without a tag is skipped, since DirectCast of Nothing gives Nothing.
    ''' </summary>
    Private Function countResults() As Integer
        Dim myCount As Integer
        myCount = 0
        For Each i As ListViewItem In lstResults.Items
            Dim mTag As SourceDataPointer = DirectCast(i.Tag, SourceDataPointer)

            If mTag IsNot Nothing AndAlso mTag.isValidRegEx Then
                myCount += 1
            End If
        Next
        Return myCount

    End Function

    ''' <summary>
    ''' Three guards in order: non-blank source, at least one named group found by
    ''' extractVariablesFromString, and testRegularExpression(). Only when all pass is the list
    ''' rebuilt and the valid-row count reported.
    ''' </summary>
    Private Sub cmdProcessAllData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessAllData.Click
        If inpSourceData.Text.Trim = String.Empty Then
            MsgBox("There is no source data to process!", MsgBoxStyle.Information, "No source data")
        Else
            Dim mVariables As List(Of String) = extractVariablesFromString(inpRegEx.Text)
            If mVariables.Count = 0 Then
                MsgBox("You didn't specify any RegEx group variables. Specify a group first: (?<groupname>your_reg_ex)", MsgBoxStyle.Information, "No variables defined")
            Else

                If testRegularExpression() Then
                    doProcess()
                    MsgBox(String.Format("The extracting process was completed: {0} valid results found.", countResults), MsgBoxStyle.Information, "Process completed")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears both columns and rows, so every run starts from an empty list. FullRowSelect,
    ''' MultiSelect and HideSelection False keep selections made by find visible as whole rows even
    ''' when the list lacks focus.
    ''' </summary>
    Private Sub initializeGrid()
        With lstResults
            .View = View.Details
            .GridLines = True
            .HideSelection = False
            .FullRowSelect = True
            .Columns.Clear()
            .Items.Clear()
            lastFoundIndex = -1
            .MultiSelect = True

        End With

    End Sub

    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Static keeps its value across calls, so the initial layout pass runs only on the first
        ' Shown event.
        Static isFirstCall As Boolean = True
        formIsLoaded = True
        If isFirstCall Then
            frmMain_Resize(Nothing, Nothing)
            isFirstCall = False
        End If
    End Sub
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The tab control keeps a margin equal to its own Left/Top on each side. Controls inside
        ' the current tab page are sized from that page's size, using their own Left as the
        ' margin.
        Tabs.Width = ClientSize.Width - 2 * Tabs.Left
        Tabs.Height = ClientSize.Height - 2 * Tabs.Top
        inpSourceData.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - 2 * inpSourceData.Left
        ' The height subtracts the box's Top and reuses its Left as the bottom margin.
        inpSourceData.Height = Tabs.TabPages(Tabs.SelectedIndex).Height - inpSourceData.Top - inpSourceData.Left

        grpPreProcessingOptions.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - grpPreProcessingOptions.Left - 2 * grpSource.Left
        inpRegEx.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - 2 * inpRegEx.Left
        lstResults.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - 2 * lstResults.Left
        lstResults.Height = Tabs.TabPages(Tabs.SelectedIndex).Height - lstResults.Top - lstResults.Left
        grpRegExVariables.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - 2 * grpRegExVariables.Left
        ' The add-variable button is pinned to the right of the variables group, and the regex box
        ' then fills the space up to it, replacing the width set earlier in this method.
        cmdAddVariable.Left = grpRegExVariables.Width - cmdAddVariable.Width - inpRegEx.Left
        inpRegEx.Width = cmdAddVariable.Left - 2 * inpRegEx.Left
        cmdProcessAllData.Width = Tabs.TabPages(Tabs.SelectedIndex).Width - cmdProcessAllData.Left - grpRegExVariables.Left
    End Sub

    ' ========================   SAVE EXPORT FILE ETC =================

    Private Function generateCsvData(exportCompleteList As Boolean) As String
        ' Builds one CSV line per exported row, in list order, formatted by CSV.makeCsvLine. With
        ' exportCompleteList False, only selected rows are written.
        Dim mSb As New StringBuilder

        Dim j As Integer
        For Each i As ListViewItem In lstResults.Items
            'loop through all selected items only
            If exportCompleteList Or (Not exportCompleteList And i.Selected) Then
                Dim mLines As New List(Of String)
                mLines.Add(i.Text)
                ' In a ListView, SubItems index 0 is the item's own Text, so the loop starts at 1
                ' to avoid writing that field twice.
                For j = 1 To i.SubItems.Count - 1
                    mLines.Add(i.SubItems(j).Text)

                Next
                mSb.AppendLine(CSV.makeCsvLine(mLines))
            End If
        Next

        Return mSb.ToString
    End Function

    Private Sub saveList(filename As String, exportCompleteList As Boolean)
        Try
            ' StreamWriter(path) replaces any existing file and writes UTF-8. Failures such as a
            ' locked or read-only file land in the Catch and are shown rather than thrown.
            Using writer = New StreamWriter(filename)

                writer.Write(generateCsvData(exportCompleteList))

                writer.Close()
                MsgBox("The list was saved successfully.", MsgBoxStyle.Information, "list saved")
            End Using

        Catch ex As Exception
            MsgBox("An error occured while writing the file: " & ex.Message, MsgBoxStyle.OkOnly & vbExclamation, "Error while writing file")
        End Try

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        With dlgSave
            .Title = "Select a filename"
            .Filter = "(CSV Files)|*.CSV"
            .OverwritePrompt = True
            ' OverwritePrompt makes the dialog confirm replacing an existing file before saveList
            ' overwrites it.
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Dim mCompleteExport As Boolean = True
                If isPartialSelection() Then
                    Dim mResult As MsgBoxResult = MsgBox("You selected only certain items in the list. Do you want to export these items only? Click YES to proceed, click no NO export the complete list", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Expand selection?")
                    ' Yes exports the selected rows only and No exports everything; a selection of
                    ' none or all rows never asks.
                    mCompleteExport = mResult <> MsgBoxResult.Yes
                End If
                saveList(.FileName, mCompleteExport)
            End If
        End With

    End Sub


    ' ========================   CONTEXTMENU FOR SOURCE DATA FIELD =================

    Private Sub AddContextMenu()
        ' The handlers take no parameters; VB relaxed delegate conversion lets AddressOf bind them
        ' to the Click event's (sender, e) signature.
        Dim mContextMenu As New ContextMenu

        Dim mMenuItem1 As New MenuItem("Cut")
        AddHandler mMenuItem1.Click, AddressOf menuItem1Cut_Click
        Dim mMenuItem2 As New MenuItem("Copy")
        AddHandler mMenuItem2.Click, AddressOf menuItem2Copy_Click
        Dim mMenuItem3 As New MenuItem("Paste")
        AddHandler mMenuItem3.Click, AddressOf menuItem3Paste_Click
        Dim mMenuItem4 As New MenuItem("Clear")
        AddHandler mMenuItem4.Click, AddressOf menuItem4Clear_Click


        mContextMenu.MenuItems.Add(mMenuItem1)
        mContextMenu.MenuItems.Add(mMenuItem2)
        mContextMenu.MenuItems.Add(mMenuItem3)
        mContextMenu.MenuItems.Add(mMenuItem4)
        ' Assigning ContextMenu replaces the textbox's default right-click menu with these four
        ' items.
        inpSourceData.ContextMenu = mContextMenu
    End Sub

    Private Sub menuItem1Cut_Click()
        inpSourceData.Cut()
    End Sub


    Private Sub menuItem2Copy_Click()
        inpSourceData.Copy()

    End Sub


    Private Sub menuItem3Paste_Click()
        inpSourceData.Paste()
    End Sub

    Private Sub menuItem4Clear_Click()
        ' Clear empties the box without asking for confirmation.
        inpSourceData.Text = String.Empty
    End Sub


    '========================   ADVANCED FILE CONVERTER (STRING BUILDER) =================
    Private Sub cmdStringBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStringBuilder.Click
        ' Passes the list and the saved string-builder state in; values are copied back only on
        ' OK, so cancelling keeps the previous template and options.
        Dim advancedConvertForm As New frmStringBuilder
        advancedConvertForm.mListView = lstResults
        advancedConvertForm.templateCode = currentStringBuilderTemplate
        advancedConvertForm.excludeInvalidLines = stringBuilderExcludeMissing
        advancedConvertForm.useSingleLineOutput = stringBuilderNoNewLines
        With advancedConvertForm
            If .ShowDialog() = DialogResult.OK Then
                currentStringBuilderTemplate = .templateCode
                stringBuilderExcludeMissing = .excludeInvalidLines
                stringBuilderNoNewLines = .useSingleLineOutput
            End If
        End With
    End Sub

    '========================   ADD NEW VARIABLE =================
    Private Sub cmdAddVariable_Click(sender As Object, e As EventArgs) Handles cmdAddVariable.Click
        ' Inserts a "(?<name>expression)" group built from the dialog into inpRegEx at the caret,
        ' or over the selected text. For example, name Year with expression \d{4} gives
        ' (?<Year>\d{4}).
        Dim newVarform As New frmNewVariable
        With newVarform
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'add the variable name and expression at the current cursor-location in the reg-ex box
                Dim s As String
                s = String.Format("(?<{0}>{1})", .variableName, .regularExpression)
                Dim cursorLocation As Integer = inpRegEx.SelectionStart
                Dim selectedLength As Integer = inpRegEx.SelectionLength
                Dim oldText As String = inpRegEx.Text

                If selectedLength = 0 Then
                    'nothing selected, just add the s to the current location (the cursor was placed here)
                    If cursorLocation = 0 Then
                        'just paste in front
                        inpRegEx.Text = s & oldText
                        inpRegEx.SelectionStart = s.Length
                    Else
                        ' Mid is 1-based: Mid(oldText, 1, n) takes the first n characters and
                        ' Mid(oldText, n + 1) the rest. For example, "ab-cd" with the caret at 2
                        ' becomes "ab" & s & "-cd", and the caret lands just after the inserted
                        ' group.
                        inpRegEx.Text = Mid(oldText, 1, cursorLocation) & s & Mid(oldText, cursorLocation + 1)
                        inpRegEx.SelectionStart = cursorLocation + s.Length
                    End If
                Else
                    'just replace the selected text (the selected text was for example entered during manually entering the reg-ex in the textbox)
                    inpRegEx.Text = Mid(oldText, 1, cursorLocation) & s & Mid(oldText, cursorLocation + selectedLength + 1)
                    ' The replaced text spans selectedLength characters, so the tail resumes after
                    ' them. For example, "ab-cd" with the caret at 2 and length 1 becomes "ab" & s
                    ' & "cd", and the new group is left selected.
                    inpRegEx.SelectionStart = cursorLocation
                    inpRegEx.SelectionLength = s.Length
                End If
                ' Each Text assignment above has already re-synced the complete-line checkbox
                ' through inpRegEx_TextChanged; this line returns focus to the box for further
                ' typing.
                inpRegEx.Select()

            End If
        End With

    End Sub


    '========================   CHECBOX MATCH EXACT NEW LINE =================
    Private Function hasRegExBeginning() As Boolean
        ' "^\^" is an anchor followed by an escaped caret, so this is True when the pattern text
        ' starts with a literal ^ character.
        Return Regex.IsMatch(inpRegEx.Text, "^\^")

    End Function

    Private Function hasRegExEnding() As Boolean
        ' "\$$" is an escaped dollar followed by an end anchor, so this is True when the pattern
        ' text ends with a $ character.
        Return Regex.IsMatch(inpRegEx.Text, "\$$")


    End Function

    Private Sub inpRegEx_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles inpRegEx.Validating
    End Sub

    Private Sub inpRegEx_TextChanged(sender As Object, e As EventArgs) Handles inpRegEx.TextChanged
        ' Keeps the checkbox ticked exactly when the pattern starts with ^ and ends with $, while
        ' the flag stops the resulting CheckedChanged from adding or removing anchors. For
        ' example, typing "^a$" ticks the box, deleting the $ unticks it, and the text stays as
        ' typed.
        If Not tempIgnoreTextboxChanges Then
            tempIgnoreTextboxChanges = True
            chkMatchCompleteLine.Checked = hasRegExBeginning() And hasRegExEnding()
            tempIgnoreTextboxChanges = False

        End If
    End Sub

    ''' <summary>
    ''' Rewrites the pattern without letting inpRegEx_TextChanged re-sync the checkbox mid-edit.
    ''' Otherwise, the first of two edits (adding ^, then $) would untick the box the user just
    ''' ticked.
    ''' </summary>
    Private Sub changeTextBox(ByVal newText As String)
        tempIgnoreTextboxChanges = True
        inpRegEx.Text = newText
        tempIgnoreTextboxChanges = False
    End Sub
    Private Sub chkMatchCompleteLine_CheckedChanged(sender As Object, e As EventArgs) Handles chkMatchCompleteLine.CheckedChanged
        If Not tempIgnoreTextboxChanges Then

            ' Ticking wraps the pattern, so "abc" becomes "^abc" and then "^abc$"; anchors already
            ' present are not doubled.
            If chkMatchCompleteLine.Checked Then
                If Not hasRegExBeginning() Then
                    'add ^ to beginning
                    changeTextBox(String.Format("^{0}", inpRegEx.Text))

                End If
                If Not hasRegExEnding() Then
                    'add $ to end
                    changeTextBox(String.Format("{0}$", inpRegEx.Text))

                End If
            Else
                ' Unticking strips one leading ^ and one trailing $ when present, so "^abc$"
                ' becomes "abc$" and then "abc".
                If hasRegExBeginning() Then
                    'remove ^ from beginning
                    changeTextBox(inpRegEx.Text.Substring(1))
                End If
                If hasRegExEnding() Then
                    'remove $ from end
                    changeTextBox(inpRegEx.Text.Substring(0, inpRegEx.Text.Length - 1))
                End If
            End If

        End If
    End Sub
    ' ========================   MAIN FORM OPTIONS  =================
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Application.Exit closes every form of the application, not just this one.
        Application.Exit()
    End Sub

    ' ========================   IMPORT SOURCE OPTIONS  =================

    Private Function checkAndAskPermissionIfRequired() As Boolean
        ' return TRUE = use new data
        If inpSourceData.Text.Length > 0 Then
            ' Only a Yes answer replaces the existing data; without existing text no question is
            ' asked and the caller may proceed.
            Dim mResult As MsgBoxResult = MsgBox("There is already some data loaded. If you click YES the existing data will be overwritten", _
                                                 MsgBoxStyle.YesNoCancel Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or _
                                                 MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton3, "Overwrite Data")
            Return (mResult = MsgBoxResult.Yes)

        End If
        Return True
    End Function

    ''' <summary>
    ''' Text on the clipboard takes precedence over a file list, and both paths ask before replacing
    ''' existing source text.
    ''' </summary>
    Private Sub cmdFromClipBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFromClipBoard.Click
        ' get the clipboard content (text)
        If Clipboard.ContainsText Then

            If checkAndAskPermissionIfRequired Then
                'first, flush all current data
                inpSourceData.Text = Clipboard.GetText(TextDataFormat.UnicodeText)
            End If

        ElseIf Clipboard.ContainsFileDropList Then
            If checkAndAskPermissionIfRequired Then
                ' For a file list, Yes inserts each file's full path and No only its name from
                ' Path.GetFileName, one per line, with a line break after the last.
                Dim result As MsgBoxResult = MsgBox("The clipboard contains a list of filenames. Click Yes if you want to use the full-path of the files. Otherwise, click No.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Full Path")

            Dim mList As System.Collections.Specialized.StringCollection = Clipboard.GetFileDropList()
            Dim mSb = New System.Text.StringBuilder
            If mList IsNot Nothing Then
                Dim mString As String
                For Each mString In mList
                    If result = MsgBoxResult.Yes Then
                        mSb.AppendLine(mString)
                    Else
                        mSb.AppendLine(Path.GetFileName(mString))
                    End If

                Next
                inpSourceData.Text = mSb.ToString
            End If
            End If
        Else
            MsgBox("The clipboard currently doesn't contain any usable text", MsgBoxStyle.Information, "No text available")


        End If
    End Sub

    Private Sub cmdFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFromFile.Click
        If checkAndAskPermissionIfRequired Then
            With DlgOpen
                .Title = "Open File"
                .Filter = "(All Files  *.*)|*.*"
                .FileName = String.Empty
                .CheckFileExists = True
                .CheckPathExists = True
                If .ShowDialog() = DialogResult.OK Then
                    ' Open document 
                    Dim filename As String = .FileName

                    Try
                        ' Encoding.Default is the system ANSI code page on .NET Framework; a byte
                        ' order mark at the start of the file still selects the matching Unicode
                        ' encoding.
                        Using reader = New StreamReader(filename, System.Text.Encoding.Default)


                            inpSourceData.Text = reader.ReadToEnd()
                            reader.Close()
                        End Using

                    Catch ex As Exception
                        MsgBox("An error occured while reading the file: " & ex.Message, MsgBoxStyle.Exclamation, "Error while reading file")

                    End Try


                End If
            End With
        End If
    End Sub

    Private Sub cmdGenerateCode_Click(sender As Object, e As EventArgs) Handles cmdGenerateCode.Click
        Dim mText As String = My.Resources.mResources.templateRegEx


        Dim mVariables As New StringBuilder


        ' Writes one Dim line per current result column, so the generated code reflects the
        ' columns of the last process run; without a run, no Dim lines are generated. For example,
        ' column Year with field trimming gives Dim Year As String =
        ' mMatch.Groups("Year").toString().trim().
        Dim co As Integer
        For co = 0 To lstResults.Columns.Count - 1
            mVariables.AppendFormat("Dim {0} As String = mMatch.Groups(""{0}"").toString(){1}{2}", lstResults.Columns(co).Text, IIf(chkTrimDataFields.Checked, ".trim()", String.Empty), vbNewLine)
        Next


        ' {0} is the first source line (empty when the source box is empty) and {1} the pattern,
        ' both with quotes doubled so they are valid VB string literals, e.g. a "b" becomes
        ' a ""b"". {2} is the optional IgnoreCase argument and {3} the Dim lines.
        Dim mCode As String = String.Format(mText, If(inpSourceData.Lines.FirstOrDefault, String.Empty).Replace("""", """"""), inpRegEx.Text.Replace("""", """"""), IIf(chkIgnoreCase.Checked, ", RegexOptions.IgnoreCase", ""), mVariables.ToString)

        Try
            ' Clearing first removes any other clipboard formats. If SetText fails, for example
            ' because another program holds the clipboard, the Catch shows the message below.
            Clipboard.Clear()
            Clipboard.SetText(mCode)
            MsgBox("The generated VB.NET code has been copied to the Windows clipboard.", MsgBoxStyle.Information, "Code generated")
        Catch ex As Exception
            MsgBox("The generated VB.NET code could not be copied to the Windows clipboard: " & ex.Message, MsgBoxStyle.Exclamation, "Code generation failed")
        End Try

    End Sub

    ' ========================   LIST CONTEXTMENU AND EVENTS   =================
    Protected Sub lstResults_MouseDown(sender As Object, e As MouseEventArgs) Handles lstResults.MouseDown
        ' Only right-clicks open the menu, and it appears at the list's top-left corner rather
        ' than at the pointer. Showing the source line needs exactly one selected row; the string
        ' builder needs at least one.
        If e.Button = Windows.Forms.MouseButtons.Right Then


            mnuShowCorrespondingSourceLine.Enabled = lstResults.SelectedIndices.Count = 1
            mnuLaunchStringBuilder.Enabled = lstResults.SelectedIndices.Count > 0

            mnuOutputOptions.Show(lstResults, New Point(0, 0))
        End If
    End Sub

    Private Sub lstResults_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstResults.MouseDoubleClick
        If lstResults.SelectedIndices.Count = 1 Then
            'only when one item is selected, go from doubleclick to showing the corresponding source data
            Dim mSelectedIndex As Integer = lstResults.SelectedIndices.Item(0)
            Dim mData As SourceDataPointer = DirectCast(lstResults.Items(mSelectedIndex).Tag, SourceDataPointer)
            selectSourceLine(mData.originalLineNumber)

        End If

    End Sub

    ''' <summary>
    ''' Takes a 1-based line number and skips numbers beyond the current line count, for example
    ''' after the source text was shortened since the last run. GetFirstCharIndexFromLine and Lines
    ''' are 0-based, hence the - 1, and HideSelection False keeps the highlight visible after
    ''' switching to the first tab.
    ''' </summary>
    Private Sub selectSourceLine(ByVal lineNumber As Integer)
        If lineNumber <= inpSourceData.Lines.Count() Then
            inpSourceData.HideSelection = False
            inpSourceData.SelectionStart = inpSourceData.GetFirstCharIndexFromLine(lineNumber - 1)
            inpSourceData.SelectionLength = inpSourceData.Lines(lineNumber - 1).Length
            inpSourceData.ScrollToCaret()
            Tabs.SelectedIndex = 0

        End If


    End Sub

    Private Sub mnuExitApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExitApplication.Click
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("Reg-Ex Group Extractor 1.2" & vbNewLine & " Copyright (c) 2017   Jane Doe", MsgBoxStyle.Information, "About Reg-Ex Group Extractor")

    End Sub

    Private Sub mnuSaveProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveProject.Click
        With dlgSave
            .Title = "Select a project filename"
            .OverwritePrompt = True
            .FileName = "*.regex"
            .Filter = "(*.RegEx Files)|*.RegEx"

            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                saveFile(.FileName)
            End If
        End With
    End Sub

    Private Sub mnuLoadProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadProject.Click

        With DlgOpen
            .Title = "Select a project filename"
            .FileName = "*.regex"
            .Filter = "(*.RegEx Files)|*.RegEx"
            If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                loadFile(.FileName)
            End If
        End With
    End Sub

    Private Sub loadFile(filename As String)
        Try
            ' Reads the same section/key pairs that saveFile writes; source data and results are
            ' not part of a project. Setting inpRegEx.Text fires inpRegEx_TextChanged, which
            ' derives the complete-line checkbox, so that checkbox needs no stored key.
            Dim mIniFile As New iniReader(filename)
            Dim AppVersion As String = mIniFile.GetString("General", "AppVersion", "1.0")
            inpRegEx.Text = mIniFile.GetString("General", "RegEx", "")

            currentStringBuilderTemplate = mIniFile.GetString("StringBuilder", "templateString", "")
            stringBuilderNoNewLines = mIniFile.GetBoolean("StringBuilder", "singleLineOutput", False)
            stringBuilderExcludeMissing = mIniFile.GetBoolean("StringBuilder", "skipInvalidLines", False)


            chkTrim.Checked = mIniFile.GetBoolean("PreProcessing", "TrimLines", False)
            chkExcludeEmptyInputLines.Checked = mIniFile.GetBoolean("PreProcessing", "ExcludeEmpty", False)

            chkTrimDataFields.Checked = mIniFile.GetBoolean("PostProcessing", "TrimDataFields", False)
            chkExcludeEmptyLines.Checked = mIniFile.GetBoolean("PostProcessing", "ExcludeNonCompliant", False)
            chkIgnoreCase.Checked = mIniFile.GetBoolean("RegularExpression", "IgnoreCase", False)
            chkIncludeUnnamedGroups.Checked = mIniFile.GetBoolean("RegularExpression", "AllowUnnamedGroups", False)


        Catch ex As Exception
            MsgBox("An error occured while loading the file: " & ex.Message, MsgBoxStyle.Exclamation, "Error while loading project")


        End Try

    End Sub

    Private Sub saveFile(filename As String)
        Try

            ' Writes the settings section by section; key names must match those read in loadFile
            ' exactly, or saved values will not be read back.
            Dim mIniFile As New iniReader(filename)
            mIniFile.WriteString("General", "AppVersion", "1.0")
            mIniFile.WriteString("General", "RegEx", inpRegEx.Text)

            mIniFile.WriteString("StringBuilder", "templateString", currentStringBuilderTemplate)
            mIniFile.WriteBoolean("StringBuilder", "singleLineOutput", stringBuilderNoNewLines)
            mIniFile.WriteBoolean("StringBuilder", "skipInvalidLines", stringBuilderExcludeMissing)

            mIniFile.WriteBoolean("PreProcessing", "TrimLines", chkTrim.Checked)
            mIniFile.WriteBoolean("PreProcessing", "ExcludeEmpty", chkExcludeEmptyInputLines.Checked)

            mIniFile.WriteBoolean("PostProcessing", "TrimDataFields", chkTrimDataFields.Checked)
            mIniFile.WriteBoolean("PostProcessing", "ExcludeNonCompliant", chkExcludeEmptyLines.Checked)
            mIniFile.WriteBoolean("RegularExpression", "IgnoreCase", chkIgnoreCase.Checked)
            mIniFile.WriteBoolean("RegularExpression", "AllowUnnamedGroups", chkIncludeUnnamedGroups.Checked)

            MsgBox("The project has been written", MsgBoxStyle.Information, "File Written")
        Catch ex As Exception
            MsgBox("An error occured while saving the file: " & ex.Message, MsgBoxStyle.Exclamation, "Error while saving project")
        End Try
    End Sub

    '========================   EXTRACT VARIABLENAMES  =================
    Private Function extractVariablesFromString(input As String) As List(Of String)
        ' Finds the group names declared in a pattern. The outer regex matches only "(?<" followed
        ' by letters and digits and ">", so lookbehinds such as (?<= and names containing
        ' underscores are not returned; the inner regex then pulls the name out of each hit. For
        ' example, "(?<Year>\d{4})-(?<m>\d+)" gives Year and m.
        Dim myList As New List(Of String)
        'first, find the variable names:
        Dim m As Match
        For Each m In Regex.Matches(input, "\(\?<(?<name>[a-z0-9]+)>", RegexOptions.IgnoreCase)

            Dim newRegEx As New Regex("\(\?\<(?<varname>.+)\>", RegexOptions.IgnoreCase)
            Dim finalMatch As Match = newRegEx.Match(m.Value)
            If finalMatch.Success Then
                myList.Add(finalMatch.Groups("varname").ToString.Trim)

            End If
        Next
        Return myList

    End Function

    ''' <summary>
    ''' Compares every pair of names case-insensitively and collects each clashing spelling once.
    ''' Because Contains is case-sensitive, both spellings are listed; for example, a, b, A gives a
    ''' and A.
    ''' </summary>
    Private Function hasDoubleEntries(mList As List(Of String), ByRef doubleEntries As List(Of String)) As Boolean
        doubleEntries = New List(Of String)

        For i = 0 To mList.Count - 1
            For j = 0 To mList.Count - 1
                If i <> j Then
                    If mList(i).ToUpper = mList(j).ToUpper Then
                        If Not doubleEntries.Contains(mList(i)) Then
                            doubleEntries.Add(mList(i))
                        End If
                    End If
                End If
            Next

        Next
        Return doubleEntries.Count > 0

    End Function

    Private Function hasInvalidVariableNames(mList As List(Of String), ByRef incorrectEntries As List(Of String)) As Boolean
        incorrectEntries = New List(Of String)
        For Each s As String In mList
            ' Requires one leading letter plus up to 19 letters or digits, 1 to 20 characters in
            ' all: x2 passes, 2x fails.
            If Not Regex.IsMatch(s, "^[a-zA-Z]{1}[a-zA-Z0-9]{0,19}$") Then
                incorrectEntries.Add(s)
            End If
        Next
        Return incorrectEntries.Count > 0

    End Function

    ' ========================   PRE-PROCESSING OF INPUT DATA   =================
    Private Sub cmdChangeCase_Click(sender As Object, e As EventArgs) Handles cmdChangeCase.Click

        ' Opens the case menu at the button's top-left corner.
        mnuChangeCase.Show(cmdChangeCase, New Point(0, 0))
    End Sub

    Private Sub cmdDelEmptyLines_Click(sender As Object, e As EventArgs) Handles cmdDelEmptyLines.Click
        ' Multiline makes ^ and $ work per line. A whitespace-only line is removed together with
        ' its line break, and since \s also matches line breaks, a run of blank lines can go in
        ' one match. A blank last line with no break after it stays.
        inpSourceData.Text = Regex.Replace(inpSourceData.Text, "^\s*$(\n|\r|\r\n)", String.Empty, RegexOptions.Multiline)
    End Sub

    Private Sub cmdTrimInputs_Click(sender As Object, e As EventArgs) Handles cmdTrimInputs.Click
        Dim mSB As New Text.StringBuilder

        For Each item As String In inpSourceData.Lines
            ' AppendLine adds a break after every line, including the last, so the text always
            ' ends with a line break.
            mSB.AppendLine(item.Trim)
        Next
        inpSourceData.Text = mSB.ToString
    End Sub

    Private Sub AllLowerCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllLowerCaseToolStripMenuItem.Click
        inpSourceData.Text = inpSourceData.Text.ToLower
    End Sub

    Private Sub AllUpperCaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllUpperCaseToolStripMenuItem.Click
        inpSourceData.Text = inpSourceData.Text.ToUpper
    End Sub

    Private Sub mnuShowCorrespondingSourceLine_Click(sender As Object, e As EventArgs) Handles mnuShowCorrespondingSourceLine.Click
        ' With several rows selected, the first entry of SelectedIndices is used.
        If lstResults.SelectedItems.Count > 0 Then
            Dim mSelectedIndex As Integer = lstResults.SelectedIndices.Item(0)
            Dim mData As SourceDataPointer = DirectCast(lstResults.Items(mSelectedIndex).Tag, SourceDataPointer)
            selectSourceLine(mData.originalLineNumber)

        End If
    End Sub

    Private Sub mnuLaunchStringBuilder_Click(sender As Object, e As EventArgs) Handles mnuLaunchStringBuilder.Click
        If lstResults.SelectedIndices.Count > 0 Then
            'show string-builder, and for only selected items
            Dim advancedConvertForm As New frmStringBuilder
            ' Opens a new dialog limited to the selected rows; it receives no saved template, and
            ' its settings are not kept afterwards.
            advancedConvertForm.mListView = lstResults
            advancedConvertForm.selectedItemsOnly = True
            With advancedConvertForm
                .ShowDialog()
            End With

        End If

    End Sub

    Private Sub mnuCopyListClipboard_Click(sender As Object, e As EventArgs) Handles mnuCopyListClipboard.Click

        Try
            ' Asks the same selection question as the CSV export, but the CSV text goes to the
            ' clipboard instead of a file.
            Dim mCompleteExport As Boolean = True
            If isPartialSelection() Then
                Dim mResult As MsgBoxResult = MsgBox("You selected only certain items in the list. Do you want to export these items only? Click YES to proceed, click no NO export the complete list", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Expand selection?")
                mCompleteExport = mResult <> MsgBoxResult.Yes
            End If

            Clipboard.SetText(generateCsvData(mCompleteExport))

            MsgBox("The data was copied to your clipboard.", MsgBoxStyle.Information, "Data copied")

        Catch ex As Exception
            MsgBox("An error occured while copying the data: " & ex.Message, MsgBoxStyle.Exclamation, "Error")

        End Try

    End Sub

    '========================   LIST FIND FUNCTIONALITY  =================
    Private Function listViewItemContains(itmX As ListViewItem, findItem As String) As Boolean
        'returns true if any of the columns contains the searchitem (case-insensitive)
        findItem = findItem.ToUpper
        ' Matching is case-insensitive through ToUpper on both sides, and a hit in any column
        ' counts.
        If itmX.Text.ToUpper.Contains(findItem) Then
            Return True
        End If
        Dim iCount As Integer = 0
        For iCount = 0 To itmX.SubItems.Count - 1
            If itmX.SubItems(iCount).Text.ToUpper.Contains(findItem) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub mnuFind_Click(sender As Object, e As EventArgs) Handles mnuFind.Click
        ' InputBox returns an empty string on Cancel, so cancelling and blank input both do
        ' nothing.
        Dim s As String = InputBox("Enter text to find in the list: ", "Find")

        If s.Trim <> String.Empty Then
            Dim hasFound As Boolean = False
            gTextToFind = s 'remember this search text (for find next)
            Dim allMatched As Boolean = False
            Dim hasAskedEnableAllMatching As Boolean = False

            ' The first hit is selected alone. At the second hit the user chooses: No keeps only
            ' the first hit and enables Find Next, while Yes adds this and every later hit to the
            ' selection. For example, hits at rows 2, 5 and 9 leave 2, 5 and 9 selected after Yes,
            ' or only row 2 after No; a single hit asks nothing.
            For iCount = 0 To lstResults.Items.Count - 1
                If listViewItemContains(lstResults.Items(iCount), s) Then
                    If hasAskedEnableAllMatching And Not allMatched Then
                        'User opted to not select all matching items
                        Dim mResults As MsgBoxResult = MsgBox("There are more matching results. Do you want to select them all?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Select all matches?")
                        If mResults = MsgBoxResult.No Then
                            mnuFindNext.Enabled = True
                            Exit For
                        Else
                            mnuFindNext.Enabled = False
                            allMatched = True
                        End If

                    End If
                    If allMatched Then
                        'when all previous ones were found, then select all items from now
                        lstResults.Items(iCount).Selected = True
                    Else
                        selectSingleItem(iCount)
                    End If


                    lastFoundIndex = iCount
                    hasAskedEnableAllMatching = True
                    hasFound = True

                End If
            Next
            If Not hasFound Then
                MsgBox("This text was not found in the list", MsgBoxStyle.Information, "Text not found")
            End If
        End If
    End Sub

    Private Sub selectSingleItem(index As Integer)
        'unselect all items
        If index >= 0 And index < lstResults.Items.Count Then
            'check range, if not in range then do nothing
            lstResults.SelectedItems.Clear()
            lstResults.Items(index).Selected = True
            lstResults.EnsureVisible(index)
            lstResults.Select()
        End If
    End Sub
    Private Sub mnuFindNext_Click(sender As Object, e As EventArgs) Handles mnuFindNext.Click
        ' Resumes after the first selected row, or at row 0 when none is selected, and selects the
        ' next row containing gTextToFind. When no further hit is found, a Yes answer to the
        ' restart question clears the selection so the next pass starts at row 0, and any other
        ' answer ends the search.
        Dim iStartIndex As Integer = -1
        Dim hasFound As Boolean = False
        Dim stillSearching As Boolean = True


        While stillSearching
            stillSearching = False
            If lstResults.SelectedIndices.Count = 0 Then
                iStartIndex = 0
            Else
                iStartIndex = lstResults.SelectedIndices(0) + 1
            End If

            For iCount = iStartIndex To lstResults.Items.Count - 1
                If listViewItemContains(lstResults.Items(iCount), gTextToFind) Then
                    selectSingleItem(iCount)
                    lastFoundIndex = iCount
                    hasFound = True
                    Exit For
                End If
            Next
            If Not hasFound Then
                Dim mResult As MsgBoxResult = MsgBox("No more instances of this text were found. Restart from the beginning?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton3, "Text not found")
                If mResult = MsgBoxResult.Yes Then
                    stillSearching = True
                    lstResults.SelectedItems.Clear()
                Else
                    Exit While
                End If
            End If
        End While


    End Sub
End Class
