Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Reaches the strings of mResources.resx.
    ''' </summary>
    Friend Module mResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("RegExGroupExtractor.mResources", GetType(mResources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The VB.NET code that the VB.NET Code button fills with String.Format.
        ''' </summary>
        Friend ReadOnly Property templateRegEx() As String
            Get
                Return ResourceManager.GetString("templateRegEx")
            End Get
        End Property
    End Module
End Namespace
