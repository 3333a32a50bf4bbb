Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports LORVATRO.config
Imports LORVATRO.Licence
Imports LORVATRO.Secure
Imports Xunit

' Preferences in config\options.xml, feedback sending, the licence code and trial checks.
' Each test gets its own empty user folders (Mono reads ApplicationData from XDG_CONFIG_HOME).
Public Class SettingsTests

    Private Shared Sub FreshUserFolder()
        ' A new empty temp folder becomes the user's config root, so each test starts with no
        ' options, licence or other stored files.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir)
    End Sub

    ' The forms' designer controls and handlers are Friend/Private.
    Private Shared Function Ctl(ByVal form As Object, ByVal name As String) As Object
        ' VB exposes designer WithEvents controls as properties, so GetProperty finds them. The
        ' result is an Object that callers use late-bound (.Value, .Text).
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form, Nothing)
    End Function

    Private Shared Function Run(ByVal form As Object, ByVal method As String, ByVal ParamArray args() As Object) As Object
        ' Arguments are passed positionally, so event handlers are called with (Nothing,
        ' EventArgs.Empty) just as a click would call them.
        Return form.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, args)
    End Function

    <Fact>
    Public Sub Preferences_are_written_to_options_xml_and_read_back_when_the_dialog_opens_again()
        FreshUserFolder()
        Dim dir As String = Var.SharedVariables.WorkingDirectory
        Assert.Equal("1", options.returnValue("saveMode", dir))   ' defaults written for the missing file

        Dim f As New frmOptionXMLTransmitter(True)
        f.Show()
        ' This is a late-bound assignment, and the string "25" is converted to the control's Value
        ' type.
        Ctl(f, "savenumTimeOut").Value = "25"
        Ctl(f, "savetxtproxyPass").Text = "pa55 word"
        Run(f, "btnSave_Click", Nothing, EventArgs.Empty)

        Assert.Equal("25", options.returnValue("savenumTimeOut", dir & "\config\options.xml"))
        Assert.NotEqual("pa55 word", options.returnValue("savetxtproxyPass", dir))   ' the password is kept coded
        Assert.Equal("True", options.returnValue("saveChboxHttpHeaders", dir))   ' the panes as a fresh start shows them
        Assert.Equal("XML\", options.returnValue("savetxtConfig", dir))   ' the default folder
        ' A second dialog reads the file when it opens; the password appears in clear again, so
        ' the coding is undone on reading.
        Dim g As New frmOptionXMLTransmitter(True)
        g.Show()
        Assert.Equal("25", Ctl(g, "savenumTimeOut").Value)
        Assert.Equal("pa55 word", Ctl(g, "savetxtproxyPass").Text)
        g.Close()
    End Sub

    <Fact>
    Public Sub The_licence_code_checksum_refuses_malformed_codes()
        FreshUserFolder()
        Dim f As New frmRegistrationCode("XMLTR21", Var.SharedVariables.WorkingDirectory, 2, 1, "LORVATRO Transmitter")
        ' An empty code, a code that is too short, and three groups of five letters whose checksum
        ' does not hold must all be refused.
        For Each code As String In {"", "12345", "AAAAA-AAAAA-AAAAA"}
            Ctl(f, "txtLicenceCode").Caption = code
            ' CheckCode is private and comes back boxed as Object through Run, hence the CBool.
            Assert.False(CBool(Run(f, "CheckCode")))
        Next
    End Sub

    ' Enter Activation Code: the check reads this machine's disk through Var's HDDinfo (WMI stand-in).
    <Fact>
    Public Sub The_activation_code_check_refuses_a_made_up_code()
        Dim msg As String = ""
        ' msg is passed ByRef so that CheckCode can hand back the reason for refusing.
        Assert.False(myCheck.CheckCode("ABCDE-00QWERTY123", msg, 2, 1))
        Assert.Equal("No valid code for this program version", msg)
    End Sub

    <Fact>
    Public Sub A_new_licence_folder_gives_the_trial_and_one_older_than_FreeMonth_is_expired()
        FreshUserFolder()
        Dim lic As New EPOlicense
        ' In a folder with nothing in it, LicFileUnblock reads False.
        Assert.False(lic.LicFileUnblock)
        lic.LicenceCreate()
        ' A licence file just created passes the check and writes no block file.
        Assert.True(lic.LicenceCheck())
        Assert.False(File.Exists(lic.LicFileBlock))

        ' The file LicenceCreate writes, as it would have written it FreeMonth + 1 months ago.
        FreshUserFolder()
        lic.LicenceCreate()
        Dim lines As String() = File.ReadAllLines(lic.LicFile)
        For i As Integer = 0 To lines.Length - 1
            ' Each line is parsed as a date and moved back FreeMonth + 1 months; for example, if
            ' FreeMonth were 1, each date would move back two months.
            lines(i) = CDate(lines(i)).AddMonths(-(Var.SharedVariables.FreeMonth + 1)).ToShortDateString()
        Next
        File.WriteAllLines(lic.LicFile, lines)
        ' The out-of-date licence fails the check, and the block file is written as a result.
        Assert.False(lic.LicenceCheck())
        Assert.True(File.Exists(lic.LicFileBlock))
    End Sub

    <Fact>
    Public Sub Feedback_is_posted_to_the_feedback_address()
        FreshUserFolder()
        ' A loopback proxy takes the request meant for the vendor host.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the operating system pick a free port, which is then read back from
        ' LocalEndpoint.
        listener.Start()
        ' Every WebRequest that has no proxy of its own now goes to the listener, which sees the
        ' absolute URL in the request line.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Dim seen As String = ""
        Dim server As New Threading.Thread(
            Sub()
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim buffer(65535) As Byte
                    Dim n As Integer
                    ' Reads are added up until the body text arrives or the client closes, because
                    ' a request can come in more than one read.
                    Do
                        n = stream.Read(buffer, 0, buffer.Length)
                        seen &= Encoding.UTF8.GetString(buffer, 0, n)
                    Loop Until n = 0 OrElse seen.Contains("It works.")
                    ' A minimal 200 reply with a Content-Length lets the client finish reading and
                    ' return.
                    Dim answer As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 2" & vbCrLf & vbCrLf & "ok")
                    stream.Write(answer, 0, answer.Length)
                End Using
            End Sub)
        server.Start()

        Dim f As New frmFeedBack("feedback@vendor.example", Var.SharedVariables.WorkingDirectory)
        Ctl(f, "txtFrom").Caption = "user@example.org"
        Ctl(f, "rtxtBody").Text = "It works."
        Run(f, "btnSend_Click", Nothing, EventArgs.Empty)
        ' Join waits at most 20 seconds; on timeout, seen holds whatever arrived so far and the
        ' assertions below judge that.
        server.Join(20000)
        listener.Stop()
        ' The default proxy is process-wide, so it is reset before other tests make requests.
        WebRequest.DefaultWebProxy = Nothing

        ' Through a proxy, the request line carries the full URL, which shows the host and script
        ' the feedback is posted to.
        Assert.StartsWith("POST http://www.vendor.example/myXMLTransmitter.php", seen)
        Assert.Contains("From:user@example.org", seen)
        Assert.Contains("Message:It works.", seen)
    End Sub

End Class
