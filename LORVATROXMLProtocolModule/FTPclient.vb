Imports System.IO
Imports System.Net
''' <summary>
''' FTP client used by ValvoLia's ProtocolThread to list a directory. The host is given as an
''' ftp:// URI; paths passed to ListDirectory are joined to it.
''' </summary>
Public Class FTPclient
    Private pHost As String
    Private pUser As String
    Private pPassword As String

    Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String)
        pHost = Hostname.TrimEnd("/"c)
        pUser = Username
        pPassword = Password
    End Sub

    ''' <summary>
    ''' Returns the names in the directory, one per entry of the server's NLST answer.
    ''' </summary>
    Public Function ListDirectory(ByVal directory As String) As List(Of String)
        If directory Is Nothing OrElse directory = "" Then directory = "/"
        If Not directory.StartsWith("/") Then directory = "/" & directory
        Dim request As FtpWebRequest = CType(WebRequest.Create(pHost & directory), FtpWebRequest)
        request.Method = WebRequestMethods.Ftp.ListDirectory
        If pUser <> "" Then request.Credentials = New NetworkCredential(pUser, pPassword)
        Dim result As New List(Of String)
        Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            Using reader As New StreamReader(response.GetResponseStream())
                While Not reader.EndOfStream
                    Dim line As String = reader.ReadLine()
                    If line <> "" Then result.Add(line)
                End While
            End Using
        End Using
        Return result
    End Function
End Class
