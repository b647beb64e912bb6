' Modal dialog that collects a variable name and a regular expression. The two public properties
' are filled only after validation passes, just before the result is set to OK. On load, a fixed
' list of named patterns fills the combo box. Choosing one copies its pattern into the expression
' box, where the user can still edit it.
Imports System.Text.RegularExpressions

Public Class frmNewVariable
    Property variableName As String
    Property regularExpression As String

    Dim predefinedExpressions As New List(Of RegularExpressions)

    Private Function validInputs() As Boolean
        Dim hasError As Boolean

        ' Clearing first removes errors left from an earlier attempt. Both checks always run, so
        ' both fields can be flagged at once.
        EP.Clear()

        'Verify variable name
        If Not Regex.IsMatch(inpVariable.Text, "^[A-Z][A-Z0-9]{0,19}$", RegexOptions.IgnoreCase) Then
            ' The pattern needs a leading letter followed by at most 19 letters or digits, so "x1"
            ' passes but "1x" or a 21-character name fails; IgnoreCase admits lowercase letters.
            EP.SetError(inpVariable, "Invalid variable: a variable should start with a letter, and can contain up to 20 characters (letters/numbers)")
            hasError = True
        End If

        'Verify regex
        If inpRegEx.Text.Trim = String.Empty Then
            ' Because of the Trim, whitespace-only text counts as empty.
            EP.SetError(inpRegEx, "You need to specify a regular Expression")
            hasError = True
        End If

        Return Not hasError
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If validInputs() Then
            variableName = inpVariable.Text
            regularExpression = inpRegEx.Text

            ' Setting DialogResult closes the modal form, so when validation fails the dialog
            ' stays open with the error icons showing.
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmNewVariable_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmNewVariable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Also add List of Regular expressions
        predefinedExpressions.Add(New RegularExpressions With {.name = "Any character(s)", .value = ".+"})
        predefinedExpressions.Add(New RegularExpressions With {.name = "One or more positive numbers", .value = "[0-9]+"})
        predefinedExpressions.Add(New RegularExpressions With {.name = "One or more positive numbers and letters", .value = "[0-9A-Z]+"})
        predefinedExpressions.Add(New RegularExpressions With {.name = "One or more positive/negative numbers", .value = "[\-]?[0-9]+"})
        predefinedExpressions.Add(New RegularExpressions With {.name = "One or more positive/negative numbers and letters", .value = "[\-]?[0-9A-Z]+"})

        For Each rx As RegularExpressions In predefinedExpressions
            cmbPredefinedValues.Items.Add(rx.name)
        Next

        inpVariable.Select()
    End Sub

    Private Sub cmbPredefinedValues_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPredefinedValues.SelectedIndexChanged
        For Each rx As RegularExpressions In predefinedExpressions
            ' The entry is found by its display text, and its pattern replaces whatever is in the
            ' expression box.
            If cmbPredefinedValues.Text = rx.name Then
                inpRegEx.Text = rx.value
            End If
        Next
    End Sub
End Class
