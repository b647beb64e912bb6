' Fills a text template once per row of a ListView and copies the result to the clipboard or saves
' it to a file. Column header texts in angle brackets, such as <Name>, act as placeholders. The
' caller sets mListView and the option properties before showing the form; Load copies the options
' into the controls, and OK copies them back. generateData refreshes columnNames, filters the rows
' and calls generateLine for each, which maps placeholders to column indexes through
' getColumnForVariable.
Imports System.Text

Public Class frmStringBuilder
    Public Property mListView As ListView
    ''' <summary>
    ''' Holds the header texts in column order, so a list position is also a column index;
    ''' determineColumnNames refills it before each generation and each menu build.
    ''' </summary>
    Private columnNames As New List(Of String)

    ' the template used for the strings
    Public Property templateCode As String = String.Empty

    ' if the lines of the to be generated file are not terminated by a new line character
    Public Property useSingleLineOutput As Boolean

    ' determine if only the lines which do not contain fields which did not match are to be exported
    Public Property excludeInvalidLines As Boolean

    ' determine if only the selected lines are to be exported
    Public Property selectedItemsOnly As Boolean

    Dim formIsLoaded As Boolean = False

    Private Sub frmStringBuilder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Assigning DialogResult closes a modally shown form; Cancel leaves the properties as
            ' the caller set them.
            DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub frmStringBuilder_Load(sender As Object, e As EventArgs) Handles Me.Load
        inpTemplateString.Text = templateCode
        chkExcludeMissing.Checked = excludeInvalidLines
        chkNoNewLines.Checked = useSingleLineOutput
    End Sub

    Private Sub determineColumnNames()
        columnNames.Clear()

        Dim i As Integer

        For i = 0 To mListView.Columns.Count - 1
            columnNames.Add(mListView.Columns(i).Text)
        Next i
    End Sub

    ''' <summary>
    ''' Scans every header without stopping, so with duplicate headers the last match wins: for
    ''' "Name","Age","Name", "Name" gives 2. Returns -1 when nothing matches.
    ''' </summary>
    Private Function getColumnForVariable(ByVal varName As String) As Integer
        ' we need to fetch the correct index 
        Dim idx As Integer = -1

        For i As Integer = 0 To columnNames.Count - 1
            If columnNames(i) = varName Then
                idx = i
            End If
        Next i

        Return idx
    End Function

    Private Function generateLine(ByVal itmX As ListViewItem) As String
        ' generates a single line
        Dim ret As String = inpTemplateString.Text
        Dim tempStr As String

        ' Replace swaps every occurrence of a placeholder at once, so with duplicate headers the
        ' first pass already uses the last matching column. A substituted value that itself
        ' contains a placeholder may be replaced again by a later column.
        For Each colX In columnNames
            tempStr = "<" & colX & ">"
            Dim colIdx As Integer = getColumnForVariable(colX)

            If ret.Contains(tempStr) Then
                Select Case colIdx
                    Case -1
                        Continue For
                    Case 0
                        ' first field is selected
                        ret = ret.Replace(tempStr, itmX.Text)
                    Case Else
                        ' Rows with fewer subitems than columns keep the placeholder text
                        ' unchanged.
                        If colIdx < itmX.SubItems.Count Then
                            ret = ret.Replace(tempStr, itmX.SubItems(colIdx).Text)
                        End If
                End Select
            End If

        Next colX

        Return ret
    End Function

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        ' copy data to clipboard
        Try
            ' Clipboard.SetText throws on an empty string, so when no row passes the filters the
            ' error message is shown.
            Clipboard.SetText(generateData)
            MsgBox("The text has been copied to the clipboard", MsgBoxStyle.Information, "Text copied")
        Catch ex As Exception
            MsgBox("An error occured while copying the data: " & ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub

    Private Function generateData() As String
        determineColumnNames()

        ' now generate the data
        Dim buff As New StringBuilder
        Dim itmX As ListViewItem
        Dim sdp As SourceDataPointer
        Dim tempLine As String

        For i As Integer = 0 To mListView.Items.Count - 1
            itmX = mListView.Items(i)
            ' Each item's Tag must hold a SourceDataPointer, because its isValidRegEx flag decides
            ' the filtering below.
            sdp = itmX.Tag

            ' A row is included when all rows are wanted or when it is selected.
            If (selectedItemsOnly = True And mListView.Items.Item(i).Selected = True) Or _
                (selectedItemsOnly = False) Then

                ' now check if the current line is valid
                If (sdp.isValidRegEx = True) Or _
                    (sdp.isValidRegEx = False And chkExcludeMissing.Checked = False) Then
                    ' generate text
                    tempLine = generateLine(itmX)
                    ' Without new lines the rows run together; otherwise every row, the last
                    ' included, ends with a line break.
                    If chkNoNewLines.Checked Then
                        buff.Append(tempLine)
                    Else
                        buff.AppendLine(tempLine)
                    End If

                End If
            End If
        Next i

        Return buff.ToString
    End Function

    Private Sub cmdFields_Click(sender As Object, e As EventArgs) Handles cmdFields.Click
        ' add fields
        determineColumnNames()
        mnuVarNames.Items.Clear()

        For Each sX As String In columnNames
            mnuVarNames.Items.Add(sX, Nothing, AddressOf fieldMenuClick)
        Next

        ' The point is relative to cmdFields, so the menu opens over the button.
        mnuVarNames.Show(cmdFields, New Point(40, 10))
    End Sub

    Private Sub fieldMenuClick(sender As Object, e As EventArgs)
        ' insert a field
        Dim s1 As ToolStripMenuItem = sender
        Dim tempStr As String = "<" & s1.Text & ">"
        Dim curPos As Integer = inpTemplateString.SelectionStart
        Dim selLength As Integer = inpTemplateString.SelectionLength
        Dim templateStr As String = inpTemplateString.Text

        ' Mid is 1-based: with text "abcd", caret 2 and field X, the result is "ab" & "<X>" &
        ' "cd", and the caret moves to 5, after the inserted placeholder.
        If selLength = 0 Then
            If curPos = 0 Then
                inpTemplateString.Text = tempStr & templateStr
                inpTemplateString.SelectionStart = tempStr.Length
            Else
                inpTemplateString.Text = Mid(templateStr, 1, curPos) & tempStr & Mid(templateStr, curPos + 1)
                inpTemplateString.SelectionStart = curPos + tempStr.Length
            End If
        Else
            ' A selection is replaced by the placeholder, which is then left selected.
            inpTemplateString.Text = Mid(templateStr, 1, curPos) & tempStr & Mid(templateStr, curPos + selLength + 1)
            inpTemplateString.SelectionStart = curPos
            inpTemplateString.SelectionLength = tempStr.Length
        End If

        ' Returns focus to the template box so the new caret or selection is visible.
        inpTemplateString.Select()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        ' save file
        With dlgSave
            .Title = "Select a filename to save the combined results to"
            .Filter = "(All Files *.*)|*.*"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    writeFile(.FileName)
                    MsgBox("The file was saved successfully.", MsgBoxStyle.Information, "File Saved")
                Catch ex As Exception
                    MsgBox("An error occured while writing the data: " & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.Information, "Error")
                End Try
            End If
        End With
    End Sub

    Private Sub writeFile(ByVal filename As String)
        ' The constructor overwrites any existing file; Using closes it even when writing throws,
        ' and the exception then reaches the message in cmdSave_Click.
        Using writer As New IO.StreamWriter(filename)
            writer.Write(generateData)
        End Using
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' save results
        templateCode = inpTemplateString.Text
        useSingleLineOutput = chkNoNewLines.Checked
        excludeInvalidLines = chkExcludeMissing.Checked
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmStringBuilder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        formIsLoaded = True
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
