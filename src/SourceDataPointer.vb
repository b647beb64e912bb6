Public Class SourceDataPointer

    ''' <summary>
    ''' This class only stores the flag. Whoever sets it decides whether the text counts as a
    ''' pattern.
    ''' </summary>
    Private _isValidRegEx As Boolean

    ''' <summary>
    ''' Does the text have a value resembling a regular expression?
    ''' </summary>
    Public Property isValidRegEx() As Boolean
        Get
            Return _isValidRegEx
        End Get
        Set(ByVal value As Boolean)
            _isValidRegEx = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given, so it does not fix whether numbering starts at zero or one.
    ''' </summary>
    Private _originalLineNumber As Integer

    ''' <summary>
    ''' The number of the line from the original file
    ''' </summary>
    Public Property originalLineNumber() As Integer
        Get
            Return _originalLineNumber
        End Get
        Set(ByVal value As Integer)
            _originalLineNumber = value
        End Set
    End Property

End Class
