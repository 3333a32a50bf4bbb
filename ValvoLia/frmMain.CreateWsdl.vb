' Builds a WSDL document from the request and response XML held in the main form's send and
' received tabs, optionally splits it into separate XSD schemas, and passes each result to
' createBlankPage. CreateWsdl gathers the target URI, both XML bodies and the SOAPAction header,
' and hands them to the frmWSDLCreate dialog. It then reads the generated text from
' TelreDor.SharedVariables rather than from the dialog, so those shared values are only read after
' the dialog has closed. Other routines build a WSDL from connector interface XML, either already
' shown in the received tab or fetched with an HTTP GET, and format or validate the selected tab
' according to its content type. Var.SharedVariables.Shareware gates the WSDL and XSD menu
' entries.
Imports System.Web
Imports System.IO
Imports LORVATRO.UI
Imports TelreDor
Imports ZensaLin
Imports VELVAFEN
Imports EPOJSON

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain
#Region "Members"
#End Region

#Region "Executor"
    ''' <summary>
    ''' When Var.SharedVariables.Shareware is set, only the trial message appears. Otherwise the
    ''' request comes from the selected send tab and the response from the selected received tab.
    ''' Each must be a LORVATROSourceControl whose content type is xml; if not, a message is shown
    ''' and nothing is built.
    ''' </summary>
    Private Sub CreateWsdl()

        ' Set only in the OK branch of the dialog and read after the main Try, it chooses between
        ' one WSDL page and the split WSDL plus XSD pages.
        dim bCreateXSD as boolean
        dim sTargetUri as Uri
        dim sResponseWSDL as string
        dim x as integer

        if Var.SharedVariables.Shareware then
            ShowShareware()
        else
            ' The wait cursor is restored in the Finally of the main Try below, so each Exit Sub
            ' inside that Try still resets it.
            Me.Cursor = Cursors.WaitCursor
            dim sTarget as string
            if (not txtURL.Text.StartsWith("http://", StringComparison.OrdinalIgnoreCase) and not txtURL.Text.StartsWith("https://", StringComparison.OrdinalIgnoreCase)) then
            sTarget = "http://" & txtURL.Text
            else
                sTarget = txtURL.Text
            End If

            ' A malformed URI only shows a message and execution continues, so sTargetUri is still
            ' Nothing when it reaches the dialog constructor.
            try
                sTargetUri = New Uri(sTarget)
            catch ex as exception
                LORVATRO.UI.MessageBox.Show("Please correct URI", LORVATRO.UI.msgboxLORVATRO.dlg.IconError )
            End try
            dim sRequest, sResponse, sSoapAction as string
            sRequest = "" :sResponse = ""

            Try
                try
                    ' Controls(0) of the selected tab is cast to LORVATROSourceControl. A tab
                    ' without such a control, or no selected tab, throws and ends in the catch
                    ' that reports a missing request pattern.
                    dim Source1 as TabPage = tabControlSend.SelectedTab
                    Dim rtx1 As LORVATRO.UI.LORVATROSourceControl = CType(Source1.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                    ' Formatting runs before the content-type check, so it is applied even when
                    ' the request is then rejected as not XML.
                    rtx1.Format()
                    If rtx1.eXMLType = LORVATRO.UI.enmContentType.xml Then
                        ' When ValidateXMLMessage is empty the editor text is used; otherwise the
                        ' message text itself is passed on as the request.
                        if rtx1.ValidateXMLMessage.length = 0 then
                            sRequest = rtx1.rtx.Scintilla.Text
                        else
                            sRequest =rtx1.ValidateXMLMessage
                        end if
                    else
                        LORVATRO.UI.MessageBox.Show("Request is not a xml file", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                        Exit Sub
                    End If
                catch ex as exception
                    sRequest = ""
                    LORVATRO.UI.MessageBox.Show("No request pattern (xml file).", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    Exit Sub
                End try

                ' The response goes through the same checks and choice of text as the request, but
                ' it is not formatted first.
                Try
                    Dim Source1 As TabPage = tabControlReceived.SelectedTab
                    Dim rtx1 As LORVATRO.UI.LORVATROSourceControl = CType(Source1.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                    If rtx1.eXMLType = LORVATRO.UI.enmContentType.xml Then
                        if rtx1.ValidateXMLMessage.length = 0 then
                            sResponse = rtx1.rtx.Scintilla.Text
                        else
                            sResponse = rtx1.ValidateXMLMessage
                        end if
                    Else
                        LORVATRO.UI.MessageBox.Show("Response is not a xml file", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                        Exit Sub
                    End If
                Catch ex As Exception
                    LORVATRO.UI.MessageBox.Show("No response pattern. (xml file)", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    Exit Sub
                End Try
                ' The SOAPAction value from FindSoapActionHeader goes to the dialog together with
                ' the URI and both bodies.
                sSoapAction = FindSoapActionHeader
                Dim IfrmWSDLCreate As New TelreDor.frmWSDLCreate(sTargetUri, sRequest, sResponse, sSoapAction)

                ' Only an OK result produces output. Everything shown afterwards is read from
                ' TelreDor.SharedVariables, not from the dialog object, except the XSD checkbox
                ' value.
                If (IfrmWSDLCreate.ShowDialog() = DialogResult.OK) Then
                    bCreateXSD = IfrmWSDLCreate.bCheckboxCreateXSD
                    Try
                        ' Without the XSD option, the whole ResultWSDL text goes to
                        ' createBlankPage as a single page and the split step below is skipped.
                        If Not bCreateXSD Then
                            createBlankPage(False, "", TelreDor.SharedVariables.ResultWSDL, False, True, "WSDL", False)
                        End If
                    Catch ex As Exception
                        LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    End Try
                End If
            Catch ex As Exception
                LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
            Finally
                Me.Cursor = Cursors.Arrow
            End Try

            ' Runs after the cursor has been restored, and does anything only when the dialog
            ' returned OK with the XSD option checked. Failures during the split are shown by the
            ' inner catch, and the outer catch discards anything else.
            Try
            if bCreateXSD then
                Dim ArrFileXSD As New ArrayList
                Dim ResultWsdl As String

                Try
                    ' SeparateXSD takes the WSDL, operation name and namespace from
                    ' TelreDor.SharedVariables. It returns the WSDL text to display and fills
                    ' ArrFileXSD with XSDschema items, one page per item below.
                    ResultWsdl = XSDFromWSDL.SeparateXSD(TelreDor.SharedVariables.Resultwsdl, TelreDor.SharedVariables.OperationName, TelreDor.SharedVariables.OperationNamespace, ArrFileXSD)
                    For x = 0 To ArrFileXSD.Count - 1
                        Dim XSDItem As XSDschema = CType(ArrFileXSD(x), XSDschema)
                        Dim sFileContext, sFileName As String
                        sFileContext = XSDItem.XSDContext
                        sFileName = XSDItem.FileNameXSD
                        ' Each schema page receives that item's FileNameXSD and XSDContext. Every
                        ' call passes the same OperationName & ".xsd" argument, so with two
                        ' schemas both pages get an identical value there.
                        createBlankPage(false, sFileName, sFilecontext, false,Cbool(Transfer), TelreDor.SharedVariables.OperationName & ".xsd", false)
                    Next

                    Dim resultfileName As String
                    ' GetTempFileName creates an empty file on disk and returns its path, which
                    ' becomes the file name passed with the WSDL page.
                    resultfileName = System.IO.Path.GetTempFileName
                    createBlankPage(false, resultfileName, ResultWsdl, false, false, TelreDor.SharedVariables.OperationName & ".wsdl", false)
                Catch ex As Exception
                    LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                End Try
            End If
            Catch ex As Exception

            End Try
        End If
    End Sub

#End Region

#Region "Toolstrip Menu Events"
    Private Overloads Sub ToolStripMenuItemCreateWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCreateWSDL.Click        'Create WSDL
        CreateWsdl()
    End Sub


    ''' <summary>
    ''' Remembers the URL in pLastUri, then runs GETmode once or, when repetition is on, numRepeat
    ''' times. Non-numeric repeat text throws and is shown as a warning.
    ''' </summary>
    Private Sub ToolStripMenuGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuGet.Click        'Get
        Try
            Me.Cursor = Cursors.WaitCursor
            pLastUri = txtURL.Text
            prBar.Value = 0
            If Repeat() = True Then
                ' The loop bound is the repeat count minus one, so a count of 3 runs i = 0, 1 and
                ' 2.
                For i As Integer = 0 To CDbl(numRepeat.Text) - 1
                    ' prBarValue is one run's share of 100: 4 repeats give 25, and 3 repeats give
                    ' 100/3 = 33.33, which CInt stores as 33. A single run gets the full 100.
                    prBarValue = CInt(System.Math.Round(100 / CDbl(numRepeat.Text), 2))
                    GETmode(True)
                Next
            Else
                prBarValue = 100
                GETmode(True)
            End If
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconWarning)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub


    ''' <summary>
    ''' Treats the text of the selected received tab as connector interface XML and passes it to
    ''' CreateEPOFMIFWSDLNew with UseXSD. The user is asked to open such a file instead when the
    ''' tab's first control is named rtxReceivedRequest or its text is empty.
    ''' </summary>
    Private Sub CreateWSDlfromEXCNew_Local(ByVal UseXSD As Boolean)
        Try
            Dim sTag As String
            Dim sResultWSDL As String

            'Check from which tab Open is realized
            If Not tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest" Then
                Dim Source1 As LORVATRO.UI.LORVATROSourceControl = CType(tabControlReceived.SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                sTag = Source1.rtx.Scintilla.Text
                If sTag = "" Then
                    LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    Exit Sub
                End If


                sResultWSDL = CreateEPOFMIFWSDLNew(sTag, False, UseXSD)

            Else
                LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                Exit Sub
            End If
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    Private Sub CreateJSONfromEXCNew_General()
        Me.Cursor = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Fetches interface XML from txtURL with an HTTP GET through ZensaLin.HTTP and builds the WSDL
    ''' from it with CreateEPOFMIFWSDL. The fetch uses the form's credentials, timeout, aLORVATRO_R
    ''' and aLORVATRO_H lists and certificate caption, plus proxy values read from the options
    ''' stored in the working directory.
    ''' </summary>
    Private Sub CreateWSDLfromEXCNew_General(ByVal UseXSD As Boolean)
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim sTag As String
            Dim sTargetUri As Uri
            Dim Protocol As ZensaLin.HTTP

            Dim bRequiredCertificate As Boolean
            Dim sENVvar, sProxyUser, sProxyHost, sProxyPass As String
            Dim bUseFireWall As Boolean
            Try

                bRequiredCertificate = False
                Protocol = New ZensaLin.HTTP()
                ' Any SOAPAction header is removed from aLORVATRO_H and the header grid is rebound
                ' before the GET, so that request carries no SOAPAction.
                RemoveHttpHeaders()

                sProxyUser = LORVATRO.Config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)

                Try
                    ' A stored value other than "True" or "False" (case ignored) makes
                    ' Convert.ToBoolean throw. That is logged as an alert and the firewall option
                    ' falls back to False.
                    bUseFireWall = Convert.ToBoolean(LORVATRO.Config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
                Catch ex As Exception
                    AddInfoText(Err.Description, Date.Now, Date.Now, "Alert")
                    bUseFireWall = False
                End Try

                sProxyPass = LORVATRO.Config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
                sProxyHost = LORVATRO.Config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
                ' CInt on numTimeout.Text throws for non-numeric text, and the catch below shows
                ' that message.
                sTag = Protocol.GetData(txtURL.Text, txtUsername.Text, txtPassword.Text, CInt(numTimeout.Text), aLORVATRO_R, "GET", aLORVATRO_H, bRequiredCertificate, txtCertificate.Caption, bUseFireWall, sProxyHost, sProxyUser, sProxyPass)


                ' A SOAP fault or a non-XML reply is shown as-is on a new page and no WSDL is
                ' built. Exit Try leaves only the inner Try, so the outer Finally still restores
                ' the cursor.
                If IsSoapFault(sTag) Then
                    createBlankPage(False, "", sTag, False, True, "", False)
                    Exit Try
                End If

                If Not IsXML(sTag) Then
                    createBlankPage(False, "", sTag, False, True, "", False)
                    Exit Try
                End If

                ' UseXSD is passed through unchanged; the GET and POST menu entries differ only in
                ' this flag.
                CreateEPOFMIFWSDL(sTag, UseXSD)

            Catch ex As Exception
                LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
            End Try
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    Private Sub ToolStripMenuItemWSDLImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWSDLImport.Click        'CreateWSDL from existing file
        ImportWSDLfile("", True)
    End Sub

    ''' <summary>
    ''' Saves the selected received tab to a GUID-named .wsdl file under the log directory, copies
    ''' it to a second GUID-named file and imports the copy. The first file is left where it was
    ''' saved.
    ''' </summary>
    Private Sub ToolStripMenuItemResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemResponse.Click        'Create WSDL From Response
        Try
            Dim sFileName As String = System.Guid.NewGuid.ToString
            ' The path is built by plain concatenation, so WorkingDirectory needs a trailing
            ' separator: "base\" gives base\XML\<LogDirectory>\<guid>.wsdl.
            sFileName = Var.SharedVariables.WorkingDirectory & "XML\" & LogDirectory & "\" & sFileName & ".wsdl"
            ' The tab named received_tab__0 is refused. Any other selected tab must hold a
            ' LORVATROSourceControl as its first control.
            If tabControlReceived.SelectedTab.Name = "received_tab__0" Then
                LORVATRO.UI.MessageBox.Show("Please select a wsdl file", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
            Else
                Dim Source1 As LORVATRO.UI.LORVATROSourceControl = CType(tabControlReceived.SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                Source1.SaveSTREAM1(sFileName)
                Dim sImportFIleName As String = System.Guid.NewGuid.ToString
                sImportFIleName = Var.SharedVariables.WorkingDirectory & "XML\" & LogDirectory & "\" & sImportFIleName & ".wsdl"
                System.IO.File.Copy(sFileName, sImportFIleName)
                ImportWSDLfile(sImportFIleName, True)
            End If

        Catch ex As Exception
            ' Any failure here, such as a tab without a source control or a save or copy error,
            ' produces the same hint to use GET, followed by the error text.
            LORVATRO.UI.MessageBox.Show("Please use GET to obtain WSDL file. " & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconExclamation)
        End Try

    End Sub
#Region "Config"
    ''' <summary>
    ''' Saves the selected send tab's configuration. It reuses the tab's FileNameConfig when that is
    ''' set and contains neither config_last.zip nor config_. Otherwise it saves to a config file
    ''' named after the tab's FileName and stores that path as the tab's FileNameConfig.
    ''' </summary>
    Private Sub UpdateConfiguration()

        Try


            Dim tct As LORVATRO.UI.TagControlClass = CType(tabControlSend.SelectedTab.Tag, LORVATRO.UI.TagControlClass)
            ' Nothing values become "" so that the IndexOf calls and GetFileNameWithoutExtension
            ' below work on a string.
            If tct.FileNameConfig Is Nothing Then tct.FileNameConfig = ""
            If tct.FileName Is Nothing Then tct.FileName = ""

            ' A stored name such as config\config_orders.xml contains config_, so it takes the
            ' Else branch and is rebuilt from FileName instead of being reused.
            If tct.FileNameConfig <> "" And Not tct.FileNameConfig.IndexOf("config_last.zip") <> -1 And Not tct.FileNameConfig.IndexOf("config_") <> -1 Then
                SaveConfiguration(tct.FileNameConfig, False)
            Else
                Dim sFileNameConfig As String
                ' The name comes from the tab's file: "orders.xml" gives config\config_orders.xml,
                ' and an empty FileName gives config\config_.xml.
                sFileNameConfig = Var.SharedVariables.WorkingDirectory & "config\config_" & System.IO.Path.GetFileNameWithoutExtension(tct.FileName) & ".xml"
                SaveConfiguration(sFileNameConfig, False)
                tct.FileNameConfig = sFileNameConfig
                tabControlSend.SelectedTab.Tag = tct
            End If
        Catch ex As Exception
            ' Errors are logged through AddInfoText as alerts rather than shown in a message box.
            AddInfoText(Err.Description, Date.Now, Date.Now, "Alert")
        End Try
    End Sub
#End Region
#End Region

#Region "Button Events"
#Region "Top Description"


#End Region

#Region "WSDL"
    ''' <summary>
    ''' Leaving the descriptions field saves the selected send tab's configuration.
    ''' </summary>
    Private Sub txtDescriptions_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateConfiguration()
    End Sub

#End Region

#Region "LORVATRO Connector Interfaces Tab Toollbar"

#Region "WSDL"

    Private Sub CreateWSDLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew_General(False)
    End Sub

    Private Sub CreateWSDLFromEXCXmlResponseGETToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew_General(False)
    End Sub

    Private Sub CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Differs from the GET entry above only in passing True for UseXSD.
        CreateWSDLfromEXCNew_General(True)
    End Sub

    Private Sub EpObutton3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EpObutton3_myClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddFileToTab()
    End Sub
#End Region

    ''' <summary>
    ''' OpenStatus is True while the WSDL is built, then set back to False, and PictureBox1's
    ''' visibility follows it. The reset sits after the Try, so it also runs after an error or an
    ''' Exit Try.
    ''' </summary>
    Private Sub CreateWSDLfromEXC()
        Dim sTargetUri As String
        Dim bRequiredCertificate As Boolean = False
        Dim sTag As String

        Me.Cursor = Cursors.WaitCursor

        Var.SharedVariables.OpenStatus = True
        Try

            ' The same received-tab checks as CreateWSDLfromEXCNew_Local apply, but the text goes
            ' to CreateEPOFMIFWSDL with UseXSD False.
            If Not tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest" Then
                Dim Source1 As LORVATRO.UI.LORVATROSourceControl = CType(tabControlReceived.SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                sTag = Source1.rtx.Scintilla.Text
                If sTag = "" Then
                    LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    Exit Try
                End If
                CreateEPOFMIFWSDL(sTag, False)
            Else
                LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                Exit Try
            End If
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
        Var.SharedVariables.OpenStatus = False
        PictureBox1.Visible = Var.SharedVariables.OpenStatus
    End Sub

    ''' <summary>
    ''' Same checks as CreateWSDLfromEXC, but calls CreateEPOFMIFWSDLNew and passes IsTalvoZo and
    ''' UseXSD through.
    ''' </summary>
    Private Sub CreateWSDLfromEXCNew(ByVal IsTalvoZo As Boolean, ByVal UseXSD As Boolean)
        Dim sTargetUri As String
        Dim bRequiredCertificate As Boolean = False
        Dim sTag As String
        Dim sResponse As String = ""

        Me.Cursor = Cursors.WaitCursor

        ' OpenStatus and PictureBox1 are set and reset around the build just as in
        ' CreateWSDLfromEXC.
        Var.SharedVariables.OpenStatus = True
        Try
            If Not tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest" Then
                Dim Source1 As LORVATRO.UI.LORVATROSourceControl = CType(tabControlReceived.SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl)
                sTag = Source1.rtx.Scintilla.Text
                If sTag = "" Then
                    LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                    Exit Try
                End If
                sResponse = CreateEPOFMIFWSDLNew(sTag, IsTalvoZo, UseXSD)
            Else
                LORVATRO.UI.MessageBox.Show("Please open LORVATRO Connector IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
                Exit Try
            End If
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.IconError)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
        Var.SharedVariables.OpenStatus = False
        PictureBox1.Visible = Var.SharedVariables.OpenStatus
    End Sub

    Private Sub CreateWSDLFromEXCInterfaceXmlFileRequestTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

#End Region

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnGet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Load

    End Sub

    Private Sub rtxtSendRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

    End Sub

    Private Sub ComboBoxOpenResponseIn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub SplitContainer2_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer2.Paint

    End Sub

    Private Sub SplitContainerMain_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainerMain.Paint

    End Sub

    Private Sub btnView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Load

    End Sub

    ''' <summary>
    ''' Focus on the URL box clears bCanChangePort and focus on numPort sets it, so the flag records
    ''' which of the two was entered last.
    ''' </summary>
    Private Sub txtURL_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bCanChangePort = False
    End Sub

    Private Sub numPort_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPort.Enter
        bCanChangePort = True
    End Sub

    Private Sub EpOlabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EpObutton1_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnValidateXMLRequest_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Validates the selected send tab according to its content type. xml, xsd and wsdl go to
    ''' ValidateXML, json goes to ValidateJSON with the editor text, and any other type does
    ''' nothing.
    ''' </summary>
    Private Sub ValidateRequest()
        Dim Source1 As LORVATRO.UI.LORVATROSourceControl
        Me.Cursor = Cursors.WaitCursor
        Me.ActiveSourceControlDetectSource()
        Source1 = CType(tabControlSend.TabPages(tabControlSend.SelectedIndex).Controls(0), LORVATRO.UI.LORVATROSourceControl)
        If Source1.eXMLType = LORVATRO.UI.enmContentType.xml Or Source1.eXMLType = LORVATRO.UI.enmContentType.xsd Or Source1.eXMLType = LORVATRO.UI.enmContentType.wsdl Then
            Source1.ValidateXML()
        ElseIf Source1.eXMLType = LORVATRO.UI.enmContentType.json Then
            Source1.ValidateJSON(Source1.rtx.Scintilla.Text)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same dispatch as ValidateRequest, applied to the selected tab of tabControlReceived.
    ''' </summary>
    Private Sub ValidateResponse()
        Dim Source1 As LORVATRO.UI.LORVATROSourceControl
        Me.Cursor = Cursors.WaitCursor
        Me.ActiveSourceControlDetectSource()
        Source1 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), LORVATRO.UI.LORVATROSourceControl)
        If Source1.eXMLType = LORVATRO.UI.enmContentType.xml Or Source1.eXMLType = LORVATRO.UI.enmContentType.xsd Or Source1.eXMLType = LORVATRO.UI.enmContentType.wsdl Then
            Source1.ValidateXML()
        ElseIf Source1.eXMLType = LORVATRO.UI.enmContentType.json Then
            Source1.ValidateJSON(Source1.rtx.Scintilla.Text)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub


    Private Sub btnValidateXMLResponse_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SplitContainer3_Panel1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SplitContainer3.MouseMove

    End Sub

    Private Sub btnSaveConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Load

    End Sub

    Private Sub EpObutton3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub btnValidateXMLRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub btnCreateWSDL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Load

    End Sub

    Private Sub btnOpenConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenConfig.Load

    End Sub

    Private Sub btnPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Load

    End Sub

    ''' <summary>
    ''' Formats the selected send tab: FormatXML1(True) for xml, xsd and wsdl, FormatJSON for json,
    ''' and nothing for other types.
    ''' </summary>
    Private Sub Format()
        Dim Source1 As LORVATRO.UI.LORVATROSourceControl
        Me.Cursor = Cursors.WaitCursor
        Me.ActiveSourceControlDetectSource()
        Source1 = CType(tabControlSend.TabPages(tabControlSend.SelectedIndex).Controls(0), LORVATRO.UI.LORVATROSourceControl)
        If Source1.eXMLType = LORVATRO.UI.enmContentType.xml Or Source1.eXMLType = LORVATRO.UI.enmContentType.xsd Or Source1.eXMLType = LORVATRO.UI.enmContentType.wsdl Then
            Source1.FormatXML1(True)

        ElseIf Source1.eXMLType = LORVATRO.UI.enmContentType.json Then
            Source1.FormatJSON()

        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub btnFormating_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EpOlabelProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnSaveReceived_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Same dispatch as Format, applied to the selected received tab.
    ''' </summary>
    Private Sub FormatResponse()
        Dim Source1 As LORVATRO.UI.LORVATROSourceControl
        Me.Cursor = Cursors.WaitCursor
        Me.ActiveSourceControlDetectSource()
        Source1 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), LORVATRO.UI.LORVATROSourceControl)
        If Source1.eXMLType = LORVATRO.UI.enmContentType.xml Or Source1.eXMLType = LORVATRO.UI.enmContentType.xsd Or Source1.eXMLType = LORVATRO.UI.enmContentType.wsdl Then
            Source1.FormatXML1(True)
        ElseIf Source1.eXMLType = LORVATRO.UI.enmContentType.json Then
            Source1.FormatJSON()
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Formats the selected received tab like FormatResponse, without calling
    ''' ActiveSourceControlDetectSource first.
    ''' </summary>
    Private Sub EpObutton1_myClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Source1 As LORVATRO.UI.LORVATROSourceControl
        Me.Cursor = Cursors.WaitCursor
        Source1 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), LORVATRO.UI.LORVATROSourceControl)
        If Source1.eXMLType = LORVATRO.UI.enmContentType.xml Or Source1.eXMLType = LORVATRO.UI.enmContentType.xsd Or Source1.eXMLType = LORVATRO.UI.enmContentType.wsdl Then
            Source1.FormatXML1(True)
        ElseIf Source1.eXMLType = LORVATRO.UI.enmContentType.json Then
            Source1.FormatJSON()
        End If
        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Displays the trial-period warning used by CreateWsdl and ContextMenuCreateWSDL_Opening
    ''' whenever Var.SharedVariables.Shareware is set.
    ''' </summary>
    Public Sub ShowShareware()
        System.Windows.Forms.MessageBox.Show("Function was disabled after 30 days trial period. Get a license key to unlock it permanently", "LORVATRO Consulting", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Each time the context menu opens, the XSD and Create WSDL items are enabled only when
    ''' Shareware is off. In shareware mode the warning appears on every opening.
    ''' </summary>
    Private Sub ContextMenuCreateWSDL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuCreateWSDL.Opening
        ToolStripMenuItemXSD.Enabled = Not Var.SharedVariables.Shareware
        ToolStripMenuItemCreateWSDL.Enabled = Not Var.SharedVariables.Shareware
        If Var.SharedVariables.Shareware Then
            ShowShareware()
        End If
    End Sub

    Private Sub SplitContainer3_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer3.SplitterMoved

    End Sub

    Private Sub txtURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtURL_OnTextChangedLORVATRO(sender, e)
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click

    End Sub

    Private Sub btnCreateWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Click

    End Sub

    Private Sub btnCreateWSDL_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Resize
        txtURL.Refresh()
    End Sub

    Private Sub txtURL_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Removes the first header named SOAPACTION, matched in any case, from aLORVATRO_H and rebinds
    ''' the header grid to the list.
    ''' </summary>
    Private Sub RemoveHttpHeaders()
        Try


            For i As Integer = 0 To aLORVATRO_H.Count - 1

                Dim LorvatroHttpHeader As HTTPheaders = CType(aLORVATRO_H(i), HTTPheaders)
                If LorvatroHttpHeader.Name.ToUpper = "SOAPACTION" Then
                    aLORVATRO_H.Remove(LorvatroHttpHeader)
                    ' Leaving the loop is needed because Remove shortens the list, and continuing
                    ' up to the original Count would index past its end. It also means only the
                    ' first match is removed.
                    Exit For

                End If

            Next
        Catch ex As Exception

        End Try
        With rtxtSendHttpHeader

            ' Clearing DataSource before assigning the same aLORVATRO_H list again makes the
            ' control bind afresh and show the list as it now is.
            .DataSource = Nothing
            .DataSource = aLORVATRO_H
        End With
    End Sub

    Private Sub CreateCustomSpecificWSDLFromEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew_General(True)
    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Calls CreateWSDLfromEXCNew with IsTalvoZo True and UseXSD False, so it uses the text
        ' already in the received tab rather than fetching.
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub XSDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' HandleFirstTabs runs first. The tooltip then shows the selected tab's FileName; if Tag is
    ''' not a TagControlClass or is Nothing, the cast or member access throws and the tooltip is
    ''' left unchanged.
    ''' </summary>
    Private Sub tabControlReceived_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlReceived.SelectedIndexChanged
        HandleFirstTabs()
        Try

            Dim tct As LORVATRO.UI.TagControlClass = CType(tabControlReceived.SelectedTab.Tag, LORVATRO.UI.TagControlClass)
            ttLORVATRO.SetToolTip(tabControlReceived, tct.FileName)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GenerateXMLFromXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
