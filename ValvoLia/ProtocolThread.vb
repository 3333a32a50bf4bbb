' Runs one HTTP or FTP request away from the UI and passes its text result back to a form. The
' constructor only stores the request settings. Each BeginProcessing method marks the thread it
' runs on as background. It then does the work: HTTP requests read the proxy settings from the
' options store and go through ZensaLin.HTTP, while the FTP listing uses an FTPclient. Finally it
' posts the text, its length and aLORVATRO_R to CallBackMethod through BeginInvoke on the sender
' control, so the callback runs on that control's thread.
Imports ZensaLin

Public Class ProtocolThread
    ''' <summary>
    ''' Only ever called through m_sender.BeginInvoke, so it runs on the thread that owns the sender
    ''' control, not on the worker thread.
    ''' </summary>
    Dim CallBackMethod As CallBackProtocol
    Dim pUserName As String
    Dim pCertificateFile As String
    Dim pPassword As String
    Dim pUrl As String
    Dim pTimeOut As Integer = 10
    Dim pUseFireWall As Boolean = False
    ''' <summary>
    ''' A new list is made for each instance. The HTTP calls get it to fill with HTTPheaders
    ''' entries, and then the same list object is handed to the callback.
    ''' </summary>
    Dim aLORVATRO_R As New ArrayList
    ''' <summary>
    ''' BeginInvoke needs this control to have a window handle when the request finishes, so the
    ''' form must still be open at that point.
    ''' </summary>
    Dim m_sender As ContainerControl = Nothing
    Dim pData As String
    Dim pLORVATRO_H As New ArrayList
    Dim pStartDate As Date
    Dim pCreateNEw As Boolean
    Dim pMethod As eMethod
    Dim pIsText As Boolean
    Dim pHttpText As String
    Dim pCharSet As String
    Dim pFileName As String
    Sub New(ByVal sender As ContainerControl, ByVal Username As String, ByVal Password As String, _
                ByVal Url As String, ByVal TimeOut As Integer, ByVal useFireWall As Boolean, _
                ByVal CertificateFile As String, ByVal aLORVATRO_H As ArrayList, _
                ByVal StartDate As Date, ByVal CreateNew As Boolean, _
                ByVal data As String, ByVal Method As eMethod, ByVal IsText As Boolean, ByVal FileName As String, ByVal HttpText As String, _
                ByVal cb As CallBackProtocol)
        pIsText = IsText
        pMethod = Method
        pUserName = Username
        pPassword = Password
        pUrl = Url
        ' The timeout arrives in seconds and is kept in seconds; ZensaLin.HTTP turns it into
        ' milliseconds. The default of 10 is replaced on every construction.
        pTimeOut = TimeOut
        pUseFireWall = useFireWall
        pCertificateFile = CertificateFile
        CallBackMethod = cb
        Me.pLORVATRO_H = aLORVATRO_H
        Me.pStartDate = StartDate
        Me.pCreateNEw = CreateNew
        Me.m_sender = sender
        Me.pData = data
        Me.pFileName = FileName
        Me.pHttpText = HttpText
    End Sub
    Public Sub BeginProcessingPOST()
        Dim str As String = ""
        Dim siz As Integer = 0
        ' A background thread does not keep the process alive, so closing the application does not
        ' wait for a request that is still running.
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim sMethod As String
        Dim success As Boolean
        Dim c As New HTTP
        ' The verb is the enum name without its first letter, so eMethod.ePUT becomes "PUT" and
        ' eOPTIONS becomes "OPTIONS".
        sMethod = Me.pMethod.ToString.Substring(1)
        Dim pProxyUser As String
        Dim bUseFireWall As Boolean
        ' The proxy user, password, host and firewall switch are read from the options store in
        ' the working directory on every request, so changes to the settings apply to the next
        ' request.
        pProxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
        ' If the stored firewall text can't be converted to a Boolean, the request goes out
        ' without the proxy instead of failing.
        Try
            bUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch ex As Exception
            bUseFireWall = False
        End Try
        Dim pProxyPass As String
        pProxyPass = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        Dim pProxyHost As String
        pProxyHost = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
        Dim httpText As String = "", httpCode As Integer = 0
        ' PUT uploads the file at pFileName. Every other method sends pData as the body. Only
        ' SendData fills httpText, so after a PUT the callback gets "".
        If pMethod <> eMethod.ePUT Then
            str = c.SendData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, sMethod, pLORVATRO_H, pData, success, pCertificateFile, pIsText, bUseFireWall, pProxyHost, pProxyUser, pProxyPass, httpText, httpCode)
            ' If the call returns Nothing, siz stays 0.
            If (str IsNot Nothing) Then siz = str.Length
        Else

            str = c.SendFile(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, sMethod, pLORVATRO_H, pFileName, success, pCertificateFile, bUseFireWall, pProxyHost, pProxyUser, pProxyPass)
            If (str IsNot Nothing) Then siz = str.Length
        End If


        ' BeginInvoke queues the callback and returns at once, so the worker thread ends without
        ' waiting for the form. The argument order must match CallBackProtocol, and the running
        ' thread's name goes along with the start date and create-new flag.
        m_sender.BeginInvoke(CallBackMethod, str, siz, pCharSet, aLORVATRO_R, Nothing, Threading.Thread.CurrentThread.Name, pStartDate, pCreateNEw, httpText)
    End Sub

    Public Sub BeginProcessingGET()
        Dim str As String = "", siz As Integer = 0
        Dim bIstext As Boolean
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim c As New HTTP
        Dim sMethod As String
        Dim pHTTPHeaders As HTTPheaders
        sMethod = Me.pMethod.ToString.Substring(1)
        Dim pProxyUser As String
        Dim bUseFireWall As Boolean
        pProxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
        Try
            bUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch ex As Exception
            bUseFireWall = False
        End Try
        Dim pProxyPass As String
        pProxyPass = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        Dim pProxyHost As String
        pProxyHost = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
        str = c.GetData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, sMethod, pLORVATRO_H, bIstext, pCertificateFile, bUseFireWall, pProxyHost, pProxyUser, pProxyPass)
        ' siz is taken before the header lines are added. For a HEAD reply with a 120-character
        ' body, siz stays 120 however many header lines follow.
        siz = str.Length
        ' For OPTIONS and HEAD, the response headers that GetData put in aLORVATRO_R are added to
        ' the text as "Name : Value" lines.
        If pMethod = eMethod.eOPTIONS Or pMethod = eMethod.eHEAD Then
            For A As Integer = 0 To aLORVATRO_R.Count - 1
                pHTTPHeaders = DirectCast(aLORVATRO_R(A), HTTPheaders)
                str += pHTTPHeaders.Name & " : " & pHTTPHeaders.Value & vbCrLf
            Next
        End If


        ' Unlike the POST path, this passes the HttpText given to the constructor rather than text
        ' from the response.
        m_sender.BeginInvoke(CallBackMethod, str, siz, pCharSet, aLORVATRO_R, Nothing, Threading.Thread.CurrentThread.Name, pStartDate, pCreateNEw, pHttpText)
    End Sub
    Public Sub BeginProcessingPOSTftp()
        Dim str As String = ""
        Dim siz As Integer = 0
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim sMethod As String
        Dim success As Boolean
        Dim c As New HTTP
        sMethod = Me.pMethod.ToString.Substring(1)
        Dim pProxyUser As String
        Dim bUseFireWall As Boolean
        pProxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
        Try
            bUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch ex As Exception
            bUseFireWall = False
        End Try
        Dim pProxyPass As String
        pProxyPass = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        Dim pProxyHost As String
        pProxyHost = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
        Dim httpText As String, httpCode As Integer
        ' The body is always pData sent with SendData; this method has no file upload branch like
        ' the PUT case in BeginProcessingPOST.
        str = c.SendData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, sMethod, pLORVATRO_H, pData, success, pCertificateFile, pIsText, bUseFireWall, pProxyHost, pProxyUser, pProxyPass, httpText, httpCode)
        siz = str.Length

        m_sender.BeginInvoke(CallBackMethod, str, siz, pCharSet, aLORVATRO_R, Nothing, Threading.Thread.CurrentThread.Name, pStartDate, pCreateNEw)
    End Sub
    Public Sub BeginProcessingGETftp()
        Dim siz As Integer = 0
        Dim removeDirectory As Boolean
        Dim uriAdd = New Uri(pUrl)
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim ftp As LORVATRO.XMLProtocolModule.FTPclient
        Dim listfiles As List(Of String)
        Dim strFiles = ""
        Try
            'Get result
            Dim dirPath = uriAdd.AbsolutePath
            If (uriAdd.Segments(uriAdd.Segments.Length - 1).IndexOf(".") <> -1) Then
                dirPath = ""
                For I As Integer = 0 To uriAdd.Segments.Length - 2
                    dirPath += uriAdd.Segments(I)
                Next
            Else
                If (Not dirPath.EndsWith("/")) Then
                    dirPath += "/"
                End If
            End If
            ftp = New LORVATRO.XMLProtocolModule.FTPclient("ftp://" & uriAdd.Host, pUserName, pPassword)
            listfiles = ftp.ListDirectory(dirPath)
            strFiles = ""
            ' Every name is followed by CR+LF, and that counts toward siz. The names "a" and "bc"
            ' give "a", CRLF, "bc", CRLF, which is 7 characters.
            For Each strItem As String In listfiles
                strFiles += strItem
                strFiles += ControlChars.NewLine
            Next
            siz = strFiles.Length
            removeDirectory = True
        Catch
            strFiles = Err.Description
            removeDirectory = False
        End Try
        ' Nothing in the FTP path adds to aLORVATRO_R before it is handed to the callback.
        m_sender.BeginInvoke(CallBackMethod, strFiles, siz, pCharSet, aLORVATRO_R, Nothing, Threading.Thread.CurrentThread.Name, pStartDate, pCreateNEw)
    End Sub

End Class
