Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text
Imports Xunit
Imports ValvoLia

' The start (Sub Main on a fresh user folder), sending and receiving through the main
' window's own handlers, the method list, the send headers and the URL box. Sends go to a loopback
' HttpListener. Each test uses its own user folder (Mono reads ApplicationData from XDG_CONFIG_HOME).
Public Class StartAndSendTests
    Implements IDisposable

    ''' <summary>What the loopback server saw of one request.</summary>
    Private Class Seen
        Public Method, Query, Body As String
        Public Headers As Specialized.NameValueCollection
    End Class

    ''' <summary>Answers every request with a small XML document until disposed.</summary>
    Private Class Server
        Implements IDisposable
        Public ReadOnly Url As String
        Public ReadOnly Requests As New List(Of Seen)
        Private ReadOnly listener As New HttpListener

        Public Sub New()
            Dim l As New TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
            l.Stop()
            Url = "http://127.0.0.1:" & port & "/svc/"
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            Dim t As New Threading.Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub Serve()
            Try
                While listener.IsListening
                    Dim ctx As HttpListenerContext = listener.GetContext()
                    Dim s As New Seen With {.Method = ctx.Request.HttpMethod, .Query = ctx.Request.Url.Query,
                        .Body = New StreamReader(ctx.Request.InputStream).ReadToEnd(), .Headers = ctx.Request.Headers}
                    If ctx.Request.Url.AbsolutePath.EndsWith("slow") Then Threading.Thread.Sleep(4000)
                    SyncLock Requests
                        Requests.Add(s)
                    End SyncLock
                    Dim b() As Byte = Encoding.UTF8.GetBytes("<ok><method>" & s.Method & "</method></ok>")
                    ctx.Response.ContentType = "text/xml"
                    ctx.Response.AddHeader("X-Answer", "yes")
                    If s.Method <> "HEAD" Then ctx.Response.OutputStream.Write(b, 0, b.Length)
                    ctx.Response.Close()
                End While
            Catch
            End Try
        End Sub

        Public Function Count() As Integer
            SyncLock Requests
                Return Requests.Count
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    ''' <summary>The main window as Sub Main opens it (after the options check).</summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>After each test: answers still on their way are let in, then the windows left open are closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        WaitFor(Function() False, 500)
        For Each f As Form In opened
            If Not f.IsDisposed Then f.Close()
        Next
        Application.DoEvents()
    End Sub

    Private Function StartMain(Optional ByVal freshHome As Boolean = True) As frmMain
        Dim f As frmMain = MainWindow.StartMain(freshHome)
        opened.Add(f)
        Return f
    End Function

    ''' <summary>A new request tab (File›New) holding text; it has its own file under XML\&lt;date&gt;\.</summary>
    Private Shared Sub NewRequestTab(ByVal f As frmMain, ByVal text As String)
        Click(f, "ToolStripMenuItemNew_Click")
        Dim send As TabControl = M(f, "tabControlSend")
        Editor(send.SelectedTab).Text = text
        Application.DoEvents()
    End Sub

    ' Sub Main as written on a fresh user folder: options check (defaults written), working
    ' folders, the licence state machine (a new machine gets the trial), the main window with the
    ' trial's title and no message box; closing saves config_last, and the next start reopens it.
    <Fact>
    Public Sub Start_runs_SubMain_gives_the_trial_and_reopens_config_last()
        NewHome()
        Dim mainMethod As MethodInfo = GetType(frmMain).Assembly.GetType("ValvoLia.main").GetMethod("Main")
        Dim titles As New List(Of String), boxes As New List(Of String), reopened As String = Nothing
        Dim runNo As Integer = 0, handledRun As Integer = -1
        Dim failure As Exception = Nothing
        ' Sub Main runs on a thread of its own: Mono keeps the ended Application.Run's main window as
        ' the owner of later drop-down menus on that thread, which would break the other tests.
        Dim ui As New Threading.Thread(
            Sub()
                DropOldWindowHandlers()
                Dim t As System.Windows.Forms.Timer = OnTick(Sub()
                                    Dim box As LORVATRO.UI.msgboxLORVATRO = OpenForm(Of LORVATRO.UI.msgboxLORVATRO)()
                                    If box IsNot Nothing Then boxes.Add(box.Text) : box.Close() : Return
                                    Dim f As frmMain = OpenForm(Of frmMain)()
                                    If f Is Nothing OrElse Not f.Visible OrElse handledRun = runNo Then Return
                                    handledRun = runNo
                                    titles.Add(f.Text)
                                    Dim send As TabControl = M(f, "tabControlSend")
                                    If runNo = 0 Then
                                        NewRequestTab(f, "<kept>1</kept>")
                                        Click(f, "ToolStripMenuItemSaveAll_Click")
                                    Else
                                        reopened = Editor(send.TabPages(send.TabPages.Count - 1)).Text
                                    End If
                                    f.Close()
                                End Sub)
                Try
                    mainMethod.Invoke(Nothing, New Object() {New String() {}})
                    runNo = 1
                    DropOldWindowHandlers()
                    mainMethod.Invoke(Nothing, New Object() {New String() {}})
                Catch ex As Exception
                    failure = ex
                Finally
                    t.Dispose()
                End Try
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(60000))
        Assert.Null(failure)
        Dim wd As String = Var.SharedVariables.WorkingDirectory
        Assert.True(File.Exists(wd & "config\options.xml"))
        Assert.Contains("<saveChboxUseFireWall>False</saveChboxUseFireWall>", File.ReadAllText(wd & "config\options.xml"))
        Assert.True(Directory.Exists(wd & "XML") AndAlso Directory.Exists(wd & "Log"))
        Assert.True(File.Exists(Var.SharedVariables.WorkingDirectoryLicence & "XML.dat"))
        Assert.True(File.Exists(wd & "config\config_last.zip"))
        Assert.Equal(2, titles.Count)
        Assert.StartsWith("LORVATRO Transmitter ", titles(0))
        Assert.EndsWith(" - Freeware", titles(0))
        Assert.Empty(boxes)
        Assert.Equal("<kept>1</kept>", reopened)
    End Sub

    ' Post of a saved request tab (btnPost, Actions›Post, Shift+Enter), PUT through the method
    ' list; the answer opens in a new response tab with its headers, a log row and a full progress
    ' bar, and Save All asks where to keep it once edited.
    <Fact>
    Public Sub Post_sends_the_saved_tab_and_opens_the_answer()
        Using srv As New Server
            Dim f As frmMain = StartMain()
            Dim rec As TabControl = M(f, "tabControlReceived")
            Dim txtURL As ComboBox = M(f, "txtURL")
            Dim lstInfo As ListView = M(f, "lstInfo")
            NewRequestTab(f, "<order><id>7</id></order>")
            Run(f, "AddHeader", "X-Test", "abc")
            Run(f, "AddHeader", "ReadWriteTimeout", "60000")   ' in milliseconds
            txtURL.Text = srv.Url & "post"
            Dim tabs As Integer = rec.TabPages.Count
            Click(f, "BtnPOstSelected_Click")
            WaitFor(Function() rec.TabPages.Count > tabs)
            Assert.Equal(1, srv.Count())
            Assert.Equal("POST", srv.Requests(0).Method)
            Assert.Equal("<order><id>7</id></order>", srv.Requests(0).Body)
            Assert.Equal("abc", srv.Requests(0).Headers("X-Test"))
            Assert.Equal(tabs + 1, rec.TabPages.Count)
            Assert.Contains("<method>POST</method>", Editor(rec.SelectedTab).Text)
            Assert.Contains(CType(M(f, "aLORVATRO_R"), ArrayList).Cast(Of ZensaLin.HTTPheaders)(), Function(h) h.Name = "X-Answer" AndAlso h.Value = "yes")
            Assert.Contains(lstInfo.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems(5).Text = "Completed")
            Assert.Equal(100, CType(M(f, "prBar"), ProgressBar).Value)
            Editor(rec.SelectedTab).Text = "<edited/>"
            Editor(rec.SelectedTab).rtx.Scintilla.Focus()   ' the caret stays in the answer
            WaitFor(Function() rec.SelectedTab.Text.EndsWith("*"), 1600)
            Dim kept As String = TabsAndConfigTests.NewFile("kept.xml")
            Using New TabsAndConfigTests.Answer(kept)
                Click(f, "btnSaveAllResponse_Click")   ' Save All asks where to keep an edited answer
            End Using
            Assert.Equal("<edited/>", File.ReadAllText(kept))
            Assert.Equal("kept.xml", rec.TabPages(tabs).Text.Trim())

            CType(M(f, "comMethod"), ComboBox).SelectedIndex = 1 ' PUT
            Click(f, "POSTToolStripMenuItem_Click")
            WaitFor(Function() rec.TabPages.Count > tabs + 1)
            Assert.Equal("PUT", srv.Requests(1).Method)
            Assert.Contains("<order><id>7</id></order>", srv.Requests(1).Body)
            Assert.Equal("text/xml", srv.Requests(1).Headers("Content-Type"))   ' the tab's ContentType header

            CType(M(f, "comMethod"), ComboBox).SelectedIndex = 0
            Run(f, "txtURL_KeyDown", txtURL, New KeyEventArgs(Keys.Enter Or Keys.Shift))
            WaitFor(Function() rec.TabPages.Count > tabs + 2)
            WaitFor(Function() srv.Count() > 3, 1000)
            Assert.Equal(3, srv.Count())
            Assert.Equal("POST", srv.Requests(2).Method)
            Assert.Equal(1, txtURL.Items.Count)   ' the URL history holds the address once
            f.Close()
        End Using
    End Sub

    ' GET (Get button), OPTIONS and PATCH through the method list (Actions›Get), a JSONP URL by Enter
    ' in the URL box, which gets the callback parameter, and the timeout in seconds.
    <Fact>
    Public Sub Get_options_and_jsonp_reach_the_server()
        Using srv As New Server
            Dim f As frmMain = StartMain()
            Dim rec As TabControl = M(f, "tabControlReceived")
            Dim txtURL As ComboBox = M(f, "txtURL")
            txtURL.Text = srv.Url & "get"
            Dim tabs As Integer = rec.TabPages.Count
            Click(f, "btnGEt_Click")
            WaitFor(Function() rec.TabPages.Count > tabs)
            Assert.Equal("GET", srv.Requests(0).Method)
            Assert.Contains("<method>GET</method>", Editor(rec.SelectedTab).Text)
            Click(f, "btnSaveResponse_Click_1")   ' the answer has no file yet: Save gives it one
            Assert.Contains("<method>GET</method>", File.ReadAllText(CType(rec.SelectedTab.Tag, LORVATRO.UI.TagControlClass).FileName))

            CType(M(f, "comMethod"), ComboBox).SelectedIndex = 2 ' OPTIONS
            Click(f, "GETToolStripMenuItem_Click")
            WaitFor(Function() rec.TabPages.Count > tabs + 1)
            Assert.Equal("OPTIONS", srv.Requests(1).Method)
            CType(M(f, "comMethod"), ComboBox).SelectedIndex = 7 ' PATCH
            Click(f, "GETToolStripMenuItem_Click")
            WaitFor(Function() rec.TabPages.Count > tabs + 2)
            Assert.Equal("PATCH", srv.Requests(2).Method)

            CType(M(f, "comMethod"), ComboBox).SelectedIndex = 0
            txtURL.Text = srv.Url & "jsonp"
            Assert.Equal(" Get JSONP", CType(M(f, "btnGet"), LORVATRO.UI.EPObutton).Caption)
            Run(f, "txtURL_KeyDown", txtURL, New KeyEventArgs(Keys.Enter))
            WaitFor(Function() rec.TabPages.Count > tabs + 3)
            Assert.Equal("GET", srv.Requests(3).Method)
            Assert.Equal("?callback=callback", srv.Requests(3).Query)

            ' The Timeout(s) box is in seconds: 1 s ends the wait for an answer that takes 4 s.
            CType(M(f, "numTimeout"), Control).Text = "1"
            txtURL.Text = srv.Url & "slow"
            Dim started As DateTime = Now
            Click(f, "btnGEt_Click")
            WaitFor(Function() rec.TabPages.Count > tabs + 4, 8000)
            Assert.True((Now - started).TotalSeconds < 3.5)
            Assert.DoesNotContain("<ok>", Editor(rec.SelectedTab).Text)

            ' The JSON request replaces a request parameter that follows another one.
            CType(M(f, "numTimeout"), Control).Text = "10"
            NewRequestTab(f, "{""a"":1}")
            txtURL.Text = srv.Url & "jsonp?x=1&request=old"
            Run(f, "txtURL_KeyDown", txtURL, New KeyEventArgs(Keys.Enter))
            WaitFor(Function() rec.TabPages.Count > tabs + 5)
            Assert.StartsWith("?x=1&request=", srv.Requests(5).Query)
            Assert.EndsWith("&callback=callback", srv.Requests(5).Query)

            txtURL.Text = srv.Url.Replace("http://", "HTTP://") & "upper"   ' a scheme typed in capitals
            Click(f, "btnGEt_Click")
            WaitFor(Function() rec.TabPages.Count > tabs + 6)
            Assert.Equal("GET", srv.Requests(6).Method)
            f.Close()
        End Using
    End Sub

    ' Post All sends every send tab, each answer in its own tab; the Repeat box repeats the tabs
    ' as edited after the code's own question is answered Yes.
    <Fact>
    Public Sub Post_all_and_repeat_send_every_tab()
        Using srv As New Server
            Dim f As frmMain = StartMain()
            Dim rec As TabControl = M(f, "tabControlReceived")
            NewRequestTab(f, "<a>1</a>")
            NewRequestTab(f, "<b>2</b>")
            CType(M(f, "txtURL"), ComboBox).Text = srv.Url & "all"
            Dim tabs As Integer = rec.TabPages.Count
            Click(f, "POSTAllToolStripMenuItem_Click")
            WaitFor(Function() rec.TabPages.Count = tabs + 2)
            Assert.Equal(New String() {"<a>1</a>", "<b>2</b>"}, srv.Requests.Select(Function(r) r.Body).OrderBy(Function(b) b).ToArray())
            Assert.Equal(tabs + 2, rec.TabPages.Count)

            Editor(CType(M(f, "tabControlSend"), TabControl).SelectedTab).Text = "<b>3</b>"
            CType(M(f, "numRepeat"), TextBox).Text = "2"
            Dim question As String = Nothing
            Using t As System.Windows.Forms.Timer = OnTick(Sub()
                                          Dim box As LORVATRO.UI.msgboxLORVATRO = OpenForm(Of LORVATRO.UI.msgboxLORVATRO)()
                                          If box Is Nothing Then Return
                                          question = CType(M(box, "txtMessage"), Control).Text
                                          Run(box, "btnOK_Click", Nothing, EventArgs.Empty)
                                      End Sub)
                Click(f, "POSTAllToolStripMenuItem_Click")
                WaitFor(Function() rec.TabPages.Count = tabs + 6)
            End Using
            Assert.Contains("repeat a selected action 2 times", question)
            Assert.Equal(2, srv.Requests.Skip(2).Count(Function(r) r.Body = "<b>3</b>"))
            f.Close()
        End Using
    End Sub

    ' The method list sets the captions, the enabled buttons and the METHOD header.
    <Fact>
    Public Sub Method_list_sets_captions_buttons_and_METHOD_header()
        Dim f As frmMain = StartMain()
        Dim comMethod As ComboBox = M(f, "comMethod")
        Dim btnPost As LORVATRO.UI.EPObutton = M(f, "btnPost")
        Dim btnGet As LORVATRO.UI.EPObutton = M(f, "btnGet")
        Dim methodHeader = Function() CType(M(f, "aLORVATRO_H"), ArrayList).Cast(Of ZensaLin.HTTPheaders)().First(Function(h) h.Name = "METHOD").Value
        Run(f, "AddHeader", "METHOD", "POST")

        comMethod.SelectedIndex = 1 ' PUT
        Assert.Equal(" PUT", btnPost.Caption)
        Assert.True(btnPost.Enabled)
        Assert.False(btnGet.Enabled)
        Assert.Equal("PUT", methodHeader())

        comMethod.SelectedIndex = 4 ' DELETE
        Assert.Equal(" DELETE", btnGet.Caption)
        Assert.True(btnGet.Enabled)
        Assert.False(btnPost.Enabled)
        Assert.Equal("DELETE", methodHeader())

        comMethod.SelectedIndex = 0
        Assert.True(btnPost.Enabled AndAlso btnGet.Enabled)
        f.Close()
    End Sub

    ' Actions›Modify Send Headers → frmHeaders, Add → frmAddHeader, Update: the header is sent
    ' and kept in the saved configuration.
    <Fact>
    Public Sub Send_headers_dialog_adds_a_header_that_is_sent_and_stored()
        Using srv As New Server
            Dim f As frmMain = StartMain()
            ' Mono does not tick a timer again while its handler runs, so the handler only posts the
            ' button clicks (the Add click opens the next modal dialog).
            Dim stage As Integer = 0
            Using t As System.Windows.Forms.Timer = OnTick(Sub()
                                          Dim addForm As frmAddHeader = OpenForm(Of frmAddHeader)()
                                          If addForm IsNot Nothing AndAlso addForm.Visible AndAlso stage = 1 Then
                                              CType(M(addForm, "txtName"), Control).Text = "X-Added"
                                              CType(M(addForm, "txtValue"), Control).Text = "v1"
                                              stage = 2
                                              addForm.BeginInvoke(Sub() Run(addForm, "btnOK_Click", Nothing, EventArgs.Empty))
                                              Return
                                          End If
                                          Dim hf As frmHeaders = OpenForm(Of frmHeaders)()
                                          If hf Is Nothing OrElse Not hf.Visible OrElse addForm IsNot Nothing Then Return
                                          If stage = 0 Then
                                              stage = 1
                                              hf.BeginInvoke(Sub() Run(hf, "btnAdd_Click", Nothing, EventArgs.Empty))
                                          ElseIf stage = 2 Then
                                              stage = 3
                                              hf.BeginInvoke(Sub() Run(hf, "btnOK_Click", Nothing, EventArgs.Empty))
                                          End If
                                      End Sub)
                Click(f, "ModifySendHeadersToolStripMenuItem_Click")
            End Using
            CType(M(f, "txtURL"), ComboBox).Text = srv.Url & "h"
            Dim rec As TabControl = M(f, "tabControlReceived")
            Dim tabs As Integer = rec.TabPages.Count
            Click(f, "btnGEt_Click")
            WaitFor(Function() rec.TabPages.Count > tabs)
            Assert.Equal("v1", srv.Requests(0).Headers("X-Added"))

            Dim cfg As String = Var.SharedVariables.WorkingDirectory & "config\config_headers.xml"
            Run(f, "SaveConfiguration", cfg, False)
            Dim ds As New DataSet
            ds.ReadXml(cfg)
            Assert.Contains(ds.Tables("HEADERS").Rows.Cast(Of DataRow)(), Function(r) r("Name").ToString() = "X-Added" AndAlso r("Value").ToString() = "v1")
            f.Close()
        End Using
    End Sub

    ' The port follows the URL, https shows the certificate field, and the URL history is kept
    ' for the next start (drop-down and autocomplete).
    <Fact>
    Public Sub Url_box_port_certificate_and_history()
        Using srv As New Server
            Dim f As frmMain = StartMain()
            Dim txtURL As ComboBox = M(f, "txtURL")
            txtURL.Text = "https://127.0.0.1:8443/x"
            Assert.Equal("8443", CType(M(f, "numPort"), Control).Text)
            Assert.True(CType(M(f, "txtCertificate"), Control).Visible)
            txtURL.Text = srv.Url & "hist"
            Assert.False(CType(M(f, "txtCertificate"), Control).Visible)
            Dim rec As TabControl = M(f, "tabControlReceived")
            Dim tabs As Integer = rec.TabPages.Count
            Click(f, "btnGEt_Click")
            WaitFor(Function() rec.TabPages.Count > tabs)
            f.Close()
            Application.DoEvents()

            Dim g As frmMain = StartMain(False)
            Dim url2 As ComboBox = M(g, "txtURL")
            Assert.Contains(srv.Url & "hist", url2.Items.Cast(Of Object)().Select(Function(o) o.ToString()))
            Assert.Contains(srv.Url & "hist", url2.AutoCompleteCustomSource.Cast(Of String)())
            g.Close()
        End Using
    End Sub

End Class
