' Manages the request and response tabs of the main form and the controls that choose how a
' request is sent. createBlankPage builds each tab around an editor control and records its
' backing file in a TagControlClass stored in the page's Tag; the remove handlers read that Tag
' back. The method combo sets pMethod and the Post/Get captions and enabled states, and copies its
' text into any METHOD entry of aLORVATRO_H, which feeds the header grid. URL edits are repaired,
' shown as a port, and checked for JSONP, which disables posting. The first request and response
' tabs (tab__0, received_tab__0) are never removed.
Option Strict Off
Option Explicit On 
Imports System.IO
Imports System.IO.Stream
Imports System.Net.Sockets
Imports LORVATRO.config.config

Imports System.Xml
Imports System.Xml.XPath
Imports System
Imports System.Web

Imports LORVATRO
Imports ValvoLia.cnet
Imports System.ComponentModel
Imports SCIDE.SwissCCalculatorDLL
Imports System.Net.Mail
Imports LORVATRO.Var

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    ''' <summary>
    ''' leftSide True builds a request tab in tabControlSend and False builds a response tab in
    ''' tabControlReceived. Request tabs always get a new backing file, while response tabs write
    ''' myText to OriginalFileName only when that name is not empty. Exceptions are caught and the
    ''' page built so far is returned anyway. Nothing comes back only when the save dialog is
    ''' cancelled, and in that case no tab is added.
    ''' </summary>
    Private Function createBlankPage(ByVal leftSide As Boolean, ByVal OriginalFileName As String, Optional ByVal myText As String = Nothing, Optional ByVal HighLightSyntax As Boolean = False, Optional ByVal FormatSpecial As Boolean = True, Optional ByVal Caption As String = "", Optional ByVal IsJSON As Boolean = False) As System.Windows.Forms.TabPage
        Dim fileName As String

        Dim pTabPage = New LORVATRO.UI.EPOtabPage

        Try


            Application.DoEvents()


            If leftSide = True Then
                ' Uses the count before the page is added, so with three pages already present the
                ' new page is named "tab_3".
                pTabPage.Name = "tab_" & tabControlSend.TabPages.Count.ToString()

                fileName = "Request_" & System.Guid.NewGuid.ToString
                ' The path is WorkingDirectory & "XML\" & LogDirectory & "\Request_<guid>.txt".
                ' WorkingDirectory is joined without a separator, so it must already end with one.
                fileName = "XML\" & LogDirectory & "\" & fileName & ".txt"

                fileName = Var.SharedVariables.WorkingDirectory & fileName


                Dim xx As System.IO.StreamWriter


                ' The GUID makes a clash unlikely. The Else branch below runs only if the file is
                ' still there after this delete.
                If File.Exists(fileName) = True Then
                    File.Delete(fileName)
                End If

                If File.Exists(fileName) = False Then
                    ' The file is created even when myText is empty, so every request tab has a
                    ' file on disk.
                    xx = New System.IO.StreamWriter(fileName)

                    If myText IsNot Nothing AndAlso myText.Length > 0 Then
                        xx.Write(myText)

                    End If

                    xx.Close()

                Else ' riprendilo dall'utente Con IL DIALOG
                    fileName = DLGsave(dlgType.xml, Nothing, Nothing)
                    If fileName = "" Or fileName Is Nothing Then
                        Return Nothing

                    End If

                End If ' se non esiste
                ' RemoveRequestTab and RemoveResponse cast the Tag back to this type, so every tab
                ' built here must carry one.
                Dim tcc As New LORVATRO.UI.TagControlClass
                tcc.FileName = fileName

                pTabPage.Tag = tcc

                If Caption = "" Then
                    ' With only tab__0 present the count is 1, giving "Request 1".
                    pTabPage.Text = "Request " & tabControlSend.TabPages.Count.ToString()
                Else
                    pTabPage.Text = Caption
                End If
                tabControlSend.TabPages.Add(pTabPage)

                tabControlSend.SelectedTab = pTabPage


                Dim source1 As New LORVATRO.UI.LORVATROSourceControl

                source1.Dock = DockStyle.Fill
                source1.Location = New System.Drawing.Point(0, 0)
                ' Taken after the Add, so count - 1 is the new page's index and the editor number
                ' matches the tab number (rtxtSend1 sits on tab_1).
                source1.Name = "rtxtSend" & (tabControlSend.TabPages.Count - 1).ToString
                source1.Size = New System.Drawing.Size(312, 190)
                source1.StrOriginalFile = OriginalFileName
                source1.FileNameCaption = Caption

                ' A Nothing text stays unformatted. Any other text, even an empty string, goes
                ' through FormatXML1.
                If myText Is Nothing Then source1.Text = ""
                If Not myText Is Nothing Then

                    source1.Text = myText

                    source1.FormatXML1(FormatSpecial)
                End If

                ' JSON formatting runs after the XML pass, so it works on text that FormatXML1 has
                ' already processed.
                If IsJSON Then
                    source1.FormatJSON()
                End If
                pTabPage.Controls.Add(source1)

                pTabPage.Location = New System.Drawing.Point(4, 22)


            Else
                pTabPage.Name = "received_tab_" & tabControlReceived.TabPages.Count.ToString()


                Dim tcc As New LORVATRO.UI.TagControlClass
                tcc.FileName = OriginalFileName
                pTabPage.Tag = tcc
                ' The menu and button handlers pass an empty name, so their response tabs have no
                ' file on disk.
                If OriginalFileName.Length > 0 Then


                    ' StreamWriter overwrites any existing file at this path.
                    Dim xx As New System.IO.StreamWriter(OriginalFileName)


                    If myText.Length > 0 Then
                        xx.Write(myText)

                    End If

                    xx.Close()
                End If


                If Caption = "" Then
                    pTabPage.Text = "Response " & tabControlReceived.TabPages.Count.ToString()
                Else
                    pTabPage.Text = Caption
                End If
                tabControlReceived.TabPages.Add(pTabPage)

                tabControlReceived.SelectedTab = pTabPage

                Dim source1 As New LORVATRO.UI.LORVATROSourceControl

                source1.Dock = DockStyle.Fill
                source1.Location = New System.Drawing.Point(0, 0)
                source1.Name = "rtxtReceived" & (tabControlReceived.TabPages.Count - 1).ToString
                source1.Size = New System.Drawing.Size(312, 190)
                source1.StrOriginalFile = OriginalFileName
                ' Unlike the request side, this uses the tab text, so a generated caption such as
                ' "Response 2" reaches the editor.
                source1.FileNameCaption = pTabPage.Text


                If myText Is Nothing Then source1.Text = ""
                If Not myText Is Nothing Then

                    source1.Text = myText

                    source1.FormatXML1(FormatSpecial)
                End If

                If IsJSON Then
                    source1.FormatJSON()
                End If

                pTabPage.Controls.Add(source1)

                pTabPage.Location = New System.Drawing.Point(4, 22)


            End If

            Application.DoEvents()

        Catch ex As Exception

        End Try

        Return pTabPage
    End Function

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        createBlankPage(False, "")
    End Sub

    ''' <summary>
    ''' Runs only when the template dialog returns OK. A WSDL is imported before the template
    ''' configuration is loaded. Without a template file the method stops after the import, and no
    ''' tab is selected and nothing is posted.
    ''' </summary>
    Private Sub OpenTemplate()
        Dim ff As New frmTemplates()

        If ff.ShowDialog = Windows.Forms.DialogResult.OK Then

            If ff.WSDL IsNot Nothing Then

                ImportWSDLfile(ff.WSDL, False)
            End If

            If ff.fileTemplate Is Nothing Then
                Exit Sub
            End If

            OpenConfiguration(ff.fileTemplate)

            tabControlSend.SelectedIndex = 1

            PostAction(True, True)


        End If
    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click

        ' Closing with OK runs the activation dialog next and then refreshes the licence name
        ' shown.
        Dim r As New LORVATRO.Licence.frmRegistrationCode(
                Var.SharedVariables.LicenceName, Var.SharedVariables.WorkingDirectory,
                Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor,
                Var.SharedVariables.ApplicationName)


        ' ShowDialog returns a DialogResult. The comparison with MsgBoxResult.Ok holds because
        ' both OK values are 1 and Option Strict is off.
        If r.ShowDialog = MsgBoxResult.Ok Then
            SendActivateKey()
            SetMyNAME()
        End If


    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        PostAction(True, True)
    End Sub

    Private Sub btnFavorities_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        OpenTemplate()

    End Sub


    Private Sub EpOtextbox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' If txtURL does not parse, the alert is logged and scheme stays empty, so the URL is left
    ''' unchanged.
    ''' </summary>
    Private Sub comProtocol1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim scheme As String = ""

        Dim port As String = ""

        Try
            Dim u As New Uri(txtURL.Text)
            scheme = u.Scheme
            port = u.Port
        Catch
            AddInfoText(Err.Description, Now(), Now, "Alert")
        End Try

        Mode = eMode.HTTP_POST_GET

        If scheme <> "" Then
            ' Replace changes every occurrence of the scheme text, not just the prefix.
            txtURL.Text = txtURL.Text.Replace(scheme, "http")
            If port <> "" Then
                If Convert.ToInt16(port) < 80 Then txtURL.Text = txtURL.Text.Replace(":" & port, ":80")


            End If


        End If


        Mode = eMode.SOAP

        If scheme <> "" Then
            txtURL.Text = txtURL.Text.Replace(scheme, "http")
            If port <> "" Then
                If Convert.ToInt16(port) < 80 Then txtURL.Text = txtURL.Text.Replace(":" & port, ":80")


            End If


        End If

        ' FTP relabels the buttons for transfer and hides the method combo. Other modes rerun the
        ' method handler so the captions follow the current method selection.
        If Mode = eMode.FTP Then
            comMethod.Visible = False

            btnGet.Enabled = True
            menuPostAll.Enabled = True
            btnPost.Enabled = True

            btnGet.Caption = " Download"
            btnPost.Caption = " Upload"
            menuPostAll.Text = " Upload all"

        Else
            comMethod.Visible = True
            comMethod_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnUp_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Restores the POST captions and enabled states. TryToFindJSONP runs last and can disable Post
    ''' again and retitle Get when the URL mentions JSONP.
    ''' </summary>
    Private Sub ResetMethods()
        btnPost.Caption = " Post"
        btnPost.Enabled = True
        menuPostAll.Text = "Post all"
        menuPostAll.Enabled = True
        btnGet.Caption = " Get"
        btnGet.Enabled = True
        ToolStripMenuGet.Text = "Get"
        ToolStripMenuGet.Enabled = True
        ToolStripMenuGetCreateWSDL.Enabled = True
        pMethod = ValvoLia.eMethod.ePOST
        TryToFindJSONP()
    End Sub

    ''' <summary>
    ''' Index 0 resets to the POST defaults. Index 0 stands for both ePOST and eGET, so any other
    ''' index is shifted by one onto eMethod (PUT is ePUT, OPTIONS is eOPTIONS, ...).
    ''' </summary>
    Private Sub comMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comMethod.SelectedIndexChanged


        If comMethod.SelectedIndex = 0 Then
            ResetMethods()
        Else
            pMethod = CType(comMethod.SelectedIndex + 1, eMethod)


            If pMethod <> ValvoLia.eMethod.ePOST And pMethod <> ValvoLia.eMethod.ePUT Then ' ha solo il GET, deve mettermelo in GET
                btnGet.Caption = " " & comMethod.Text
                ToolStripMenuGet.Text = " " & comMethod.Text
                btnPost.Caption = " Post"
                menuPostAll.Text = " Post all"
                ' This test reads the combo's visible text, ignoring case, not pMethod. WSDL
                ' creation from Get stays enabled only for the entries labelled POST or GET.
                If comMethod.Text.ToUpper() <> "POST" And comMethod.Text.ToUpper() <> "GET" Then ' l'unico get che rimane è la put.
                    ToolStripMenuGetCreateWSDL.Enabled = False
                Else
                    ToolStripMenuGetCreateWSDL.Enabled = True
                End If


                btnGet.Enabled = True

                btnPost.Enabled = False
                menuPostAll.Enabled = False
            Else
                ' For PUT only the Post button sends. For POST both buttons stay active.
                If pMethod = ValvoLia.eMethod.ePUT Then
                    btnGet.Enabled = False
                Else
                    btnGet.Enabled = True
                End If

                btnPost.Enabled = True
                menuPostAll.Enabled = True


                btnGet.Caption = " GET"
                ' In this branch pMethod is ePOST or ePUT, so only PUT copies the combo text into
                ' the Get menu entry.
                If pMethod <> ValvoLia.eMethod.ePOST Then
                    ToolStripMenuGet.Text = " " & comMethod.Text

                Else
                    ToolStripMenuGet.Text = " Get"

                End If
                btnPost.Caption = " " & comMethod.Text
                menuPostAll.Text = " " & comMethod.Text & " all"

            End If
            Try

                Dim methodHeaderFound As Boolean = False
                Dim myHeaders As ZensaLin.HTTPheaders

                ' Every header whose name is METHOD, ignoring case, takes the combo text. No
                ' header is added when none matches.
                For I As Integer = 0 To aLORVATRO_H.Count - 1
                    myHeaders = CType(aLORVATRO_H.Item(I), ZensaLin.HTTPheaders)


                    If myHeaders.Name.ToUpper = "METHOD" Then
                        methodHeaderFound = True

                        myHeaders.Value = comMethod.Text
                    End If


                    aLORVATRO_H.Item(I) = myHeaders
                Next


                ' Clearing the binding first makes the grid bind again to the same list object and
                ' show the changed values.
                rtxtSendHttpHeader.DataSource = Nothing


                rtxtSendHttpHeader.DataSource = aLORVATRO_H

            Catch
                AddInfoText(Err.Description, Now(), Now, "Alert")
            End Try
        End If

    End Sub


    Private Sub btnBlankLeft_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        createBlankPage(True, "")
    End Sub

    Private Sub EpObutton2_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        createBlankPage(False, "")

    End Sub

    Private Sub EpObutton1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub btnBlankLeft_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub btnSaveAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnSaveSend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Disposing the selected tab removes it from the TabControl. After the dispose, the previous
    ''' index minus one is selected only when it is above zero: removing index 3 selects index 2,
    ''' and removing index 1 leaves the selection to the control. The configuration linked to the
    ''' tab that ends up selected is then reloaded. The request's backing file is kept on disk.
    ''' </summary>
    Private Sub RemoveRequestTab()
        Dim PreviousIndex As Integer = tabControlSend.SelectedIndex

        If tabControlSend.SelectedTab.Name <> tab__0.Name Then
            tabControlSend.SelectedTab.Dispose()
            Try
                If (PreviousIndex - 1) > 0 Then
                    tabControlSend.SelectedIndex = PreviousIndex - 1

                End If


                ' A Tag that is Nothing or of another type fails here, and the failure is logged
                ' by the Catch below.
                Dim tcc As LORVATRO.UI.TagControlClass = tabControlSend.SelectedTab.Tag
                If tcc.FileNameConfig <> "" Then
                    LoadFromConfigurationFile(tcc.FileNameConfig)

                End If
            Catch
                AddInfoText(Err.Description, Now(), Now, "Alert")

            End Try
        End If
    End Sub

    Private Sub btnDeleteSend_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The backing file is deleted before the tab is disposed. A failed delete, including the empty
    ''' name used by blank response tabs, is logged, and the tab is still removed. The selection
    ''' then moves as in RemoveRequestTab.
    ''' </summary>
    Private Sub RemoveResponse()
        Dim PreviousIndex As Integer = tabControlReceived.SelectedIndex

        If tabControlReceived.SelectedTab.Name <> received_tab__0.Name Then


            Try
                Dim tcc As LORVATRO.UI.TagControlClass = tabControlReceived.SelectedTab.Tag
                System.IO.File.Delete(tcc.FileName)
            Catch ex As Exception
                Debug.WriteLine(Err.Description)
                AddInfoText(Err.Description, Now(), Now, "Alert")
            End Try

            tabControlReceived.SelectedTab.Dispose()
            Try
                If (PreviousIndex - 1) > 0 Then
                    tabControlReceived.SelectedIndex = PreviousIndex - 1

                End If

            Catch
                AddInfoText(Err.Description, Now(), Now, "Alert")
            End Try
        End If

    End Sub

    Private Sub btnDeleteReceived_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnHeaders_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnFavorities_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Function RepairURI(ByVal URI As String) As String
        If URI.StartsWith("htp://") Then URI = URI.Replace("htp://", "")
        If Not URI.StartsWith("http://", StringComparison.OrdinalIgnoreCase) And Not URI.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
            Return "http://" & URI
        Else
            Return URI
        End If

    End Function

    ''' <summary>
    ''' The repaired URL supplies the port shown, which is the scheme's default when none is written
    ''' (80 for http, 443 for https), and decides whether the certificate controls appear. The raw
    ''' text is then parsed again and, if it parses, its port replaces the one shown. When the
    ''' repaired URL fails to parse, everything is skipped, including showing Panel2.
    ''' </summary>
    Private Sub txtURL_OnTextChangedLORVATRO(sender As Object, e As EventArgs)
        Try
            Dim TXTURLs As String = RepairURI(txtURL.Text)
            Dim dd As New Uri(TXTURLs)
            Me.numPort.Text = dd.Port
            If dd.Scheme = "https" Then
                CertificateVisible(True)

            Else
                CertificateVisible(False)
            End If
            TryToFindJSONP()
            Try
                Dim u As New Uri(txtURL.Text)
                Dim uriBuilder As New UriBuilder(u)
                Me.numPort.Text = uriBuilder.Port
            Catch
            End Try

            SplitContainer2.Panel2Collapsed = False

        Catch
        End Try
    End Sub

    Private Sub TryToFindJSONP()


        If txtURL.Text.ToUpper.IndexOf("JSONP") > -1 Then
            btnPost.Enabled = False
            btnGet.Caption = " Get JSONP"
            IsJSONPGet = True
        Else
            ' This branch re-enables Post whenever the URL has no JSONP, whatever the method combo
            ' set before.
            btnPost.Enabled = True
            btnGet.Caption = " Get"
            IsJSONPGet = False
        End If

    End Sub

    Private Sub lblHeaders_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHeaders.LinkClicked
        ModifyH()
    End Sub

    Private Sub txtDescriptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comProtocol1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        tabControlSend.Refresh()
    End Sub

    Private Sub comMethod_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles comMethod.DropDownClosed
        tabControlSend.Refresh()
    End Sub

    Private Sub MenuItem12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        SendActivateKey()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ActivateSoft()
    End Sub

    ''' <summary>
    ''' The dialog result is ignored, and the licence name is refreshed however the dialog closes.
    ''' </summary>
    Private Sub SendActivateKey()
        Dim r As New LORVATRO.Licence.frmRegistration(
            Var.SharedVariables.ApplicationName, Var.SharedVariables.WorkingDirectory,
            Var.SharedVariables.email, Var.SharedVariables.LicenceName,
            Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor, Var.SharedVariables.WorkingDirectory)

        Dim result As DialogResult = r.ShowDialog()


        SetMyNAME()
    End Sub
    ''' <summary>
    ''' As in SendActivateKey, the name is refreshed whatever the dialog returns.
    ''' </summary>
    Private Sub ActivateSoft()
        Dim r As New LORVATRO.Licence.frmActivateCode(
            Var.SharedVariables.LicenceName, Var.SharedVariables.WorkingDirectory,
            Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor,
            Var.SharedVariables.ApplicationName)

        r.ShowDialog()


        SetMyNAME()
    End Sub

    Private Sub btnImportWSDL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportWSDL.Load

    End Sub

    Private Sub ClientSideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientSideToolStripMenuItem.Click
        CloseRequest()
        Me.clearProgress()
    End Sub

    Private Sub ServerSideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerSideToolStripMenuItem.Click
        ' Unbinding the response header grid makes it show no rows after the response tabs are
        ' closed.
        CloseReceived()
        rtxtReceivedHttpHeader.DataSource = Nothing
        Me.clearProgress()

    End Sub

    Private Sub LogFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogFileToolStripMenuItem.Click
        ClearInfo()
        Me.clearProgress()
    End Sub

    ''' <summary>
    ''' Clears the requests, the log and the responses, empties the three shared lists and unbinds
    ''' both header grids. A failure in any step stops the steps after it and is not reported.
    ''' </summary>
    Private Sub AllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Try
            CloseRequest()
            ClearInfo()
            Me.CloseReceived()
            aLORVATRO_I.Clear()
            aLORVATRO_H.Clear()
            aLORVATRO_R.Clear()

            rtxtReceivedHttpHeader.DataSource = Nothing

            rtxtSendHttpHeader.DataSource = Nothing
            Me.clearProgress()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same guard as RemoveRequestTab, but the configuration of the next tab is not reloaded.
        If Me.tabControlSend.SelectedTab.Name <> Me.tab__0.Name Then
            Me.tabControlSend.SelectedTab.Dispose()
        End If
    End Sub


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)


    End Sub

    Private Sub AddXMLFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddXMLFileToolStripMenuItem.Click
        OpenFile(Nothing, False)
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.tabControlSend.SelectedTab.Name <> Me.tab__0.Name Then
            Me.tabControlSend.SelectedTab.Dispose()
        End If
    End Sub

    Private Sub OpenConfigurationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        OpenConfigurationFileDialog()
    End Sub
    ''' <summary>
    ''' The starting folder comes from the "savetxtConfig" setting. When that is missing or empty,
    ''' the folder last used here is used instead. A cancelled dialog returns Nothing and changes
    ''' nothing. Otherwise the chosen file's folder is remembered for the next call.
    ''' </summary>
    Private Sub OpenConfigurationFileDialog()
        Dim ff As String
        Dim dd As String
        Try
            dd = LORVATRO.config.options.returnValue("savetxtConfig", LocalSetting)
        Catch
            dd = ""
        End Try
        If dd.Length = 0 Then
            dd = OpenConfigurationFileDialogLastPath
        End If
        ff = DLGopenConfig(dlgType.xml, dd)

        If ff Is Nothing Then Exit Sub
        OpenConfigurationFileDialogLastPath = Path.GetDirectoryName(ff)
        OpenConfiguration(ff)
    End Sub
    Private Sub SaveConfigurationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveConfigurationToolStripMenuItem.Click
        SaveConfiguration()
    End Sub

    Private Sub POSTToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POSTToolStripMenuItem.Click
        menuPost_Click(Nothing, Nothing)

    End Sub

    Private Sub POSTAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POSTAllToolStripMenuItem.Click
        menuPostAll_Click(Nothing, Nothing)
    End Sub

    Private Sub GETToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GETToolStripMenuItem.Click
        ToolStripMenuGet_Click(Nothing, Nothing)
    End Sub

    Private Sub ModifySendHeadersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModifySendHeadersToolStripMenuItem.Click
        ModifyH()
    End Sub

    Private Sub ImportWSDLFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportWSDLFileToolStripMenuItem.Click
        ImportWSDLfile("", True)
    End Sub

    Private Sub BlankPageOnLeftSideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        createBlankPage(True, "")
    End Sub

    Private Sub BlankPageOnRightSideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        createBlankPage(False, "")
    End Sub

    Private Sub SaveProgramLogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveProgramLogToolStripMenuItem.Click
        SaveProgramLog()
    End Sub

    Private Sub SaveProgramLog()


        Dim FileName As String

        Dim index As Integer
        Dim toWrite As String = ""
        Try
            ' The "savetxtLog" setting gives the dialog's starting location. A failed lookup
            ' passes Nothing instead.
            FileName = LORVATRO.config.options.returnValue("savetxtLog", LocalSetting)

        Catch
            FileName = Nothing
        End Try

        FileName = Me.DLGsave(dlgType.txt, FileName, "log_program_" & Now.ToLongDateString & ".txt")
        If FileName Is Nothing Then Exit Sub


        toWrite = ""
        Dim xx1 As System.IO.StreamWriter

        ' Each log row becomes one semicolon-separated line. In a ListView, SubItems(0) is the
        ' item's own text, so every line begins with that text twice. Each row needs subitems 0
        ' through 5, and this loop runs outside the Try.
        For index = 0 To lstInfo.Items.Count - 1

            toWrite = toWrite & lstInfo.Items(index).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(0).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(1).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(2).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(3).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(4).Text
            toWrite = toWrite & ";" & lstInfo.Items.Item(index).SubItems(5).Text

            toWrite = toWrite & vbCrLf


        Next
        Try
            ' StreamWriter overwrites an existing file. Failure to open or write is logged, and
            ' the log stays in the list.
            xx1 = New System.IO.StreamWriter(FileName)


            xx1.Write(toWrite)

            xx1.Close()
        Catch
            AddInfoText(Err.Description, Now(), Now, "Alert")
        End Try

    End Sub

End Class
