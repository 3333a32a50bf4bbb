' Saves request and response editor tabs to files, builds response tabs when a background GET or
' POST finishes, and holds a few helpers for encoding, loading XML and exporting the info log.
' Each tab holds its editor as its first child control, and usually a TagControlClass in its Tag
' whose FileName is the tab's file. "CLEAR", an empty name, or a Tag that can't be read all mean
' the tab has no file yet. A title ending in "*" marks unsaved edits, and a save removes it.
' GetFunction starts a worker thread and passes GetThreadCompleted as its callback, which builds
' the response tab through CreateNewReceivedTab, advances the progress bar and clears the busy
' flag that GetFunction set.
Imports LORVATRO.Licence
Imports LORVATRO.UI
Imports LORVATRO.XMLProtocolModule
Imports LORVATRO.Secure
Imports LORVATRO.Config
Imports System.Threading
Imports LORVATRO.EXC
Imports System.Web
Imports LORVATRO.Storage
Imports System.Xml
Imports System.IO
Imports WELRETRO.EPOXML
Imports System.Text
Imports LORVATRO.JSON
Imports SCide.SCideControl
Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    ''' <summary>
    ''' Saves every response tab except the fixed received_tab__0. NeedStart = False writes tabs
    ''' even when their title has no "*". A failure for one tab is logged and the loop goes on, but
    ''' a failure inside the write block ends the whole sub and leaves later tabs unsaved.
    ''' </summary>
    Private Sub SaveResponseAll(Optional ByVal myFileName As String = Nothing, Optional ByVal NeedStart As Boolean = True)
        Dim bRemoveFileAfterOpen As Boolean
        Dim fName As String
        Dim i As Integer
        Dim tString As String
        Dim myTag As TagControlClass
        Try
            For i = 0 To tabControlReceived.TabPages.Count - 1
                If tabControlReceived.TabPages(i).Name <> received_tab__0.Name Then
                    Try
                        bRemoveFileAfterOpen = False
                        tString = tabControlReceived.TabPages(i).Text
                        Try
                            ' If the Tag is Nothing, reading myTag.FileName throws. The catch then
                            ' supplies a fresh tag and "CLEAR", so the tab is handled as having no
                            ' file.
                            myTag = CType(tabControlReceived.TabPages(i).Tag, TagControlClass)
                            fName = myTag.FileName
                        Catch
                            myTag = New TagControlClass
                            fName = "CLEAR"
                        End Try
                        ' The tab is selected first because saveResponse is called without naming
                        ' a tab. Its Save As writes this tab, or the user cancels it, so nothing
                        ' more is written for it here.
                        If UCase(fName) = "CLEAR" Or fName.Length = 0 Then
                            tabControlReceived.SelectedTab = tabControlReceived.TabPages(i)
                            Me.saveResponse(True)
                            Continue For
                        End If
                        'Response was changed
                        If tString.EndsWith("*") = True Or NeedStart = False Then
                            Dim dr As LORVATRO.UI.LORVATROSourceControl
                            Try
                                ' The editor must be the tab's first child control. Any other
                                ' control fails the cast, and the catch below ends the sub.
                                dr = CType(tabControlReceived.TabPages(i).Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
                                ' The editor is marked as a response before it is written, so
                                ' SaveSTREAM1 treats the content as a response.
                                dr.eTabType = LORVATRO.UI.enmTabType.eResponse
                                dr.SaveSTREAM1(fName)
                                ' "XML*" is the title of a tab that has never been named. It takes
                                ' the saved file's name, cut to 15 characters:
                                ' "ResponseFromServer01.xml" becomes "ResponseFromSer...". The
                                ' path is also stored back in the tag.
                                If tString = "XML*" Then
                                    tString = Path.GetFileNameWithoutExtension(fName)
                                    If tString.Length > 15 Then
                                        tString = tString.Substring(0, 15) + "..."
                                    End If
                                    tabControlReceived.TabPages(i).Text = tString
                                    myTag.FileName = fName
                                    tabControlReceived.TabPages(i).Tag = myTag
                                Else
                                    ' Any other title only loses its last character, which removes
                                    ' the "*": "order*" becomes "order".
                                    tString = tString.Substring(0, tString.Length - 1)
                                    tabControlReceived.TabPages(i).Text = tString
                                End If
                                If bRemoveFileAfterOpen Then
                                    tabControlReceived.TabPages.Remove(tabControlReceived.TabPages(i))
                                    OpenFile(fName, False)
                                End If

                            Catch
                                ' Err.Description carries the message of the exception just
                                ' caught. Exit Sub skips all remaining tabs.
                                AddInfoText(Err.Description, Now, Now, "false")
                                Exit Sub
                            End Try
                        End If
                    Catch ex As Exception
                        AddInfoText(ex.Message, Now, Now, "false")
                    End Try
                End If
            Next
            btnSaveSend.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Save As for the selected response tab. The dialog's start folder comes from the
    ''' "savetxtXMLLabel" setting. If that setting is empty, the last folder used is taken instead.
    ''' If reading the setting throws, the empty fallback leads to that same folder. Any exception
    ''' after that ends the sub silently.
    ''' </summary>
    Private Sub saveResponseAS()
        Dim newFileName As String
        Dim initialPath As String
        Try
            initialPath = options.returnValue("savetxtXMLLabel", LocalSetting)
        Catch
            initialPath = ""
        End Try
        Dim dlgKind As dlgType
        Dim dr As LORVATRO.UI.LORVATROSourceControl
        Try
            If initialPath.Length = 0 Then initialPath = OpenConfigurationFileDialogLastPath
            dr = CType(tabControlReceived.SelectedTab.Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
            ' The content type is detected again just before choosing the dialog kind, so that
            ' edits made since the last detection count.
            dr.DetectSourceInfo()
            ' Each known content type picks the matching dialog filter. Any other type leaves
            ' dlgKind at the enum's default value.
            If dr.eXMLType = enmContentType.xml Then dlgKind = dlgType.xml
            If dr.eXMLType = enmContentType.html Then dlgKind = dlgType.html
            If dr.eXMLType = enmContentType.json Then dlgKind = dlgType.json
            If dr.eXMLType = enmContentType.txt Then dlgKind = dlgType.txt
            If dr.eXMLType = enmContentType.wsdl Then dlgKind = dlgType.wsdl
            If dr.eXMLType = enmContentType.xsd Then dlgKind = dlgType.xsd
            ' The editor's FileNameCaption is offered as the suggested file name.
            newFileName = DLGsave(dlgKind, initialPath, dr.FileNameCaption)
            ' A cancelled dialog gives Nothing or an empty string. In that case nothing is written
            ' and the remembered folder stays as it was.
            If Not newFileName Is Nothing AndAlso newFileName.Length > 0 Then
                ' Stores the chosen folder so the next configuration or Save As dialog opens
                ' there.
                OpenConfigurationFileDialogLastPath = Path.GetDirectoryName(newFileName)
                Try
                    dr.SaveSTREAM1(newFileName)
                    AddInfoText("Response was writen to to file :" + newFileName, Now, Now, "true")
                Catch
                    AddInfoText("Couldn't writen to file :" + newFileName, Now, Now, "false")
                End Try
                btnSaveReceivedAS.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSaveReceived_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.saveResponseAS()
    End Sub

    ''' <summary>
    ''' Writes the selected request tab to myFileName, then closes that tab and reopens the file
    ''' through OpenFile. The write must happen before Dispose, because the editor is a child of the
    ''' tab being disposed. Afterwards the last send tab is selected. Any error is shown in a
    ''' message box.
    ''' </summary>
    Private Sub SaveRequestAS(ByVal myFileName As String)
        'get all XML data in a string
        Try
            Dim dr As LORVATRO.UI.LORVATROSourceControl
            dr = CType(tabControlSend.SelectedTab.Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
            dr.SaveSTREAM1(myFileName)
            tabControlSend.SelectedTab.Dispose()
            OpenFile(myFileName, False)
            tabControlSend.SelectedTab = tabControlSend.TabPages.Item(tabControlSend.TabPages.Count - 1)
            btnSaveSend.Enabled = False
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Saves every request tab, including tab__0. A tab with no file gets a new unique path of the
    ''' form WorkingDirectory + "XML\" + LogDirectory + "\Request_&lt;guid&gt;.xml". For example,
    ''' "C:\Work\" with "Logs" gives "C:\Work\XML\Logs\Request_&lt;guid&gt;.xml". WorkingDirectory
    ''' must therefore end with a path separator.
    ''' </summary>
    Private Sub SaveRequestAll(Optional ByVal myFileName As String = Nothing, Optional ByVal NeedStart As Boolean = True)
        Dim bRemoveFileAfterOpen As Boolean
        Dim fName As String
        Dim i As Integer
        Dim tString As String
        Dim myTag As New TagControlClass
        Dim strname As String
        Dim eSource As LORVATROSourceControl
        Try
            'ALL
            For i = 0 To tabControlSend.TabPages.Count - 1
                Try
                    bRemoveFileAfterOpen = False
                    tString = tabControlSend.TabPages(i).Text
                    myTag = New TagControlClass
                    Try
                        myTag = CType(tabControlSend.TabPages(i).Tag, TagControlClass)
                        fName = myTag.FileName
                    Catch
                        fName = "CLEAR"
                    End Try
                    ' Or evaluates both tests. tab__0 goes through this branch even when it
                    ' already has a file name, so its content always moves to a new generated
                    ' file.
                    If UCase(fName) = "CLEAR" Or tabControlSend.TabPages(i).Name = tab__0.Name Then
                        eSource = CType(tabControlSend.TabPages(i).Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
                        ' When the editor has text, the text is written to the new file, the
                        ' editor is emptied and the file is opened through OpenFile. Continue For
                        ' then skips the "*" step for this tab.
                        If eSource.Text.Length > 0 Then
                            strname = "Request_" + Guid.NewGuid.ToString
                            strname = "XML\" + LogDirectory + "\" + strname + ".xml"
                            strname = Var.SharedVariables.WorkingDirectory + strname
                            fName = strname
                            eSource.SaveSTREAM1(fName)
                            eSource.Clear()
                            OpenFile(fName, False)
                            Continue For
                        Else
                            strname = "Request_" + Guid.NewGuid.ToString
                            strname = "XML\" + LogDirectory + "\" + strname + ".xml"
                            strname = Var.SharedVariables.WorkingDirectory + strname
                            ' When the editor is empty, the tab keeps its place and receives a tag
                            ' pointing at the new path. The "*" step below then writes to that
                            ' same path.
                            myTag = New TagControlClass
                            fName = strname
                            myTag.FileName = fName
                            tabControlSend.TabPages(i).Tag = myTag
                            eSource.SaveSTREAM1(fName)
                            eSource.Clear()
                        End If
                    End If
                    ' NeedStart = False writes the tab even when its title shows no unsaved edits.
                    ' The renaming rules match those in SaveResponseAll.
                    If tString.EndsWith("*") = True Or NeedStart = False Then
                        Dim dr As LORVATRO.UI.LORVATROSourceControl
                        Try
                            dr = CType(tabControlSend.TabPages(i).Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
                            dr.SaveSTREAM1(fName)
                            If tString = "XML*" Then
                                tString = Path.GetFileNameWithoutExtension(fName)
                                If tString.Length > 15 Then
                                    tString = tString.Substring(0, 15) + "..."
                                End If
                                tabControlSend.TabPages(i).Text = tString
                                myTag.FileName = fName
                                tabControlSend.TabPages(i).Tag = myTag
                            Else
                                tString = tString.Substring(0, tString.Length - 1)
                                tabControlSend.TabPages(i).Text = tString
                            End If
                            If bRemoveFileAfterOpen Then
                                tabControlSend.TabPages.Remove(tabControlSend.TabPages(i))
                                OpenFile(fName, False)
                            End If

                        Catch
                            ' A failed write is logged, and Exit Sub skips the remaining request
                            ' tabs.
                            AddInfoText(Err.Description, Now, Now, "false")
                            Exit Sub
                        End Try
                    End If
                Catch ex As Exception
                    AddInfoText(ex.Message, Now, Now, "false")
                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves only the selected request tab and does nothing for tab__0. Exceptions outside the
    ''' write block are swallowed without any log entry. btnSaveSend is disabled in every case that
    ''' reaches the end.
    ''' </summary>
    Private Sub SaveRequest(Optional ByVal myFileName As String = Nothing, Optional ByVal NeedStart As Boolean = True)
        Dim bRemoveFileAfterOpen As Boolean
        Dim fName As String
        Dim tString As String
        Dim myTag As TagControlClass
        Dim strname As String
        Dim eSource As LORVATROSourceControl
        Try
            'ONE
            If tabControlSend.SelectedTab.Name <> tab__0.Name Then
                Try
                    bRemoveFileAfterOpen = False
                    tString = tabControlSend.SelectedTab.Text
                    Try
                        myTag = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
                        fName = myTag.FileName
                    Catch
                        myTag = New TagControlClass
                        fName = "CLEAR"
                    End Try
                    ' A tab without a file gets a generated Request_<guid>.xml path. Its current
                    ' title is stored as DisplayName before the write.
                    If UCase(fName) = "CLEAR" Then
                        strname = "Request_" + Guid.NewGuid.ToString
                        strname = "XML\" + LogDirectory + "\" + strname + ".xml"
                        strname = Var.SharedVariables.WorkingDirectory + strname
                        myTag.FileName = strname
                        myTag.DisplayName = tabControlSend.SelectedTab.Text
                        tabControlSend.SelectedTab.Tag = myTag
                        fName = strname
                    End If
                    'Request was changed
                    If tString.EndsWith("*") = True Or NeedStart = False Then
                        Dim dr As LORVATRO.UI.LORVATROSourceControl
                        Try
                            dr = CType(tabControlSend.SelectedTab.Controls.Item(0), LORVATRO.UI.LORVATROSourceControl)
                            ' The "*" test below decides whether to write. A tab that has just
                            ' been given a path, but whose title has no "*", gets its tag updated
                            ' and no file written unless NeedStart is False.
                            dr.SaveSTREAM1(fName)
                            If tString = "XML*" Then
                                tString = Path.GetFileNameWithoutExtension(fName)
                                If tString.Length > 15 Then
                                    tString = tString.Substring(0, 15) + "..."
                                End If
                                tabControlSend.SelectedTab.Text = tString
                                myTag.FileName = fName
                                tabControlSend.SelectedTab.Tag = myTag
                            Else
                                tString = tString.Substring(0, tString.Length - 1)
                                tabControlSend.SelectedTab.Text = tString
                            End If
                            If bRemoveFileAfterOpen Then
                                tabControlSend.TabPages.Remove(tabControlSend.SelectedTab)
                                OpenFile(fName, False)
                            End If
                        Catch
                            AddInfoText(Err.Description, Now, Now, "false")
                            Exit Sub
                        End Try
                    End If

                Catch ex As Exception

                End Try
            End If
            btnSaveSend.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Guardar la request en XML.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSaveSend_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The save button saves all request tabs, not only the selected one.
        Me.SaveRequestAll()
    End Sub
    Private Sub btnSaveConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveConfig.myClick
        Me.SaveConfiguration()
    End Sub


    ''' <summary>
    ''' Reads an XML file into a new DataSet. ReadXml infers the tables from the document. A Nothing
    ''' path raises a plain Exception before any read is tried.
    ''' </summary>
    Friend Shared Function GetTable(ByVal f As String) As DataSet
        If f Is Nothing = False Then
            Dim myds As New DataSet
            myds.ReadXml(f)
            Return myds
        Else
            Throw New Exception("No valid file.")
        End If

    End Function


    ''' <summary>
    ''' Encodes the text with inCharSet, converts the bytes to outCharSet and decodes them again. A
    ''' character the output encoding can't hold becomes that encoding's fallback character. An
    ''' unknown charset name makes Encoding.GetEncoding throw.
    ''' </summary>
    Public Function EncodeString(ByRef SourceData As String, ByVal inCharSet As String, ByVal outCharSet As String) As String

        ' outCharSet - Out Character Set 

        Dim resultS As String
        Dim i As Integer


        Dim OutEncoding As Encoding = Encoding.GetEncoding(outCharSet)
        Dim InEncoding As Encoding = Encoding.GetEncoding(inCharSet)

        ' Get a byte array of the incoming byte array
        Dim ByteSourceText() As Byte
        ByteSourceText = InEncoding.GetBytes(SourceData)

        ' Translate the original byte array to another TARGET_ENCODING byte array
        Dim ByteEncodedText() As Byte
        ByteEncodedText = Encoding.Convert(InEncoding, OutEncoding, ByteSourceText)

        'Convert the byte array to a Char()
        Dim Chars() As Char
        Chars = OutEncoding.GetChars(ByteEncodedText)

        ' The result starts as Nothing, and concatenation treats it as empty. For empty input, or
        ' input made only of U+0000, the function returns Nothing rather than "".
        resultS = Nothing
        For i = 0 To Chars.Length - 1
            ' Only U+0000 is dropped; every other char is kept.
            If Chars(i) <> ControlChars.NullChar Then resultS = resultS & Chars(i)
        Next

        Return resultS
    End Function

    ''' <summary>
    ''' Completion callback given to ProtocolThread by GetFunction. Only when OpenNewCard is set
    ''' does it add a response tab (if NewTab is set), replace the received headers and log the
    ''' request. The external program, progress bar and busy indicator are updated in every case.
    ''' </summary>
    Private Sub GetThreadCompleted(ByVal getText As String, ByVal getTextcount As Integer, ByVal pCharSet As String, ByVal pLORVATRO_R As System.Collections.ArrayList, ByVal pLORVATRO_H As System.Collections.ArrayList, ByVal strThreadName As String, ByVal StartDate As DateTime, ByVal NewTab As Boolean, ByVal HttpText As String)
        If OpenNewCard Then
            If NewTab Then
                Me.CreateNewReceivedTab(getText, HttpText, Nothing, pLORVATRO_R)
            End If
            aLORVATRO_R = pLORVATRO_R
            Me.MakeHeaders_R_Look()
            AddInfoText(txtURL.Text, StartDate, Now, "Completed")
        End If
        Me.OpenInExternalProgram(getText)
        ' The progress value is capped at Maximum, because a ProgressBar throws when Value goes
        ' past it. With Value 90, prBarValue 20 and Maximum 100, 110 is not below 100, so Value
        ' becomes 100.
        If prBar.Value + prBarValue < prBar.Maximum Then
            prBar.Value = prBar.Value + prBarValue
        Else
            prBar.Value = prBar.Maximum
        End If
        ' Clears the busy flag that GetFunction set before it started the thread. The busy picture
        ' follows that flag.
        Var.SharedVariables.OpenStatus = False
        PictureBox1.Visible = Var.SharedVariables.OpenStatus
        ' DoEvents lets the form repaint the progress bar and hidden picture at once.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' POST completion callback. Unlike GetThreadCompleted, it builds the response tab here. The
    ''' tab's Tag is the plain FileName string, not a TagControlClass. The title is the file name
    ''' cut to 15 characters with a leading space. FormatXML1 is not wrapped in Try, so a formatting
    ''' error reaches the caller before the log entry and progress update.
    ''' </summary>
    Private Sub PostThreadCompleted(ByVal getText As String, ByVal getTextcount As Integer, ByVal pCharSet As String, ByVal pLORVATRO_R As System.Collections.ArrayList, ByVal pLORVATRO_H As System.Collections.ArrayList, ByVal strThreadName As String, ByVal StartDate As DateTime, ByVal FileName As String)
        If OpenNewCard Then
            '1. Add headers for recieved message
            aLORVATRO_R = pLORVATRO_R
            Me.MakeHeaders_R_Look()
            'Show request in tabs
            Dim nTABS As Integer = tabControlReceived.TabCount
            'Create new Tab
            Dim myTab As LORVATRO.UI.EPOtabPage
            myTab = New LORVATRO.UI.EPOtabPage
            ' Tab and editor names come from the tab count before the add. With three tabs, they
            ' are "tab_3" and "rtxtReceived3".
            myTab.Name = "tab_" & nTABS
            myTab.Tag = FileName
            Dim tName As String = Path.GetFileNameWithoutExtension(CStr(myTab.Tag))
            Dim tPath As String = CStr(myTab.Tag)
            If tName.Length > 15 Then
                tName = tName.Substring(0, 15) + "..."
            End If
            myTab.Text = " " & tName
            tabControlReceived.TabPages.Add(myTab)
            'Create LORVATRO_Source or RichTextBox
            Dim myTextbox As LORVATRO.UI.LORVATROSourceControl
            myTextbox = New LORVATRO.UI.LORVATROSourceControl
            myTextbox.Dock = DockStyle.Fill
            myTextbox.Location = New System.Drawing.Point(0, 0)
            myTextbox.Name = "rtxtReceived" & nTABS
            myTextbox.Size = New System.Drawing.Size(312, 190)
            myTextbox.TabIndex = nTABS + 1
            myTextbox.Text = getText
            myTab.Controls.Add(myTextbox)
            myTab.Location = New System.Drawing.Point(4, 22)
            tabControlReceived.SelectedTab = myTab
            myTextbox.FormatXML1(True)
            AddInfoText(txtURL.Text, StartDate, Now, "Completed")

        End If
        Me.OpenInExternalProgram(getText)
        If prBar.Value + prBarValue < prBar.Maximum Then
            prBar.Value = prBar.Value + prBarValue
        Else
            prBar.Value = prBar.Maximum
        End If
        Var.SharedVariables.OpenStatus = False
        PictureBox1.Visible = Var.SharedVariables.OpenStatus
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Adds and selects a response tab. Its title is NameTab, or the HTML &lt;title&gt; text when
    ''' NameTab is Nothing. The editor is then formatted as XML or JSON depending on the
    ''' Content-Type header or the JSONP mode.
    ''' </summary>
    Private Sub CreateNewReceivedTab(ByVal text As String, ByVal httpText As String, ByVal NameTab As String, Optional ByVal pLORVATRO_R As System.Collections.ArrayList = Nothing)
        Dim h As ZensaLin.HTTPheaders
        Dim count As Integer = Me.tabControlReceived.TabPages.Count
        Dim myTab As LORVATRO.UI.EPOtabPage
        myTab = New LORVATRO.UI.EPOtabPage
        myTab.Name = "received_tab_" & count
        Dim TagName As String = ""
        Dim i As Integer
        Dim firstOpen As Integer
        Dim LastIndex As Integer
        If NameTab Is Nothing Then
            ' The markers are searched on an upper-cased copy, so any case of <title> matches. In
            ' "<html><title>Home</title>", "<TITLE>" is at 6, so firstOpen is 13. "</TITLE>" is at
            ' 17, which gives a length of 4 and the title "Home".
            firstOpen = text.ToUpper.IndexOf("<TITLE>") + 7
            LastIndex = text.ToUpper.IndexOf("</TITLE>")
            'si se utiliza substring con indices de cadenas
            'entonces el primer indice empieza en cero y no en uno
            'asi que no es necesaria la suma de 1 en la funcion
            'substring
            Try
                'el titulo no siempre existe
                TagName = text.Substring(firstOpen, LastIndex - firstOpen)
            Catch
                ' With no closing tag, LastIndex is -1, so the length is negative and Substring
                ' throws. The tab's own name, such as "received_tab_2", becomes the title.
                TagName = myTab.Name
            End Try
            'check if there's any carriage return on TagName
            TagName = TagName.Replace(vbCr, "")
            ' These replacements remove CR, and the last one removes LF from the title.
            TagName = TagName.Replace(vbCr, "")
            TagName = TagName.Replace(ControlChars.Cr, "")
            TagName = TagName.Replace(Chr(13), "")
            TagName = TagName.Replace(vbLf, "")

        Else
            TagName = NameTab
        End If

        myTab.Text = " " & TagName
        tabControlReceived.TabPages.Add(myTab)

        'Create LORVATRO_Source or RichTextBox
        Dim myTextbox As LORVATRO.UI.LORVATROSourceControl
        myTextbox = New LORVATRO.UI.LORVATROSourceControl
        myTextbox.Dock = DockStyle.Fill
        myTextbox.Location = New System.Drawing.Point(0, 0)
        myTextbox.Name = "rtxtReceived" & count
        myTextbox.Size = New System.Drawing.Size(312, 190)
        myTextbox.TabIndex = count + 1
        ' The raw HTTP response text is kept on the editor next to the body.
        myTextbox.HttpResponse = httpText
        myTextbox.Text = text
        ' Header names are compared in any case, but the value test for "xml" or "json" is
        ' case-sensitive. "application/xml; charset=utf-8" formats as XML, "application/json" as
        ' JSON, and "text/html" is left as it is.
        If Not pLORVATRO_R Is Nothing Then
            For i = 0 To pLORVATRO_R.Count - 1
                h = CType(pLORVATRO_R(i), ZensaLin.HTTPheaders)
                If h.Name.ToUpper = "CONTENT-TYPE" Then
                    If h.Value.IndexOf("xml") > -1 Then
                        Try
                            myTextbox.FormatXML1(True)
                        Catch ex As Exception
                            AddInfoText(Err.Description, Now, Now, "Alert")
                        End Try
                    ElseIf h.Value.IndexOf("json") > -1 Then
                        Try
                            myTextbox.FormatJSON()
                        Catch ex As Exception
                            AddInfoText(Err.Description, Now, Now, "Alert")
                        End Try
                    End If
                End If
            Next
        End If
        ' In JSONP GET mode the body is formatted as JSON whatever the headers say. This runs
        ' after any formatting chosen from the headers.
        If Me.IsJSONPGet Then
            Try
                myTextbox.FormatJSON()
            Catch ex As Exception
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
        End If
        myTab.Controls.Add(myTextbox)
        myTab.Location = New System.Drawing.Point(4, 22)
        tabControlReceived.SelectedTab = myTab
    End Sub

    ''' <summary>
    ''' Starts a GET on a new thread. It first sets the busy flag and shows the busy picture, and
    ''' DoEvents paints them before the thread starts. The thread reports back through
    ''' GetThreadCompleted.
    ''' </summary>
    Private Sub GetFunction(ByVal startDate As DateTime, ByVal createNewTab As Boolean)
        Var.SharedVariables.OpenStatus = True
        PictureBox1.Visible = Var.SharedVariables.OpenStatus
        System.Windows.Forms.Application.DoEvents()
        Dim certificatename As String = Nothing
        ' The prefix test ignores case: a URL starting with "https" in any case gets the
        ' certificate.
        If txtURL.Text.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            certificatename = txtCertificate.FileName
        End If

        Dim pprotocol As XMLModuleProtocol

        Dim pCharset As String = Nothing
        Dim pMeth As eMethod = pMethod
        ' This path always issues a GET, so a POST method setting is sent as GET.
        If pMeth = eMethod.ePOST Then pMeth = eMethod.eGET

        ' A URL seen for the first time is added to both the combo list and urlList, which keeps
        ' the two in step.
        If urlList.Contains(txtURL.Text) = False Then
            txtURL.Items.Add(txtURL.Text)
            urlList.Add(txtURL.Text)
        End If
        CleanNonVisibleCharacters()
        Dim eThread As ProtocolThread
        ' All form values are read here, on the UI thread, before the worker starts. A non-numeric
        ' timeout makes CInt throw before any thread is created.
        eThread = New ProtocolThread(Me, Me.txtUsername.Text, Me.txtPassword.Text, txtURL.Text, CInt(Me.numTimeout.Text), useFireWall, certificatename, aLORVATRO_H, startDate, createNewTab, pprotocol, pMeth, True, Nothing, pCharset, AddressOf Me.GetThreadCompleted)
        Dim thrm As Thread
        ' The thread is named after the URL. It is a foreground thread, so the process stays alive
        ' until the request ends.
        thrm = New Thread(AddressOf eThread.BeginProcessingGET)
        thrm.Name = txtURL.Text
        thrm.Start()

    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Settings button reuses the MenuItem22 handler with no sender or event data.
        Me.MenuItem22_Click(Nothing, Nothing)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Me.Button6_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Exports the info list to a text file chosen by the user, one semicolon-separated line per
    ''' row, each ending in CR LF. The start folder comes from the "savetxtLog" setting. The
    ''' suggested name is "log_program_" plus the long date.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Dim filename As String
        Dim count As Integer
        Dim initialPath As String
        Dim tot As String = ""
        Try
            initialPath = options.returnValue("savetxtLog", LocalSetting)
        Catch
            initialPath = Nothing
        End Try
        filename = Me.DLGsave(dlgType.txt, initialPath, "log_program_" & Now.ToLongDateString & ".txt")
        If filename Is Nothing Then Exit Sub
        tot = ""
        ' In a ListView, SubItems(0) holds the item's own Text, so each line starts with that
        ' value twice, followed by SubItems 1 to 5. Every row needs at least six subitems, or the
        ' index throws outside any Try.
        For count = 0 To lstInfo.Items.Count - 1

            tot = tot & lstInfo.Items(count).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(0).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(1).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(2).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(3).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(4).Text
            tot = tot & ";" & lstInfo.Items(count).SubItems(5).Text
            tot = tot & Chr(13) & Chr(10)
        Next
        Try
            Dim sm As System.IO.StreamWriter
            ' StreamWriter creates the file or overwrites it. A failure to open or write is logged
            ' as "Alert".
            sm = New System.IO.StreamWriter(filename)
            sm.Write(tot)
            sm.Close()
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub
    Private Sub pPassword_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub


End Class
