' Sends saved request files to the address in txtURL and keeps the grids of sent and received HTTP
' headers in step. On close, it saves settings and tidies the working folders. Send picks request
' files from the tab pages and hands each to SendFile, which reads the file, records the URL and
' starts a ProtocolThread on its own thread; results return through GetThreadCompleted. Several
' members share state: aLORVATRO_H holds the headers to send, which AddHeader and MakeHeaders edit
' and SendFile passes to every thread; aLORVATRO_R holds received headers; urlList is written out
' at close. Closing must save config_last before its cleanup deletes other configuration files.
#Region "Namespace and imports"

Imports ValvoLia.LORVATROStaticClass
Imports LORVATRO.UI.ClassSharedFunctions
Imports LORVATRO.config
Imports LORVATRO.Storage
Imports ZensaLin
Imports System.Web.UI
Imports System.Web
Imports LORVATRO.UI
Imports System.xml
Imports System.threading
Imports LORVATRO.Security
Imports LORVATRO.Secure
Imports System.IO
Imports System.Activator
Imports Var

#End Region

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region "Controls"

#End Region

#Region "Components Main"

    ''' <summary>
    ''' Saves settings and the last configuration, then in Finally always clears the log folder, the
    ''' other config files and the temp folders, writes the URL history and exits; an error while
    ''' saving shows a message but does not stop the cleanup.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Static keeps its value between calls of this handler, so it is the flag the second
        ' Closing raised by Application.Exit reads.
        Static bExiting As Boolean
        If bExiting Then Exit Sub

        Dim LocalLogDirectory As String
        Dim fileArray As String()
        Dim filePath As String

        Try

            ' The first exception among these saves skips the rest and goes to the message box,
            ' while Finally still runs.
            LORVATRO.config.options.saveValue("savetxtlastURL", txtURL.Text, SharedVariables.WorkingDirectory)
            LORVATRO.config.options.saveValue("savetxtPort", numPort.Text, SharedVariables.WorkingDirectory)
            ' The password is stored as the output of myCode.makeCode in encode mode, not as
            ' typed.
            LORVATRO.config.options.saveValue("savetxtPassword", myCode.makeCode(txtPassword.Text, myCode.enm.encode), SharedVariables.WorkingDirectory)
            LORVATRO.config.options.saveValue("savetxtLogin", txtUsername.Text, SharedVariables.WorkingDirectory)
            LORVATRO.config.options.saveValue("lastConfigPath", OpenConfigurationFileDialogLastPath, SharedVariables.WorkingDirectory)
            Try
                ' If Mode cannot be saved, HTTP_POST_GET is stored instead, so the next start still
                ' reads a valid mode.
                LORVATRO.config.options.saveValue("saveMode", Mode, SharedVariables.WorkingDirectory)
            Catch
                LORVATRO.config.options.saveValue("saveMode", eMode.HTTP_POST_GET, SharedVariables.WorkingDirectory)
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try

            ' The configuration is written as XML and then packed into a zip; both are named
            ' config_last, so the config folder cleanup below keeps them.
            Dim lastconfig As String = SharedVariables.WorkingDirectory & "config\config_last.xml"
            Dim lastconfigzip As String = SharedVariables.WorkingDirectory & "config\config_last.zip"
            SaveConfiguration(lastconfig, False)
            Dim c As New LORVATRO.Storage.Configuration
            c.StoreConfigurationIntoZipFile(lastconfigzip, lastconfig)

        Catch
            'ERRORE DI SCRITTURA HD O DI MEMORIA
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.ERRORE)
        Finally

            LocalLogDirectory = SharedVariables.WorkingDirectory & "XML\" & LogDirectory

            Try

                ' GetFiles on a missing folder throws, and the empty Catch ends this step; each
                ' delete has its own Try, so one file that cannot be deleted does not stop the
                ' rest.
                fileArray = Directory.GetFiles(LocalLogDirectory)
                For Each filePath In fileArray
                    Try
                        File.Delete(filePath)
                    Catch
                    End Try
                Next

            Catch x As Exception
                'ERROR
            End Try

            Try

                ' A non-recursive Directory.Delete removes only an empty folder, so this succeeds
                ' only if every file above was deleted and no subfolders exist.
                Directory.Delete(LocalLogDirectory)

            Catch y As Exception
                'ERROR
            End Try

            Try
                LocalLogDirectory = SharedVariables.WorkingDirectory & "\config\"
                fileArray = Directory.GetFiles(LocalLogDirectory)
                For Each filePath In fileArray

                    Try

                        ' Names are compared upper-cased and without extension, so options and
                        ' config_last files of any extension or casing stay, e.g. Config_Last.zip
                        ' is kept while request.xml is deleted.
                        If Not Path.GetFileNameWithoutExtension(filePath).ToUpper = "OPTIONS" And Not Path.GetFileNameWithoutExtension(filePath).ToUpper = "CONFIG_LAST" Then

                            File.Delete(filePath)

                        End If
                    Catch
                    End Try

                Next

            Catch x As Exception
                'ERROR
            End Try

            Try

                Dim iii As Integer
                ' Each path gets a non-recursive delete; the first failure ends the loop and
                ' leaves later paths in place.
                For iii = 0 To SharedVariables.aTempPath.Count - 1
                    Directory.Delete(SharedVariables.aTempPath.Item(iii))
                Next

            Catch x As Exception
                'ERROR
            End Try

            ' This runs outside any Try; StreamWriter(path) replaces the file, writing one URL per
            ' line in list order.
            Dim storage As New StreamWriter(LocalURLStorage)
            Dim ir As Integer
            For ir = 0 To urlList.Count - 1
                storage.WriteLine(urlList.Item(ir).ToString)
            Next
            storage.Close()

            ' Application.Exit raises Closing again; Mono has no guard against that, so the second
            ' Closing returns at the top (a second save would store config_last without its tabs,
            ' whose files were deleted above).
            bExiting = True
            Application.Exit()

        End Try

    End Sub

    ''' <summary>
    ''' Reads a request file and starts a ProtocolThread that posts it to txtURL on a new thread,
    ''' then returns without waiting; the answer comes back through GetThreadCompleted.
    ''' </summary>
    Private Sub SendFile(ByVal fileName As String, ByVal j As Integer, ByVal createTabs As Boolean, ByVal bStore As Boolean)

        Dim myStream As StreamReader = Nothing
        Dim myString As String
        Dim isTextFile As Boolean
        ' OpenStatus and the picture box show work in progress, and DoEvents lets the form repaint
        ' first; after a successful start OpenStatus stays True here, while the missing-file and
        ' error paths reset it.
        SharedVariables.OpenStatus = True
        PictureBox1.Visible = SharedVariables.OpenStatus
        Application.DoEvents()

        If Not File.Exists(fileName) = True Then
            AddInfoText(fileName & " not exists", Date.Now, Date.Now, False)
            SharedVariables.OpenStatus = False
            Exit Sub
        End If

        ' With bStore the configuration is saved together with this file before it is sent.
        If bStore = True Then SaveConfigurationWithFileAtachment(fileName)

        Try
            myString = Utils.LoadStreamWithEncodingDetection(fileName)
            isTextFile = Utils.FindFileTypeIsText(fileName)
            ' Only files detected as text are converted by ConvertToHTML_; isTextFile also goes to
            ' the thread so it knows which kind of content it got.
            If isTextFile = True Then myString = LORVATRO.UI.ClassSharedFunctions.ConvertToHTML_(myString)

            Dim showAnswer As Boolean = True
            Dim SingleActive As Boolean = True
            Dim myCertificate As String
            myCertificate = Nothing

            ' The certificate is used only when the address starts with "https" in any case; for
            ' any other address Nothing is passed.
            If txtURL.Text.StartsWith("https", System.StringComparison.OrdinalIgnoreCase) Then
                myCertificate = txtCertificate.FileName
            End If

            ' Each address is recorded once, compared as an exact string, in both the dropdown and
            ' urlList, which Closing writes to LocalURLStorage.
            If Not urlList.Contains(txtURL.Text) Then
                txtURL.Items.Add(txtURL.Text)
                urlList.Add(txtURL.Text)
            End If

            ' The thread gets the current login, URL, timeout, firewall flag, certificate, the
            ' shared send-header list, the content, the method, the text flag, the file name and
            ' the completion callback.
            Dim lorvaTroProtocolThread As New ProtocolThread(Me, txtUsername.Text, txtPassword.Text, txtURL.Text, numTimeout.Text, Me.useFireWall, myCertificate, aLORVATRO_H, Date.Now, SingleActive, myString, Me.pMethod, isTextFile, fileName, Nothing, AddressOf Me.GetThreadCompleted)
            ' A new Thread is a foreground thread by default, so the process keeps running until
            ' the request finishes; its name is the URL.
            Dim myThread As New Thread(AddressOf lorvaTroProtocolThread.BeginProcessingPOST)
            myThread.Name = txtURL.Text
            myThread.Start()

            Exit Sub

        Catch
            If myStream IsNot Nothing Then myStream.Close()
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.ATTENZIONE)
            AddInfoText(Err.Description, Now, Now, "Alert")
            SharedVariables.OpenStatus = False
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sends every request tab or only the selected one; each SendFile starts its own thread, so
    ''' with all set the requests run at the same time rather than in turn.
    ''' </summary>
    Private Sub Send(ByVal all As Boolean, ByVal createTabs As Boolean, ByVal bStore As Boolean)

        Try
            Dim showAnswer As Boolean = True

            Dim myFile As String
            Dim iii As Integer

            ' Received headers from an earlier answer are cleared before new requests go out.
            aLORVATRO_R.Clear()
            ' Trimmed once here so SendFile, the thread and urlList all see the address without
            ' surrounding spaces.
            txtURL.Text = txtURL.Text.Trim

            If all = True Then
                Const t As Integer = 1
                ' Counting starts at 1, so the first tab page is not sent in this mode; j is the
                ' page index minus one, e.g. pages 1 to 3 give 0 to 2.
                For iii = t To tabControlSend.TabPages.Count - 1
                    ' The value is the same on each pass: with 4 pages, 100 / 4 gives 25.
                    prBarValue = Math.Round(100 / tabControlSend.TabPages.Count, 0)
                    ' A Tag of another type makes the cast throw, and a Nothing Tag throws at
                    ' FileName; either way the outer Catch shows the message and the remaining
                    ' pages are not sent.
                    Dim MyCtl As TagControlClass = CType(tabControlSend.TabPages(iii).Tag, TagControlClass)
                    myFile = MyCtl.FileName
                    SendFile(myFile, iii - 1, createTabs, bStore)
                Next
            Else
                prBarValue = 100
                Dim MyCtl As TagControlClass = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
                If MyCtl Is Nothing Then
                    MessageBox.Show("Please select and save request.", msgboxLORVATRO.dlg.ERRORE)
                    Exit Sub
                End If
                myFile = MyCtl.FileName
                If myFile Is Nothing Then
                    MessageBox.Show("Please select and save request.", msgboxLORVATRO.dlg.ERRORE)
                    Exit Sub
                End If
                SendFile(myFile, 0, createTabs, bStore)
            End If

            If showAnswer = False Then
                txtURL.Text = txtURL.Text.Remove(txtURL.Text.Length - 1, 1)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.ERRORE)
        End Try

    End Sub

    ''' <summary>
    ''' Disposes received tabs from last to first, so removing a page does not shift the indexes
    ''' still to be visited.
    ''' </summary>
    Private Sub CloseReceived()

        Dim iii As Integer
        Try
            For iii = Me.tabControlReceived.TabCount - 1 To 0 Step -1
                Try
                    ' Not binds only to the name test, so a page is kept only when it is at index
                    ' 0 and named received_tab__0; any other page, including index 0 under another
                    ' name, is disposed.
                    If Not tabControlReceived.TabPages(iii).Name = "received_tab__0" Or iii > 0 Then
                        tabControlReceived.TabPages(iii).Dispose()
                    End If
                Catch
                    Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same backward walk and the same keep rule as CloseReceived, with tab__0 as the page
    ''' that stays.
    ''' </summary>
    Private Sub CloseRequest()

        Dim iii As Integer
        Try
            For iii = Me.tabControlSend.TabCount - 1 To 0 Step -1
                Try
                    If Not tabControlSend.TabPages(iii).Name = "tab__0" Or iii > 0 Then
                        tabControlSend.TabPages(iii).Dispose()
                    End If
                Catch
                    Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "Dynamic Httpheaders"

    Private Sub MakeHeaders_R(ByVal rank As Integer, ByVal myName As String, ByVal myValue As String)

        ' Lorvatro_H must already hold more than rank elements; the slot is overwritten each time,
        ' while aLORVATRO_R keeps every header added.
        Lorvatro_H(rank) = New ZensaLin.HTTPheaders
        Lorvatro_H(rank).Name = myName
        Lorvatro_H(rank).Value = myValue
        ' A fresh object goes into the slot on each call, so entries already in aLORVATRO_R keep
        ' their values when the same rank is used again.
        aLORVATRO_R.Add(Lorvatro_H(rank))

    End Sub

    Private Sub MakeHeaders_R_clear()
        Try
            aLORVATRO_R.Clear()
            ' Setting DataSource to Nothing first forces the grid to rebind; assigning the same
            ' ArrayList again would not refresh it, as ArrayList raises no change events.
            rtxtReceivedHttpHeader.DataSource = Nothing
            rtxtReceivedHttpHeader.DataSource = aLORVATRO_R
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    ''' <summary>
    ''' Binds the received-header grid to aLORVATRO_R and titles and sizes its Name and Value
    ''' columns.
    ''' </summary>
    Private Sub MakeHeaders_R_Look()
        Try
            Const myWidth As Integer = 11
            Dim ts As DataGridTextBoxColumn
            Dim bUpdate As Boolean = True
            rtxtReceivedHttpHeader.DataSource = Nothing
            rtxtReceivedHttpHeader.DataSource = aLORVATRO_R
            ' A DataGrid applies the table style whose mapping name is "ArrayList" to an ArrayList
            ' source; the style from EPOgrid.Style() is added only when none exists, so the widths
            ' set below carry over between calls.
            If rtxtReceivedHttpHeader.TableStyles.Contains("ArrayList") = False Then
                rtxtReceivedHttpHeader.TableStyles.Clear()
                rtxtReceivedHttpHeader.TableStyles.Add(EPOgrid.Style())
            End If
            ts = CType(rtxtReceivedHttpHeader.TableStyles("ArrayList").GridColumnStyles(0), DataGridTextBoxColumn)
            If Not ts Is Nothing Then
                ts.HeaderText = "Name"
                If rtxtReceivedHttpHeader.VisibleScrollbar = True Then
                    ' Both branches give the same width; for a grid 600 wide, Name is 300 - 11 -
                    ' 100 = 189 and Value below is 300 - 11 + 100 = 389.
                    ts.Width = rtxtReceivedHttpHeader.Width / 2 - myWidth - 100
                Else
                    ts.Width = rtxtReceivedHttpHeader.Width / 2 - myWidth - 100
                End If
            End If
            ts = CType(rtxtReceivedHttpHeader.TableStyles("ArrayList").GridColumnStyles(1), DataGridTextBoxColumn)
            If Not ts Is Nothing Then
                ts.HeaderText = "Value"
                If rtxtReceivedHttpHeader.VisibleScrollbar = True Then
                    ts.Width = rtxtReceivedHttpHeader.Width / 2 - myWidth + 100
                Else
                    ts.Width = rtxtReceivedHttpHeader.Width / 2 - myWidth + 100
                End If
            End If
            rtxtReceivedHttpHeader.Visible = True
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    ''' <summary>
    ''' Seeds, binds and sizes the send-header grid, and returns aLORVATRO_H itself, the same list
    ''' SendFile passes to each ProtocolThread.
    ''' </summary>
    Private Function MakeHeaders() As ArrayList

        Const myWidth As Integer = 11
        Dim ts As DataGridTextBoxColumn

        ' The default ContentType header is added only when the list is empty. It goes into slot 1
        ' of Lorvatro_H, so the array needs at least two elements.
        If aLORVATRO_H.Count = 0 Then
            Lorvatro_H(1) = New ZensaLin.HTTPheaders
            Lorvatro_H(1).Name = "ContentType"
            Lorvatro_H(1).Value = "text/xml"
            aLORVATRO_H.Add(Lorvatro_H(1))
        End If

        rtxtSendHttpHeader.Update()
        rtxtSendHttpHeader.DataSource = aLORVATRO_H
        If rtxtSendHttpHeader.TableStyles.Contains("ArrayList") = False Then rtxtSendHttpHeader.TableStyles.Add(EPOgrid.Style())
        ' Here a visible scrollbar takes 11 from each column: a grid 600 wide gives 189 and 389
        ' with it and 200 and 400 without.
        ts = CType(rtxtSendHttpHeader.TableStyles("ArrayList").GridColumnStyles(0), DataGridTextBoxColumn)
        If Not ts Is Nothing Then
            ts.HeaderText = "Name"
            If rtxtSendHttpHeader.VisibleScrollbar = True Then
                ts.Width = rtxtSendHttpHeader.Width / 2 - myWidth - 100
            Else
                ts.Width = rtxtSendHttpHeader.Width / 2 - 100
            End If
        End If
        ts = CType(rtxtSendHttpHeader.TableStyles("ArrayList").GridColumnStyles(1), DataGridTextBoxColumn)
        If Not ts Is Nothing Then
            ts.HeaderText = "Value"
            If rtxtSendHttpHeader.VisibleScrollbar = True Then
                ts.Width = rtxtSendHttpHeader.Width / 2 - myWidth + 100
            Else
                ts.Width = rtxtSendHttpHeader.Width / 2 + 100
            End If
        End If
        rtxtSendHttpHeader.Refresh()

        Return aLORVATRO_H

    End Function

    ''' <summary>
    ''' Sets a send header by name in aLORVATRO_H, the list later handed to the request threads.
    ''' </summary>
    Private Sub AddHeader(ByVal name As String, ByVal value As String)

        Dim headerFound As Boolean = False
        Dim header As HTTPheaders
        Dim i As Integer
        ' Every entry with the same name, matched case-sensitively, gets the new value; a new
        ' header is added only when none matches.
        For i = 0 To aLORVATRO_H.Count - 1
            header = aLORVATRO_H.Item(i)
            If header.Name = name Then
                header.Value = value
                headerFound = True
            End If
        Next
        If headerFound = False Then
            header = New HTTPheaders
            header.Name = name
            header.Value = value
            aLORVATRO_H.Add(header)
        End If
        ' The grid is rebound so an added row or changed value shows at once.
        rtxtSendHttpHeader.DataSource = Nothing
        rtxtSendHttpHeader.DataSource = aLORVATRO_H
    End Sub


#End Region

    ''' <summary>
    ''' Shows the status code form modally; the menu waits until it is closed.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim frmStatus As New frmStatusCode
        frmStatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switches between two layouts: at "&gt;&gt;" the repeat controls are hidden and the port is
    ''' filled from the URL, and at "&lt;&lt;" they are shown again; numRepeat goes back to 1 on
    ''' every click, whatever the caption.
    ''' </summary>
    Private Sub btnMore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMore.myClick

        numRepeat.Text = 1
        If btnMore.Caption = ">>" Then
            btnMore.Caption = "<<"
            FindPort()
            PanelRepeat.Visible = False
            lblRepeat.Visible = False
            numRepeat.Visible = False
            btnPostAll.Visible = False

        ElseIf btnMore.Caption = "<<" Then
            btnMore.Caption = ">>"
            PanelRepeat.Visible = True
            lblRepeat.Visible = True
            numRepeat.Visible = True
            btnPostAll.Visible = True

        End If


    End Sub

    Private Sub FindPort()

        Try
            Dim mySite As New Uri(txtURL.Text)
            numPort.Text = mySite.Port
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

    End Sub

#Region "Menu"

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim savedFile As String = DLGsave(dlgType.xml, Nothing, Nothing)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim openedFile As String = DLGopen(dlgType.xml, Nothing)
    End Sub

    ''' <summary>
    ''' Lets the user pick a configuration file and opens it, starting the dialog in the last folder
    ''' used.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Dim lastPath As String
        Try
            ' Doubled backslashes in LocalSetting are collapsed before it is used as the options
            ' path.
            LocalSetting = LocalSetting.Replace("\\", "\")
            lastPath = options.returnValue("savetxtConfig", LocalSetting)
        Catch
            lastPath = ""
        End Try
        ' Falls back to the folder used last in this session, which Closing saves as
        ' lastConfigPath.
        If lastPath.Length = 0 Then lastPath = OpenConfigurationFileDialogLastPath

        Dim selectedFile As String
        selectedFile = DLGopenConfig(dlgType.XML, lastPath)

        ' DLGopenConfig gives Nothing when no file is chosen, and nothing else happens then.
        If selectedFile Is Nothing Then
            Exit Sub
        End If

        ' The folder is remembered so the next open starts there.
        OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(selectedFile)
        OpenConfiguration(selectedFile)

    End Sub

#End Region

#Region "Find Windows Form Designer code"

    ''' <summary>
    ''' Shows or hides the certificate label and picker together; SendFile reads txtCertificate only
    ''' for addresses starting with https.
    ''' </summary>
    Private Sub CertificateVisible(ByVal show As Boolean)

        lblCertificate.Visible = show
        txtCertificate.Visible = show

    End Sub

#End Region

End Class
