''' <summary>
''' Carries three strings for one entry: a display name, a file name and a configuration file name.
''' Each starts as an empty string rather than Nothing, and the properties store and return them
''' with no checks.
''' </summary>
Public Class TagControlClass
    Private pFileName As String = ""
    Private pFileNameConfig As String = ""
    Private pDisplayName As String = ""

    Public Property DisplayName() As String
        Get
            Return pDisplayName
        End Get
        Set(ByVal Value As String)
            pDisplayName = Value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return pFileName
        End Get
        Set(ByVal Value As String)
            pFileName = Value
        End Set
    End Property

    Public Property FileNameConfig() As String
        Get
            Return pFileNameConfig
        End Get
        Set(ByVal Value As String)
            pFileNameConfig = Value
        End Set
    End Property
End Class
