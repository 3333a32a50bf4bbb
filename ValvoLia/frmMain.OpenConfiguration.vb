' Loads a saved configuration (an XML file, or a .ZIP archive unpacked into a temp folder first)
' into the main form. OpenConfiguration reads the file into a DataSet and takes credentials, URL,
' certificate, timeout, port and mode from the first row of its Configuration table. It then
' rebuilds the send and received tab pages from that row's columns and refills the HTTP header
' grid from an optional HEADERS table. Last, it selects the first loaded send tab and applies that
' tab's own configuration file. Column order matters: each tab's attribute columns must follow its
' tab column and end with its End column.
Imports System.IO

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Non-fatal problems are logged through AddInfoText and loading goes on. Unexpected exceptions
    ''' reach the outer handler, which shows a message box and skips the remaining steps.
    ''' </summary>
    Private Sub OpenConfiguration(ByVal fileXML As String)

        Try
            ' The Finally block puts the cursor back, including after the early Exit Sub returns.
            Cursor = Cursors.WaitCursor

            Dim cl As DataColumn
            Dim ds As DataSet
            Dim FileName As String

            Dim saveFile As Boolean
            Dim cTab As Integer
            Dim row As DataRow
            Dim tp As TabPage

            ' The extension test ignores case, so ".zip" and ".Zip" match as well.
            If Path.GetExtension(fileXML).ToUpper = ".ZIP" Then

                Dim ctemp As String
                ' The temp folder is named after the archive without its extension, e.g.
                ' "C:\a\set1.zip" gives "<temp>\set1". It is added to aTempPath, so the folder is
                ' recorded even when it already exists.
                ctemp = Path.GetTempPath & Path.GetFileNameWithoutExtension(fileXML)
                Var.SharedVariables.aTempPath.Add(ctemp)
                If Not (Directory.Exists(ctemp)) Then
                    Directory.CreateDirectory(ctemp)
                End If

                Dim conf As New LORVATRO.Storage.Configuration
                Dim aName As New ArrayList
                conf.LoadConfiguration(fileXML, aName, ctemp, fileXML)

            End If

            ' OpenPrograms receives the path as passed in, which for an archive is still the .zip
            ' path.
            OpenPrograms(fileXML)
            CloseReceived()

            Dim tb1 As DataTable
            saveFile = False


            'action of closing tabs
            For Each tp In tabControlSend.TabPages.Cast(Of TabPage)().ToArray()

                Try
                    If Not tp.Name = tab__0.Name Then
                        tp.Dispose()
                    End If
                Catch ex As Exception
                    Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next

            Try
                ' If reading fails, the user is told and the method returns before any fields
                ' change. The Finally block still resets the cursor.
                ds = GetTable(fileXML)
            Catch
                LORVATRO.UI.MessageBox.Show("File " & fileXML & " was not loaded." & vbCrLf & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.ok)
                Exit Sub
            End Try

            ' Without a Configuration table the file is rejected, and nothing below runs.
            tb1 = ds.Tables("Configuration")

            If tb1 Is Nothing Then
                Dim msg As New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.ok, "Not a configuration file!", Var.SharedVariables.ApplicationName, "", "")
                Exit Sub
            End If

            With tb1

                ' Only the first row is read. An empty table throws here, and the outer handler
                ' reports it.
                row = .Rows(0)

                If Not .Columns.Contains("Login") Then
                    LORVATRO.UI.MessageBox.Show("No valid config file." & vbCrLf & "Login field is missing." & vbCrLf & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.ok)
                    Exit Sub
                End If
                ' DataTable column lookup by name falls back to a case-insensitive match, so the
                ' upper-cased names still find "Login", "Password" and the rest.
                txtUsername.Text = CStr(row(UCase("Login")))
                ' The stored password text is passed through makeCode in dekodiraj mode before it
                ' is shown.
                txtPassword.Text = LORVATRO.Secure.myCode.makeCode(CStr(row(UCase("Password"))), LORVATRO.Secure.myCode.enm.dekodiraj)

                txtURL.Text = CStr(row(UCase("URL")))

                ' Runs after the login, password and URL boxes are filled, so it works on the
                ' loaded values.
                CleanNonVisibleCharacters()

                Try
                    ' A missing Certifikate column is tolerated: the certificate is cleared and an
                    ' alert is logged.
                    txtCertificate.FileName = CStr(row(UCase("Certifikate")))
                Catch
                    txtCertificate.FileName = ""
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try

                '//Stvarni transport - prenosne opcije//
                Dim Timeout As String
                Timeout = CStr((row(UCase("Timeout"))))
                ' An empty Timeout falls back to 10. A non-numeric value makes CInt below throw,
                ' which aborts the rest of the load through the outer handler.
                If Timeout = "" Then Timeout = 10

                numTimeout.Text = CStr(CInt(Timeout))
                numPort.Text = CStr(CInt(row(UCase("Port"))))
                Try
                    ' If Mode is missing or invalid, HTTP_POST_GET is used.
                    Mode = CInt(row("Mode"))
                Catch
                    Mode = eMode.HTTP_POST_GET
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try


                'action of loading tabs
                Dim x As LORVATRO.UI.SharedClassClasses.XMLEPOTab
                Dim tb As LORVATRO.UI.EPOtabPage
                Dim rTemp As LORVATRO.UI.LORVATROSourceControl

                ' configXML keeps the configuration file's path because fileXML is reassigned
                ' below.
                Dim configXML As String = fileXML
                cTab = 0
                ' Columns are walked in table order, with cTab tracking the tab currently being
                ' built. A tab_N column creates the page, editor and settings object. The
                ' following tab_N... attribute columns fill them in, and tab_NEnd moves cTab on.
                For Each cl In .Columns
                    Try

                        If cl.ToString = "tab__0" Then

                            Dim tcc As New LORVATRO.UI.TagControlClass

                            tab__0.Tag = CStr(row(UCase("tab__0")))
                            ' The *AppDIR* placeholder in stored paths becomes the application's
                            ' working directory.
                            tab__0.Tag = tab__0.Tag.replace("*AppDIR*", Var.SharedVariables.WorkingDirectory)

                            tcc.FileName = CStr(tab__0.Tag)
                            tcc.FileNameConfig = fileXML
                            FileName = System.IO.Path.GetFileNameWithoutExtension(tab__0.Tag)
                            tcc.DisplayName = FileName
                            tab__0.Tag = tcc

                            ' fileXML is reused from here on. It now holds this tab's document
                            ' path; later tabs record the configuration file as their FileNameConfig.
                            fileXML = tcc.FileName
                        End If

                        Dim tempID As Integer = 0

                        Try
                            ' The number comes from the text after the first underscore: "tab_3"
                            ' gives "3", so cTab = 3. "tab_3FileNameXML" gives "3FileNameXML" and
                            ' "tab__0" gives "_0"; both fail conversion, and the catch restores
                            ' the previous cTab.
                            If cl.ToString.ToUpper.StartsWith("TAB_") Then
                                tempID = cTab

                                Dim bTemp As String
                                bTemp = cl.ToString
                                bTemp = bTemp.Substring(bTemp.IndexOf("_") + 1)
                                cTab = Convert.ToInt32(bTemp)

                            End If
                        Catch ex As Exception
                            cTab = tempID
                        End Try

                        ' A tab_N column only counts when N matches the current cTab, which the
                        ' parse above has just set.
                        If cl.ToString = "tab_" & cTab.ToString Then
                            saveFile = False

                            x = New LORVATRO.UI.SharedClassClasses.XMLEPOTab
                            tb = New LORVATRO.UI.EPOtabPage
                            tb.Name = "tab_" & CStr(cTab)

                            Dim tcc As New LORVATRO.UI.TagControlClass

                            tb.Tag = CStr(row(UCase("tab_" & CStr(cTab))))
                            tb.Tag = tb.Tag.replace("*AppDIR*", Var.SharedVariables.WorkingDirectory)

                            tcc.FileName = CStr(tb.Tag)
                            ' By default each send tab takes the configuration file as its
                            ' FileNameConfig. A later tab_NFileNameXMLConfig column can replace
                            ' it.
                            tcc.FileNameConfig = configXML
                            FileName = System.IO.Path.GetFileNameWithoutExtension(tb.Tag)
                            tcc.DisplayName = FileName
                            tb.Tag = tcc

                            fileXML = tcc.FileName

                            ' Long captions are cut to 15 characters plus "...". For example,
                            ' "ConfigurationSample" (19 chars) becomes "ConfigurationSa...".
                            If FileName.Length > 15 Then FileName = FileName.Substring(0, 15) & "..."

                            tb.Text = " " & FileName

                            tabControlSend.TabPages.Add(tb)

                            rTemp = New LORVATRO.UI.LORVATROSourceControl
                            rTemp.eTabType = LORVATRO.UI.enmTabType.SEND
                            rTemp.Dock = System.Windows.Forms.DockStyle.Fill
                            rTemp.Location = New System.Drawing.Point(0, 0)
                            rTemp.Name = "rtxtSend" & CStr(cTab)
                            rTemp.Size = New System.Drawing.Size(312, 190)
                            rTemp.TabIndex = cTab + 1
                            rTemp.Text = ""
                            rTemp.FileNameCaption = Trim(tb.Text) & ".xml"
                            tb.Controls.Add(rTemp)
                            tb.Location = New System.Drawing.Point(4, 22)

                            Try
                                ' If the tab's document fails to load, the error is logged and the
                                ' empty page stays in place.
                                rTemp.LoadSTREAM1(fileXML)
                            Catch
                                AddInfoText(Err.Description, Date.Now, DateTime.Now, False)
                            End Try


                        ElseIf cl.ToString = "tab_" & cTab.ToString & "FileNameXML" Then
                            x.FileNameXML = CStr(row(UCase("tab_" & cTab.ToString & "FileNameXML")))
                        ElseIf cl.ToString = "tab_" & cTab.ToString & "FileNameXMLConfig" Then

                            Dim tcc As LORVATRO.UI.TagControlClass
                            Dim FileNameXMLConfig As String

                            FileNameXMLConfig = CStr(row(UCase("tab_" & cTab.ToString & "FileNameXMLConfig")))
                            ' The FileNameXMLConfig column overrides the FileNameConfig on the
                            ' TagControlClass created for this tab.
                            If FileNameXMLConfig Is Nothing Then FileNameXMLConfig = ""

                            tcc = tb.Tag
                            tcc.FileNameConfig = FileNameXMLConfig
                            tb.Tag = tcc

                        ElseIf cl.ToString = "tab_" & cTab.ToString & "FileNameXSL" Then
                            x.FileNameXSL = CStr(row(UCase("tab_" & cTab.ToString & "FileNameXSL")))
                        ElseIf cl.ToString = "tab_" & cTab.ToString & "UseXSL" Then
                            ' The text must convert with CBool, e.g. "True". Only tabs with UseXSL
                            ' set get their collected settings applied at their End column.
                            x.UseXSL = CBool(CStr(row(UCase("tab_" & cTab.ToString & "UseXSL"))))
                            If x.UseXSL = True Then saveFile = True
                        ElseIf cl.ToString = "tab_" & cTab.ToString & "FileNameSend" Then
                            x.FileNameSend = CStr(row(UCase("tab_" & cTab.ToString & "FileNameSend")))
                        ElseIf cl.ToString = "tab_" & cTab.ToString & "End" Then
                            ' rTemp and x still refer to the page created by this tab's tab_N
                            ' column.
                            If saveFile Then
                                rTemp.XMLEPOTabSet(x)
                            End If

                            ' Moving cTab on here means the next tab_N column is expected to carry
                            ' the following number.
                            cTab += 1
                            saveFile = False
                        End If
                    Catch
                        AddInfoText(Err.Description, Now, Now, "Alert")
                        Debug.WriteLine(Err.Description)
                        ' After a failure, cTab is only advanced while no UseXSL flag is pending,
                        ' so a tab whose settings are waiting to be applied keeps its number.
                        If Not saveFile Then cTab += 1
                    End Try
                Next

                ' The received loop repeats the send logic, but compares upper-cased column names,
                ' so RECEIVED_TAB_ columns match in any case.
                cTab = 0
                For Each cl In .Columns
                    Try
                        If cl.ToString.ToUpper = "RECEIVED_TAB__0" Then

                            Dim tcc As New LORVATRO.UI.TagControlClass

                            received_tab__0.Tag = CStr(row(UCase("RECEIVED_TAB__0")))
                            received_tab__0.Tag = received_tab__0.Tag.replace("*AppDIR*", Var.SharedVariables.WorkingDirectory)
                            tcc.FileName = CStr(received_tab__0.Tag)
                            ' fileXML here holds whatever path the send loop assigned last.
                            tcc.FileNameConfig = fileXML

                            FileName = System.IO.Path.GetFileNameWithoutExtension(received_tab__0.Tag)
                            tcc.DisplayName = FileName
                            received_tab__0.Tag = tcc
                            fileXML = tcc.FileName
                        End If

                        Dim tempID As Integer = 0

                        Try
                            If cl.ToString.ToUpper.StartsWith("RECEIVED_TAB_") Then
                                tempID = cTab

                                Dim bTemp As String
                                bTemp = cl.ToString
                                ' The 13 characters skipped are the length of "RECEIVED_TAB_":
                                ' "RECEIVED_TAB_2" gives "2", while "RECEIVED_TAB__0" gives "_0",
                                ' which fails and keeps cTab.
                                bTemp = bTemp.Substring(bTemp.ToUpper.IndexOf("RECEIVED_TAB_") + 13)
                                cTab = Convert.ToInt32(bTemp)

                            End If
                        Catch ex As Exception
                            cTab = tempID
                        End Try

                        If cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString Then
                            saveFile = False

                            x = New LORVATRO.UI.SharedClassClasses.XMLEPOTab
                            tb = New LORVATRO.UI.EPOtabPage
                            tb.Name = "tab_" & CStr(cTab)

                            tb.Tag = CStr(row(UCase("RECEIVED_TAB_" & CStr(cTab))))
                            tb.Tag = tb.Tag.replace("*AppDIR*", Var.SharedVariables.WorkingDirectory)

                            FileName = System.IO.Path.GetFileNameWithoutExtension(tb.Tag)
                            fileXML = tb.Tag


                            Dim tcc As New LORVATRO.UI.TagControlClass
                            tcc.FileName = CStr(tb.Tag)
                            ' fileXML was just set to this tab's own document, so each received
                            ' tab records its document as its FileNameConfig.
                            tcc.FileNameConfig = fileXML
                            tb.Tag = tcc


                            If FileName.Length > 15 Then FileName = FileName.Substring(0, 15) & "..."

                            tb.Text = " " & FileName

                            tabControlReceived.TabPages.Add(tb)

                            rTemp = New LORVATRO.UI.LORVATROSourceControl
                            rTemp.eTabType = LORVATRO.UI.enmTabType.RECEIVED
                            rTemp.Dock = System.Windows.Forms.DockStyle.Fill
                            rTemp.Location = New System.Drawing.Point(0, 0)
                            rTemp.Name = "rtxtReceived" & CStr(cTab)
                            rTemp.Size = New System.Drawing.Size(312, 190)
                            rTemp.TabIndex = cTab + 1
                            rTemp.Text = ""
                            tb.Controls.Add(rTemp)
                            tb.Location = New System.Drawing.Point(4, 22)
                            rTemp.FileNameCaption = tb.Text.Trim & ".xml"

                            Try
                                rTemp.LoadSTREAM1(fileXML)
                            Catch
                                AddInfoText(Err.Description, Date.Now, Date.Now, False)
                            End Try


                        ElseIf cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString & "FILENAMEXML" Then
                            x.FileNameXML = CStr(row(UCase("received_tab_" & cTab.ToString & "FileNameXML")))
                        ElseIf cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString & "FILENAMEXSL" Then
                            x.FileNameXSL = CStr(row(UCase("received_tab_" & cTab.ToString & "FileNameXSL")))
                        ElseIf cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString & "USEXSL" Then
                            x.UseXSL = CBool(CStr(row(UCase("received_tab_" & cTab.ToString & "UseXSL"))))
                            If x.UseXSL = True Then saveFile = True
                        ElseIf cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString & "FILENAMESEND" Then
                            x.FileNameSend = CStr(row(UCase("Received_tab_" & cTab.ToString & "FileNameSend")))
                        ElseIf cl.ToString.ToUpper = "RECEIVED_TAB_" & cTab.ToString & "END" Then
                            If (saveFile = True) Then
                                rTemp.XMLEPOTabSet(x)
                            End If


                            cTab += 1
                            saveFile = False
                        End If
                    Catch
                        Debug.WriteLine(Err.Description)
                        AddInfoText(Err.Description, Now, Now, "Alert")
                        If Not saveFile Then cTab += 1
                    End Try
                Next

            End With

            If ds.Tables.Contains("HEADERS") Then
                Dim x As DataTable = ds.Tables("HEADERS")

                ' The grid is unbound before the shared list is cleared and refilled, and rebound
                ' afterwards so it shows the new contents.
                rtxtSendHttpHeader.DataSource = Nothing

                aLORVATRO_H.Clear()

                ' cTab is reused as a row index. A row missing Name or Value is logged and skipped
                ' without stopping the others.
                For cTab = 0 To x.Rows.Count - 1

                    With x
                        row = .Rows(cTab)
                        Try
                            Dim tempHeader As New ZensaLin.HTTPheaders
                            tempHeader.Name = CStr(row("Name"))
                            tempHeader.Value = CStr(row("Value"))
                            aLORVATRO_H.Add(tempHeader)


                        Catch
                            AddInfoText(Err.Description, Now, Now, "Alert")
                        End Try
                    End With
                Next
                rtxtSendHttpHeader.DataSource = aLORVATRO_H


            End If

            Try

                ' Index 1 is the first page added after the fixed tab__0, which stays at index 0.
                If tabControlSend.TabCount > 1 Then tabControlSend.SelectedIndex = 1

                If tabControlReceived.TabCount > 1 Then tabControlReceived.SelectedIndex = 1

            Catch
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try


            Try
                Dim tcc As LORVATRO.UI.TagControlClass
                ' The selected tab's Tag must be a TagControlClass. If it is not, the cast throws
                ' and only an alert is logged.
                tcc = tabControlSend.SelectedTab.Tag ' ibjekt provider	na selected tabeli

                ' An empty FileNameConfig skips the follow-up load.
                If Not tcc.FileNameConfig = "" Then Me.LoadFromConfigurationFile(tcc.FileNameConfig)

            Catch
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try

        Catch ex As Exception
            ' Any error not caught locally ends the load at that point and is shown to the user.
            ' Fields and tabs already set keep their new values.
            LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.ok)
        Finally
            Cursor = Cursors.Arrow
        End Try
    End Sub

End Class
