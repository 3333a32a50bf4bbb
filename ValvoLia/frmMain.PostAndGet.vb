' Runs the main window's request commands and layout. The POST and GET buttons and menu items call
' PostRequest or GetRequest, which record the address, confirm a repeat count through Repeat, and
' then call PostAction or GETmode once for each repetition. Before a GET, GETmode may rewrite the
' address for JSONP through JSONPChangeURI, which builds the callback and request query parameters
' from settings and from the saved request file. Other handlers edit the send headers, build the
' window title from licence files, pop up context menus under buttons, turn addresses into WSDL
' links, and show or collapse the log, header and side panes from saved settings. Pane resizing
' through myChange works only while the shared bResize flag is set, and a click on the log clears
' it.
Imports LORVATRO.UI
Imports LORVATRO
Imports System.Math
Imports System.IO.Path
Imports System.IO
Imports System.Threading
Imports System.Xml
Imports LORVATRO.config
Imports EPOWSDL2Parser
Imports LORVATRO.EXC
Imports System.Web.HttpUtility
Imports System.Text
Imports LORVATRO.DEBUG
Imports LORVATRO.Licence
Imports Var
Imports Var.SharedVariables

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region " Windows Form Designer generated code "

#End Region

    Private Sub picLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the HomePage address through the shell, so the system's default handler for it is
        ' used.
        Process.Start(HomePage)

    End Sub

    Private Sub picLog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

   
    ''' <summary>
    ''' The menu position is in screen coordinates: the form's location plus the button's offset,
    ''' moved to 10 pixels left of the button's right edge and 30 pixels below its bottom.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.myClick
        Dim x As New Point
        x.X = Me.Location.X + btnClear.Location.X + btnClear.Width - 10
        x.Y = Me.Location.Y + btnClear.Location.Y + btnClear.Height + 30
        ContextMenuClear.Show(x)
    End Sub

    ''' <summary>
    ''' Moves the boundary between the request/response tabs and the log to the vertical position y,
    ''' given in form client coordinates. It does nothing unless bResize is set, and it ignores
    ''' positions above the top of tabControlSend.
    ''' </summary>
    Public Sub myChange(ByVal X As Integer, ByVal y As Integer)
        If Not bResize Then Exit Sub

        Dim p As Point
        If y >= tabControlSend.Location.Y Then
            p.X = lstInfo.Location.X
            p.Y = y
            lstInfo.Location = p
            ' The log fills the space from y down to the progress bar. For example, with y = 400
            ' and the bar at 600, the log becomes 200 pixels high.
            lstInfo.Height = prBar.Location.Y - y

            p.Y = lstInfo.Location.Y

            ' When the send header grid is visible it sits above the boundary and is the control
            ' that absorbs the change; otherwise the whole send tab control is resized. If the
            ' boundary is above the grid's top, the grid's height is set to 0 so that it never
            ' goes negative.
            If rtxtSendHttpHeader.Visible Then
                If rtxtSendHttpHeader.Location.Y < y Then
                    rtxtSendHttpHeader.Height = y - rtxtSendHttpHeader.Location.Y
                Else
                    rtxtSendHttpHeader.Height = 0
                End If
            Else
                tabControlSend.Height = y - tabControlSend.Location.Y
            End If

            ' The received side follows the same rule as the send side, so both columns end at the
            ' same boundary.
            If rtxtReceivedHttpHeader.Visible = True Then
                Dim l As Point = rtxtReceivedHttpHeader.Location
                If l.Y < y Then
                    rtxtReceivedHttpHeader.Height = y - rtxtReceivedHttpHeader.Location.Y
                Else
                    rtxtReceivedHttpHeader.Height = 0
                End If
               
            Else
                tabControlReceived.Height = y - tabControlReceived.Location.Y
            End If
        End If

    End Sub

    


    Private Sub sText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The mouse position is relative to the control that raised the event, so the control's
        ' location is added to turn it into the form coordinates that myChange expects.
        myChange(lstInfo.Location.X + e.X, lstInfo.Location.Y + e.Y)
    End Sub

    Private Sub rtxtReceivedHttpHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myChange(rtxtReceivedHttpHeader.Location.X + e.X, rtxtReceivedHttpHeader.Location.Y + e.Y)
    End Sub

    Private Sub rtxtSendHttpHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myChange(rtxtSendHttpHeader.Location.X + e.X, rtxtSendHttpHeader.Location.Y + e.Y)
    End Sub

    Private Sub sText_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click ends a resize, so later mouse moves no longer change the layout.
        If bResize Then
            bResize = False
        End If
    End Sub

    Private Sub btnResize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Keeps the last pointer position over the resize button in the shared pResize point.
        pResize.X = e.X
        pResize.Y = e.Y
        If bResize Then Exit Sub

    End Sub

    Private Sub rtxtReceived_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub


  
    ''' <summary>
    ''' Saves the current configuration under a name derived from an attached file. Errors are
    ''' written to the info log as alerts instead of being shown in a dialog.
    ''' </summary>
    Private Sub SaveConfigurationWithFileAtachment(ByVal fFileName As String)
        Try
            ' The file name is appended directly to WorkingDirectory, so it must end with a
            ' separator. "report.txt" maps to "config\config_report.xml". An existing file is
            ' deleted first so the configuration is written fresh.
            Dim myConfigName As String = SharedVariables.WorkingDirectory & "config\config_" & GetFileNameWithoutExtension(fFileName) & ".xml"
            If File.Exists(myConfigName) Then File.Delete(myConfigName)
            SaveConfiguration(myConfigName, False)
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    Private Sub BtnPOstSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPost.myClick
        ' Shared by the POST button; the whole sequence is in PostRequest.
        PostRequest()
    End Sub

    Private Sub PostRequest()
        Try
            ' The address is added to the history before sending, so it stays offered even if the
            ' send fails.
            StoreUri()
            Me.Cursor = Cursors.WaitCursor
            pLastUri = txtURL.Text
            prBar.Value = 0
            ' A repeat count of n sends n requests. Only the first call saves the request (bStore
            ' defaults to True) and the following n−1 pass False. A count of 1, or a declined
            ' confirmation, sends once.
            If Repeat() Then
                PostAction()
                ' Convert.ToInt16 raises an exception for counts above 32767 or for non-numeric
                ' text, and the Catch below shows that as a warning.
                For i As Integer = 1 To Convert.ToInt16(numRepeat.Text) - 1
                    PostAction(, False)
                Next
            Else
                PostAction()
            End If
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
        Finally
            ' Finally restores the cursor whether the send succeeded or not.
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Performs one upload. When bStore is True all requests are saved before sending, and the flag
    ''' is also passed to Send. In modes other than HTTP_POST_GET and SOAP, the only effect is the
    ''' transfer flag, the optional save and the header reset.
    ''' </summary>
    Private Sub PostAction(Optional ByVal CreateTabs As Boolean = False, Optional ByVal bStore As Boolean = True)
        Transfer = eTransfer.UPLOAD
        If bStore Then SaveRequestAll(Nothing, True)
        MakeHeaders_R_clear()
        If Mode = eMode.HTTP_POST_GET Or Mode = eMode.SOAP Then
            Send(False, False, bStore)
        End If
    End Sub

    

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the registration dialog modally. The title is refreshed afterwards whatever the
        ' dialog returned, so a new registration shows at once.
        Dim m As New frmRegistration(ApplicationName, WorkingDirectory, email, LicenceName, VersionMajor, VersionMinor, WorkingDirectory)
        Dim drDialog As DialogResult = m.ShowDialog()
        SetMyNAME()
    End Sub

    ''' <summary>
    ''' Builds the window title as ApplicationName plus a suffix. If reg.dat exists in the licence
    ''' directory, the suffix is "Registered for" and the organization from registration.xml, or
    ''' nothing when that value is blank. Otherwise it is the licence text, " - Freeware", or the
    ''' activation hint when the local setting "R" equals 1.
    ''' </summary>
    Public Sub SetMyNAME()
        Dim myText As String
        Dim License As String = " - Freeware"
        Try
            ' A missing or non-numeric "R" value makes CDbl fail; the error is logged and the
            ' freeware text is kept.
            If CDbl(options.returnValue("R", LocalSetting)) = 1 Then
                License = "  (Licenced, please activate)"
            End If

        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        Dim strRegFilePath As String
        Dim strAuthFilePath As String
        Dim exist As Boolean
        Try
            strRegFilePath = WorkingDirectory & "\config\registration.xml"
            strAuthFilePath = WorkingDirectoryLicence & ApplicationShortCut & "reg.dat"

            exist = File.Exists(strAuthFilePath)
            If exist Then
                If options.returnValue("TxtOrganization", strRegFilePath).Trim <> "" Then
                    myText = "  Registered for " & options.returnValue("TxtOrganization", strRegFilePath)
                Else
                    myText = ""
                End If
            Else
                myText = License
            End If
        Catch
            ' Any failure while checking the registration files falls back to the licence text and
            ' logs the error.
            myText = License
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        Me.Text = ApplicationName & myText
    End Sub


    Private Sub MenuItem31_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Try
            ' Opens the licence document from the application folder with its associated program;
            ' a missing file or viewer is reported in a failure dialog.
            Process.Start(ApplicationDir & "License.pdf")
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Failure)

        End Try
    End Sub

    ''' <summary>
    ''' Reads the address and description of a saved configuration file into the ByRef arguments. It
    ''' returns True only when both were read; a Nothing file name or an unreadable file returns
    ''' False, the latter after logging an alert.
    ''' </summary>
    Private Function LoadItem(ByVal FileName As String, ByRef Destination As String, ByRef Description As String) As Boolean
        Dim LorvatroConfigurationFile As New DataSet
        Dim config As DataTable
        Dim row As DataRow

        Try
            If Not FileName Is Nothing Then LorvatroConfigurationFile.ReadXml(FileName) Else Return False
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
            Return False
        End Try
        ' Only the first row of the "Configuration" table is used. Rows(0) is outside the Try, so
        ' an empty or missing table raises an exception to the caller.
        config = LorvatroConfigurationFile.Tables("Configuration")
        With config
            row = .Rows(0)
            If Not .Columns.Contains("Description") Then
                ' Without a Description column the function exits with its default result, False,
                ' and leaves both ByRef arguments unchanged.
                Exit Function
            Else
                ' DataTable column lookup by name ignores case when no two columns differ only by
                ' case, so the upper-cased names still find the columns.
                Description = row(UCase("Description"))
                Destination = row(UCase("URL"))
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Called before each POST and before the WSDL import menu opens, so every address used there
    ''' can be chosen again from the combo box.
    ''' </summary>
    Private Sub StoreUri()
        ' Duplicates are skipped using the exact, case-sensitive text. urlList mirrors the
        ' combo box items.
        If Not urlList.Contains(txtURL.Text) Then
            txtURL.Items.Add(txtURL.Text)
            urlList.Add(txtURL.Text)
        End If

    End Sub


    

    
    ''' <summary>
    ''' Runs one or more GET requests. Each repetition sets prBarValue to its share of the bar. For
    ''' example, a count of 3 gives Round(100 / 3, 2) = 33.33, and a single request gives 100.
    ''' </summary>
    Private Sub GetRequest()
        Try
            Me.Cursor = Cursors.WaitCursor
            pLastUri = txtURL.Text
            prBar.Value = 0
            If Repeat() Then
                ' The loop runs from 0 to count−1, so a confirmed count of n performs n downloads.
                ' Each one goes through GETmode with its default, so each may open a new response
                ' tab.
                For i As Integer = 0 To CDbl(numRepeat.Text) - 1
                    prBarValue = Round(100 / numRepeat.Text, 2)
                    GETmode()
                Next
            Else
                prBarValue = 100
                GETmode()
            End If
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Failure)

        Finally
            ' Finally puts the arrow cursor back even when a request throws.
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub
    Private Sub btnGEt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGet.myClick
       
        ' Shared by the GET button, menu item 34 and WSDLlink, which call this handler directly
        ' with Nothing arguments.
        GetRequest()
    End Sub

    ''' <summary>
    ''' Returns True only when the repeat count is above 1 and the user confirms. A count of 0 is
    ''' first rewritten to 1. Counts of 1 or less, including negative ones, fall through, and the
    ''' function returns its default, False. Non-numeric text makes CDbl throw into the caller's
    ''' Catch.
    ''' </summary>
    Private Function Repeat() As Boolean
        If CDbl(numRepeat.Text) = 0 Then numRepeat.Text = 1
        If CDbl(numRepeat.Text) > 1 Then
            Dim myANS As MsgBoxResult = MessageBox.Show("Do you really want to repeat a selected action " + numRepeat.Text + " times?", msgboxLORVATRO.dlg.Question)
            If myANS = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        Else

        End If

    End Function

    ''' <summary>
    ''' Execute the HTTP POST GET or Send SOAP message and create new Tab with the received response
    ''' </summary>
    Private Function GETmode(Optional ByVal createNewTab As Boolean = True) As Boolean
        ' Header reset and transfer direction are set before any address rewriting, so they hold
        ' even when the mode check below skips the request.
        MakeHeaders_R_clear()
        Transfer = eTransfer.DOWNLOAD
        Dim dStart As DateTime = Now
        pLastUri = txtURL.Text
        ' The JSONP rewrite changes txtURL itself, so the rewritten address is what the user sees
        ' and what the request uses.
        If IsJSONPGet Then JSONPChangeURI()
        If Mode = eMode.HTTP_POST_GET Or Mode = eMode.SOAP Then
            Dim x As DateTime = Now
            ' The current time is passed as the request start. The function has no Return, so it
            ' always gives its default, False.
            GetFunction(x, createNewTab)

        End If
    End Function

   

    ''' <summary>
    ''' Rewrites txtURL for a JSONP GET. The parameter names come from settings and fall back to
    ''' "request" and "callback" when empty. If the selected send tab holds a non-empty JSON source
    ''' control, the saved request file is sent base64- and URL-encoded in the request parameter
    ''' together with the callback parameter. Otherwise only a callback parameter is added when none
    ''' is present.
    ''' </summary>
    Private Sub JSONPChangeURI()
        txtURL.Text = txtURL.Text.Replace("JSONPP", "JSONP")
        Dim QueryString As String
        Dim base64String As String
        Dim JSONPcallback As String
        Dim JSONPrequest As String
        ' Uri parsing of txtURL throws for addresses that are not absolute, and that exception
        ' goes to the caller's Catch in GetRequest.
        Dim UriSelf As New Uri(txtURL.Text)
        JSONPrequest = options.returnValue("savetxtJSONPRequest", WorkingDirectory)
        If JSONPrequest Is Nothing Or JSONPrequest.Length = 0 Then JSONPrequest = "request"
        JSONPcallback = options.returnValue("savetxtJSONPCallback", WorkingDirectory)
        If JSONPcallback Is Nothing Or JSONPcallback.Length = 0 Then JSONPcallback = "callback"

        If tabControlSend.SelectedTab.Controls(0).GetType.Name = "LORVATROSourceControl" Then
            Dim x As LORVATROSourceControl = CType(tabControlSend.SelectedTab.Controls(0), LORVATROSourceControl)
            If x.rtx.Scintilla.Text.Length > 0 And x.eXMLType = enmContentType.json Then
                QueryString = UriSelf.Query
                ' An existing callback parameter and everything after it are dropped, together
                ' with the character before it, and then added again with the configured name. For
                ' example, "?a=1&callback=x" becomes "?a=1" and then "?a=1&callback=cb".
                If UriSelf.Query.IndexOf("callback") > -1 Then
                    Dim i As Integer = QueryString.IndexOf("callback")
                    QueryString = QueryString.Substring(0, i - 1)
                    QueryString = QueryString & "&callback=" & JSONPcallback
                Else
                    If QueryString.EndsWith("?") Then
                        QueryString = QueryString & "callback=" & JSONPcallback
                    Else
                        QueryString = QueryString & If(QueryString = "", "?", "&") & "callback=" & JSONPcallback
                    End If
                End If
                ' All requests are saved first, because the data sent is read back from the
                ' selected tab's file and not from the editor.
                SaveRequestAll(Nothing, True)
                Dim tccSend As TagControlClass = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
                If tccSend Is Nothing Then
                    MessageBox.Show("Please select and save request.", msgboxLORVATRO.dlg.Warning)
                    Exit Sub
                End If
                If tccSend.FileName Is Nothing Then
                    MessageBox.Show("Please select and save request.", msgboxLORVATRO.dlg.Warning)
                    Exit Sub
                End If

                base64String = WELRETRO.SHAREDFUNCTION.LoadBase64File(tccSend.FileName)
                base64String = UrlEncode(base64String)
                ' If the request parameter already exists, the query is cut at its name and
                ' rebuilt, so any later parameters are replaced by the callback. For example,
                ' "?request=old&callback=cb" becomes "?request=<data>&callback=cb".
                If QueryString.IndexOf(JSONPrequest) > -1 Then
                    Dim i As Integer = QueryString.IndexOf(JSONPrequest)
                    QueryString = QueryString.Substring(0, i)
                    QueryString = QueryString & JSONPrequest & "=" & base64String & "&callback=" & JSONPcallback
                Else
                    If QueryString.EndsWith("?") Then
                        QueryString = QueryString & JSONPrequest & "=" & base64String
                    Else
                        QueryString = QueryString & "&" & JSONPrequest & "=" & base64String
                    End If
                End If

                ' Everything from the first "?" in the address onward is replaced with the rebuilt
                ' query. An address without "?" gets the query appended.
                If txtURL.Text.IndexOf("?") > -1 Then
                    Dim i As Integer = txtURL.Text.IndexOf("?")
                    txtURL.Text = txtURL.Text.Substring(0, i) & QueryString

                Else
                    txtURL.Text = txtURL.Text & QueryString
                End If
                ' Moves the caret to the start so that the beginning of a long address stays in
                ' view.
                txtURL.Select(0, 0)
                Exit Sub
            End If
        Else

        End If


        QueryString = UriSelf.Query
        ' When a callback parameter already exists, the address is left as it is here; only a
        ' trailing "callback=" without a value is completed below.
        If UriSelf.Query.IndexOf("callback") > -1 Then

        Else

            If QueryString.EndsWith("?") Then
                QueryString = "callback=" & JSONPcallback
            Else
                QueryString = If(QueryString = "", "?", "&") & "callback=" & JSONPcallback
            End If
            txtURL.Text = txtURL.Text & QueryString
        End If

        ' Completes an empty callback value. For example, "?callback=" becomes "?callback=cb".
        If QueryString.EndsWith("callback=") Then txtURL.Text = txtURL.Text & JSONPcallback
        txtURL.Select(0, 0)
    End Sub
    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        btnGEt_Click(Nothing, Nothing)
    End Sub
    '-----------------------------------------------------------------------------------------
    ' <summary>
    '     Makes progress.
    ' </summary>
    '-----------------------------------------------------------------------------------------
    Public Sub makeProgess()
        ' Runs the bar from 0 to 100 and processes window messages at each step so the bar
        ' repaints, then resets everything through clearProgress.
        For i As Integer = 0 To 100
            Application.DoEvents()
            prBar.Value = i
        Next
        clearProgress()
    End Sub

    '-----------------------------------------------------------------------------------------
    ' <summary>
    '     Clears the progress.
    ' </summary>
    '-----------------------------------------------------------------------------------------
    Public Sub clearProgress()
        ' Exceptions are ignored, so the reset can be called even when the controls are in an
        ' unexpected state.
        Try
            prBar.Value = 0
            SharedVariables.ClearStatus()
            PictureBox1.Visible = False
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Edits the send headers in a modal dialog that receives the current list. Only OK replaces
    ''' the list, rebinds the grid and saves the configuration; cancelling keeps the old headers.
    ''' </summary>
    Private Sub ModifyH()
        frm = New frmHeaders(aLORVATRO_H)
        Dim drDialog As DialogResult = frm.ShowDialog()
        If drDialog = DialogResult.OK Then
            aLORVATRO_H = frm.aLORVATRO
            ' Setting DataSource to Nothing first forces the grid to bind again, even when the
            ' dialog returns the same list instance.
            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H
            rtxtSendHttpHeader.Update()
            UpdateConfiguration()
        End If


    End Sub

    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ModifyH()
    End Sub

    ''' <summary>
    ''' Replaces the send header list without a dialog and without saving the configuration; the
    ''' grid is rebound the same way as in ModifyH.
    ''' </summary>
    Private Sub UpdateSendHeaders(ByVal x As ArrayList)
        aLORVATRO_H = x
        rtxtSendHttpHeader.DataSource = Nothing
        rtxtSendHttpHeader.DataSource = aLORVATRO_H
    End Sub

    ''' <summary>
    ''' Applies the saved pane settings. A True setting shows the pane, because UpdateView receives
    ''' "collapsed" = False. Any missing or non-Boolean value ends the method silently, and the
    ''' panes after it keep their current state.
    ''' </summary>
    Private Sub LoadView()
        Try
            Dim bValue As Boolean = CBool(config.options.returnValue("saveChboxServerSide", WorkingDirectory))
            If bValue Then
                UpdateView(viewType.Right, False)
            Else
                UpdateView(viewType.Right, True)
            End If

            bValue = CBool(config.options.returnValue("saveChboxClientSide", WorkingDirectory))
            If bValue Then
                UpdateView(viewType.Left, False)
            Else
                UpdateView(viewType.Left, True)
            End If

            bValue = CBool(config.options.returnValue("saveChboxHttpHeaders", WorkingDirectory))
            If bValue Then
                UpdateView(viewType.Headers, False)
            Else
                UpdateView(viewType.Headers, True)
            End If

            bValue = CBool(config.options.returnValue("saveChboxLogProgram", WorkingDirectory))
            If bValue Then
                UpdateView(viewType.Log, False)
            Else
                UpdateView(viewType.Log, True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Collapses (state True) or shows one pane. SplitContainer3 carries both side panes: the left
    ''' pane is its Panel2 and the right pane its Panel1.
    ''' </summary>
    Private Sub UpdateView(ByVal e As viewType, ByVal state As Boolean)
        Try
            Select Case e
                Case viewType.Log
                    SplitContainer1.Panel2Collapsed = state

                Case viewType.Left
                    SplitContainer3.Panel2Collapsed = state

                Case viewType.Headers
                    SplitContainer2.Panel2Collapsed = state

                Case viewType.Right
                    SplitContainer3.Panel1Collapsed = state
            End Select
            RefreshControls()
        Catch ex As Exception

        End Try

      
    End Sub
    'Form For Displaying Settings of Viewed Windows
    Private Sub Display()
        ' Passes visibility, the inverse of each collapsed flag, for log, headers, left and right
        ' in that order. The form is non-modal and stays on top.
        Dim x As New frmView(Not SplitContainer1.Panel2Collapsed, Not SplitContainer2.Panel2Collapsed, Not SplitContainer3.Panel2Collapsed, Not SplitContainer3.Panel1Collapsed)
        x.Show()
        x.TopMost = True
    End Sub

    Private Sub rtxtReceivedHttpHeader_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxtReceivedHttpHeader.VisibleChanged
        ' The Tag follows visibility: non-zero while the header grid is shown, 0 while it is
        ' hidden.
        If rtxtReceivedHttpHeader.Visible Then
            rtxtReceivedHttpHeader.Tag = 88
        Else
            rtxtReceivedHttpHeader.Tag = 0
        End If
    End Sub

    Private Sub rtxtSendHttpHeader_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxtSendHttpHeader.VisibleChanged
        If rtxtSendHttpHeader.Visible Then
            rtxtSendHttpHeader.Tag = 88
        Else
            rtxtSendHttpHeader.Tag = 0
        End If
    End Sub
    Private Sub lstINfo_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Follows the same Tag pattern as the header grids, with its own non-zero value.
        If lstInfo.Visible Then
            lstInfo.Tag = 64
        Else
            lstInfo.Tag = 0
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportWSDL.myClick
        ' The address is stored first, so the WSDL import options start from an address that is
        ' already in the history.
        StoreUri()
        Dim x As New Point
        x.X = Me.Location.X + btnImportWSDL.Location.X + btnImportWSDL.Width - 10
        ' Same placement as the Clear menu, plus the height of the main container's top panel,
        ' because the import button is laid out below that panel.
        x.Y = Me.Location.Y + btnImportWSDL.Location.Y + btnImportWSDL.Height + 30 + SplitContainerMain.Panel1.Height
        ContextMenuStripImportWSDL.Show(x)
    End Sub

    Private Sub ImportFinished()

    End Sub

    Private Sub btnHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModifyH()
    End Sub

    ''' <summary>
    ''' Stops the timer-driven progress animation and resets the bar mode; the bar value itself is
    ''' left unchanged.
    ''' </summary>
    Private Sub MakeProgress2STOP()
        Timer1.Stop()
        pBar = eBar.none
    End Sub

    ''' <summary>
    ''' Each Elapsed event moves the bar one step. At the maximum the timer stops and the bar
    ''' returns to 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        If prBar.Value < prBar.Maximum Then
            prBar.Value = prBar.Value + 1
        Else
            Timer1.Stop()
            prBar.Value = 0
        End If

    End Sub

    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Display()
    End Sub

    Private Sub comProtocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The leading spaces in the captions are kept when the protocol changes.
        btnGet.Text = "   GET"
        btnPost.Text = "   POST"
        
    End Sub


    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim col As New ArrayList
        For i As Integer = 0 To col.Count - 1

        Next

    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim col As New ArrayList
        For i As Integer = 0 To col.Count - 1

        Next
    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        WSDLlink()
    End Sub

    Private Sub WSDLlink()
        If txtURL.Text.IndexOf("?wsdl") = -1 Then
            Dim i As Integer
            i = txtURL.Text.IndexOf(".asmx")
            If i = -1 Then
                MessageBox.Show("Please define valid web service link." & vbCrLf & Err.Description, msgboxLORVATRO.dlg.Information)
            Else
                txtURL.Text = txtURL.Text.Substring(0, i + 5)
            End If
            txtURL.Text = txtURL.Text & "?wsdl"
        End If
        CleanNonVisibleCharacters()
        btnGEt_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the namespace URI and local name of the first child of the root's first child,
    ''' joined by "/". For example, an element GetX in namespace "urn:svc" gives "urn:svc/GetX".
    ''' Invalid XML or a missing level raises an exception to the caller.
    ''' </summary>
    Private Function FindSOAPService(ByVal XMLstring As String) As String
        Dim xml As New XmlDocument
        xml.LoadXml(XMLstring)
        Dim xmlNodeList As XmlNodeList
        xmlNodeList = xml.SelectNodes("child::*")
        Return xmlNodeList(0).ChildNodes(0).ChildNodes(0).NamespaceURI & "/" & xmlNodeList(0).ChildNodes(0).ChildNodes(0).LocalName
    End Function

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        Dim frmf As New frmFeedBack("feedback@vendor.example", SharedVariables.WorkingDirectory)
        frmf.ShowDialog()
    End Sub

    Private Sub ImportWSDL(ByVal myfileNAme As String)

    End Sub
   
  
    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        ImportWSDL(Nothing)
    End Sub

    Public Sub Storno()

    End Sub
   
    Private Sub rtxtSendHttpHeader_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs)

    End Sub
    Public Function GetClipboardText() As String
    End Function
   

 
    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        ' Opens the hot key list as a modal dialog.
        Dim f As New frmHotKeys
        f.ShowDialog()
    End Sub

    
    Private Sub btnHeaders_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ModifyH()
    End Sub

    
    Private Sub btnSaveAS_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Parent Function which call Child function 
    ''' </summary>
    Private Sub SaveRequestAS()

        Try
            Dim myLabel As String
            Try
                myLabel = options.returnValue("savetxtXMLLabel", LocalSetting)
            Catch
                myLabel = ""
            End Try
            ' Without a saved label, the dialog opens in the folder used by the last save or open.
            If myLabel.Length = 0 Then myLabel = OpenConfigurationFileDialogLastPath
            ' Any failure, including a selected tab whose first control is not a source control,
            ' ends the save in the outer Catch, which shows the error.
            Dim myTab As LORVATRO.UI.LORVATROSourceControl = CType(tabControlSend.SelectedTab.Controls(0), LORVATRO.UI.LORVATROSourceControl)
            Dim DialogType As frmMain.dlgType
            ' Only one of these checks can match. A content type not listed here leaves DialogType
            ' at its enum default.
            If myTab.eXMLType = enmContentType.xml Then DialogType = frmMain.dlgType.xml
            If myTab.eXMLType = enmContentType.html Then DialogType = frmMain.dlgType.html
            If myTab.eXMLType = enmContentType.json Then DialogType = frmMain.dlgType.json
            If myTab.eXMLType = enmContentType.txt Then DialogType = frmMain.dlgType.txt
            If myTab.eXMLType = enmContentType.wsdl Then DialogType = frmMain.dlgType.wsdl
            If myTab.eXMLType = enmContentType.xsd Then DialogType = frmMain.dlgType.xsd
            Dim myFileName As String = DLGsave(DialogType, myLabel, "")
            ' Nothing from DLGsave ends the save without a message.
            If myFileName Is Nothing Then Exit Sub

            If myFileName.Length = 0 Then
                Dim m As New msgboxLORVATRO(msgboxLORVATRO.dlg.Warning, "Please type file name.", SharedVariables.ApplicationName, "", "")
                Exit Sub

            End If
            ' The folder is remembered once a file name has been given.
            OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(myFileName)
            ' Hands over to the overload that writes the selected tab to the chosen file.
            SaveRequestAS(myFileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.Failure)
        End Try

    End Sub

    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        ' Opens an empty page in a new send tab with fixed arguments.
        createBlankPage(True, "", Nothing, False, True, "", False)
    End Sub

End Class
