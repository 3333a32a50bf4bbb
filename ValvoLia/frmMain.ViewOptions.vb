' Partial frmMain code that drives the request/response workspace. It fetches a URL with HTTP GET
' into a new page and builds a JSON or JSONP interface from it, strips line breaks and spaces from
' the URL box and the clipboard, applies view options to the Scintilla editors in both tab
' controls, polls the selected tabs for edits, routes toolbar clicks and saves dirty response
' tabs. Each view option is written to every qualifying editor and copied into a matching Utils
' field, so one menu state covers all open tabs. The Scintilla Modified flag is the shared edit
' signal: TimerChange_Tick reacts to it and clears it, while ActiveSourceControlDetectSource only
' reads it.
Imports LORVATRO.UI
Imports SCide
Imports Var.SharedVariables

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region "GET"
    'SEND FROM LORVATROConnector method GET
    'to get JSON from the ID String array 
    Private Sub GetContent()

        ' Reads the proxy settings from the options store under WorkingDirectory, sends a GET to
        ' txtURL with the form's credentials, timeout and certificate, passes the reply through
        ' EPOJSON.Utilities.RemoveValues and opens the result in a new page.
        Dim LORVATRO_GET As String
        Dim http As ZensaLin.HTTP
        Dim proxyHost As String
        Dim proxyPass As String
        Dim proxyUser As String
        Dim useFireWall As Boolean
        ' soap is never changed here, so GetData always receives False for it.
        Dim soap As Boolean = False
        http = New ZensaLin.HTTP

        RemoveHttpHeaders()

        'SET FIRELWALL VARIABLES IF ACTIVE
        proxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", WorkingDirectory)
        Try
            ' If the stored flag cannot be converted to a Boolean, the error is logged as an Alert
            ' and the firewall is treated as off, so the GET still goes ahead.
            useFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", WorkingDirectory))
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
            useFireWall = False
        End Try
        proxyPass = LORVATRO.config.options.returnValue("savetxtproxyPass", WorkingDirectory)
        proxyHost = LORVATRO.config.options.returnValue("savetxtfireHost", WorkingDirectory)

        ' numTimeout.Text must hold a whole number for CInt. The proxy host and credentials are
        ' passed even when useFireWall is False, and GetData receives the flag alongside them.
        LORVATRO_GET = http.GetData(txtURL.Text, txtUsername.Text, txtPassword.Text, CInt(numTimeout.Text), aLORVATRO_R, "GET", aLORVATRO_H, soap, txtCertificate.Caption, useFireWall, proxyHost, proxyUser, proxyPass)
        ' The new page receives this cleaned text, not the raw reply.
        LORVATRO_GET = EPOJSON.Utilities.RemoveValues(LORVATRO_GET)

        'CREATE A BLANK PAGE AND AND TEXT de GET HTTP DATA
        createBlankPage(False, "", LORVATRO_GET, False, True, "", False)
    End Sub

    'SEND FROM LORVATROConnector method GET
    'to get JSON from the ID String array 
    Private Sub CreateJSONFromLORVATROConnectorGETToolStripMenuItem1_Click_1(sender As System.Object, e As System.EventArgs) Handles CreateJSONFromLORVATROConnectorGETToolStripMenuItem1.Click
        ' GetContent runs first so the fetched page exists before CreateJSONInterfaceFromIFJSON is
        ' called. This handler passes False and the JSONP handler below passes True, which is the
        ' only difference between them.
        GetContent()
        CreateJSONInterfaceFromIFJSON(False, "")
    End Sub

    Private Sub CreateJSONPFromLORVATROConnectorGETToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateJSONPFromLORVATROConnectorGETToolStripMenuItem.Click
        GetContent()
        CreateJSONInterfaceFromIFJSON(True, "")
    End Sub
#End Region


    ''' <summary>
    ''' Passes False to saveResponse, as btnSaveResponse_Click does, whereas btnSaveReceivedAS_Click
    ''' passes True.
    ''' </summary>
    Private Sub EpObutton3_myClick_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'SAVE 2 XML IN TEXT RECEIVED
        saveResponse(False)
    End Sub

#Region "Sections BOX URL"

    Private Sub CleanNonVisibleCharacters()
        ' Any exception during cleanup is ignored, and txtURL keeps its previous text.
        Try
            txtURL.Text = RemoveNonVisibleCharactersfromString(txtURL.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ImproveURI()
        Try
            ' Replaces the clipboard's Unicode text with its cleaned form.
            Dim iData As IDataObject
            iData = Clipboard.GetDataObject

            If (iData IsNot Nothing) Then
                Dim clean As String = RemoveNonVisibleCharactersfromString(CStr(iData.GetData(DataFormats.UnicodeText)))
                ' The cleaned string is built before Clipboard.Clear. If reading or cleaning
                ' throws, including when there is no Unicode text to clean, the catch is reached
                ' with the clipboard left as it was.
                Clipboard.Clear()
                Clipboard.SetData(DataFormats.UnicodeText, clean)
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Function RemoveNonVisibleCharactersfromString(ByVal input As String) As String
        input = input.Trim()
        input = input.Replace(vbCrLf, "")
        input = input.Replace(vbCr, "")
        input = input.Replace(vbLf, "")
        input = input.Replace(" ", "")
        Return input
    End Function

    Private Sub txtURL_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyUp
    End Sub
    Private Sub txtURL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtURL.MouseDown
    End Sub
#End Region

#Region "Options VISUALIZATION"

    Private Sub whitespaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whitespaceToolStripMenuItem.Click
        ' Each view handler follows the same shape. It walks every page of both tab controls,
        ' skips the page whose first control is the fixed request or response box, casts
        ' Controls(0) to LORVATROSourceControl and sets one Scintilla setting from the menu item's
        ' Checked state.
        Dim i As Integer
        Dim myTextSend As LORVATROSourceControl
        Dim myTextReceived As LORVATROSourceControl
        Dim ex As Exception
        'SEND TAB
        For i = 0 To tabControlSend.TabCount - 1
            ' The Try wraps each page separately. A page with no controls, or whose first control
            ' is not a LORVATROSourceControl, throws and is skipped, and the loop moves on to the
            ' next page.
            Try
                ' Not binds more loosely than =, so apply is True for every page except the one
                ' whose first control is named rtxtSendRequest.
                Dim apply As Boolean = Not tabControlSend.TabPages(i).Controls(0).Name = "rtxtSendRequest"
                If apply Then
                    myTextSend = tabControlSend.TabPages(i).Controls(0)
                    If whitespaceToolStripMenuItem.Checked Then
                        myTextSend.rtx.Scintilla.Whitespace.Mode = ScintillaNET.WhitespaceMode.VisibleAlways
                        ' Utils.enmWhitespaceMode is written only when at least one page
                        ' qualifies, so with no editor pages open the stored mode keeps its old
                        ' value.
                        Utils.enmWhitespaceMode = ScintillaNET.WhitespaceMode.VisibleAlways
                    Else
                        myTextSend.rtx.Scintilla.Whitespace.Mode = ScintillaNET.WhitespaceMode.Invisible
                        Utils.enmWhitespaceMode = ScintillaNET.WhitespaceMode.Invisible
                    End If
                End If
            Catch ex
            End Try
        Next

        'RECEIVED TAB
        For i = 0 To tabControlReceived.TabCount - 1
            Try
                ' The received side compares against rtxReceivedRequest, spelled with rtx rather
                ' than rtxt.
                Dim apply As Boolean = Not tabControlReceived.TabPages(i).Controls(0).Name = "rtxReceivedRequest"
                If apply Then
                    myTextReceived = tabControlReceived.TabPages(i).Controls(0)
                    If whitespaceToolStripMenuItem.Checked Then
                        myTextReceived.rtx.Scintilla.Whitespace.Mode = ScintillaNET.WhitespaceMode.VisibleAlways
                        Utils.enmWhitespaceMode = ScintillaNET.WhitespaceMode.VisibleAlways
                    Else
                        myTextReceived.rtx.Scintilla.Whitespace.Mode = ScintillaNET.WhitespaceMode.Invisible
                        Utils.enmWhitespaceMode = ScintillaNET.WhitespaceMode.Invisible
                    End If
                End If
            Catch ex
            End Try
        Next
    End Sub

    Private Sub wordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wordWrapToolStripMenuItem.Click
        Dim i As Integer
        Dim myTextSend As LORVATROSourceControl
        Dim myTextReceived As LORVATROSourceControl
        Dim ex As Exception
        'SEND TAB
        For i = 0 To tabControlSend.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlSend.TabPages(i).Controls(0).Name = "rtxtSendRequest"
                If apply Then
                    myTextSend = tabControlSend.TabPages(i).Controls(0)
                    'CHECK VALUE wordWrapToolStripMenuItem.Checked
                    If wordWrapToolStripMenuItem.Checked Then
                        ' Word wraps long lines at word boundaries and None turns wrapping off.
                        ' Utils.enmLineWrappingMode stores the same choice as each editor is
                        ' updated.
                        myTextSend.rtx.Scintilla.LineWrapping.Mode = ScintillaNET.LineWrappingMode.Word
                        Utils.enmLineWrappingMode = ScintillaNET.LineWrappingMode.Word
                    Else
                        myTextSend.rtx.Scintilla.LineWrapping.Mode = ScintillaNET.LineWrappingMode.None
                        Utils.enmLineWrappingMode = ScintillaNET.LineWrappingMode.None
                    End If
                End If
            Catch ex
            End Try
        Next

        'RECEIVED TAB
        For i = 0 To tabControlReceived.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlReceived.TabPages(i).Controls(0).Name = "rtxReceivedRequest"
                If apply Then
                    myTextReceived = tabControlReceived.TabPages(i).Controls(0)
                    If wordWrapToolStripMenuItem.Checked Then
                        myTextReceived.rtx.Scintilla.LineWrapping.Mode = ScintillaNET.LineWrappingMode.Word
                        Utils.enmLineWrappingMode = ScintillaNET.LineWrappingMode.Word
                    Else
                        myTextReceived.rtx.Scintilla.LineWrapping.Mode = ScintillaNET.LineWrappingMode.None
                        Utils.enmLineWrappingMode = ScintillaNET.LineWrappingMode.None
                    End If
                End If
            Catch ex
            End Try
        Next
    End Sub

    Private Sub endOfLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles endOfLineToolStripMenuItem.Click
        Dim i As Integer
        Dim myTextSend As LORVATROSourceControl
        Dim myTextReceived As LORVATROSourceControl
        Dim ex As Exception
        'SEND TAB
        For i = 0 To tabControlSend.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlSend.TabPages(i).Controls(0).Name = "rtxtSendRequest"
                If apply Then
                    myTextSend = tabControlSend.TabPages(i).Controls(0)
                    ' IsVisible takes the Checked value directly, so no branch is needed;
                    ' Utils.enmendOfLineToolStripMenuItem holds the same Boolean.
                    myTextSend.rtx.Scintilla.EndOfLine.IsVisible = endOfLineToolStripMenuItem.Checked
                    Utils.enmendOfLineToolStripMenuItem = endOfLineToolStripMenuItem.Checked
                End If
            Catch ex
            End Try
        Next

        'RECEIVED TAB
        For i = 0 To tabControlReceived.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlReceived.TabPages(i).Controls(0).Name = "rtxReceivedRequest"
                If apply Then
                    myTextReceived = tabControlReceived.TabPages(i).Controls(0)
                    myTextReceived.rtx.Scintilla.EndOfLine.IsVisible = endOfLineToolStripMenuItem.Checked
                    Utils.enmendOfLineToolStripMenuItem = endOfLineToolStripMenuItem.Checked
                End If
            Catch ex
            End Try
        Next
    End Sub

    Private Sub zoomInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomInToolStripMenuItem.Click
        ' _zoomLevel is the one zoom value shared by every editor. The three zoom handlers only
        ' change it and leave UpdateAllScintillaZoom to push it out, and this code sets no bound
        ' on it. Example: two zoom-ins then one zoom-out leave 1 on every editor and in
        ' Utils.zoom.
        _zoomLevel += 1
        Me.UpdateAllScintillaZoom()
    End Sub

    ''' <summary>
    ''' Assigns the absolute level rather than a step, so a tab that missed earlier updates catches
    ''' up fully on the next call.
    ''' </summary>
    Private Sub UpdateAllScintillaZoom()
        Dim i As Integer
        Dim myTextSend As LORVATROSourceControl
        Dim myTextReceived As LORVATROSourceControl
        Dim ex As Exception
        'SEND TAB
        For i = 0 To tabControlSend.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlSend.TabPages(i).Controls(0).Name = "rtxtSendRequest"
                If apply Then
                    myTextSend = tabControlSend.TabPages(i).Controls(0)
                    myTextSend.rtx.Scintilla.Zoom = _zoomLevel
                    Utils.zoom = _zoomLevel
                End If
            Catch ex
            End Try
        Next

        'RECEIVED TAB
        For i = 0 To tabControlReceived.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlReceived.TabPages(i).Controls(0).Name = "rtxReceivedRequest"
                If apply Then
                    myTextReceived = tabControlReceived.TabPages(i).Controls(0)
                    myTextReceived.rtx.Scintilla.Zoom = _zoomLevel
                    Utils.zoom = _zoomLevel
                End If
            Catch ex
            End Try
        Next
    End Sub

    Private Sub zoomOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zoomOutToolStripMenuItem.Click
        _zoomLevel -= 1
        Me.UpdateAllScintillaZoom()
    End Sub

    Private Sub resetZoomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles resetZoomToolStripMenuItem.Click
        ' Reset sets the level to 0 outright, whatever value it had before.
        _zoomLevel = 0
        Me.UpdateAllScintillaZoom()
    End Sub

    Private Sub lineNumbersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lineNumbersToolStripMenuItem.Click
        Dim i As Integer
        Dim myTextSend As LORVATROSourceControl
        Dim myTextReceived As LORVATROSourceControl
        Dim ex As Exception
        'SEND TAB
        For i = 0 To tabControlSend.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlSend.TabPages(i).Controls(0).Name = "rtxtSendRequest"
                If apply Then
                    myTextSend = tabControlSend.TabPages(i).Controls(0)
                    If lineNumbersToolStripMenuItem.Checked Then
                        ' A width of 35 shows margin 0 and a width of 0 collapses it.
                        ' Utils.LINE_NUMBERS_MARGIN_WIDTH keeps the same width.
                        myTextSend.rtx.Scintilla.Margins.Margin0.Width = 35
                        Utils.LINE_NUMBERS_MARGIN_WIDTH = 35
                    Else
                        myTextSend.rtx.Scintilla.Margins.Margin0.Width = 0
                        Utils.LINE_NUMBERS_MARGIN_WIDTH = 0
                    End If
                End If
            Catch ex
            End Try
        Next

        'RECEIVED TAB
        For i = 0 To tabControlReceived.TabCount - 1
            Try
                Dim apply As Boolean = Not tabControlReceived.TabPages(i).Controls(0).Name = "rtxReceivedRequest"
                If apply Then
                    myTextReceived = tabControlReceived.TabPages(i).Controls(0)
                    If lineNumbersToolStripMenuItem.Checked Then
                        myTextReceived.rtx.Scintilla.Margins.Margin0.Width = 35
                        Utils.LINE_NUMBERS_MARGIN_WIDTH = 35
                    Else
                        myTextReceived.rtx.Scintilla.Margins.Margin0.Width = 0
                        Utils.LINE_NUMBERS_MARGIN_WIDTH = 0
                    End If
                End If
            Catch ex
            End Try
        Next

    End Sub

#End Region

    Private Sub ActiveSourceControlDetectSource()
        ' Calls DetectSourceInfo only when the active editor has unsaved edits. Unlike
        ' TimerChange_Tick, it leaves Modified set, so the timer can still react to the same edit.
        ' With no active control, or on any exception, nothing happens.
        Try
            If ActiveSourceControl IsNot Nothing Then
                If ActiveSourceControl.rtx.Scintilla.Modified Then
                    ActiveSourceControl.DetectSourceInfo()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    'cotrol que el tab en q estas sea el mismo que en el que sendTabControl
#Region "Timer recorre los tex de cada tabPage para ver si ha sido modificado el texto"

    ''' <summary>
    ''' Polls instead of reacting to each keystroke, and only the selected tab of each control is
    ''' checked; edits in other tabs are picked up once they are selected. Controls(0) of every tab
    ''' page is assumed to be a LORVATROSourceControl.
    ''' </summary>
    Private Sub TimerChange_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerChange.Tick

        Dim selectTabSend As TabPage 'obtenemos la pestana q teniamos activa en el sendTabControl
        Dim selectTabReceive As TabPage
        Dim textEditor As LORVATRO.UI.LORVATROSourceControl
        Dim textEditorReceive As LORVATRO.UI.LORVATROSourceControl

        selectTabSend = tabControlSend.SelectedTab()
        selectTabReceive = tabControlReceived.SelectedTab()

        'miramos si la pestana q teniamos activa se ha modificado el texto --> texChanged
        If selectTabSend IsNot Nothing Then
            ' textEditor and sendControl below both refer to Controls(0) of the selected page.
            textEditor = tabControlSend.SelectedTab.Controls(0)
            If textEditor.rtx.Scintilla.Modified Then
                'SI HA SIDO MODIFICADO EL TEXTO DEL TEXTBOX LLAMAMOS AL METODO
                rtxtSend_TextChanged()

                Dim sendControl As LORVATROSourceControl = tabControlSend.SelectedTab.Controls(0)
                sendControl.DetectSourceInfo()
                Me.btnSaveSend.Enabled = True
                ' Modified is cleared last, after the change handler, source detection and
                ' enabling Save. This makes the work run once for all edits made between two ticks
                ' instead of on every tick.
                sendControl.rtx.Scintilla.Modified = False
            End If
        End If
        If selectTabReceive IsNot Nothing Then
            textEditorReceive = tabControlReceived.SelectedTab.Controls(0)
            If textEditorReceive.rtx.Scintilla.Modified Then
                'SI HA SIDO MODIFICADO EL TEXTO DEL TEXTBOX LLAMAMOS AL METODO
                rtxtReceived_TextChanged()
                ' The received side enables btnSaveResponse before DetectSourceInfo, while the
                ' send side does it after; both end by clearing Modified.
                Me.btnSaveResponse.Enabled = True

                Dim receiveControl As LORVATROSourceControl = tabControlReceived.SelectedTab.Controls(0)
                receiveControl.DetectSourceInfo()


                receiveControl.rtx.Scintilla.Modified = False
            End If
        End If

    End Sub
#End Region

#Region "ToolStrip Section Top"

    Private Sub btnOpenRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenRequest.Click
        ' Toolbar handlers only forward to form methods. Request-side blank pages pass True to
        ' createBlankPage and response-side ones pass False.
        OpenFile(Nothing, False)
    End Sub

    Private Sub btnSaveSend_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSend.Click, ToolStripMenuItemSave.Click
        ' Handles both the toolbar button and the menu item, so both go through
        ' SaveRequest(Nothing, True).
        SaveRequest(Nothing, True)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAS.Click, ToolStripMenuItemSaveAs.Click
        SaveRequestAS()
    End Sub

    Private Sub btnBlankLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlankLeft.Click
        createBlankPage(True, "", Nothing, False, True, "", False)
    End Sub

    Private Sub btnFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormat.Click
        Format()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateRequest.Click
        ValidateRequest()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseRequest.Click
        RemoveRequestTab()
    End Sub

    Private Sub btnOpenResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenResponse.Click
        OpenResponseFile("")
    End Sub

    Private Sub btnSaveReceivedAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReceivedAS.Click
        saveResponse(True)
    End Sub

    Private Sub EpObutton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnBlankRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlankRight.Click
        createBlankPage(False, "", Nothing, False, True, "", False)
    End Sub

    Private Sub btnFormatResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormatResponse.Click
        FormatResponse()
    End Sub

    Private Sub btnValidateXMLResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXMLResponse.Click
        ValidateResponse()
    End Sub

    Private Sub btnDeleteReceived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteReceived.Click
        RemoveResponse()
    End Sub

    Private Sub btnSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAll.Click
        SaveRequestAll(Nothing, True)
    End Sub

    Private Sub btnSaveAllResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAllResponse.Click
        SaveResponseAll(Nothing, True)
    End Sub

    Private Sub SaveAllResponse(Optional ByVal myFileName As String = Nothing, Optional ByVal NeedStart As Boolean = True)
        Dim re As Boolean
        Dim mXMLFile As String
        Dim i As Integer

        Try
            Dim contPestaña As String
            Dim objectTagControl As TagControlClass
            ' Each tab gets its own Try, so an error in one tab leaves the loop running for the
            ' rest, except for a failed write further down.
            For i = 0 To tabControlReceived.TabPages.Count - 1
                ' The first response tab (received_tab__0) is matched by name and never saved.
                If tabControlReceived.TabPages(i).Name <> received_tab__0.Name Then
                    Try
                        re = False
                        contPestaña = tabControlReceived.TabPages(i).Text

                        objectTagControl = New TagControlClass
                        Try
                            ' If Tag is Nothing, CType returns Nothing and reading FileName
                            ' throws. If Tag is another type, CType throws. Either way the catch
                            ' supplies a fresh TagControlClass when needed and marks the file as
                            ' "CLEAR".
                            objectTagControl = CType(tabControlReceived.TabPages(i).Tag, TagControlClass)
                            mXMLFile = objectTagControl.FileName
                        Catch
                            If objectTagControl Is Nothing Then objectTagControl = New TagControlClass
                            mXMLFile = "CLEAR"
                        End Try
                        ' UCase makes the match case-insensitive. WorkingDirectory is joined with
                        ' no separator, so it must end in a backslash. Example: "C:\app\" and
                        ' LogDirectory "logs" give "C:\app\XML\logs\Request_<guid>.xml".
                        If UCase(mXMLFile) = "CLEAR" Then
                            Dim strArchivo As String
                            strArchivo = "Request_" & Guid.NewGuid.ToString
                            strArchivo = "XML\" & Me.LogDirectory & "\" & strArchivo & ".xml"
                            strArchivo = WorkingDirectory & strArchivo

                            'ASIGNAMOS LA PROPIEDAD NAME  DEL TAG AL LABEL Y DEJAMOS EL Text DEL LABEL  PARA ACTUALIZAR EL TAB SI REALIZAMOS NUEVOS CAMBIOS
                            tabControlReceived.TabPages(i).Tag = objectTagControl
                            ' The tag stored above still holds its old FileName; the generated
                            ' path is written into it only in the "XML*" branch below.
                            mXMLFile = strArchivo
                        End If

                        'SI DESEAMOS GUARDAR LA DE UN TABCONTRO GUARDAR LA TEXTBOX ASOCIADO A SU TAB
                        If contPestaña.EndsWith("*") Or NeedStart = False Then 'solo guardamos cuando contenga * al final 
                            Try
                                Dim response As LORVATROSourceControl = tabControlReceived.TabPages(i).Controls(0)
                                response.SaveSTREAM1(mXMLFile)

                                ' Only the exact title "XML*" is replaced by the saved file's
                                ' name, cut to 15 characters plus "...". Example: a 20-character
                                ' name keeps its first 15 characters and gains "...", giving 18
                                ' characters.
                                If contPestaña = "XML*" Then
                                    contPestaña = System.IO.Path.GetFileNameWithoutExtension(mXMLFile)
                                    'para calculo el tamaño maximo de la cabecera de cada tab
                                    If contPestaña.Length > 15 Then
                                        contPestaña = contPestaña.Substring(0, 15) + "..."
                                    End If

                                    'si la cabecera es xml* 
                                    tabControlReceived.TabPages(i).Text = contPestaña
                                    'actualizamos el tag
                                    objectTagControl.FileName = mXMLFile
                                    tabControlReceived.TabPages(i).Tag = objectTagControl
                                Else

                                    ' Other titles lose their final character, so "notes*" becomes
                                    ' "notes".
                                    contPestaña = contPestaña.Substring(0, contPestaña.Length - 1)
                                    tabControlReceived.TabPages(i).Text = contPestaña
                                End If

                                If re Then
                                    tabControlReceived.TabPages.Remove(tabControlReceived.TabPages(i)) ' eliminamos la tab xq ya ha sido guardado
                                    OpenFile(mXMLFile, False)
                                End If
                            Catch
                                ' A failed write is logged and ends the whole method, so later
                                ' tabs are not attempted.
                                AddInfoText(Err.Description, Now, Now, "false")
                                Exit Sub
                            End Try

                        End If
                    Catch ex As Exception

                    End Try


                End If
            Next
        Catch ex As Exception

        End Try


    End Sub

    Private Sub btnSaveResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Makes the same call as EpObutton3_myClick_2.
        saveResponse(False)
    End Sub

#End Region

End Class
