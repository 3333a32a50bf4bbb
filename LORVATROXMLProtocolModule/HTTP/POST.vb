' Sends XML text to a web server with an HTTP POST and returns the server's reply as text, and
' fetches a URL with a GET in GetData. SendData and SendFile both turn a timeout in seconds into
' milliseconds, escape non-ASCII characters with ConvertToHTML_ and pass the result to UploadData,
' which does the network exchange. Instead of throwing, each step catches its own failure, clears
' the ByRef Success flag and returns the error description. ConvertToHTML_back reverses the
' escaping for decimal character references.
Imports System.net
Imports system.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Xml

Namespace HTTP
    Public Class POST

        ''' <summary>
        ''' TimeOut comes in as seconds, so 30 becomes 30000 ms here. Success starts True and only a
        ''' failure clears it. The returned string is either the response body or an error
        ''' description, so callers must check Success to tell them apart.
        ''' </summary>
        Function SendData(ByVal Url As String, ByVal UserName As String, ByVal Password As String, ByVal TimeOut As Integer, ByVal data As String, ByRef Success As Boolean) As String
            Dim ReceiveData As String = ""

            Success = True
            TimeOut *= 1000

            Try
                data = ConvertToHTML_(data)
                ReceiveData = UploadData(Url, UserName, Password, TimeOut, data, Success)
            Catch
                Success = False
                ReceiveData = (Err.Description)
            End Try

            Return ReceiveData
        End Function


        ''' <summary>
        ''' Same contract as SendData, but the body is read from a file path. A missing file gives a
        ''' fixed message without any network call.
        ''' </summary>
        Function SendFile(ByVal Url As String, ByVal UserName As String, ByVal Password As String, ByVal TimeOut As Integer, ByVal file As String, ByRef Success As Boolean) As String
            Dim data As String
            Dim ReceiveData As String = ""

            Success = True
            TimeOut *= 1000

            If Not System.IO.File.Exists(file) Then
                Success = False
                Return "File not exists"
            End If

            Dim sw As StreamReader = Nothing
            Try
                sw = New StreamReader(file)
                data = sw.ReadToEnd
                sw.Close()
                data = ConvertToHTML_(data)

                ReceiveData = UploadData(Url, UserName, Password, TimeOut, data, Success)
            Catch
                ' The exception may come after the reader was opened, so it is closed here as
                ' well.
                If sw IsNot Nothing Then sw.Close()
                Success = False
                ReceiveData = (Err.Description)
            End Try

            Return ReceiveData
        End Function

        ''' <summary>
        ''' Each stage (create, open stream, write, get response, read) has its own Catch that
        ''' clears Success and returns the error text, so later stages run only if the earlier ones
        ''' succeeded.
        ''' </summary>
        Private Function UploadData(ByVal Url As String, ByVal UserName As String, ByVal Password As String, ByVal TimeOut As Integer, ByVal data As String, ByRef Success As Boolean) As String
            Dim x As Integer
            Dim y As Integer
            Dim receiveString As String = ""
            Dim receiveStringHeader As String = ""
            Dim receiveStringData As String = ""
            Dim request As WebRequest = Nothing
            Dim response As WebResponse
            Dim myCredential As NetworkCredential
            Dim str As String
            Dim headers As WebHeaderCollection
            Dim sw As StreamWriter

            Try
                request = WebRequest.Create(Url)
            Catch
                Success = False
                Return (Err.Description)
            End Try
            request.Method = "POST"
            request.ContentType = "text/xml"
            ' The data has already passed through ConvertToHTML_, so every character is ASCII and
            ' takes one byte when written. That keeps the character count equal to the byte count
            ' sent.
            request.ContentLength = data.Length
            request.Headers.Add("Method", "POST")
            request.PreAuthenticate = True
            myCredential = New NetworkCredential(UserName, Password)
            request.Credentials = myCredential
            request.Timeout = TimeOut

            'HEADER
            headers = request.Headers
            For x = 0 To headers.AllKeys.Length - 1
                str = ""
                For y = 0 To headers.AllKeys.GetValue(x).length - 1
                    str = str & headers.AllKeys.GetValue(x)(y)
                Next
                receiveString = receiveString & str & ": " & headers.GetValues(str)(0)
                receiveString = receiveString & vbNewLine
            Next

            'DATA
            Try
                ' Opening the request stream is where the connection is made, so network and
                ' credential errors can surface here.
                sw = New StreamWriter(request.GetRequestStream)
            Catch
                Success = False
                Return (Err.Description)
            End Try

            Try
                sw.Write(data)
            Catch
                Success = False
                Return (Err.Description)
            Finally
                ' Closing the writer flushes the body and ends the request stream. This has to
                ' happen before GetResponse is called below.
                sw.Close()
            End Try

            ' Get the response.
            Try
                ' An HTTP error status, a timeout or a refused login throws here, and its message
                ' becomes the returned text.
                response = request.GetResponse()
            Catch
                Success = False
                Return (Err.Description)
            End Try

            headers = response.Headers
            For x = 0 To headers.AllKeys.Length - 1
                str = ""
                For y = 0 To headers.AllKeys.GetValue(x).length - 1
                    str = str & headers.AllKeys.GetValue(x)(y)
                Next
                receiveStringHeader = receiveStringHeader & str & "-" & headers.GetValues(str)(0) & vbNewLine
            Next

            Try
                Dim myStream As StreamReader = New StreamReader(response.GetResponseStream)
                receiveStringData = receiveStringData & myStream.ReadToEnd
                receiveStringData = receiveStringData & vbNewLine
            Catch
                Success = False
                Return (Err.Description)
            Finally
                ' This runs even when the Catch above returns early, so the response is released
                ' on every path.
                response.Close()

            End Try

            request = Nothing
            response = Nothing

            Return receiveStringData
        End Function

        ''' <summary>
        ''' Every character with a code of 128 or more becomes a decimal reference, and ASCII
        ''' characters pass through unchanged, so the result is pure ASCII.
        ''' </summary>
        Public Shared Function ConvertToHTML_(ByVal text As String) As String
            ' The loop still walks the original string even though text is reassigned, because For
            ' Each took its enumerator first. Replace changes every copy of the character at once,
            ' so 'é' (233) turns into "&#233;" throughout.
            For Each K In text
                If AscW(K) >= 128 Then
                    Dim uni As String = "&#" & AscW(K) & ";"
                    text = text.Replace(K, uni)
                End If
            Next
            Return text
        End Function

        ''' <summary>
        ''' The scan reads the unchanged copy in source while replacements shrink text, so the
        ''' positions found stay valid.
        ''' </summary>
        Public Shared Function ConvertToHTML_back(ByVal text As String) As String
            Dim index As Integer = 0
            Dim asci As String = Nothing
            Dim source As String = text
            Dim replacement As String
            ' The loop starts at 1 so that source(K - 1) can check for the '&' in front of '#'.
            For K As Integer = 1 To source.Length - 1
                Dim v As String = source(K)
                If (v = "#" And source(K - 1) = "&") Then
                    index = source.IndexOf(";", K + 1)
                    ' If no ';' follows, asci keeps the value from the last reference found.
                    If index <> -1 Then asci = source.Substring(K + 1, index - K - 1)
                End If
                v = "&#" & asci & ";"
                Try
                    ' ChrW converts the digit string implicitly, so "233" gives 'é', and Replace
                    ' then swaps every "&#233;" in text at once.
                    replacement = ChrW(asci)
                    text = text.Replace(v, replacement)
                Catch
                    ' Not a decimal code, so the text is left as it is.
                End Try
            Next
            Return text
        End Function

        ''' <summary>
        ''' Unlike the POST methods, this has no Success flag, so an error description comes back in
        ''' the same string as page content.
        ''' </summary>
        Function GetData(pUrl As String, pUserName As String, pPassword As String, pTimeOut As Integer) As String
            Dim ReceiveData As String = ""
  
            Dim PageBuf As Char()
            Dim tempString As String
            Dim sr As StreamReader = Nothing
            Dim str As Stream = Nothing
            Dim bytes, n As Int32

            pTimeOut *= 1000

            Dim reqCredentials As NetworkCredential = New NetworkCredential(pUserName, pPassword)

            'Get the HTTP Request
            Dim req As WebRequest
            Try
                req = WebRequest.Create(pUrl)
            Catch
                ReceiveData = (Err.Description)
                GetData = ReceiveData
                Exit Function
            End Try
                
            req.PreAuthenticate = True

            req.Credentials = reqCredentials
            req.Timeout = pTimeOut
            Dim res As HttpWebResponse

            Try
                'Get the HTTP Response
                res = CType(req.GetResponse(), HttpWebResponse)
                Try
                    ' Get the Response Stream
                    str = res.GetResponseStream()

                    Dim ct As String = res.ContentType
                    Dim i As Integer = ct.IndexOf("charset=")
                    If (i <> -1) Then
                        ' For "text/html; charset=utf-8", i points at "charset=", and skipping its
                        ' 8 characters leaves "utf-8".
                        ct = ct.Substring(i + 8, ct.Length - i - 8)
                    Else
                        ct = "ISO-8859-1"
                        ct = "Windows-1250"
                    End If

                    ' An unknown charset name throws here and ends up as the error text set in the
                    ' Catch below.
                    Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(ct)

                    sr = New StreamReader(str, enc)

                    ReDim PageBuf(256)
                    ' The page is read 256 characters at a time. The loop stops when Read returns
                    ' 0 at the end of the stream.
                    bytes = sr.Read(PageBuf, 0, 256)

                    While bytes > 0
                        tempString = New String(PageBuf, 0, bytes)
                        ReceiveData &= tempString
                        bytes = sr.Read(PageBuf, 0, 256)
                        n += bytes
                    End While

                Catch
                    ReceiveData = (Err.Description)
                Finally
                    Try
                        ' A reader that was never made is skipped, so the error text set above stays.
                        str.Close()
                        If sr IsNot Nothing Then sr.Close()
                        res.Close()
                    Catch exc As Exception
                        System.Diagnostics.Debug.WriteLine(Err.Description)
                        ReceiveData = (Err.Description)
                    End Try
                End Try
            Catch
                ' Failures in GetResponse, such as a timeout, error status or bad credentials,
                ' land here and are returned as the text.
                System.Diagnostics.Debug.WriteLine(Err.Description)
                ReceiveData = (Err.Description)
            End Try
            GetData = ReceiveData
        End Function

    End Class

End Namespace
