Public Class myftpDir
    Protected pPath As String
    Protected pDirName As String
    Protected pFolder
    Public Property path() As String
        Get
            Return pPath
        End Get
        Set(ByVal value As String)
            pPath = value
        End Set
    End Property
    Public Property Dirname() As String
        Get
            Return pDirName
        End Get
        Set(ByVal value As String)
            pDirName = value
        End Set
    End Property
    Public Property Folder() As Object
        Get
            Return pFolder
        End Get
        Set(ByVal value As Object)
            pFolder = value
        End Set
    End Property
End Class
