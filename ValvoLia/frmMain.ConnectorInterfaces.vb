' Menu and button handlers on the main form that turn a connector interface description into a
' WSDL or a JSON/JSONP interface. The description can come from the request tab, the response tab,
' a live GET call or a wizard dialog. Most handlers only forward to generator methods elsewhere in
' the form. The rest read the selected tab's source control, the URL, credential and timeout
' fields, and the shared header list aLORVATRO_H. The JSON path parses the request and response
' out of the content, rewrites txtURL, opens two result pages and switches the header list to a
' JSON content type. Every change to txtURL re-runs ValueChange, and the timeout field is clamped
' as it is typed.
Imports System.Xml
Imports LORVATRO.UI
Imports System.Data.SqlTypes


Imports System.net

Imports System.IO
Imports LORVATRO.Storage
Imports WELRETRO.EPOXML
Imports System.Threading
Imports System.ComponentModel


Imports LORVATRO.MyDataCollection
Imports LORVATRO.Var


Partial Public Class frmMain
    Inherits frmUImain


#Region "windows control code"
#End Region

    Private Sub GenerateXMLFromXSDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnMergeXSDWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xmlWSDL As XmlDocument
        Dim originalXMLWSDL As String

        Dim rtxtSend As LORVATROSourceControl


        ' Assumes the selected page's first control is an LORVATROSourceControl. Any other control
        ' makes CType throw.
        rtxtSend = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), LORVATROSourceControl)
        ' The text is read from the page's editor buffer, not from any file behind the tab.
        originalXMLWSDL = rtxtSend.rtx.Scintilla.Text

        xmlWSDL = New XmlDocument


        ' Empty text is not parsed, so the document stays empty. Non-empty text that is not
        ' well-formed XML makes LoadXml throw, and nothing here catches it.
        If originalXMLWSDL.Length > 0 Then
            xmlWSDL.LoadXml(originalXMLWSDL)
        End If


    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestWithXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CreateTMIWSDLFromEXCWithXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The first flag is True; the second flag selects the XSD variant, and this item passes
        ' True.
        CreateWSDLfromEXCNew(True, True)

    End Sub

    Private Sub EPOXMLConnectorEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPOXMLConnectorEXCToolStripMenuItem.Click
        ' Menu enablement is recomputed from the current tab each time this item is clicked, not
        ' cached.
        EnableEXCGetLocalMenu()
    End Sub

    Private Sub EnableEXCGetLocalMenu()
        Dim sourceControl As LORVATROSourceControl
        ' Like the merge handler, this requires the selected received page's first control to be
        ' an LORVATROSourceControl.
        sourceControl = CType(tabControlReceived.SelectedTab.Controls(0), LORVATROSourceControl)
        ' DetectSourceInfo runs before eCustomFormat is read, so the format checks below reflect
        ' the text currently shown.
        sourceControl.DetectSourceInfo()

        ' The four WSDL items are enabled only for the ifwsdl response format. Every other format
        ' turns them off.
        If sourceControl.eCustomFormat = enmContentCustomFormat.LORVATROConnectorResponseIfwsdlExc Then
            CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Enabled = True
            CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Enabled = True
            CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Enabled = True
            CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Enabled = True
        Else

            CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Enabled = False
            CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Enabled = False
            CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Enabled = False
            CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Enabled = False
        End If

        ' This check is independent of the WSDL one. Because eCustomFormat holds a single value,
        ' at most one of the two groups ends up enabled.
        If sourceControl.eCustomFormat = enmContentCustomFormat.LORVATROConnectorResponseIfjsonExc Then
            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Enabled = True
            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Enabled = True
            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Enabled = True
            CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Enabled = True
        Else

            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Enabled = False
            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Enabled = False
            CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Enabled = False
            CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Enabled = False
        End If

    End Sub
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub CreateWSDLFromEPOXMLConnectorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim errString As String
        Dim content As String

        Dim tccSend As TagControlClass
        Dim sendCurrentFileName As String
        Dim savePostXML As Boolean = False


        ' Headers are cleared before the request file is read, so the generated interface does not
        ' inherit headers from an earlier call.
        RemoveHttpHeaders()
        Try  'get original XML

            ' If there is no selected tab, this read throws and the prompt is shown. The next line
            ' then throws again and ends in the outer catch.
            Try
                tccSend = tabControlSend.SelectedTab.Tag
            Catch ex As Exception
                errString = ""
                MessageBox.Show("Please open LORVATRO Connector IF xml file in the request.", msgboxLORVATRO.dlg.Ok)
            End Try

            ' CType raises InvalidCastException when the Tag holds some other type, and the outer
            ' catch reports it. A Tag of Nothing passes the cast and is handled just below.
            tccSend = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            If tccSend Is Nothing Then
                errString = ""
                MessageBox.Show("Please open LORVATRO Connector IF xml file in the request.", msgboxLORVATRO.dlg.Ok)
                Return
            End If
            sendCurrentFileName = tccSend.FileName
            ' A tab with no file name gives the same prompt as a missing tab and stops here.
            If sendCurrentFileName IsNot Nothing Then
                ' Saving runs before the file is read back from disk, and the content is then
                ' loaded with encoding detection rather than taken from the editor.
                SaveRequestAll(Nothing, True)
                content = Var.Utils.LoadStreamWithEncodingDetection(sendCurrentFileName)
            Else
                errString = ""

                MessageBox.Show("Please open LORVATRO Connector IF xml file in the request.", msgboxLORVATRO.dlg.Ok)
                Return
            End If


            ' The second argument is False on this request-tab path.
            CreateEPOFMIFWSDL(content, False)

        Catch oErr As System.Exception

            ' Err.Description holds the message of the exception just caught, so the dialog shows
            ' that text.
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Ok)


        End Try
    End Sub

    Private Sub TetstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXC()
    End Sub

    Private Sub ToolStripMenuItemXSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemXSD.Click
        CreateWsdl()
    End Sub

    Private Sub ContextMenuStripImportWSDL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripImportWSDL.Opening
        ' In shareware mode both items are disabled but the menu still opens, and the shareware
        ' notice is shown on every opening.
        ToolStripMenuItemWSDLImport.Enabled = Not Var.SharedVariables.Shareware
        ToolStripMenuItemResponse.Enabled = Not Var.SharedVariables.Shareware

        If Var.SharedVariables.Shareware Then
            ShowShareware()
        End If

    End Sub
    Private Sub CreateWSDLFromEPOXMLConnectorGETResponseWithXSDImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestWithXSDImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnClear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Load

    End Sub

    Private Sub labelOtherMethods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelOtherMethods.Click
    End Sub

    Private Sub btnEXC_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXC.myClick
        ' StoreUri runs before the menu appears, so the URL in effect when the button was pressed
        ' is recorded first.
        StoreUri()

        Dim menuPoint As Point = New Point()
        ' The point is an approximate screen position built from the form's location plus control
        ' offsets. For example, a form at (100,50), a button at (20,10) sized 80x25 and a Panel1
        ' height of 40 give X = 100+20+80-10 = 190 and Y = 50+10+25+30+40 = 155.
        menuPoint.X = Me.Location.X + btnEXC.Location.X + btnEXC.Width - 10
        menuPoint.Y = Me.Location.Y + btnEXC.Location.Y + btnEXC.Height + 30 + SplitContainerMain.Panel1.Height


        ContextMenuEXC.Show(menuPoint)
    End Sub



    Private Sub ToolStripMenuItemCreateWSDLfromEXC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew_General(False)

    End Sub

    Private Sub ToolStripSeparator2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ActionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionsToolStripMenuItem.Click

    End Sub

    Private Sub ToolStripMenuItem15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This forwards to another handler, passing Nothing for both sender and event arguments,
        ' so that handler must not use them.
        menuPostSAPWSDL_Click(Nothing, Nothing)
    End Sub

    Private Sub ContextMenuGet_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuGet.Opening

    End Sub

    Private Sub EXCIntegrationWizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXCIntegrationWizardToolStripMenuItem.Click
        Dim EPOFM_IF_Name As String
        Dim aHeaderTMP As ZensaLin.HTTPheaders

        Dim dexc As VELVAFEN.frmEXC = New VELVAFEN.frmEXC

        Try
            ' The interface name comes from the saved options. A missing or empty value falls back
            ' to "EPOFM".
            EPOFM_IF_Name = LORVATRO.config.options.returnValue("savetxtEPOFM", Var.SharedVariables.WorkingDirectory)
            If EPOFM_IF_Name Is Nothing OrElse EPOFM_IF_Name.Length = 0 Then
                EPOFM_IF_Name = "EPOFM"
            End If

            Dim EPOFM_URI As System.Uri
            Dim urlAddress As String
            urlAddress = txtURL.Text

            If Not urlAddress.EndsWith(EPOFM_IF_Name) OrElse urlAddress.IndexOf("xmlhandler") = 0 Then
                EPOFM_URI = New System.Uri(urlAddress)
                urlAddress = EPOFM_URI.Scheme & System.Uri.SchemeDelimiter.ToString & EPOFM_URI.Authority + "/lorvatro1soa/xmlhandler/" + EPOFM_IF_Name
            End If

            Try


                dexc.URL = urlAddress
                dexc.User = txtUsername.Text
                dexc.Password = txtPassword.Text
                dexc.Timeout = numTimeout.Text

                Dim n As Integer
                ' Header names are compared in upper case, so matching ignores case. If a name
                ' appears twice, the later header wins. Any failure in this block is swallowed, so
                ' the wizard still opens with whatever fields were set before the failure.
                For n = 0 To aLORVATRO_H.Count - 1
                    aHeaderTMP = aLORVATRO_H(n)
                    If aHeaderTMP.Name.ToUpper = "SOAPACTION" Then
                        dexc.SoapAction = aHeaderTMP.Value
                    End If

                    If aHeaderTMP.Name.ToUpper = "SAP-CLIENT" Then
                        dexc.SAP_Client = aHeaderTMP.Value
                    End If

                    If aHeaderTMP.Name.ToUpper = "SAP-LANGUAGE" Then
                        dexc.SAP_Language = aHeaderTMP.Value
                    End If

                Next

            Catch ex As Exception
            End Try

            dexc.TopMost = True

            Dim dr As DialogResult = dexc.ShowDialog()

            ' Only an OK result builds the interface, and errors during the build are swallowed
            ' without a message.
            If dr = Windows.Forms.DialogResult.OK Then
                Try
                    CreateInterfaceFromEXC(dexc)
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Builds the interface the wizard's choice names (WSDL, JSON or JSONP) from its answer.
    ''' </summary>
    Private Sub CreateInterfaceFromEXC(ByVal dexc As VELVAFEN.frmEXC)
        ' The wizard's response text is opened as a new page before any generator runs. The
        ' generators read their input from the open pages, for example
        ' CreateJSONInterfaceFromIFJSON reads the selected received tab.
        createBlankPage(False, "", dexc.EXCResponse, False, False, "", False)

        If dexc.responseType = VELVAFEN.frmEXC.EnmResponseType.WSDL Then
            CreateWSDLfromEXCNew(False, dexc.UseXSD)

        ElseIf dexc.responseType = VELVAFEN.frmEXC.EnmResponseType.JSON Then
            ' The wizard's URL is passed through, so CreateEPOFMIFJSON uses it instead of parsing
            ' a URL from the content.
            CreateJSONInterfaceFromIFJSON(False, dexc.URL)
        ElseIf dexc.responseType = VELVAFEN.frmEXC.EnmResponseType.JSONP Then
            CreateJSONInterfaceFromIFJSON(True, dexc.URL)
        End If

        txtURL.Text = txtURL.Text.Replace("?ifjson&", "?")
        txtURL.Text = txtURL.Text.Replace("?ifwsdl&", "?")
    End Sub

    Private Sub ToolStripCreateWSDLfromResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TalvozoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub CXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, True)
    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLFromEXCToolStripMenuItem2.Click
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub CreateTMIWSDLFromEXCwithExternalXSDFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, True)
    End Sub

    Private Sub ToolStripMenuItemCreateWSDLfromEXCXSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ToolStripMenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDlfromEXCNew_Local(True)
    End Sub

    Private Sub EXCIntegrationWizardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXCIntegrationWizardToolStripMenuItem1.Click

        Dim dexc As VELVAFEN.frmEXC = New VELVAFEN.frmEXC

        ' Unlike the other wizard entry point, this one passes txtURL unchanged and has no Try, so
        ' exceptions from the dialog or the build reach the caller.
        dexc.URL = txtURL.Text
        dexc.User = txtUsername.Text
        dexc.Password = txtPassword.Text
        dexc.Timeout = numTimeout.Text

        Dim aHeaderTMP As ZensaLin.HTTPheaders

        Dim n As Integer
        ' The same case-insensitive, last-one-wins header mapping as in the other wizard handler.
        For n = 0 To aLORVATRO_H.Count - 1
            aHeaderTMP = aLORVATRO_H(n)
            If aHeaderTMP.Name.ToUpper = "SOAPACTION" Then
                dexc.SoapAction = aHeaderTMP.Value
            End If

            If aHeaderTMP.Name.ToUpper = "SAP-CLIENT" Then
                dexc.SAP_Client = aHeaderTMP.Value
            End If

            If aHeaderTMP.Name.ToUpper = "SAP-LANGUAGE" Then
                dexc.SAP_Language = aHeaderTMP.Value
            End If

        Next

        dexc.TopMost = True

        Dim dr As DialogResult = dexc.ShowDialog()

        If dr = Windows.Forms.DialogResult.OK Then
            CreateInterfaceFromEXC(dexc)
        End If

    End Sub


    Private Sub CustomWSDLCreationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomWSDLCreationToolStripMenuItem.Click

    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLFromEXCToolStripMenuItem1.Click
        CreateWSDLfromEXCNew(True, False)
    End Sub

    ''' <summary>
    ''' This one handler serves both the response-tab item and the GET item, and both perform a live
    ''' request.
    ''' </summary>
    Private Sub CreateTMIWSDLresponseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLresponseTabToolStripMenuItem.Click, CreateTMIWSDLGETToolStripMenuItem.Click

        Dim sRes As String = ""
        Dim iCountResponse As Integer = 0
        Dim imethod As String
        Dim result As String

        Dim TimeoutSpecified As Boolean
        Dim certificateFile As String

        Dim result1 As String
        Dim bUseFireWall As Boolean
        Dim proxyUser As String
        Dim proxyPass As String
        Dim firehost As String
        ' This marks the thread running the handler as a background thread, so it does not keep
        ' the process alive on its own.
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim httpClient As New ZensaLin.HTTP
        ' The method argument for GetData is the name of pMethod with its first character dropped.
        imethod = pMethod.ToString().Substring(1)

        'get certificate
        certificateFile = Nothing

        proxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)

        Try
            ' An option missing from storage converts to False. Text that is not a Boolean throws,
            ' and the catch also yields False.
            bUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch
            bUseFireWall = False
        End Try

        proxyPass = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        firehost = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
        ' An "https" prefix in any case passes the certificate file. Otherwise Nothing is sent.
        If txtURL.Text.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            certificateFile = txtCertificate.FileName
        End If

        ' The call uses the URL, credentials, timeout, aLORVATRO_R and the shared header list,
        ' plus the proxy settings read from options above. It runs synchronously in this handler.
        result = httpClient.GetData(txtURL.Text, txtUsername.Text, txtPassword.Text, CInt(numTimeout.Text), aLORVATRO_R, imethod, aLORVATRO_H, TimeoutSpecified, certificateFile, bUseFireWall, firehost, proxyUser, proxyPass)

        iCountResponse = result.Length
        ' The fetched body goes to the WSDL generator with flags True and False. Its return value
        ' is not used here.
        result1 = CreateEPOFMIFWSDLNew(result, True, False)

    End Sub

    Private Sub CreateJSONFromLORVATROConnectorGETToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateJSONfromEXCNew_General()
    End Sub
    Private Sub CreateJSONFromLORVATROConnectorGETToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateJSONfromEXCNew_General()
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorGETToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorGETToolStripMenuItem.Click
        CreateWSDLfromEXCNew_General(False)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem.Click
        CreateWSDLfromEXCNew_General(True)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorresponseTabIfwsdlToolStripMenuItem.Click
        CreateWSDlfromEXCNew_Local(False)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorresponseTabIfwsdlXSDToolStripMenuItem.Click
        CreateWSDlfromEXCNew_Local(True)
    End Sub

    Private Sub CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorresponseTabIlToolStripMenuItem1.Click
        CreateJSONInterfaceFromIFJSON(False)
    End Sub

    Private Sub CreateJSONInterfaceFromIFJSON(ByVal IsJSONP As Boolean, Optional ByVal pURL As String = "")

        Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Dim selectedFile As String
            Dim content As String
            Dim jsonResult As String
            Dim sv As LORVATROSourceControl
            ' A selected page whose first control is named "rtxReceivedRequest" is refused with
            ' the xml prompt. Any other first control is converted to LORVATROSourceControl.
            If Not Me.tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest" Then
                sv = Me.tabControlReceived.SelectedTab.Controls(0)
                ' The JSON is formatted in the editor before the text is read, so the parser sees
                ' the formatted text.
                sv.FormatJSON()
                content = sv.rtx.Scintilla.Text
                If content = "" Then
                    MessageBox.Show("Please open LORVATRO Connector IF json file in the response.", msgboxLORVATRO.dlg.Ok)
                    Exit Sub
                End If

                selectedFile = System.IO.Path.GetTempFileName()


                ' CreateEPOFMIFJSON reports problems itself, through error pages or message boxes,
                ' and returns "ok" or "error". That value is not checked here.
                jsonResult = CreateEPOFMIFJSON(content, IsJSONP, pURL)


            Else
                MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", msgboxLORVATRO.dlg.Ok)
                Exit Sub
            End If
        Catch oErr As System.Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Ok)
        Finally
            ' The wait cursor is always restored, including on the early Exit Sub paths, because
            ' they leave through this Finally.
            Cursor = Windows.Forms.Cursors.Arrow
        End Try
    End Sub
    ''' <summary>
    ''' Parses the interface content into a request and a response, then updates txtURL and the
    ''' header list to match. It returns "error" only for empty content or a request/response parse
    ''' failure. Any other exception is shown in a message box and the function still returns "ok".
    ''' </summary>
    Private Function CreateEPOFMIFJSON(ByVal Content As String, ByVal IsJSONP As Boolean, ByVal pURL As String) As String
        Dim operation As String = ""
        Dim EPOFMIFAction As String = ""
        Dim sErr As String
        Dim ReplaceOperation As Boolean = False
        Dim myparseJSON As New EPOJSON.parseJSON
        Dim urlJSON As String = ""
        Dim urlJSONP As String = ""
        Dim isvaliduri As Boolean = True
        Dim JSONPCallBack As String
        Dim IFType As String = "JSON"
        Dim contentTypePresent As Boolean = False
        Dim oOriginalHeader As ZensaLin.HTTPheaders
        Dim sJSON As String
        Dim oUri As System.Uri
        Dim startIndex As Integer

        Dim i As Integer

        If IsJSONP Then
            IFType = "JSONP"
        End If
        ' The JSONP callback name comes from the saved options and defaults to "callback" when
        ' that option is missing or empty.
        JSONPCallBack = LORVATRO.config.options.returnValue("savetxtJSONPCallback", Var.SharedVariables.WorkingDirectory)

        If JSONPCallBack Is Nothing OrElse JSONPCallBack.Length = 0 Then
            JSONPCallBack = "callback"
        End If

        Try

            ' The emptiness check runs before Trim, so content made only of whitespace passes it
            ' and is parsed as an empty string.
            If Content.Length = 0 Then

                sErr = "Empty LORVATRO FM IF " + IFType + " file in the request tab"
                createBlankPage(False, "", sErr, False, True, "Error", False)
                Return "error"

            End If
            Content = Content.Trim()

            AddInfoText("Creation " + IFType + " from the LORVATRO IF file started", Now, Now, "true")
            If pURL.Length > 0 Then
                txtURL.Text = pURL
            Else
                operation = myparseJSON.parseOPERATION(Content)
                urlJSON = myparseJSON.parseEPOFMIF_URI(Content)

                If operation.Length = 0 Then
                    ReplaceOperation = False

                End If
                operation = operation.Trim()

                If operation.Length > 0 Then
                    txtURL.Text = urlJSON & "?operation=" & operation
                End If
            End If

            If IsJSONP Then
                ' JSONP switches the handler and interface names. "EPOFMJSON" is replaced only
                ' when "EPOFMJSONP" is absent, because Replace would otherwise turn an existing
                ' "EPOFMJSONP" into "EPOFMJSONPP".
                txtURL.Text = txtURL.Text.Replace("jsonhandler", "jsonphandler")
                If txtURL.Text.IndexOf("EPOFMJSONP") = -1 Then
                    txtURL.Text = txtURL.Text.Replace("EPOFMJSON", "EPOFMJSONP")
                End If

                ' A txtURL that is not an absolute URI throws here. The outer catch shows the
                ' message and the function returns "ok" without creating any pages.
                oUri = New System.Uri(txtURL.Text)
                Dim tempQuery As String = oUri.Query
                If oUri.Query.IndexOf("callback") > -1 Then
                    startIndex = oUri.Query.IndexOf("callback")
                    tempQuery = tempQuery.Substring(0, startIndex - 1)
                    tempQuery = tempQuery + "&callback=" + JSONPCallBack
                End If


            End If

            CleanNonVisibleCharacters()
            Try
                ' A failure parsing the request opens an error page and returns "error" before
                ' anything is displayed, and the header list is left untouched.
                sJSON = myparseJSON.parseEPOFMIF_REQUEST(Content)
            Catch ex As Exception
                sErr = " LORVATRO IF " + IFType + " request error- " + ex.Message
                createBlankPage(False, "", sErr, False, True, "Error", False)
                Return "error"
            End Try

            Try
                ' sErr is reused here to hold the parsed response text, not an error message.
                sErr = myparseJSON.parseEPOFMIF_RESPONSE(Content)

                If IsJSONP Then
                    ' One trailing ")" is removed before wrapping, so the result is never
                    ' double-closed. For example, "{"a":1})" and "{"a":1}" both become
                    ' "callback({"a":1})".
                    Dim isClosed = sErr.EndsWith(")")
                    If isClosed Then
                        sErr = sErr.Substring(0, sErr.Length - 1)
                    End If
                    sErr = JSONPCallBack + "(" + sErr + ")"
                End If

            Catch ex As Exception
                sErr = " LORVATRO IF " + IFType + " response error- " + ex.Message
                createBlankPage(False, "", sErr, False, True, "Error", False)
                Return "error"
            End Try

            AddInfoText("Creation " + IFType + ": request and response created", Now, Now, "true")

            ' The request goes to a page created with the first flag True and the response to one
            ' created with it False. DoEvents lets the form repaint between the two page
            ' creations.
            createBlankPage(True, "", sJSON, False, False, "", True)
            System.Windows.Forms.Application.DoEvents()
            createBlankPage(False, "", sErr, False, False, "", True)
            System.Windows.Forms.Application.DoEvents()
            AddInfoText("Creation " + IFType + ": request and response displayed", Now, Now, "true")

            'Check if soapaction present then delete it and check content type if present change it to json else add it 

            For i = aLORVATRO_H.Count - 1 To 0 Step -1
                ' The loop runs from the last index down, so removing a SOAPAction entry does not
                ' shift the entries that are still to be visited.
                oOriginalHeader = aLORVATRO_H(i)

                If oOriginalHeader.Name.ToUpper = "SOAPACTION" Then
                    aLORVATRO_H.Remove(oOriginalHeader)
                End If

                ' Both "CONTENT-TYPE" and "CONTENTTYPE" count as present, compared in upper case.
                ' Every matching entry is set to application/json.
                If oOriginalHeader.Name.ToUpper = "CONTENT-TYPE" Or oOriginalHeader.Name.ToUpper = "CONTENTTYPE" Then
                    contentTypePresent = True
                    oOriginalHeader.Value = "application/json"
                    ' Assigning back through Item(i) stores the changed value whether HTTPheaders
                    ' is a class or a structure.
                    aLORVATRO_H.Item(i) = oOriginalHeader

                End If
            Next

            'add content type header if not present
            If contentTypePresent = False Then
                ' The header is added only when no content-type entry existed, so the list never
                ' gains a second one from this path.
                oOriginalHeader = New ZensaLin.HTTPheaders
                oOriginalHeader.Name = "Content-Type"
                oOriginalHeader.Value = "application/json"

                aLORVATRO_H.Add(oOriginalHeader)

            End If

            ' The data source is cleared before it is reassigned, so the grid rebinds to the same
            ' list object and shows the edited headers.
            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H

        Catch oErr As System.Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
        End Try

        Return "ok"


    End Function

    Private Sub CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Click
        CreateJSONInterfaceFromIFJSON(False)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorGETToolStripMenuItem1.Click
        CreateWSDLfromEXCNew_General(False)
    End Sub


    Private Sub CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorGETXSDToolStripMenuItem1.Click
        CreateWSDLfromEXCNew_General(True)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorresponseTabToolStripMenuItem.Click
        CreateWSDlfromEXCNew_Local(False)
    End Sub

    Private Sub CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromLORVATROConnectorresponseTabXSDToolStripMenuItem.Click
        CreateWSDlfromEXCNew_Local(True)
    End Sub

    Private Sub CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem1.Click
        CreateJSONInterfaceFromIFJSON(True)
    End Sub

    Private Sub CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem2.Click
        CreateJSONInterfaceFromIFJSON(True)
    End Sub

    Private Sub numTimeout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numTimeout.TextChanged
        Try

            ' The text is parsed as Int16, capped at 15032 and floored at 1. Each correction sets
            ' Text, which raises this handler again, and the second pass then passes both checks.
            ' Empty text, non-numeric text or any value above 32767 throws, and the catch resets
            ' the field to 10 and logs the error.
            If Convert.ToInt16(numTimeout.Text) > 15032 Then
                MessageBox.Show("Maximum allowed timeout is: 15032", msgboxLORVATRO.dlg.Info)
                numTimeout.Text = 15032
            End If
            If Convert.ToInt16(numTimeout.Text) < 1 Then
                numTimeout.Text = 1
            End If

        Catch ex As Exception
            numTimeout.Text = 10
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub


    Private Sub ValueChange()
        Try
            Dim url As String
            url = RepairURI(txtURL.Text)



            Dim UriObj As New System.Uri(url)
            numPort.Text = UriObj.Port
            If UriObj.Scheme = "https" Then
                CertificateVisible(True)
            Else
                CertificateVisible(False)
            End If

            TryToFindJSONP()

            Try

                ' The port is read a second time from the unrepaired txtURL text. When that text
                ' parses, its port overwrites the one taken from the repaired URL, and a parse
                ' failure here is ignored.
                Dim u As System.Uri = New System.Uri(txtURL.Text)
                Dim builder As UriBuilder = New UriBuilder(u)
                numPort.Text = builder.Port
            Catch
            End Try

            SplitContainer2.Panel2Collapsed = False

        Catch
        End Try

    End Sub

    Private Sub txtURL_SelectedValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtURL.SelectedValueChanged
        ' Both selection and text changes land here. Code that assigns txtURL.Text, such as the
        ' JSON and wizard paths, re-enters ValueChange as well.
        Call ValueChange()

    End Sub
    Private Sub txtURL_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtURL.TextChanged
        Call ValueChange()
    End Sub

    Private Sub CreateJSONFromLORVATROConnectorGETToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorGETToolStripMenuItem.Click
        ' GetContent runs first so that the JSON generator reads the content it loads, not the
        ' page that was showing before.
        GetContent()
        CreateJSONInterfaceFromIFJSON(False)
    End Sub

    Private Sub CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateJSONPFromLORVATROConnectorresponseTabIfjsonToolStripMenuItem.Click

        GetContent()
        CreateJSONInterfaceFromIFJSON(True)
    End Sub
End Class
