' Saves the form's connection settings, its open request and response tabs, the send headers and
' the application options as one DataSet written to an XML file, and also holds several other
' handlers of the main form. The parameterless SaveConfiguration asks the user for a target path
' and calls the fileName overload to write the XML. For a .zip target it then copies that file to
' a temporary ".config" name and hands both paths to Storage.Configuration. The other members open
' files in new send pages, import a WSDL into request and response templates, restore the URL
' history on load, rewrite the port inside the URL, and mark edited tabs with "*". Several of them
' read or rebind the shared header list aLORVATRO_H and share the change flag. The DEBUG constant
' makes the Debug.WriteLine calls in this file compile in.
#Const DEBUG = True

Imports LORVATRO.UI.MessageBox
Imports LORVATRO.UI
Imports LORVATRO.UI.SharedClassClasses
Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    'lokalne adresare

    Private Overloads Sub SaveConfiguration()
        Dim sFileName As String
        Dim _FileName As String
        Dim _XmlConfigurationOptions As String

        ' Errors that escape the inner handlers, such as a failing dialog, end up here as a
        ' warning box.
        Try
            ' If reading the "savetxtConfig" option throws, the value becomes empty and the folder
            ' used last is taken instead.
            Try
                'najde XLMConfiguration nastaveny z prehladavana a ulozi ako pociatocny
                _XmlConfigurationOptions = LORVATRO.config.options.returnValue("savetxtConfig", Me.LocalSetting)
            Catch
                _XmlConfigurationOptions = ""
            End Try

            If _XmlConfigurationOptions.Length = 0 Then _XmlConfigurationOptions = Me.OpenConfigurationFileDialogLastPath
            ' When the dialog returns Nothing, nothing is saved.
            sFileName = DLGsaveConfig(dlgType.xml, _XmlConfigurationOptions, Nothing)
            If Not sFileName Is Nothing Then
                Try
                    ' The folder is remembered before saving, so the next dialog starts there even
                    ' if the save below fails.
                    OpenConfigurationFileDialogLastPath = IO.Path.GetDirectoryName(sFileName)
                    ' The XML is written to the chosen path itself, even when that path ends in
                    ' .zip; the block below then works from that written file.
                    SaveConfiguration(sFileName) '.zip file
                    ' The extension is compared upper-cased, so "set.Zip" also takes the zip path.
                    If IO.Path.GetExtension(sFileName).ToUpper = ".ZIP" Then
                        ' Example: "set.zip" gives "<temp>\config_set.config". "config_set.zip"
                        ' first gives "config_config_set.config", which the next line reduces to
                        ' "config_set.config".
                        _FileName = IO.Path.GetTempPath & "config_" & IO.Path.GetFileNameWithoutExtension(sFileName) & ".config"
                        _FileName = _FileName.Replace("config_config_", "config_")
                        ' Overwrite is True, so a temporary file left over from an earlier save
                        ' does not make Copy throw.
                        IO.File.Copy(sFileName, _FileName, True)
                        Dim _Configuration As New LORVATRO.Storage.Configuration() '8.8.2007
                        _Configuration.StoreConfigurationIntoZipFile(sFileName, _FileName)
                        ' A failed delete is ignored, and the temporary copy then stays in the
                        ' temp folder.
                        Try
                            IO.File.Delete(_FileName)
                        Catch ex As Exception

                        End Try
                    End If
                Catch ex As Exception
                    ' Errors from the write, copy or zip step are shown as an error box prefixed
                    ' with "Configuration was not stored.".
                    LORVATRO.UI.MessageBox.Show("Configuration was not stored." & vbNewLine & ex.Message.ToString, msgboxLORVATRO.dlg.err)
                End Try
            End If
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.warning)
        End Try
    End Sub

    ''' <summary>Store configuration into file</summary>
    ''' <param name="fileName">Configuration file name.</param>
    ''' <remarks></remarks>
    Overloads Sub SaveConfiguration(ByRef fileName As String, Optional ByVal info As Boolean = False)
        ' Every path out of this method resets the cursor, either after the outer Try or in its
        ' handler before rethrowing.
        Try
            Me.Cursor = Cursors.WaitCursor
            'Namespace
            Dim dataSet As New DataSet
            'Data Table
            Dim table As New DataTable
            'Datovy rekord
            Dim row As DataRow

            Dim i As Integer

            Dim _ColumnName As String
            Dim _Name As String
            Dim tc As TagControlClass
            Dim EDC As LORVATROSourceControl
            Dim tobject As XMLEPOTab
            Dim pagecontrol As LORVATROSourceControl
            Dim tPage As XMLEPOTab

            ' fileName is ByRef, so the caller gets back the generated
            ' "config\config_<guid>.xml" path.
            If fileName = "" Then fileName = Var.SharedVariables.WorkingDirectory & "config\config_" & Guid.NewGuid().ToString & ".xml"

            ' WriteXml uses these names as XML element names: the root is <Store>, and each row of
            ' this table becomes a <Configuration> element.
            table.TableName = "Configuration"
            dataSet.DataSetName = "Store"
            dataSet.Tables.Add(table)

            ' The table is new and empty, so every Contains check below is false and each column
            ' is added. Only the Login block creates row 0, so it has to run first, because the
            ' later blocks write to Rows(0) without creating it.
            With dataSet.Tables("Configuration")
                ''login
                If Not .Columns.Contains("Login") Then
                    .Columns.Add("Login")
                    If .Rows.Count = 0 Then
                        row = .NewRow
                        row.Item("Login") = txtUsername.Text
                        .Rows.Add(row)
                    End If
                    .Rows(0).Item("Login") = txtUsername.Text
                End If
                ''password
                If Not .Columns.Contains("Password") Then
                    .Columns.Add("Password")
                    ' The column holds the result of myCode.makeCode applied to the password box,
                    ' not the box's text itself.
                    .Rows(0).Item("Password") = LORVATRO.Secure.myCode.makeCode(txtPassword.Text, LORVATRO.Secure.myCode.enm.makeDecode)
                End If
                'URL
                If Not .Columns.Contains("URL") Then
                    .Columns.Add("URL")
                    .Rows(0).Item("URL") = txtURL.Text
                End If
                'Udaj pre moznost rozsirenia popisu spojenia
                If Not .Columns.Contains("Description") Then
                    .Columns.Add("Description")
                    ' Description is always written empty.
                    .Rows(0).Item("Description") = ""
                End If
                ''Timeout
                If Not .Columns.Contains("Timeout") Then
                    .Columns.Add("Timeout")
                    ' Timeout and Port store the Text of the numeric controls as strings.
                    .Rows(0).Item("Timeout") = Me.numTimeout.Text
                End If
                'port
                If Not .Columns.Contains("Port") Then
                    .Columns.Add("Port")
                    .Rows(0).Item("Port") = Me.numPort.Text
                End If
                'mode
                If Not .Columns.Contains("Mode") Then
                    .Columns.Add("Mode")
                    ' Mode is stored as its integer value.
                    .Rows(0).Item("Mode") = CInt(Mode)
                End If
                'certifikat
                If Not .Columns.Contains("Certifikate") Then
                    .Columns.Add("Certifikate")
                    .Rows(0).Item("Certifikate") = Me.txtCertificate.FileName
                End If
                'XML zalozky

                'colect file nad whith works in exitor and save teht filename as configuration
                Try
                    ' Index 0 is skipped. Each later page's Name becomes a column, so a second
                    ' page with the same name makes Columns.Add throw, and the handler below stops
                    ' the loop for all remaining tabs.
                    For i = 1 To Me.tabControlSend.TabPages.Count - 1
                        _ColumnName = Me.tabControlSend.TabPages(i).Name
                        .Columns.Add(_ColumnName)
                        ' The Tag has to be a TagControlClass. Nothing or another type throws
                        ' outside the inner Try and ends the loop through the handler at the
                        ' bottom.
                        tc = Me.tabControlSend.TabPages(i).Tag
                        .Rows(0).Item(_ColumnName) = tc.FileName
                        Me.tabControlSend.TabPages(i).Tag = tc

                        'ulozi obsah zalozky - RTX.Text
                        Try
                            ' A page without controls records only its file name column.
                            If Me.tabControlSend.TabPages(i).Controls.Count > 0 Then
                                ' The first control of the page is taken as the editor.
                                EDC = Me.tabControlSend.TabPages(i).Controls.Item(0)
                                EDC.eTabType = enmTabType.SourceControl


                                tobject = EDC.XMLEPOTabGet()
                                If Not EDC.Save1(tc.FileName) Then
                                End If
                                ' Each tab with a tab object gets four more columns named after
                                ' it. For example, "tab_1" gives "tab_1FileNameXML",
                                ' "tab_1FileNameXMLConfig", "tab_1FileNameSend" and "tab_1End",
                                ' and the End column is set to True.
                                If Not tobject Is Nothing Then
                                    .Columns.Add(_ColumnName & "FileNameXML")
                                    .Columns.Add(_ColumnName & "FileNameXMLConfig")
                                    .Columns.Add(_ColumnName & "FileNameSend")
                                    .Columns.Add(_ColumnName & "End")

                                    'save real name of config file a new name of XML file
                                    .Rows(0).Item(_ColumnName & "FileNameXML") = tobject.FileNameXML
                                    .Rows(0).Item(_ColumnName & "FileNameXMLConfig") = tc.FileNameConfig
                                    .Rows(0).Item(_ColumnName & "FileNameSend") = tobject.FileNameSend
                                    .Rows(0).Item(_ColumnName & "End") = True
                                End If
                            End If
                        Catch ex As Exception
                            ' A failure inside one tab is logged as "Alert" in the info list, and
                            ' the loop continues with the next tab.
                            Debug.WriteLine(Err.Description)
                            Me.AddInfoText(Err.Description, Now, Now, "Alert")
                        End Try
                    Next
                Catch ex As Exception
                    ' An exception outside the per-tab Try, such as a duplicate column, ends the
                    ' loop for all remaining send tabs.
                    Me.AddInfoText(Err.Description, Now, Now, "Alert")
                End Try

                'save response XML file name to configuration
                Try
                    ' Index 0 and pages named "TabPage" are skipped.
                    For i = 1 To Me.tabControlReceived.TabPages.Count - 1
                        If Not Me.tabControlReceived.TabPages(i).Name = "TabPage" Then
                            _ColumnName = Me.tabControlReceived.TabPages(i).Name
                            'Controls the name of TAB, and Add information about Tab name 
                            If _ColumnName.IndexOf("received_tab_") = -1 Then _ColumnName = _ColumnName.Replace("tab_", "received_tab_")
                            .Columns.Add(_ColumnName)
                            ' Every save generates a new GUID file name under
                            ' WorkingDirectory\XML\<LogDirectory>\. That path is recorded in the
                            ' row even if saving the content below fails.
                            _Name = "Response_" & Guid.NewGuid().ToString
                            'uses random number for creation new file name as the request a response.
                            _Name = Var.SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\" & _Name & ".xml"

                            'if file already existsdelete
                            If IO.File.Exists(_Name) Then IO.File.Delete(_Name)
                            .Rows(0).Item(_ColumnName) = _Name

                            'uloz obsah zalozky
                            Try
                                pagecontrol = New LORVATROSourceControl
                                ' The newly created control is replaced by the page's first
                                ' control, which has to be a LORVATROSourceControl.
                                pagecontrol = Me.tabControlReceived.TabPages.Item(i).Controls.Item(0)
                                tPage = pagecontrol.XMLEPOTabGet()
                                ' Save1 writes the page content to the generated response path.
                                pagecontrol.Save1(_Name)
                                ' Received tabs get three extra columns and no FileNameXMLConfig,
                                ' unlike send tabs.
                                If Not tPage Is Nothing Then
                                    .Columns.Add(_ColumnName & "FileNameXML")
                                    .Columns.Add(_ColumnName & "FileNameSend")
                                    .Columns.Add(_ColumnName & "End")

                                    .Rows(0).Item(_ColumnName & "FileNameXML") = tPage.FileNameXML
                                    .Rows(0).Item(_ColumnName & "FileNameSend") = tPage.FileNameSend
                                    .Rows(0).Item(_ColumnName & "End") = True
                                End If
                            Catch ex As Exception
                                Debug.WriteLine(Err.Description)
                                Me.AddInfoText(Err.Description, Now, Now, "Alert")
                            End Try
                        End If

                    Next
                Catch ex As Exception
                    ' An exception outside the per-tab Try ends the loop for all remaining
                    ' received tabs.
                    Me.AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            End With

            'Store all send HTTPHeaders information
            Dim t As New DataTable
            ' HEADERS gets one row per entry of aLORVATRO_H. Its columns are created inside the
            ' loop, so an empty header list leaves the table with no columns and no rows.
            t.TableName = "HEADERS"
            dataSet.Tables.Add(t)
            With dataSet.Tables("HEADERS")
                For i = 0 To Me.aLORVATRO_H.Count - 1
                    If Not .Columns.Contains("Name") Then .Columns.Add("Name")
                    If Not .Columns.Contains("Value") Then .Columns.Add("Value")

                    Dim o As ZensaLin.HTTPheaders = Me.aLORVATRO_H(i)
                    row = .NewRow
                    row.Item("Name") = o.Name
                    row.Item("Value") = o.Value
                    .Rows.Add(row)
                Next
            End With

            'store configuration options application - including lokal directories.

            Dim OptionsTable As DataTable
            ' Only row 0 of the options table is copied. If GetTable1 returns no rows, Rows(0)
            ' throws, and the outermost handler ends the save without writing the file and passes
            ' the error on to the caller.
            OptionsTable = LORVATRO.config.options.GetTable1(Var.SharedVariables.WorkingDirectory)
            Dim dt As New DataTable
            dt.TableName = "OPTIONS"
            dataSet.Tables.Add(dt)
            With dataSet.Tables("OPTIONS")
                ' Columns are copied by name, and a name that is already present is added only
                ' once.
                For i = 0 To OptionsTable.Columns.Count - 1
                    If Not .Columns.Contains(OptionsTable.Columns(i).ColumnName) Then .Columns.Add(OptionsTable.Columns(i).ColumnName)
                Next
                row = .NewRow
                For i = 0 To OptionsTable.Columns.Count - 1
                    ' Values are taken by index from row 0 and stored under the matching column
                    ' name.
                    row.Item(OptionsTable.Columns(i).ColumnName) = OptionsTable.Rows(0).Item(i)
                Next
                .Rows.Add(row)
            End With

            Try
                ' All three tables go into one file, and an existing file at that path is
                ' overwritten. A failure here is only shown as a warning and not rethrown, so the
                ' parameterless overload carries on to its zip step.
                dataSet.WriteXml(fileName)
                ' A confirmation appears only when info is True, and the parameterless overload
                ' never passes it.
                If info Then MessageBox.Show("Configuration was saved.", msgboxLORVATRO.dlg.info)
            Catch ex As Exception
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.warning)
            End Try
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            ' Throw without an argument rethrows the original exception with its stack trace to
            ' the caller.
            Throw
        End Try
        ' This runs after the Try; after a failure the handler above resets the cursor.
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

    End Sub

    Private Sub ClearInfo()
        Try
            ' Any error while clearing the info list is ignored.
            Me.lstInfo.Items.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also called from xfllb_SelectedIndexChanged.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AddFileToTab()

    End Sub

    ''' <summary>
    ''' The start folder comes from the "savetxtXMLLabel" option, or from the folder used last when
    ''' the option is empty or reading it throws. The chosen file is read with encoding detection
    ''' and opened in a new page named after the file.
    ''' </summary>
    Private Sub AddFileToTab()

        Dim sTXT As String = ""
        Dim sFileName As String
        Dim initialPath As String

        Try
            'najde XLMEDitor nastaveny z prehladavana a ulozi ako pociatocny
            initialPath = LORVATRO.config.options.returnValue("savetxtXMLLabel", Me.LocalSetting)
        Catch
            initialPath = ""
        End Try

        If initialPath.Length = 0 Then initialPath = Me.OpenConfigurationFileDialogLastPath

        ' The file is opened only when DLGopen returns a non-empty name; Nothing or "" skips it.
        sFileName = Me.DLGopen(dlgType.xml, initialPath)

        If Not sFileName Is Nothing Then
            If sFileName.Length > 0 Then
                ' The folder is remembered for the next open or save dialog.
                Me.OpenConfigurationFileDialogLastPath = IO.Path.GetDirectoryName(sFileName)
                sTXT = Var.Utils.LoadStreamWithEncodingDetection(sFileName)

                Me.createBlankPage(True, sFileName, sTXT, False, True, IO.Path.GetFileName(sFileName), False)
            End If
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btnOpenConfig.myClick

        Try

            ' On any send tab other than tab__0 the MenuItem8 handler runs; on tab__0 the
            ' configuration open dialog is shown instead.
            If Me.tabControlSend.SelectedTab.Name <> Me.tab__0.Name Then
                Me.MenuItem8_Click(Nothing, Nothing)
            Else
                Me.OpenConfigurationFileDialog()
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
        End Try

    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        ' Zobraz navod
        Try

            ' Opens the PDF next to the application through the shell. A missing file or a missing
            ' viewer throws and shows an error box.
            System.Diagnostics.Process.Start(Var.SharedVariables.ApplicationDir & "XML_Transmitter.pdf")

            Exit Try
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)

        End Try

    End Sub

    ''' <summary>
    ''' Only in HTTP_POST_GET or SOAP mode does this write numPort's value into txtURL; URLs
    ''' starting with "ftp" in any case are left unchanged.
    ''' </summary>
    Private Sub numPort_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tmp1 As String
        Dim tmpPosIndex As Integer
        Dim tmpPosIndex2 As Integer
        Dim tmpPortLine As String
        Dim uri As System.Uri


        tmp1 = txtURL.Text

        If Me.Mode = frmMain.eMode.HTTP_POST_GET Or Me.Mode = frmMain.eMode.SOAP Then

            If UCase(txtURL.Text).StartsWith("FTP") Then

                Exit Sub
            End If
            Try
                tmpPosIndex = tmp1.IndexOf(":", 6)

                If tmpPosIndex <> -1 Then
                    tmpPosIndex2 = tmp1.IndexOf("/", tmpPosIndex)
                    ' Without a slash after the port, the port runs to the end of the text.
                    If tmpPosIndex2 = -1 Then tmpPosIndex2 = txtURL.Text.Length

                    tmpPortLine = tmp1.Substring(tmpPosIndex + 1, tmpPosIndex2 - tmpPosIndex - 1)


                    txtURL.Text = tmp1.Remove(tmpPosIndex + 1, tmpPosIndex2 - tmpPosIndex - 1)
                    txtURL.Text = txtURL.Text.Insert(tmpPosIndex + 1, numPort.Text)
                Else

                    uri = New System.Uri(txtURL.Text)
                    txtURL.Text = Replace(tmp1, uri.Host, uri.Host & ":" & numPort.Text, 1, 1, CompareMethod.Text)
                End If
            Catch ex As Exception
                Me.AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MenuItem6_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' A selection change opens the same file dialog as Button2.
    ''' </summary>
    Private Sub xfllb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button2_Click(Nothing, Nothing)
    End Sub

    ''' <summary>Function open file selected in FileTree object</summary>
    ''' <param name="fileName">File name.</param>
    ''' <remarks></remarks>
    Private Sub LORVATROBrowserFileClick(ByVal fileName As String)
        Dim sTXT As String = Var.Utils.LoadStreamWithEncodingDetection(fileName)
        Me.createBlankPage(True, fileName, sTXT, False, True, IO.Path.GetFileName(fileName), False)
    End Sub

    ''' <summary>Function reopen file selected in FileTree object by request of file editor</summary>
    ''' <param name="fileName">File name.</param>
    ''' <remarks></remarks>
    Private Sub LORVATROBrowserFileOpen(ByVal fileName As String)
        Dim _editor As String

        ' The editor path comes from the "saveTxtXMLeditor" option, which is read with
        ' WorkingDirectory rather than LocalSetting. The file name is quoted so that a path with
        ' spaces arrives as one argument.
        _editor = LORVATRO.config.options.returnValue("saveTxtXMLeditor", Var.SharedVariables.WorkingDirectory)
        System.Diagnostics.Process.Start(_editor, """" & fileName & """")
    End Sub

    ''' <summary>
    ''' Reads the whole file only to test whether it parses. It returns "" on success, or the
    ''' exception's source and message framed by dashed lines.
    ''' </summary>
    Private Function CheckXMLSource(ByVal fileName As String) As String
        Dim sMessage As String = ""
        Dim temp As New System.Xml.XmlTextReader(fileName)
        ' With no resolver, external DTDs and entities are not fetched while reading.
        temp.XmlResolver = Nothing
        Try
            Do While temp.Read
            Loop

        Catch ex As Exception
            sMessage += "error--------"
            sMessage += vbNewLine & ex.Source & vbNewLine & ex.Message & vbNewLine
            sMessage += "--------"
        Finally
            ' The reader is closed on both the success and the error path.
            temp.Close()
        End Try

        Return sMessage
    End Function

    Private Sub ImportWSDLfile(ByVal fileName As String, ByVal bFile As Boolean)
        Dim resultDg As DialogResult
        ' In shareware mode the notice is shown and the import dialog never opens.
        If Var.SharedVariables.Shareware Then ShowShareware() : Exit Sub
        Dim fsd As New TelreDor.frmWSDLImport(fileName, bFile)

        resultDg = fsd.ShowDialog()
        ' The import stops if either the shared Canceled flag is set or the dialog returned
        ' Cancel.
        If TelreDor.SharedVariables.Canceled = True Then Exit Sub 'bolo zrusene import
        If fsd.DialogResult = DialogResult.Cancel Then Exit Sub

        Try
            ' If CLEARVALUESTRING throws, the error is ignored and the templates keep their
            ' unprocessed text.
            Dim s As New WELRETRO.EPOXML()
            TelreDor.SharedVariables.Request = s.CLEARVALUESTRING(TelreDor.SharedVariables.Request)
            TelreDor.SharedVariables.Response = s.CLEARVALUESTRING(TelreDor.SharedVariables.Response)

        Catch ex As Exception

        End Try
        Try
            ' constrСkcia URL
            Me.createBlankPage(True, fileName, TelreDor.SharedVariables.Request, False, True, "Request template", False)
            Me.createBlankPage(False, fileName, TelreDor.SharedVariables.Response, False, True, "Response template", False)
            Me.txtURL.Text = TelreDor.SharedVariables.URL
            Me.CleanNonVisibleCharacters()
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
        End Try

        Try

            ' constrСkcia protokolu
            Dim soapActionFound As Boolean = False
            ' Header names are compared upper-cased, so "soapAction" and "SOAPAction" both take
            ' the imported action, and a METHOD header is set to "POST".
            For i As Integer = 0 To Me.aLORVATRO_H.Count - 1
                Dim myH As ZensaLin.HTTPheaders = aLORVATRO_H(i)

                If myH.Name.ToUpper = "SOAPACTION" Then
                    soapActionFound = True
                    myH.Value = TelreDor.SharedVariables.Action
                End If

                If myH.Name.ToUpper = "METHOD" Then
                    myH.Value = "POST"

                End If
                ' Writing the entry back keeps the change whether HTTPheaders is a class or a
                ' structure.
                aLORVATRO_H(i) = myH
            Next

            ' When no header is named SOAPACTION in any case, one named "soapAction" is appended.
            If Not soapActionFound Then
                Dim myHH As New ZensaLin.HTTPheaders()
                myHH.Value = TelreDor.SharedVariables.Action
                myHH.Name = "soapAction"
                aLORVATRO_H.Add(myHH)
            End If

            ' Clearing the DataSource first makes the grid rebind to the same list and show the
            ' changed entries.
            Me.rtxtSendHttpHeader.DataSource = Nothing
            Me.rtxtSendHttpHeader.DataSource = aLORVATRO_H

            Method = eMethod.ePOST

            'ulozim a ukazem 
            SaveRequestAll(Nothing, False)
            UpdateConfiguration()

            txtUsername.Text = ""
            txtPassword.Text = ""
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
        End Try

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The left panel is visible only in the Freeware build.
        Me.SplitContainerMain.Panel1Collapsed = Not Var.SharedVariables.Freeware

        ' An empty timeout defaults to "10".
        If Me.numTimeout.Text = "" Or Me.numTimeout.Text Is Nothing Then Me.numTimeout.Text = "10"

        ' Pending window messages are processed before the splitter is placed and frmStart is
        ' closed.
        Application.DoEvents()

        SplitContainerMain.SplitterDistance = SplitContainerMain.Panel1MinSize

        Me.frmStart.Close()

        ' pLastTab becomes the selected send tab unless that is tab__0. In that case it becomes
        ' page 1 when there is one, and with a single page it stays unchanged.
        If Me.tabControlSend.SelectedTab.Name <> Me.tab__0.Name Then
            Me.pLastTab = Me.tabControlSend.SelectedTab
        Else
            If Me.tabControlSend.TabPages.Count > 1 Then
                Me.pLastTab = Me.tabControlSend.TabPages(1)
            End If
        End If

        'How load ULR information from previous executed application.
        Me.LoadURLfromLocalStorage()

        Me.LoadView()

        Me.TryToFindJSONP()
    End Sub

    'Load previous 
    Private Sub LoadURLfromLocalStorage()
        ' Reads one URL per line, skipping lines that urlList already contains. A read error
        ' silently stops reading but keeps the lines read so far, and any other error is ignored.
        Dim s As String
        Try
            If System.IO.File.Exists(Me.LocalURLStorage) Then
                Dim sw As New IO.StreamReader(Me.LocalURLStorage)
                Try
                    s = sw.ReadLine
                    While Not (s Is Nothing)
                        If Not Me.urlList.Contains(s) Then
                            Me.urlList.Add(s)
                        End If
                        s = sw.ReadLine
                    End While
                Catch ex As Exception

                End Try
                ' Close sits outside the inner Try, so the reader is closed after a read error
                ' too.
                sw.Close()

                ' Each call adds every list entry to the combo items again, so loading twice
                ' repeats them there.
                Me.txtURL.AutoCompleteCustomSource = Me.urlList
                For i As Integer = 0 To Me.urlList.Count - 1
                    Me.txtURL.Items.Add(Me.urlList(i).ToString)
                Next


            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub StatusClosed(ByVal trust As String)

    End Sub

    'Create prazdnu tabulku pre hlavicky(vymaz vsetko
    Private Sub MakeHeaders_R_Blank()
        ' Replaces the received header list with a single empty Name/Value entry, so the grid
        ' shows one blank row.
        Me.aLORVATRO_R.Clear()
        Dim hh As ZensaLin.HTTPheaders = New ZensaLin.HTTPheaders
        hh.Name = ""
        hh.Value = ""
        Me.aLORVATRO_R.Add(hh)
        Me.rtxtReceivedHttpHeader.DataSource = Nothing
        Me.rtxtReceivedHttpHeader.DataSource = Me.aLORVATRO_R
        'zobrazenie
        MakeHeaders_R_Look()
    End Sub


    ''' <summary>
    ''' A "*" is added once to the selected received tab, except on the "Directory" tab, on a tab
    ''' already starred, and on received_tab__0.
    ''' </summary>
    Private Sub rtxtReceived_TextChanged()

        If Not (Me.tabControlReceived.SelectedTab.Text.Trim = "Directory" OrElse _
                Me.tabControlReceived.SelectedTab.Text.EndsWith("*") OrElse _
                Me.tabControlReceived.SelectedTab.Name = Me.received_tab__0.Name) Then

            ' Marking needs change to be True already. Every call sets it True, so when it is
            ' False the first call only arms it and the next call marks the tab.
            If Me.change Then

                Me.tabControlReceived.SelectedTab.Text = Me.tabControlReceived.SelectedTab.Text & "*"

            End If
        End If

        Me.change = True

    End Sub
    ''' <summary>
    ''' Follows the same star-and-change rule as the received side, and also enables the send save
    ''' button.
    ''' </summary>
    Private Sub rtxtSend_TextChanged()
        Dim h As ZensaLin.HTTPheaders
        Dim dl As Boolean

        'one file is selected or all
        If Not (Me.tabControlSend.SelectedTab.Text.Trim = "Directory" OrElse _
                Me.tabControlSend.SelectedTab.Text.EndsWith("*") OrElse _
                Me.tabControlSend.SelectedTab.Name = Me.tab__0.Name) Then

            If Me.change Then
                Me.tabControlSend.SelectedTab.Text = Me.tabControlSend.SelectedTab.Text & "*"
                Me.btnSaveSend.Enabled = True

                Try
                    dl = False
                    ' Only a header named exactly "ContentLength", case-sensitive, is updated. For
                    ' example, a 250-character editor text sets its value to "250", counting
                    ' characters rather than bytes.
                    For i As Integer = 0 To Me.aLORVATRO_H.Count - 1
                        h = aLORVATRO_H(i)
                        If h.Name = "ContentLength" Then
                            dl = True
                            ' The first control of the selected tab has to be a
                            ' LORVATROSourceControl; otherwise the cast throws and an error box
                            ' appears.
                            h.Value = CStr(CType(Me.tabControlSend.SelectedTab.Controls(0), LORVATROSourceControl).Text.Length)
                        End If

                        Me.aLORVATRO_H(i) = h

                    Next

                    Me.rtxtSendHttpHeader.DataSource = Nothing
                    Me.rtxtSendHttpHeader.DataSource = Me.aLORVATRO_H

                Catch ex As Exception
                    MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
                End Try

            End If
        End If

        Me.change = True

    End Sub


End Class
