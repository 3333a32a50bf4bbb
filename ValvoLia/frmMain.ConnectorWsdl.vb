' Builds WSDL and XSD pages from a LORVATRO IF file, and also opens dropped files and sends posts
' (once or repeated). menuPostSAPWSDL_Click posts the selected send tab's file with proxy settings
' from the config options. A SOAP fault or a non-XML reply is shown raw in a new page. An XML
' reply goes to CreateEPOFMIFWSDL, which reads the operation name, namespace and URI from
' EPOFMIF_* elements, extracts the request and response, and passes them to TelreDor.CreateWSDL.
' CreateEPOFMIFWSDLNew does the same but takes the metadata from a response element. Both builders
' change shared form state: they overwrite txtURL, edit the aLORVATRO_H header list bound to
' rtxtSendHttpHeader, and open results through createBlankPage.
#Region " Imports "

Imports System.IO

Imports LORVATRO
Imports LORVATRO.UI

#End Region

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region " Fields "

    '/**
    ' *	HEADERS (SEND, RECEIVE)
    ' */

#End Region

    ''' <summary>
    ''' Each dropped path is handled in order. A path containing "config_" is opened as a
    ''' configuration. Any other file is loaded with encoding detection and opened as a new page
    ''' named after the file. An exception stops the remaining paths and is logged as an Alert. The
    ''' Finally re-activates the form, so focus returns after a drag from another window.
    ''' </summary>
    Private Sub tabControlReceived_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlReceived.DragDrop
        Try
            Dim arr As System.Array = e.Data.GetData(DataFormats.FileDrop)
            Dim item As String
            For i = 0 To arr.Length - 1
                If Not arr Is Nothing Then
                    item = arr.GetValue(i).ToString
                    ' IndexOf is case-sensitive and searches the whole path, so a folder named
                    ' config_x also routes every file inside it to OpenConfiguration.
                    If item.IndexOf("config_") <> -1 Then
                        OpenConfiguration(item)
                    Else
                        Dim Content As String = Var.Utils.LoadStreamWithEncodingDetection(item)
                        createBlankPage(False, item, Content, False, True, Path.GetFileName(item), False)
                    End If

                End If
            Next
        Catch ex As Exception
            ' Inside a Catch, Err.Description carries the same text as ex.Message.
            AddInfoText(Err.Description, Now(), Now(), "Alert")
        Finally
            Me.Activate()
        End Try
    End Sub


    ''' <summary>
    ''' Only the first PostAction call gets True as its second argument; repeats get False. Example:
    ''' numRepeat "3" gives one True call, then i = 1 and 2 give two False calls, so three posts in
    ''' total.
    ''' </summary>
    Private Sub menuPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPost.Click
        Try
            StoreUri()
            Me.Cursor = Cursors.WaitCursor
            ' pLastUri is taken from the URL box before any post runs, so it holds the address
            ' even if a post fails.
            pLastUri = txtURL.Text
            prBar.Value = 0
            If Repeat() Then
                PostAction(False, True)
                ' Convert.ToInt16 throws on non-numeric text or values above 32767, and the Catch
                ' shows that as a message box. With "1" the loop runs 1 To 0, so nothing is
                ' repeated.
                For i = 1 To Convert.ToInt16(numRepeat.Text) - 1
                    PostAction(False, False)
                Next
            Else
                PostAction(False, True)
            End If
        Catch
            UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.OK)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Sends with the POST method after clearing the R headers. In repeat mode only the first Send
    ''' gets True as its third argument.
    ''' </summary>
    Private Sub PostAll()
        Try


            Me.Cursor = Cursors.WaitCursor
            ' OpenStatus is set True and mirrored into PictureBox1's visibility. The flag is never
            ' reset in this method.
            Var.SharedVariables.OpenStatus = True
            PictureBox1.Visible = Var.SharedVariables.OpenStatus
            ' DoEvents lets the picture and cursor repaint before the sends block the UI thread.
            Application.DoEvents()

            prBar.Value = 0
            ' Method and the cleared headers must be in place before Send runs, because Send is
            ' called with no method argument.
            Method = eMethod.ePOST
            MakeHeaders_R_clear()

            If Repeat() Then
                For i = 0 To Convert.ToInt16(Me.numRepeat.Text) - 1
                    ' i = 0 makes the third argument True only for the first pass. Example:
                    ' numRepeat "3" gives True, False, False.
                    Send(True, True, i = 0)
                Next

            Else
                Send(True, True, True)
            End If
        Catch
            UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.OKAPPLY)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    Private Sub menuPostAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPostAll.Click
        PostAll()

    End Sub
    ''' <summary>
    ''' Upper-casing makes the test case-insensitive. "&lt;soap:Fault&gt;" and "&lt;/env:Fault&gt;"
    ''' both contain ":FAULT&gt;", so the second check also covers everything the first does. An
    ''' unprefixed "&lt;Fault&gt;" is not matched, and the text counts wherever it appears, not only
    ''' as an element.
    ''' </summary>
    Private Function IsSoapFault(ByVal Response As String) As Boolean
        Response = Response.ToUpper
        If Response.IndexOf("SOAP:FAULT>") > -1 Then
            Return True
        End If
        If Response.IndexOf(":FAULT>") > -1 Then
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' True only when an XML declaration is present. "&lt;root/&gt;" alone returns False and would
    ''' be shown raw by the caller.
    ''' </summary>
    Private Function IsXML(ByVal Response As String) As Boolean
        Response = Response.ToUpper
        If Response.IndexOf("<?XML") > -1 Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Posts the file behind the selected send tab and turns an XML reply into a WSDL. A fault or
    ''' non-XML reply is only displayed.
    ''' </summary>
    Private Sub menuPostSAPWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Response As String
        Dim Status As Integer
        Dim StatusText As String
        Dim tb As TagControlClass
        Me.Cursor = Cursors.WaitCursor
        Try

            RemoveHttpHeaders()
            SaveRequestAll(Nothing, True)

            ' Tag is Nothing for a tab without a TagControlClass. That case stops here with a
            ' prompt.
            tb = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            If tb Is Nothing Then

                UI.MessageBox.Show("Please generate GFM Interface response first.", msgboxLORVATRO.dlg.OK)
                Exit Sub
            End If

            Dim request As String
            Dim szFileName As String = tb.FileName

            ' A tab with no file name posts an empty body instead of failing.
            If Not szFileName Is Nothing Then
                request = Var.Utils.LoadStreamWithEncodingDetection(szFileName)
            Else
                request = ""
            End If


            'Create new http protocol
            Dim objHttp As New ZensaLin.HTTP
            'POST REQUEST AND RECEIVE RESPONSE
            Dim proxyUser As String

            ' A failed lookup for the proxy user falls back to an empty string silently. A failed
            ' firewall flag is logged and treated as False. The pass and host lookups below are
            ' unguarded, so their failures reach the outer Catch.
            Try
                proxyUser = config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
            Catch ex As Exception
                proxyUser = ""
            End Try

            Dim useFirewall As Boolean
            Try
                useFirewall = Convert.ToBoolean(config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
            Catch
                AddInfoText(Err.Description, Now(), Now(), "Alert")
                useFirewall = False
            End Try

            Dim proxyPass As String
            Dim proxyHost As String

            proxyPass = config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
            proxyHost = config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)

            ' CInt(numTimeout.Text) throws on non-numeric text, which the outer Catch logs as an
            ' Alert before anything is sent.
            Response = objHttp.SendData(txtURL.Text, txtUsername.Text, txtPassword.Text, CInt(numTimeout.Text), aLORVATRO_R, "POST", aLORVATRO_H, request, False, txtCertificate.Caption, True, useFirewall, proxyHost, proxyUser, proxyPass, StatusText, Status)

            ' The fault test runs before the XML test, so a fault that starts with an XML
            ' declaration is still shown raw rather than parsed.
            If Me.IsSoapFault(Response) Then
                createBlankPage(False, "", Response, False, True, "", False)
                Exit Sub
            Else
                If Not Me.IsXML(Response) Then
                    createBlankPage(False, "", Response, False, True, "", False)
                    Exit Sub
                End If
            End If
            ' Called with its optional XSD left False, so only the WSDL page is produced, not
            ' separated schemas.
            Me.CreateEPOFMIFWSDL(Response)
        Catch ex As Exception
            AddInfoText(ex.Message, Now, Now, "Alert")
        Finally
            ' Every way out, an early exit included, gives the cursor back.
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Returns "error" when the content is empty or the operation, URI or request/response cannot
    ''' be resolved. Otherwise it returns the WSDL text. If the first Try fails after NewWSDL is
    ''' set, the partial WSDL is still returned. If it fails before, "" is returned.
    ''' </summary>
    Private Function CreateEPOFMIFWSDLNew(ByVal Content As String, ByVal IsTalvozo As Boolean, ByVal UseXSD As Boolean) As String

        'create new WSDL

        Dim objNewWsdl As New TelreDor.CreateWSDL

        Dim OperationName As String

        Dim isFound As Boolean = False
        Dim OperationNS As String = ""
        Dim IsOKfind As Boolean = True

        Dim EncodingName As String = ""

        Dim EPOFMIFOperationURI As String = ""
        Dim NewWSDL As String = ""
        Try
            If Content.Length = 0 Then
                Dim sTextMsq As String = "Empty LORVATRO FM IF file in the request tab"
                createBlankPage(False, "", sTextMsq, False, True, "Error", False)
                Return "error"
            End If
            AddInfoText("Creation WSDL from the LORVATRO IF file started", Now(), Now, "true")

            OperationName = objNewWsdl.FindOperationNameEPOFM(Content, isFound, "EPOFMIF_OPERATION")

            'EPOFMIF_RESPONSE


            Dim Node As System.Xml.XmlNode


            ' The lookup tries three names in order: "Response", then OperationName & "Response",
            ' then a form with every "/" replaced by "_-". Example: "/ns/Op" becomes "_-ns_-Op",
            ' and "_-ns_-OpResponse" is searched. The name is changed only in that last case.
            Node = objNewWsdl.FindElement(Content, "Response")
            If Node Is Nothing Then
                Node = objNewWsdl.FindElement(Content, OperationName & "Response")
            End If

            If Node Is Nothing Then
                Dim provisionalName As String = OperationName.Replace("/", "_-")
                Node = objNewWsdl.FindElement(Content, provisionalName & "Response")
                OperationName = provisionalName
            End If

            EncodingName = objNewWsdl.FindEncoding(Content)


            If Not Node Is Nothing Then
                ' Direct children named EPOFMIF_URI and EPOFMIF_OPERATION are read, and so are the
                ' children of a child whose local name is DATA in any case. A later match
                ' overwrites an earlier one.
                For l = 0 To Node.ChildNodes.Count - 1
                    If Node.ChildNodes(l).LocalName = "EPOFMIF_URI" Then
                        EPOFMIFOperationURI = Node.ChildNodes(l).InnerText
                    End If
                    If Node.ChildNodes(l).LocalName = "EPOFMIF_OPERATION" Then
                        OperationName = Node.ChildNodes(l).InnerText
                        ' Only a direct-child operation value starting with "/" is rewritten, and
                        ' then every "/" in it, not just the first, becomes "_-". A value found
                        ' under DATA is taken as it is.
                        If OperationName.StartsWith("/") Then
                            OperationName = OperationName.Replace("/", "_-")
                        End If
                    End If

                    If Node.ChildNodes(l).LocalName.ToUpper = "DATA" Then
                        For s = 0 To Node.ChildNodes(l).ChildNodes.Count - 1
                            If Node.ChildNodes(l).ChildNodes(s).LocalName = "EPOFMIF_URI" Then
                                EPOFMIFOperationURI = Node.ChildNodes(l).ChildNodes(s).InnerText
                            End If
                            If Node.ChildNodes(l).ChildNodes(s).LocalName = "EPOFMIF_OPERATION" Then
                                OperationName = Node.ChildNodes(l).ChildNodes(s).InnerText
                            End If
                        Next
                    End If

                Next
                ' The response element's namespace becomes the operation namespace that is passed
                ' to both FindSubQueryEPOFMNew calls.
                OperationNS = Node.NamespaceURI
                isFound = True
            Else
                isFound = False
            End If

            ' A response element with an empty operation value still fails validation and leads to
            ' the error page.
            If OperationName.Length = 0 Then
                isFound = False
            End If
            If isFound = False Then
                IsOKfind = False
            End If
            ' With no URI in the file, the current URL box is used. That value also feeds New Uri
            ' below, so it must be absolute.
            If EPOFMIFOperationURI = "" Then
                EPOFMIFOperationURI = txtURL.Text
            End If
            If IsOKfind = False Then
                Dim saErr As String = "Error: Please check LORVATRO FM IF file (request tab):" & vbCrLf
                saErr = saErr & "EPOFMIF_OPERATION:" & OperationName & vbCrLf
                saErr = saErr & "EPOFMIF_URI:" & EPOFMIFOperationURI & vbCrLf
                saErr = saErr & "Operation Namespace:" & OperationNS & vbCrLf

                createBlankPage(False, "", saErr, False, True, "Error", False)
                Return "error"
            End If
            ' The URL box is overwritten here, before request extraction, so it keeps the new
            ' value even when a later step returns "error".
            txtURL.Text = EPOFMIFOperationURI

            Dim Request As String
            Try
                ' FindElement returning Nothing makes .InnerXml raise here. That is reported as a
                ' request error page.
                Dim tempRQ As String = objNewWsdl.FindElement(Content, "EPOFMIF_REQUEST").InnerXml

                ' The last argument is 0 for the request and 1 for the response. Both calls share
                ' isFound, OperationName, OperationNS and EncodingName.
                Request = objNewWsdl.FindSubQueryEPOFMNew(tempRQ, isFound, OperationName, OperationNS, EncodingName, 0)

            Catch ex As Exception

                Dim sTextMsq As String = " LORVATRO IF request error- " & ex.Message
                createBlankPage(False, "", sTextMsq, False, True, "Error", False)
                Return "error"

            End Try

            Dim Response As String
            Try
                Dim tempRS As String = objNewWsdl.FindElement(Content, "EPOFMIF_RESPONSE").InnerXml

                Response = objNewWsdl.FindSubQueryEPOFMNew(tempRS, isFound, OperationName, OperationNS, EncodingName, 1)

            Catch ex As Exception

                Dim sTextMsq As String = " LORVATRO IF response error- " & ex.Message
                createBlankPage(False, "", sTextMsq, False, True, "Error", False)
                Return "error"

            End Try

            AddInfoText("Creation WSDL: request and response created", Now(), Now, "true")


            Dim objEPOXML As New WELRETRO.EPOXML

            ' Failures here are ignored. The strings keep whatever was assigned before the failing
            ' step; for example, a failure on the response step leaves the request already
            ' wrapped.
            Try
                Request = objNewWsdl.AddDocuElement(Request, EncodingName)
                Response = objNewWsdl.AddDocuElement(Response, EncodingName)

                Request = objEPOXML.CLEARVALUESTRING(Request)
                Response = objEPOXML.CLEARVALUESTRING(Response)
            Catch

            End Try


            ' The headers are read from the same objNewWsdl instance that ran the lookups above.
            Dim RequestHeader As String = objNewWsdl.RequestHeader
            Dim ResponseHeader As String = objNewWsdl.ResponseHeader

            RequestHeader = objNewWsdl.AddDocuElement(RequestHeader, EncodingName)
            ResponseHeader = objNewWsdl.AddDocuElement(ResponseHeader, EncodingName)


            'display request and response
            createBlankPage(True, "", Request, False, True, "", False)
            Application.DoEvents()
            createBlankPage(False, "", Response, False, True, "", False)
            Application.DoEvents()
            Dim SoapAction As String
            SoapAction = OperationName
            AddInfoText("Creation WSDL: request and response displayed", Now(), Now, "true")


            Dim objWsdlBuilder As New TelreDor.CreateWSDL

            'header namespace replace
            Dim DQ As Char = Chr(&H22)
            ' These are the empty attributes xmlns:tns="" and targetNamespace="". They are
            ' stripped from the finished WSDL.
            Dim ns1 As String = "xmlns:tns=" & DQ & DQ
            Dim ns2 As String = "targetNamespace=" & DQ & DQ

            ' reparse XML to WSDL pattern
            Request = objWsdlBuilder.ReparseXMLtoWSDLPattern(Request, True)
            Response = objWsdlBuilder.ReparseXMLtoWSDLPattern(Response, False)
            AddInfoText("Creation WSDL: request and response reparsed to pattern", Now(), Now, "true")

            ' In IsTalvozo mode the response data element is renamed before Create. Afterwards
            ' NewWSDL is replaced entirely by a pattern built from SoapAction alone, and an extra
            ' XSD page is opened.
            If IsTalvozo = True Then
                Response = Response.Replace("exctmi:data", "exctmi:Responsedata")
            End If

            ' create new WSDL
            NewWSDL = objWsdlBuilder.Create(New Uri(EPOFMIFOperationURI), Request, Response, RequestHeader, ResponseHeader, SoapAction, True)
            ' T-Mobile 
            If IsTalvozo = True Then
                Dim TMWSDL As New TelreDor.T_Mobile
                NewWSDL = TMWSDL.T_Mobile_WSDLPattern(SoapAction)

                Dim TMXSD As String = TMWSDL.T_Mobile_XSD(SoapAction, Request, Response)
                createBlankPage(False, "", TMXSD, False, False, SoapAction & ".xsd", False)
            End If


            ' remove sl namespace
            NewWSDL = NewWSDL.Replace(ns1, "")
            NewWSDL = NewWSDL.Replace(ns2, "")
            AddInfoText("Creation WSDL: WSDL created", Now(), Now, "true")

            ' With UseXSD the whole WSDL is not shown here. The second Try below opens the
            ' separated schema and WSDL pages instead.
            If UseXSD = False Then
                createBlankPage(False, "", NewWSDL, False, False, SoapAction & ".wsdl", False)
            End If

            'display WSDL
            Application.DoEvents()
            AddInfoText("Creation WSDL: WSDL displayed", Now(), Now, "true")
            'change headers
            Dim IsFindSOAPAction As Boolean = False
            Dim IsContentType As Boolean = False

            ' Header names are compared upper-cased, so "SoapAction" or "soapaction" is updated in
            ' place. A method header is forced to POST, and either content-type spelling is set to
            ' text/xml.
            For ih = 0 To aLORVATRO_H.Count - 1
                Dim POBJ_H As ZensaLin.HTTPheaders = CType(aLORVATRO_H(ih), ZensaLin.HTTPheaders)
                If POBJ_H.Name.ToUpper = "SOAPACTION" Then
                    IsFindSOAPAction = True
                    POBJ_H.Value = SoapAction
                End If
                If POBJ_H.Name.ToUpper = "METHOD" Then
                    POBJ_H.Value = "POST"
                End If
                If POBJ_H.Name.ToUpper = "CONTENT-TYPE" Or POBJ_H.Name.ToUpper = "CONTENTTYPE" Then
                    IsContentType = True
                    POBJ_H.Value = "text/xml"
                    aLORVATRO_H(ih) = POBJ_H
                End If
                ' Writing POBJ_H back stores the edits in the list even if HTTPheaders is a value
                ' type.
                aLORVATRO_H(ih) = POBJ_H
            Next

            ' A missing SOAPAction or Content-Type header is appended, so each of the two exists
            ' exactly once after this if the list had none.
            If Not IsFindSOAPAction Then
                Dim P_H As New ZensaLin.HTTPheaders
                P_H.Name = "soapAction"
                P_H.Value = SoapAction
                aLORVATRO_H.Add(P_H)
            End If


            If Not IsContentType Then
                Dim P_H As New ZensaLin.HTTPheaders
                P_H.Name = "Content-Type"
                P_H.Value = "text/xml"
                aLORVATRO_H.Add(P_H)
            End If

            txtURL.Text = EPOFMIFOperationURI

            ' Clearing DataSource before rebinding the same ArrayList makes the control re-read it
            ' and show the appended headers.
            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H
        Catch e As Exception
            UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.OKAPPLY)
        End Try


        ' This block runs even when the first Try failed, in which case NewWSDL may be "" and
        ' SeparateXSD's errors are swallowed.
        Try
            If UseXSD = True Then

                Dim aXD As New ArrayList

                Try
                    ' SeparateXSD fills aXD with TelreDor.XSDschema items and returns the WSDL
                    ' without them. Each schema becomes one page titled OperationName.xsd.
                    Dim newWSDLCleared As String = TelreDor.XSDFromWSDL.SeparateXSD(NewWSDL, OperationName, OperationNS, aXD)
                    For ix = 0 To aXD.Count - 1
                        Dim CXSD As TelreDor.XSDschema = CType(aXD(ix), TelreDor.XSDschema)

                        Dim pendingXSDContext As String = CXSD.XSDContext
                        Dim pendingXSDFileName As String = CXSD.FileNameXSD
                        createBlankPage(False, pendingXSDFileName, pendingXSDContext, False, True, OperationName & ".xsd", False)
                    Next

                    ' GetTempFileName creates an empty file on disk and returns its path. That
                    ' path is the file name given to the cleared WSDL page.
                    Dim PendingWSDL As String = IO.Path.GetTempFileName
                    createBlankPage(False, PendingWSDL, newWSDLCleared, False, True, OperationName & ".wsdl", False)

                Catch eXSD As Exception
                    'do nothing
                End Try


            End If
        Catch ex As Exception
            'nothing
        End Try

        Return NewWSDL

    End Function
    ''' <summary>
    ''' Older builder that reads the operation name, namespace and URI through separate Find calls.
    ''' Any lookup that reports not found sends the user to an error page.
    ''' </summary>
    Private Sub CreateEPOFMIFWSDL(ByVal Content As String, Optional ByVal XSD As System.Boolean = False)

        'create new WSDL

        Dim objNewWsdl As New TelreDor.CreateWSDL

        Dim OperationName As String
        Dim Request As String
        Dim Response As String
        Dim OperationNamespace As String
        Dim UriName As String

        Dim isFound As Boolean = False
        Dim isOK As Boolean = True
        Try
            If Content.Length = 0 Then
                Dim sTextMsq As String = "Empty LORVATRO FM IF file in the request tab"
                createBlankPage(False, "", sTextMsq, False, True, "Error", False)
                Exit Sub
            End If
            AddInfoText("Creation WSDL from the LORVATRO IF file started", Now(), Now, "true")

            OperationName = objNewWsdl.FindOperationNameEPOFM(Content, isFound, "EPOFMIF_OPERATION")
            If isFound = False Then
                isOK = False
            End If

            ' Each Find call resets isFound, so it is checked right after every call and the
            ' failure is recorded in isOK.
            OperationNamespace = objNewWsdl.FindOperationNamespaceEPOFM(Content, isFound)
            If isFound = False Then
                isOK = False
            End If

            ' find operation uri
            UriName = objNewWsdl.FindOperationNameEPOFM(Content, isFound, "EPOFMIF_URI")
            If isFound = False Then
                isOK = False
            End If
            ' If the URI element is found but empty, the URL box is used and validation still
            ' passes. If it is not found, isOK is already False and the error page lists the URL
            ' box value as the URI.
            If isFound = True AndAlso UriName <> "" Then

            Else
                UriName = txtURL.Text
            End If

            If isOK = False Then
                Dim saErr As String = "Error: Please check LORVATRO FM IF file (request tab):" & vbCrLf
                saErr = saErr & "EPOFMIF_OPERATION:" & OperationName & vbCrLf
                saErr = saErr & "EPOFMIF_URI:" & UriName & vbCrLf
                saErr = saErr & "Operation Namespace:" & OperationNamespace & vbCrLf

                createBlankPage(False, "", saErr, False, True, "Error", False)
                Exit Sub
            End If

            ' Both calls overwrite isFound and their results are not checked. Missing sections
            ' show up only through what the later steps do with the strings.
            Request = objNewWsdl.FindSubQueryEPOFM(Content, isFound, "EPOFMIF_REQUEST", OperationName, OperationNamespace)
            Response = objNewWsdl.FindSubQueryEPOFM(Content, isFound, "EPOFMIF_RESPONSE", OperationName, OperationNamespace)
            AddInfoText("Creation WSDL: request and response created", Now(), Now, "true")

            Dim objEPOXML As New WELRETRO.EPOXML

            Request = objEPOXML.CLEARVALUESTRING(Request)
            Response = objEPOXML.CLEARVALUESTRING(Response)

            'display request and response
            createBlankPage(True, "", Request, False, True, "Request", False)
            Application.DoEvents()
            createBlankPage(False, "", Response, False, True, "Response", False)
            Application.DoEvents()
            Dim SoapAction As String
            SoapAction = OperationName
            AddInfoText("Creation WSDL: request and response displayed", Now(), Now, "true")


            Dim objWsdlBuilder As New TelreDor.CreateWSDL
            Dim NewWSDL As String

            'header namespace replace
            Dim DQ As Char = Chr(&H22)
            Dim ns1 As String = "xmlns:tns=" & DQ & DQ
            Dim ns2 As String = "targetNamespace=" & DQ & DQ

            ' reparse XML to WSDL pattern
            Request = objWsdlBuilder.ReparseXMLtoWSDLPattern(Request, True)
            Response = objWsdlBuilder.ReparseXMLtoWSDLPattern(Response, False)
            AddInfoText("Creation WSDL: request and response reparsed to pattern", Now(), Now, "true")

            ' create new WSDL
            NewWSDL = objWsdlBuilder.Create(New Uri(UriName), Request, Response, SoapAction, True)
            ' remove sl namespace
            NewWSDL = NewWSDL.Replace(ns1, "")
            NewWSDL = NewWSDL.Replace(ns2, "")
            AddInfoText("Creation WSDL: WSDL created", Now(), Now, "true")
            If XSD = False Then

                createBlankPage(False, "", NewWSDL, False, False, OperationName & ".wsdl", False)
            End If

            'display WSDL
            Application.DoEvents()
            AddInfoText("Creation WSDL: WSDL displayed", Now(), Now, "true")
            'change headers
            Dim IsFindSOAPAction As Boolean = False
            ' Unlike the newer builder, Content-Type is left unchanged here. A missing SOAP action
            ' header is added under the upper-case name SOAPACTION.
            For ih = 0 To aLORVATRO_H.Count - 1
                Dim POBJ_H As ZensaLin.HTTPheaders = CType(aLORVATRO_H(ih), ZensaLin.HTTPheaders)
                If POBJ_H.Name.ToUpper = "SOAPACTION" Then
                    IsFindSOAPAction = True
                    POBJ_H.Value = SoapAction
                End If
                If POBJ_H.Name.ToUpper = "METHOD" Then
                    POBJ_H.Value = "POST"
                End If
                aLORVATRO_H(ih) = POBJ_H
            Next

            If IsFindSOAPAction = False Then
                Dim P_H As New ZensaLin.HTTPheaders
                P_H.Name = "SOAPACTION"
                P_H.Value = SoapAction
                aLORVATRO_H.Add(P_H)

            End If
            txtURL.Text = UriName

            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H


            Try
                If XSD = True Then

                    Dim aXD As New ArrayList

                    Try
                        ' SoapAction equals OperationName here, so the schemas are separated with
                        ' the operation name. A failure is shown in a message box, not swallowed.
                        Dim newWSDLCleared As String = TelreDor.XSDFromWSDL.SeparateXSD(NewWSDL, SoapAction, OperationNamespace, aXD)
                        For ix = 0 To aXD.Count - 1
                            Dim CXSD As TelreDor.XSDschema = CType(aXD(ix), TelreDor.XSDschema)

                            Dim pendingXSDContext As String = CXSD.XSDContext
                            Dim pendingXSDFileName As String = CXSD.FileNameXSD
                            ' The fifth argument comes from CBool(Transfer), whereas the cleared
                            ' WSDL page below always passes False.
                            createBlankPage(False, pendingXSDFileName, pendingXSDContext, False, CBool(Transfer), SoapAction & ".xsd", False)
                        Next

                        Dim PendingWSDL As String = IO.Path.GetTempFileName
                        createBlankPage(False, PendingWSDL, newWSDLCleared, False, False, SoapAction & ".wsdl", False)

                    Catch eXSD As Exception
                        UI.MessageBox.Show(eXSD.Message, msgboxLORVATRO.dlg.OK)
                    End Try


                End If
            Catch ex As Exception
                'nothing
            End Try
        Catch e As Exception
            UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.OKAPPLY)
        End Try

    End Sub
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
