' Menu, tab and drag-and-drop handlers for the main form, working on shared form state: the send
' and receive tab controls, the request header list bound to the send header grid, the response
' header list and the current Mode. Files reach the send tabs by drag-drop or the open dialog, and
' each tab's Tag carries its file name, which the editor, tooltip and PUT code read back. Saved
' configuration files fill the connection fields and rebuild the header list. Responses can be
' written to a temporary file for a chosen external program. A version check fetches a remote XML
' file and compares dotted version strings.
Option Explicit On
Imports LORVATRO.Config
Imports LORVATRO.UI
Imports LORVATRO.Secure
Imports LORVATRO.Licence
Imports Var
Imports LORVATRO.Storage
Imports ZensaLin
Imports System.Web
Imports System.Xml
Imports System.ComponentModel
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    ''' <summary>
    ''' Opens FileName in the configured XML editor, or with the shell's default association when
    ''' the register option is off. The literal "clear", in any case, means no file is loaded, so a
    ''' notice is shown instead. If anything in the Try fails, including reading the options, the
    ''' default-association open is tried once more before an error message object is built.
    ''' </summary>
    Private Sub OpenXMLEditor(ByVal FileName As String, ByVal ComponentName As String)
        Dim sResp As String = Nothing
        Dim Message As LORVATRO.UI.msgboxLORVATRO
        Try

            ' Read before the file checks so the editor path is already known when the launch
            ' below needs it.
            sResp = LORVATRO.Config.options.returnValue("saveTxtXMLeditor", LocalSetting)
            If FileName Is Nothing Then Exit Sub
            If UCase(FileName) = UCase("clear") Then
                LORVATRO.UI.MessageBox.Show("No file was loaded.", LORVATRO.UI.msgboxLORVATRO.dlg.Information)
                Exit Sub
            End If
            Dim pUseReg As Boolean = LORVATRO.Config.options.returnValue("saveChboxUseRegister", LocalSetting)
            If pUseReg Then
                ' The file name is wrapped in quotes so paths with spaces reach the editor as a
                ' single argument.
                Process.Start(sResp, """" & FileName & """")
            Else
                Process.Start(FileName)
            End If

        Catch
            Try
                Process.Start(FileName)
            Catch
                Message = New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.Critical, Err.Description, SharedVariables.ApplicationName, "", "")
            End Try

            If sResp <> "notepad.exe" Then
            Else
            End If

        End Try


    End Sub
    ''' <summary>
    ''' The file name comes from the TagControlClass held in the selected send tab's Tag. Tabs
    ''' without such a tag make the cast fail, which leaves sFileName as Nothing, so no editor is
    ''' opened.
    ''' </summary>
    Private Sub OpenXMLEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim sFileName As String = Nothing

        Try

            Dim TagText As TagControlClass = DirectCast(tabControlSend.SelectedTab.Tag, TagControlClass)
            sFileName = TagText.FileName

        Catch ex As Exception

        End Try

        If sFileName Is Nothing Then
        Else
            ' The name of the tab's first child control is passed as the component name.
            OpenXMLEditor(sFileName, tabControlSend.SelectedTab.Controls(0).Name)
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        CloseApp()

    End Sub


    ''' <summary>
    ''' Shows the options dialog, passing the inverse of the shareware flag. OpenPrograms runs only
    ''' when the dialog returns OK, so a cancelled dialog leaves the current program setup
    ''' untouched.
    ''' </summary>
    Private Sub DefaultSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultSettingsToolStripMenuItem.Click

        Dim frmOption As New LORVATRO.Config.frmOptionXMLTransmitter(Not SharedVariables.Shareware)
        Dim fres As MsgBoxResult = frmOption.ShowDialog

        If fres = MsgBoxResult.Ok Then
            OpenPrograms()
        End If

    End Sub

    Private Sub ViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Display()
    End Sub


    Private Sub TemplatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemplatesToolStripMenuItem.Click
        OpenTemplate()
    End Sub

    Private Sub HTTPStatusCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTTPStatusCodeToolStripMenuItem.Click

        Dim frmSTC As New frmStatusCode
        frmSTC.ShowDialog()

    End Sub

    Private Sub SendFeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFeedbackToolStripMenuItem.Click
        Dim frmFeedBackDialog As New LORVATRO.Licence.frmFeedBack("feedback@vendor-mail.example", SharedVariables.WorkingDirectory)
        frmFeedBackDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' ApplicationDir is joined directly to the file name, so it must already end with a path
    ''' separator. A missing PDF or a missing viewer lands in the Catch as an error box.
    ''' </summary>
    Private Sub LicenseAgreementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseAgreementToolStripMenuItem.Click
        Try
            Process.Start(SharedVariables.ApplicationDir & "License.pdf")
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Error)
        End Try
    End Sub

    ''' <summary>
    ''' After a successful registration dialog, the activation key request is sent first and
    ''' SetMyNAME runs next, so the displayed name reflects the new licence.
    ''' </summary>
    Private Sub EnterLicenseCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterLicenseCodeToolStripMenuItem.Click
        Dim DLGRes As MsgBoxResult
        Dim frmR As New LORVATRO.Licence.frmRegistrationCode(SharedVariables.LicenceName, SharedVariables.WorkingDirectory, SharedVariables.VersionMajor, SharedVariables.VersionMinor, SharedVariables.ApplicationName)
        DLGRes = frmR.ShowDialog

        If DLGRes = MsgBoxResult.Ok Then
            SendActivateKey()
            SetMyNAME()
        End If
    End Sub

    Private Sub RequestActivationCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RequestActivationCodeToolStripMenuItem.Click
        SendActivateKey()
    End Sub

    Private Sub EnterActivationCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterActivationCodeToolStripMenuItem.Click
        ActivateSoft()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Try
            Process.Start(SharedVariables.ApplicationDir & "ValvoLia.pdf")
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Error)
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frmAboutDialog As New frmAbout2(SharedVariables.HomePage, SharedVariables.email)
        frmAboutDialog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the request side and the progress display only. The received side and the log are
    ''' left as they are.
    ''' </summary>
    Private Sub ClientSideToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientSideToolStripMenuItem1.Click
        CloseRequest()
        clearProgress()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click



    End Sub

    ''' <summary>
    ''' The received header grid is unbound as well as the received tabs being closed, so stale
    ''' response headers do not stay visible.
    ''' </summary>
    Private Sub ServeSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServeSideToolStripMenuItem.Click
        CloseReceived()
        Me.rtxtReceivedHttpHeader.DataSource = Nothing
        clearProgress()
    End Sub

    Private Sub LogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogToolStripMenuItem.Click
        ClearInfo()
        clearProgress()
    End Sub

    ''' <summary>
    ''' Combines the client, log and server clears, so request, log, received tabs, received header
    ''' grid and progress are all reset.
    ''' </summary>
    Private Sub AllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem1.Click
        CloseRequest()
        ClearInfo()
        CloseReceived()
        Me.rtxtReceivedHttpHeader.DataSource = Nothing
        clearProgress()
    End Sub



    Private Sub btnStyleSheet_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub



    Private Sub EpObutton1_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ShowHideXSLTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ShowHideXSLTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' The tooltip follows the selected tab's file name. A tab whose Tag is not a TagControlClass
    ''' throws on the cast, the error is ignored, and the previous tooltip stays.
    ''' </summary>
    Private Sub tabControlSend_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlSend.SelectedIndexChanged
        HandleFirstTabs()
        Try
            Dim TagText As TagControlClass = DirectCast(tabControlSend.SelectedTab.Tag, TagControlClass)
            ttLORVATRO.SetToolTip(tabControlSend, TagText.FileName)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The save button is always disabled on the first tab, tab__0. On any other tab the button
    ''' keeps whatever enabled state it already had.
    ''' </summary>
    Private Sub HandleFirstTabs()
        Dim EnabledSave As Boolean = btnSaveSend.Enabled
        If tabControlSend.SelectedTab.Name = tab__0.Name Then
            btnSaveSend.Enabled = False
        Else
            btnSaveSend.Enabled = EnabledSave
        End If

    End Sub

    Private Sub ShowClientXSD(ByVal Display As Boolean)


    End Sub

    Private Sub ShowServerXSD(ByVal Display As Boolean)


    End Sub


    ''' <summary>
    ''' Loads connection settings and request headers from a configuration XML file. If fFileName
    ''' does not exist, a file is looked up in the working directory's config folder instead. For
    ''' example, "orders.xml" becomes "...config\config_orders.xml". For "config_orders.xml" the
    ''' doubled prefix "config_config_" is collapsed back to "config_orders.xml".
    ''' </summary>
    Private Sub LoadFromConfigurationFile(ByVal fFileName As String)
        If fFileName Is Nothing Then Exit Sub
        Dim sConfig As String
        If Not System.IO.File.Exists(fFileName) Then
            sConfig = SharedVariables.WorkingDirectory & "config\" & "config_" & System.IO.Path.GetFileNameWithoutExtension(fFileName) & ".xml"
            sConfig = sConfig.Replace("config_config_", "config_")
        Else
            sConfig = fFileName
        End If

        If System.IO.File.Exists(sConfig) Then
            Dim aDS As DataSet
            Try
                ' A read failure is logged as an alert and aborts the load, so no field is
                ' changed.
                aDS = GetTable(sConfig)
            Catch
                AddInfoText(Err.Description, Now(), Now, "Alert")
                Exit Sub
            End Try
            Dim tmpTable As DataTable = aDS.Tables("Configuration")
            If tmpTable Is Nothing Then Exit Sub
            With tmpTable
                ' Only the first row of the Configuration table is used, and the column names are
                ' given in upper case. A table without a Login column ends the load before any
                ' field is touched.
                Dim row As DataRow = .Rows.Item(0)

                If Not .Columns.Contains("Login") Then
                    Exit Sub
                End If
                txtUsername.Text = row.Item(UCase("Login"))
                ' The stored password is passed through makeCode in decrypt mode before it is
                ' shown.
                txtPassword.Text = LORVATRO.Secure.myCode.makeCode(row.Item(UCase("Password")), myCode.enm.decrypt)
                txtURL.Text = row.Item(UCase("URL"))

                Try
                    ' A missing or unreadable Certifikate column falls back to an empty
                    ' certificate path instead of aborting the load.
                    txtCertificate.FileName = row.Item(UCase("Certifikate"))
                Catch
                    txtCertificate.FileName = ""
                End Try


                Dim t As String = CStr(row.Item(UCase("Timeout")))
                ' An empty timeout defaults to 10. For example, "" becomes 10 and then the text
                ' "10", while "30" stays 30.
                If t = "" Then
                    t = 10
                End If
                numTimeout.Text = CInt(t)

                numPort.Text = CInt(row.Item(UCase("Port")))
                Try
                    ' Mode is read from a column named exactly "Mode". A missing or non-integer
                    ' value falls back to HTTP_POST_GET.
                    Mode = CInt(row.Item("Mode"))
                Catch
                    Mode = frmMain.eMode.HTTP_POST_GET
                End Try

            End With
            If aDS.Tables.Contains("HEADERS") Then
                Dim tmp As DataTable = aDS.Tables("HEADERS")


                ' The grid is detached before the bound header list is cleared and refilled, then
                ' reattached below so it shows the new list.
                rtxtSendHttpHeader.DataSource = Nothing
                aLORVATRO_H.Clear()

                For I As Integer = 0 To tmp.Rows.Count - 1
                    Dim rr As DataRow = tmp.Rows.Item(I)
                    Try

                        ' Each HEADERS row becomes one header entry. A row lacking Name or Value
                        ' is logged as an alert and skipped, and the remaining rows still load.
                        Dim HTTPhead As New HTTPheaders
                        HTTPhead.Name = rr.Item("Name")
                        HTTPhead.Value = rr.Item("Value")


                        aLORVATRO_H.Add(HTTPhead)
                    Catch
                        AddInfoText(Err.Description, Now(), Now, "Alert")

                    End Try

                Next
                rtxtSendHttpHeader.DataSource = aLORVATRO_H

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the folder for temporary response files under the user's roaming application data
    ''' folder. The result ends with a backslash so a file name can be appended directly.
    ''' </summary>
    Private Function GetWorkingDirectory() As String
        Dim DataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)


        DataPath = DataPath & "\LORVATROConsulting\ValvoLia\XML\"

        Return DataPath


    End Function

    ''' <summary>
    ''' Saves ResponseText to a new GUID-named file and opens it with the program chosen in the
    ''' options. Nothing is done unless the default-program option is on. An option that cannot be
    ''' read counts as off.
    ''' </summary>
    Private Sub OpenInExternalProgram(ByVal ResponseText As String)
        Dim xProgram As String

        Dim pUseDefaultProg As Boolean

        Dim ex As Exception

        Dim fName As String = ""

        Try
            pUseDefaultProg = options.returnValue("saveChboxUseDefaultProgram", SharedVariables.WorkingDirectory)
        Catch ex
            pUseDefaultProg = False
        End Try


        If pUseDefaultProg Then
            xProgram = options.returnValue("savetxtDefaultProgram", SharedVariables.WorkingDirectory)
        Else
            Exit Sub
        End If

        ' "LORVATRO Transmitter" as the chosen program means the response stays inside this
        ' window, so no file is written.
        If xProgram = "LORVATRO Transmitter" Then Exit Sub


        Try

            Dim FileGuid As Guid = Guid.NewGuid()
            Dim FileName As String = FileGuid.ToString
            ' The file type is chosen by upper-cased search, so it ignores case. Text containing
            ' "<?xml version" gets ".xml". Text with both "<body>" and "<head>" gets ".html".
            ' Anything else gets ".txt".
            If ResponseText.ToUpper.IndexOf("<?XML VERSION") > -1 Then
                fName = GetWorkingDirectory() & FileName & ".xml"
            Else
                If ResponseText.ToUpper.IndexOf("<BODY>") > -1 AndAlso ResponseText.ToUpper.IndexOf("<HEAD>") > -1 Then
                    fName = GetWorkingDirectory() & FileName & ".html"
                Else
                    fName = GetWorkingDirectory() & FileName & ".txt"
                End If
            End If

            ' The file is written before the program is checked, so the "Web browser" choice can
            ' load it from disk.
            Dim StreamWriter As New IO.StreamWriter(fName)
            StreamWriter.Write(ResponseText)
            StreamWriter.Close()
            If xProgram = "Web browser" Then
                OpenResponseInWebBrowser(fName)
                Exit Sub
            End If


            ' An empty program name shows a prompt, and the already written file stays behind. Any
            ' exception in this block is swallowed without a message.
            If xProgram.Length = 0 Then
                LORVATRO.UI.MessageBox.Show("Please select external program to open.", LORVATRO.UI.msgboxLORVATRO.dlg.Error)
            Else
                Process.Start(xProgram, """" & fName & """")
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Shows a local response file in a new received tab that holds a docked WebBrowser. Building a
    ''' Uri from a local path gives a file URI. The tab is named and titled after the current URL
    ''' text and is selected at once.
    ''' </summary>
    Private Sub OpenResponseInWebBrowser(ByVal fileName As String)

        Dim Tp As New TabPage
        Dim wBrwsr As New WebBrowser
        Dim myUri As New Uri(fileName)
        wBrwsr.Url = myUri
        Tp.Controls.Add(wBrwsr)
        Tp.Controls(0).Dock = DockStyle.Fill
        Tp.Name = txtURL.Text
        Tp.Text = txtURL.Text

        tabControlReceived.TabPages.Add(Tp)
        tabControlReceived.SelectedTab = Tp
    End Sub

    Private Sub rxtxReceived_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try


            Dim FileDirectory As String
            If pLastUri Is Nothing Then
                pLastUri = txtURL.Text
            End If
            Dim myUri As New Uri(pLastUri)
            Dim f As String = ""
            FileDirectory = myUri.AbsolutePath
            If myUri.Segments(myUri.Segments.Length - 1).IndexOf(".") <> -1 Then
                FileDirectory = ""
                For I As Integer = 0 To myUri.Segments.Length - 2
                    FileDirectory = FileDirectory & myUri.Segments(I)
                Next
                ' The trailing slash is trimmed here and added back after the host and port are
                ' prefixed, so the result ends with exactly one slash.
                If FileDirectory.EndsWith("/") Then
                    FileDirectory = FileDirectory.Substring(0, FileDirectory.Length - 1)
                End If
            End If
            f = "ftp://" & myUri.Host & ":" & myUri.Port.ToString & FileDirectory
            If Not f.EndsWith("/") Then
                f = f & "/"
            End If

        Catch

            ' Invalid URI text, such as an empty URL box, raises a UriFormatException that is
            ' shown here.
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Critical)

        End Try


    End Sub

    Private Sub txtURL_Move(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuStrip1_ItemClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuMain.ItemClicked

    End Sub

    Private Sub lblAdvert_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAdvert.LinkClicked

        Process.Start("http://www.shareit.com/product.html?cart=1&productid=300157526&languageid=1&cookies=1&currencies=USD_EUR,GBP")

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor-site.example/solutions/technology/xml-transmitter-pro")
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor-site.example/solutions/technology/pdf-merge")

    End Sub

    Private Sub pictFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("http://www.vendor-site.example/solutions/sap-integration/connector")

    End Sub


    Private Sub itemLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itemLog.Click
        ClearInfo()
        clearProgress()
    End Sub

    ''' <summary>
    ''' A double-click on the received area issues a GET only in ftp mode. In other modes it does
    ''' nothing.
    ''' </summary>
    Private Sub rxtxReceived_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If Mode = eMode.ftp Then
            GETmode(True)
        Else
        End If
    End Sub

    ''' <summary>
    ''' Toggles the collapsed state of the main split container's first panel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SplitContainerMain.Panel1Collapsed = Not SplitContainerMain.Panel1Collapsed

    End Sub

    ''' <summary>
    ''' Sends the file of the second send tab, which is TabPages(1) rather than the selected tab, as
    ''' the request body. Connection values come from the form fields, and firewall and proxy values
    ''' come from the options. The response opens in a new received tab.
    ''' </summary>
    Private Sub btnPUT_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim TagText As TagControlClass
        TagText = DirectCast(tabControlSend.TabPages(1).Tag, TagControlClass)

        Dim FileName As String = TagText.FileName
        Dim success As Boolean
        Dim httpCode As Integer
        Dim httpText As String
        Dim fs As IO.StreamReader = Nothing

        Dim IsTextFile As Boolean = Utils.FindFileTypeIsText(FileName)
        ' The body is read with encoding detection, and the text-or-binary flag is passed to
        ' SendData with it.
        Dim sBody As String = Utils.LoadStreamWithEncodingDetection(FileName)

        Dim sURL As String

        Dim lorvatroHTTP As New ZensaLin.HTTP
        sURL = Me.txtURL.Text


        Dim proxyUserName As String = options.returnValue("savetxtproxyUser", SharedVariables.WorkingDirectory)
        Dim xuseFireWall As Boolean

        Try
            ' A firewall flag that cannot be converted to Boolean is logged and treated as off.
            xuseFireWall = Convert.ToBoolean(options.returnValue("saveChboxUseFireWall", SharedVariables.WorkingDirectory))
        Catch
            AddInfoText(Err.Description, Now(), Now, "Alert")
            xuseFireWall = False
        End Try

        Dim proxyUserPass As String = options.returnValue("savetxtproxyPass", SharedVariables.WorkingDirectory)
        Dim fireHost As String = options.returnValue("savetxtfireHost", SharedVariables.WorkingDirectory)


        ' The response header list is cleared before the call so headers from an earlier request
        ' are not mixed in.
        aLORVATRO_R.Clear()
        Dim sResp As String = lorvatroHTTP.SendData(sURL, txtUsername.Text, txtPassword.Text, numTimeout.Text, aLORVATRO_R, comMethod.Text, aLORVATRO_H, sBody, success, Nothing, IsTextFile, xuseFireWall, fireHost, proxyUserName, proxyUserPass, httpText, httpCode)
        MakeHeaders_R_Look()

        ' An OPTIONS request is answered mostly in headers, so each response header is appended to
        ' the body as a "Name : Value" line.
        If comMethod.Text = "OPTIONS" Then
            For I As Integer = 0 To aLORVATRO_R.Count - 1
                Dim HTTPhead As HTTPheaders = aLORVATRO_R.Item(I)
                sResp = sResp & HTTPhead.Name & " : " & HTTPhead.Value & ControlChars.CrLf
            Next

        End If


        CreateNewReceivedTab(sResp, httpText, Nothing, aLORVATRO_R)


    End Sub

    Private Sub btnPost_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.PaddingChanged

    End Sub

    Private Sub EpObutton3_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.myClick

        CreateWsdl()

    End Sub

    ''' <summary>
    ''' Returns the value of the first request header named SOAPACTION, compared in upper case, or
    ''' an empty string when there is none.
    ''' </summary>
    Private Function FindSoapActionHeader() As String


        Dim que As String = ""
        For I As Integer = 0 To aLORVATRO_H.Count - 1
            Dim HTTPhead As HTTPheaders = aLORVATRO_H.Item(I)
            If HTTPhead.Name.ToUpper = "SOAPACTION" Then
                que = HTTPhead.Value
                Exit For
            End If

        Next
        Return que
    End Function
    ''' <summary>
    ''' Forwards to the WSDL menu handler with Nothing for sender and arguments, so that handler
    ''' must not depend on them.
    ''' </summary>
    Private Sub toolCreateWSDLfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolCreateWSDLfile.Click
        ToolStripMenuItemCreateWSDL_Click(Nothing, Nothing)
    End Sub

    Private Sub CheckForTheLatestVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Fetches a remote XML file and returns True only when its Program_Change_Info value is a
    ''' higher version than the running one. Both versions are returned through the ByRef
    ''' parameters: ver1 holds the local version, built as major.minor.build, and ver2 holds the
    ''' remote one.
    ''' </summary>
    Private Function CheckExistNewer(ByRef ver1 As String, ByRef ver2 As String) As Boolean

        Dim CheckExistBoolean As Boolean

        Dim lorvatroHTTP As New ZensaLin.HTTP

        Try

            Dim ProxyUserName As String
            Try
                ' A missing proxy user name becomes empty instead of aborting the check.
                ProxyUserName = options.returnValue("savetxtproxyUser", SharedVariables.WorkingDirectory)
            Catch ex As Exception
                ProxyUserName = ""

            End Try

            Dim xuseFireWall As Boolean


            Try


                xuseFireWall = Convert.ToBoolean(options.returnValue("saveChboxUseFireWall", SharedVariables.WorkingDirectory))
            Catch
                AddInfoText(Err.Description, Now(), Now, "Alert")
                xuseFireWall = False
            End Try
            Dim ProxyUserPass As String
            ProxyUserPass = options.returnValue("savetxtproxyPass", SharedVariables.WorkingDirectory)

            Dim FireHost As String
            FireHost = options.returnValue("savetxtfireHost", SharedVariables.WorkingDirectory)

            Dim payLoad As String
            ' The shared request and response header lists are passed to the request, so the
            ' user's request headers are sent with it.
            payLoad = lorvatroHTTP.GetData("http://www.vendor-site.example/ValvoLia.xml", "", "", 10, aLORVATRO_R, "GET", aLORVATRO_H, False, Nothing, xuseFireWall, FireHost, ProxyUserName, ProxyUserPass)


            Dim startPos As Integer
            startPos = payLoad.IndexOf("<Program_Change_Info>")
            Dim endPos As Integer = payLoad.IndexOf("</Program_Change_Info>")
            ' The offset 21 is the length of "<Program_Change_Info>", so only the text between the
            ' tags is taken. If either tag is absent, IndexOf returns -1, Substring throws, and
            ' the Catch returns False.
            Dim skt As String = payLoad.Substring(payLoad.IndexOf("<Program_Change_Info>") + 21, payLoad.IndexOf("</Program_Change_Info>") - payLoad.IndexOf("<Program_Change_Info>") - 21)
            ver2 = skt
            ver1 = SharedVariables.VersionMajor & "." & SharedVariables.VersionMinor & "." & SharedVariables.Build

            ' The versions are compared part by part as integers, so "3.10.1" is newer than
            ' "3.9.12". A version part that is not numeric makes CInt throw,
            ' which the Catch turns into False.
            If (CompareVersionParts(ver1, ver2) < 0) Then
                CheckExistBoolean = True
            Else
                CheckExistBoolean = False
            End If


        Catch
            ' Every failure, whether network, parsing or version format, is logged as an alert and
            ' reported as no newer version.
            AddInfoText(Err.Description, Now(), Now, "Alert")
            CheckExistBoolean = False
        End Try
        Return CheckExistBoolean

    End Function

    ''' <summary>
    ''' Compares dotted versions numerically part by part and returns the sign of the first
    ''' difference. A missing part counts as 0. For example, "3.10" against "3.10.1" compares 0 with
    ''' 1 at the third part and returns -1, while "3.10" against "3.10.0" returns 0.
    ''' </summary>
    Private Shared Function CompareVersionParts(ByVal a As String, ByVal b As String) As Integer
        Dim pa() As String = a.Split("."c)
        Dim pb() As String = b.Split("."c)
        For I As Integer = 0 To Math.Max(pa.Length, pb.Length) - 1
            Dim x As Integer = 0
            Dim y As Integer = 0
            If I < pa.Length Then x = CInt(pa(I))
            If I < pb.Length Then y = CInt(pb(I))
            If x <> y Then Return x.CompareTo(y)
        Next
        Return 0
    End Function


    Private Sub btnLoad_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Opens a response file, either pFile or one picked in a dialog, in a new send page. The
    ''' dialog starts in the saved XML folder, or in the last folder used when none is saved.
    ''' </summary>
    Private Sub OpenResponseFile(Optional ByVal pFile As String = "")
        Dim fileContent As String = ""
        Dim filename As String
        Dim pLastPath As String
        Try
            pLastPath = options.returnValue("savetxtXMLLabel", LocalSetting)

        Catch
            pLastPath = ""
        End Try
        If pLastPath.Length = 0 Then
            pLastPath = OpenConfigurationFileDialogLastPath
        End If
        ' An empty pFile means the user picks a file. A cancelled dialog yields Nothing or an
        ' empty name, and then nothing is loaded.
        If pFile.Length = 0 Then
            filename = DLGopen(dlgType.xml, pLastPath)
        Else
            filename = pFile

        End If
        Me.Cursor = Cursors.WaitCursor
        Try

            If Not filename Is Nothing Then
                If filename.Length > 0 Then

                    ' The folder is remembered so the next dialog starts there when no saved
                    ' folder exists.
                    OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(filename)
                    Dim fs As System.IO.StreamReader = New IO.StreamReader(filename)
                    Try
                        fileContent = fs.ReadToEnd
                    Finally
                        ' The reader is closed in Finally so the file is not left locked if
                        ' reading fails.
                        fs.Close()
                    End Try

                    createBlankPage(False, filename, fileContent, False, True, System.IO.Path.GetFileName(filename), False)

                End If


            End If
        Finally
            ' The arrow cursor is restored in Finally so a failed load does not leave the wait
            ' cursor showing.
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub


    Private Sub btnLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabControlSend_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlSend.DragEnter
        ' Only file lists get the Copy effect. Other data gets None, so the form does not accept
        ' it.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Each dropped path containing "config_" (case-sensitive, anywhere in the path) opens as a
    ''' configuration. Every other path opens as a file. For example, "C:\x\config_orders.xml" loads
    ''' settings, while "C:\x\orders.xml" opens a send tab.
    ''' </summary>
    Private Sub tabControlSend_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlSend.DragDrop


        Try

            Dim arrFn As System.Array = e.Data.GetData(DataFormats.FileDrop)

            For I As Integer = 0 To arrFn.Length - 1
                If Not arrFn Is Nothing Then
                    Dim strFilename As String
                    strFilename = arrFn.GetValue(I).ToString
                    If strFilename.IndexOf("config_") <> -1 Then
                        OpenConfiguration(strFilename)
                    Else
                        OpenFile(strFilename, False)
                    End If
                End If
            Next
        Catch
            ' The first failing file stops the rest of the drop and is logged as an alert.
            AddInfoText(Err.Description, Now(), Now, "Alert")
        Finally
            ' Brings the form to the front after a drop from another window, even when the drop
            ' failed.
            Me.Activate()
        End Try

    End Sub

    ''' <summary>
    ''' Received tabs accept file lists the same way as send tabs do.
    ''' </summary>
    Private Sub tabControlReceived_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlReceived.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None

        End If

    End Sub


End Class
