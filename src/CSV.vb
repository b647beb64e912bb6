Public Class CSV

    ''' <summary>
    ''' Convert the arguments into a single csv line, taking into account quotes, commas, and stuff
    ''' </summary>
    ''' <param name="fields">a series of Objects that are converted using ToString</param>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Public Shared Function makeCsvLine(ByVal ParamArray fields() As Object) As String
        Dim singleLine As String = Nothing
        ' This overload always uses a semicolon, while the list overload follows the current
        ' culture. For example, 1, "a;b", Nothing gives 1;"a;b";
        Dim separator As String = ";" 'I personally like semicolon better, as comma is too popular use, and a decimal separator as well, so I don use it
        For Each field As Object In fields
            Dim text As String
            If field Is Nothing Then
                text = String.Empty
            Else
                text = field.ToString
            End If
            If singleLine Is Nothing Then
                singleLine = delimitIfNecessary(text)
            Else
                singleLine &= separator & delimitIfNecessary(text)
            End If
        Next
        Return If(singleLine, String.Empty)
    End Function

    ''' <summary>
    ''' Convert the list into a single csv line, taking into account quotes, commas, and stuff
    ''' </summary>
    ''' <param name="fields"></param>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Public Shared Function makeCsvLine(ByVal fields As List(Of String)) As String
        Dim singleLine As String = Nothing
        ' Follows the culture's list separator, which is a comma under en-US. The output depends
        ' on the machine's regional settings.
        Dim separator As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator

        For Each field As String In fields
            If singleLine Is Nothing Then
                singleLine = delimitIfNecessary(field)
            Else
                singleLine &= separator & delimitIfNecessary(field)
            End If
        Next
        Return If(singleLine, String.Empty)
    End Function

    ''' <summary>
    ''' If text has no delimiting characters in it, therr is no need to delimit.
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns>string</returns>
    ''' <remarks></remarks>
    Private Shared Function delimitIfNecessary(ByVal text As String) As String
        ' A Nothing field is written as an empty, unquoted field.
        If text Is Nothing Then text = String.Empty
        ' Quotes are doubled before wrapping, so say "hi" becomes "say ""hi""". A comma,
        ' semicolon, period, line break or leading/trailing space only adds the surrounding quotes,
        ' so 3.5 is written as "3.5".
        If text.Contains(""""c) Then
            text = text.Replace(""""c, New String(""""c, 2))
            Return betweenQuotes(text)
        ElseIf text.Contains(","c) Then
            Return betweenQuotes(text)
        ElseIf text.Contains(";"c) Then
            Return betweenQuotes(text)
        ElseIf text.Contains(("."c)) Then
            '2011-08-21 add delimiting for decimal separators
            Return betweenQuotes(text)
        ElseIf text.Contains(vbCr) OrElse text.Contains(vbLf) Then
            Return betweenQuotes(text)
        End If
        If text.Trim <> text Then Return betweenQuotes(text)
        Return text
    End Function

    ''' <summary>
    ''' This only wraps the text. Embedded quotes must already be doubled by the caller.
    ''' </summary>
    Private Shared Function betweenQuotes(ByVal text As String) As String
        Return """" & text & """"
    End Function
End Class
