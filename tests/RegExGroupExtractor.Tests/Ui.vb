Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: each test runs on a thread of its own, and the
''' modal boxes and dialogs that a step opens are answered in turn by the answers it is given.
''' </summary>
Friend Module Ui

    Private Const anyMember As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    ''' <summary>
    ''' Runs the test body on a single-threaded apartment thread and rethrows what it threw.
    ''' </summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             openForm.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("The test did not finish; a dialog may be waiting.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' A main window as the program opens it, with its Load event run; given a pattern, it shows
    ''' the extraction tab, whose buttons only work while they can be seen.
    ''' </summary>
    Public Function OpenMain(Optional sourceText As String = Nothing, Optional pattern As String = Nothing) As frmMain
        Dim form As New frmMain
        form.Show()
        If sourceText IsNot Nothing Then form.inpSourceData.Text = sourceText
        If pattern IsNot Nothing Then
            form.inpRegEx.Text = pattern
            form.Tabs.SelectedIndex = 1
        End If
        Return form
    End Function

    ''' <summary>
    ''' Runs a step and answers each modal form that opens during it with the next answer. Returns
    ''' what each form said as "title|message"; a form with no answer left is cancelled and
    ''' reported as "unexpected".
    ''' </summary>
    Public Function Answering(stepToRun As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim ticker As New Windows.Forms.Timer With {.Interval = 50}

        AddHandler ticker.Tick,
            Sub()
                For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If handled.Contains(openForm) OrElse Not openForm.Visible Then Continue For
                    handled.Add(openForm)
                    Dim message As Object = field(openForm, "msgbox_text")
                    seen.Add(openForm.Text & "|" & If(message, String.Empty).ToString)
                    Dim answer As Action(Of Form) = Reply(DialogResult.Cancel)
                    If pending.Count > 0 Then
                        answer = pending.Dequeue()
                    Else
                        seen.Add("unexpected")
                    End If
                    ' Posted, so that a dialog the answer opens is answered by a later tick.
                    openForm.BeginInvoke(New Action(Sub()
                                                        Try
                                                            answer(openForm)
                                                        Catch ex As Exception
                                                            seen.Add("answer failed: " & ex.Message)
                                                            openForm.DialogResult = DialogResult.Cancel
                                                        End Try
                                                    End Sub))
                Next
            End Sub
        ticker.Start()
        Try
            stepToRun()
        Finally
            ticker.Dispose()
        End Try
        Assert.Equal(0, pending.Count)
        Return seen
    End Function

    ''' <summary>
    ''' Closes a message box or dialog with the given button's result.
    ''' </summary>
    Public Function Reply(result As DialogResult) As Action(Of Form)
        Return Sub(form) form.DialogResult = result
    End Function

    ''' <summary>
    ''' Types the text into the single text box of an input box and clicks Ok.
    ''' </summary>
    Public Function Typing(text As String) As Action(Of Form)
        Return Sub(form)
                   form.Controls.OfType(Of TextBox).Single().Text = text
                   form.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>
    ''' Types the path into a file dialog's name box and clicks its Open or Save button.
    ''' </summary>
    Public Function ChooseFile(path As String) As Action(Of Form)
        Return Sub(form)
                   Dim dialog As Object = field(form, "owner")
                   DirectCast(field(dialog, "fileNameComboBox"), ComboBox).Text = path
                   DirectCast(field(dialog, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Works on the program's own dialog while it is open; the step ends by closing it.
    ''' </summary>
    Public Function WithDialog(Of T As Form)(work As Action(Of T)) As Action(Of Form)
        Return Sub(form) work(DirectCast(form, T))
    End Function

    ''' <summary>
    ''' A key press as Windows Forms delivers it: menu shortcuts first, then the form's KeyDown.
    ''' </summary>
    Public Sub PressKey(form As Form, keyData As Keys)
        Dim args As Object() = {New Message With {.HWnd = form.Handle, .Msg = &H100}, keyData}
        If Not CBool(Raise(form, "ProcessCmdKey", args)) Then Raise(form, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    ''' <summary>
    ''' Calls a protected event raiser such as OnMouseDown, as the control does on input.
    ''' </summary>
    Public Function Raise(target As Object, methodName As String, ParamArray args() As Object) As Object
        Dim type As Type = target.GetType()
        Dim method As MethodInfo = Nothing
        While method Is Nothing
            method = type.GetMethod(methodName, anyMember Or BindingFlags.DeclaredOnly)
            type = type.BaseType
        End While
        Return method.Invoke(target, args)
    End Function

    Private Function field(target As Object, name As String) As Object
        Dim type As Type = target.GetType()
        While type IsNot Nothing
            Dim found As FieldInfo = type.GetField(name, anyMember Or BindingFlags.DeclaredOnly)
            If found IsNot Nothing Then Return found.GetValue(target)
            type = type.BaseType
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' A new file name in a folder of the tests' own, where a file dialog finds no pictures to
    ''' draw thumbnails of (Mono's dialog can hang closing while it draws them).
    ''' </summary>
    Public Function TempFile(extension As String) As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "RegExGroupExtractor.Tests")
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, Guid.NewGuid().ToString("N") & extension)
    End Function

End Module
