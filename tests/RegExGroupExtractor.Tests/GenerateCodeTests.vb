''' <summary>
''' Checks the generate-code button: after processing, each click copies VB.NET code for the first
''' source line to the clipboard, and that code follows the ignore-case and trim options. The test
''' runs it three times: with the options on, with them off, and with the source cleared.
''' </summary>
Public Class GenerateCodeTests

    <Fact>
    Public Sub VbNetCodeCopiesCodeForTheFirstLineWithTheChosenOptions()
        Ui.Run(Sub()
                   Dim main = OpenMain("say ""hi"" 2024" & vbLf & "1999", "(?<word>[a-z]+)? ?""?(?<year>\d{4})")
                   main.chkIgnoreCase.Checked = True
                   main.chkTrimDataFields.Checked = True
                   ProcessTests.Process(main)
                   Dim seen = Answering(Sub() main.cmdGenerateCode.PerformClick(), Reply(DialogResult.OK))
                   Assert.Equal({"Code generated|The generated VB.NET code has been copied to the Windows clipboard."}, seen)
                   Dim code = Clipboard.GetText()
                   ' The first line goes into the code as a string literal with each of its quotes
                   ' doubled.
                   Assert.Contains("""say """"hi"""" 2024""", code)
                   Assert.Contains("(""(?<word>[a-z]+)? ?""""?(?<year>\d{4})"", RegexOptions.IgnoreCase)", code)
                   Assert.Contains("Dim word As String = mMatch.Groups(""word"").toString().trim()" & vbNewLine & "Dim year As String = mMatch.Groups(""year"").toString().trim()" & vbNewLine, code)
                   ' Once the pattern's \d{4} is removed, any brace still present would have to
                   ' come from the generated code itself.
                   Assert.DoesNotContain("{", code.Replace("\d{4}", ""))

                   main.chkIgnoreCase.Checked = False
                   main.chkTrimDataFields.Checked = False
                   Answering(Sub() main.cmdGenerateCode.PerformClick(), Reply(DialogResult.OK))
                   code = Clipboard.GetText()
                   Assert.Contains("""?(?<year>\d{4})"")", code)
                   Assert.Contains("Dim year As String = mMatch.Groups(""year"").toString()" & vbNewLine, code)

                   ' The fourth source menu item is Clear, so the last run generates code for an
                   ' empty line.
                   main.inpSourceData.ContextMenu.MenuItems(3).PerformClick()
                   Answering(Sub() main.cmdGenerateCode.PerformClick(), Reply(DialogResult.OK))
                   Assert.Contains("Dim line As String = """"", Clipboard.GetText())
               End Sub)
    End Sub

End Class
