Imports System.Net.Sockets
Public Class myftpFile
    Protected pPath As String
    Protected pFileName As String
    Protected pFile
    Public Property path() As String
        Get
            Return pPath
        End Get
        Set(ByVal value As String)
            pPath = value
        End Set
    End Property
    Public Property Filename() As String
        Get
            Return pFileName
        End Get
        Set(ByVal value As String)
            pFileName = value
        End Set
    End Property

    Public Property File() As Object
        Get
            Return pFile
        End Get
        Set(ByVal value As Object)
            pFile = value

        End Set
    End Property
End Class
