' Runs the main form's file-opening side: picking files through dialogs, loading each into its own
' editor tab on the send tab control, logging errors to the info list, and small menu actions.
' Opening a file goes from the menu handler to OpenFile, which gets a start folder from the
' options store, asks DLGopen for a path, and compares it with the file path kept in every send
' tab's TagControlClass Tag before it builds a new tab. MenuItem14 reads that same Tag later to
' launch the file outside the program. AddInfoText is the shared error sink for the Mode setter,
' OpenFile, ReplacePort and MenuItem14. All four dialog helpers turn an initial-directory argument
' into a folder by the same rules.
#Region "Imports"

Imports LORVATRO.UI
Imports LORVATRO
Imports System.net
Imports System.Net.Sockets
Imports System.IO

Imports Var.SharedVariables
Imports Scintilla
Imports ScintillaNET
Imports WELRETRO.EPOXML
Imports System.ComponentModel
Imports XEPOXMLTransmission = EPOXMLTtransmitterProtocolModuleSSL.XMLTransmission
Imports TypeMessages = LORVATRO.UI.msgboxLORVATRO.dlg


Imports LORVATRO.config
Imports ScintillaNET.Configuration
Imports ScintillaNET.Configuration.SciTE
Imports System.Runtime.InteropServices

#End Region

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


#Region "Variables"


#End Region

    

    ''' <summary>
    ''' Both exit paths, the menu item and the button, come through here so the app always closes
    ''' via Form.Close and the form's closing events run.
    ''' </summary>
    Private Sub CloseApp()
        Me.Close()
    End Sub


#Region "Property "

    ''' <summary>
    ''' Gives the description column the list width minus 510 pixels taken by the other columns; for
    ''' example a 900 pixel list leaves a 390 pixel column. It runs again on every form Resize.
    ''' </summary>
    Private Sub RefreshControls()

        colDescription.Width = lstInfo.Width - 510
        txtURL.Refresh()

    End Sub
    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click

        CloseApp()

    End Sub
    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Enter sends the request only while the URL box has focus; Enter in other controls is
        ' ignored here.
        If e.KeyCode = Keys.Enter And txtURL.Focused Then
            GetRequest()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CloseApp()

    End Sub

    ''' <summary>
    ''' Plain wrapper around pTransfer with no side effects.
    ''' </summary>
    Public Property Transfer() As eTransfer
        Get
            Return pTransfer
        End Get
        Set(ByVal Value As eTransfer)
            pTransfer = Value
        End Set
    End Property

    Public Property Method() As eMethod
        Get
            Return pMethod
        End Get
        Set(ByVal Value As eMethod)
            ' The field is written before SelectedIndex changes, so a SelectedIndexChanged handler
            ' that reads Method back already sees the new value.
            pMethod = Value
            ' Callers set ePOST, list index 0; after index 0 the list stands one place before the
            ' eMethod values (see comMethod_SelectedIndexChanged).
            comMethod.SelectedIndex = pMethod

        End Set
    End Property
    Public Property Mode() As eMode
        Get
            Return pMode
        End Get
        Set(ByVal Value As eMode)
            ' Whatever mode is set, the Directory tab is removed and the Connect button hidden; a
            ' failure is logged as an alert, not thrown to the caller.
            pMode = Value

            Try
                ' Removing is harmless when no Directory tab exists, so Mode can be set
                ' repeatedly.
                ControlTabDirectory(False)
                btnConnect.Visible = False

            Catch ex As Exception
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try

        End Set
    End Property


    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        RefreshControls()

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        ' Shows the password box text in clear, or a note when the box is empty.
        If txtPassword.Text.Length = 0 Then
            MessageBox.Show("Password is blank", TypeMessages.Information)
        Else
            MessageBox.Show("Unmasked password is : " & txtPassword.Text, TypeMessages.Information)

        End If

    End Sub

#End Region
    ''' <summary>
    ''' With no path the user picks one in a dialog; with a path (Named becomes False) the tab is
    ''' not selected when it is added, but it is still selected after loading. IsBinaryFile skips
    ''' loading and shows a placeholder line instead.
    ''' </summary>
    Private Sub OpenFile(Optional ByVal fileXML As String = Nothing, Optional ByVal IsBinaryFile As Boolean = False)
        Dim Sourcecontrol1 As LORVATROSourceControl

        Dim id As Integer
        Dim Tab As LORVATRO.UI.EPOtabPage

        Dim _name As String
        Dim Named As Boolean = True


        Dim OpenDirectory As String

        Try
            ' The start folder comes from the "savetxtXML" setting; if reading it fails, Nothing
            ' makes DLGopen fall back to its default folder.
            OpenDirectory = options.returnValue("savetxtXML", LocalSetting)
        Catch ex As Exception
            OpenDirectory = Nothing
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
        If fileXML Is Nothing Then
            fileXML = DLGopen(dlgType.xml, OpenDirectory)
        Else
            Named = False

        End If
        '-- Check if elem was opend

        For id = 0 To tabControlSend.TabCount - 1
            ' Each send tab carries the path it was opened from in its Tag; a tab without such a
            ' Tag is skipped. A match stops here before the wait cursor is set or any tab is
            ' built.
            Dim XMLTagSender As LORVATRO.UI.TagControlClass = CType(tabControlSend.TabPages(id).Tag, LORVATRO.UI.TagControlClass)
            If Not XMLTagSender Is Nothing Then
                If XMLTagSender.FileName = fileXML Then
                    MessageBox.Show("File is opened.", TypeMessages.Information)
                    Exit Sub
                End If
            End If

        Next

        Me.Cursor = Cursors.WaitCursor


        ' In Visual Basic a Nothing string compares equal to "", so a cancelled dialog fails the
        ' second test without an exception and no tab is made.
        If Not fileXML Is Nothing And fileXML <> "" Then

            Tab = New EPOtabPage()
            ' The name uses the count before the tab is added: with 3 tabs the new one is "tab_3",
            ' and the editor name later built from the count after adding, minus one, is
            ' "rtxtSend3", so the two numbers match.
            Tab.Name = "tab_" & tabControlSend.TabPages.Count
            Dim XMLTagSender As New LORVATRO.UI.TagControlClass
            XMLTagSender.FileName = fileXML
            Tab.Tag = XMLTagSender
            _name = System.IO.Path.GetFileNameWithoutExtension(fileXML)
            ' A 20-character name becomes its first 15 characters plus "...".
            If _name.Length > 15 Then _name = _name.Substring(0, 15) & "..."
            Tab.Text = " " & _name

            tabControlSend.TabPages.Add(Tab)
            If Named Then
                tabControlSend.SelectedTab = Tab
            End If
            Sourcecontrol1 = New LORVATROSourceControl()
            Sourcecontrol1.eTabType = enmTabType.SendTab
            Sourcecontrol1.Dock = DockStyle.Fill
            Sourcecontrol1.Location = New System.Drawing.Point(0, 0)
            Sourcecontrol1.Name = "rtxtSend" & tabControlSend.TabPages.Count - 1
            Sourcecontrol1.Size = New System.Drawing.Size(312, 190)

            Sourcecontrol1.Text = ""
            ' The caption comes from the tab name, for example "tab_3.xml", not from the loaded
            ' file's name.
            Sourcecontrol1.FileNameCaption = Tab.Name & ".xml"

            Tab.Controls.Add(Sourcecontrol1)

            Tab.Location = New System.Drawing.Point(4, 22)

            If IsBinaryFile = False Then
                Try

                    ' A load failure is shown in a message box, but the tab stays open with an
                    ' empty editor.
                    Sourcecontrol1.LoadSTREAM1(fileXML)


                Catch ex As Exception
                    MessageBox.Show(Err.Description, TypeMessages.Errors)
                End Try
            Else
                Sourcecontrol1.Text = "Selected file " & fileXML & "- no display for binary files."
            End If

            tabControlSend.SelectedTab = Tab

        End If

        ' Restores the normal cursor after either branch above.
        Me.Cursor = Cursors.Arrow


    End Sub

    ''' <summary>
    ''' Returns False at the first character that Char.IsNumber rejects, so "12a" fails at index 2.
    ''' An empty string returns True because the loop never runs, and Unicode numerals such as
    ''' superscript digits also pass.
    ''' </summary>
    Private Function TestNumber(ByVal value As String) As Boolean
        Dim Index As Integer = 0
        Do While Index <= value.Length - 1
            If Not Char.IsNumber(value.Chars(Index)) Then
                Return False
            End If
            Index += 1
        Loop
        Return True
    End Function

#Region "Programs"

    Private Sub OpenPrograms()
        ' The options table is read from the working directory and its first table is handed to
        ' the DataTable overload.
        Dim ds As DataSet = options.GetTable(Var.SharedVariables.WorkingDirectory)
        Dim dt As DataTable = ds.Tables(0)
        OpenPrograms(dt)

    End Sub

    ''' <summary>
    ''' Only the first row is read, probing columns named ListBoxexternalPrograms0,
    ''' ListBoxexternalPrograms1 and so on up to the column count. Each probe has its own Try, so a
    ''' missing column or a null cell ends only that iteration. OpenNewCard is set whenever the
    ''' table has a row; an empty table leaves it untouched.
    ''' </summary>
    Private Sub OpenPrograms(ByVal dt As DataTable)

        If dt.Rows.Count > 0 Then
            Dim dr As DataRow = dt.Rows(0)
            Dim strName As String = "ListBoxexternalPrograms"
            Dim str As String

            Dim i As Integer
            For i = 0 To dt.Columns.Count - 1
                Try
                    str = strName & i.ToString
                    If File.Exists(dr(str)) Or dr(str) = "excel" Or dr(str) = "notepad" Then
                    End If
                Catch
                End Try

            Next
            OpenNewCard = True


        End If
    End Sub
    Private Sub OpenPrograms(ByVal ConfigurationFileName As String)

        Try

            ' The table is looked up by the name "OPTIONS"; if it is absent, dt is Nothing and the
            ' NullReferenceException from the other overload is swallowed, like any other failure
            ' here.
            Dim ds As DataSet = GetTable(ConfigurationFileName)
            Dim dt As DataTable = ds.Tables("OPTIONS")
            OpenPrograms(dt)


        Catch

        End Try

    End Sub

#End Region

#Region "Info display"
    ''' <summary>
    ''' Adds one log row with these columns: an empty first cell, start time, end time, elapsed
    ''' seconds, message and response. Callers logging an alert pass Now twice, so the elapsed value
    ''' is close to zero. Exceptions go only to the debug output, so the error sink never throws
    ''' back into the code that called it.
    ''' </summary>
    Private Sub AddInfoText(ByVal text As String, ByVal DateInput As Date, ByVal DateOutput As Date, ByVal Response As String)

        Try
            Dim logItem As New System.Windows.Forms.ListViewItem
            Dim Difference As TimeSpan


            Difference = DateOutput - DateInput

            logItem.SubItems.Add(DateInput)
            logItem.SubItems.Add(DateOutput)
            ' Elapsed time is rounded to five decimals, so 0.1234567 seconds shows as 0.12346.
            logItem.SubItems.Add(Math.Round(Difference.TotalSeconds, 5))
            logItem.SubItems.Add(text)
            logItem.SubItems.Add(Response)
            ' After the row is added and the list sorted, the first row in sort order is selected
            ' and focused.
            lstInfo.Select()
            lstInfo.Items.Add(logItem)
            lstInfo.Sorting = SortOrder.Descending
            lstInfo.Items(0).Selected = True
            lstInfo.FocusedItem = lstInfo.Items(0)

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.Message)
        End Try


    End Sub

#End Region

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        OpenFile()

    End Sub

#Region "Dialogs"

    ''' <summary>
    ''' Resolves the start folder: Nothing gives WorkingDirectory\XML\LogDirectory\, a value
    ''' containing ":" such as "D:\data" is taken as an absolute path, and anything else is appended
    ''' directly to WorkingDirectory, which therefore has to end with a separator. Returns the full
    ''' chosen path, or Nothing on cancel.
    ''' </summary>
    Private Function DLGopen(ByVal e As dlgType, Optional ByVal initDir As String = Nothing) As String

        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim mMsgBox As LORVATRO.UI.msgboxLORVATRO
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.DefaultExt = "*.xml"

        ' The first filter entry is selected by default, so XML files are listed first.
        OpenFileDialog1.Filter = "XML files (*.xml)|*.xml;|XSD files (*.xsd)|*.xsd;|WSDL files (*.wsdl)|*.wsdl;|JSON files (*.json)|*.json;|txt files (*.txt)|*.txt;|All files (*.*)|*.*"

        If initDir Is Nothing Then
            OpenFileDialog1.InitialDirectory = WorkingDirectory & "XML\" & LogDirectory & "\"
        Else
            If initDir.IndexOf(":") <> -1 Then
                OpenFileDialog1.InitialDirectory = initDir
            Else
                OpenFileDialog1.InitialDirectory = WorkingDirectory & initDir

            End If
        End If

        If (OpenFileDialog1.ShowDialog()) <> DialogResult.OK Then
            Return Nothing
        Else
            ' A path that no longer exists returns Nothing, the same result callers get on cancel.
            If System.IO.File.Exists(OpenFileDialog1.FileName) = False Then
                mMsgBox = New LORVATRO.UI.msgboxLORVATRO(msgboxLORVATRO.dlg.OK, "Wrong load file name.", "File is missing", "", "")
                Return Nothing
            End If
            Return OpenFileDialog1.FileName
        End If

    End Function

    ''' <summary>
    ''' Same directory rules and return values as DLGopen, but the dialog starts on zip files, with
    ''' XML and all files as the other filters.
    ''' </summary>
    Private Function DLGopenConfig(ByVal e As dlgType, Optional ByVal initDir As String = Nothing) As String

        Dim OpenFileDialog1 As New OpenFileDialog()
        Dim mMsgBox As LORVATRO.UI.msgboxLORVATRO
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.DefaultExt = "*.zip"

        OpenFileDialog1.Filter = "zip files (*.zip)|*.zip|XML files (*.xml)|*.xml|All files (*.*)|*.*"
        If initDir Is Nothing Then
            OpenFileDialog1.InitialDirectory = WorkingDirectory & "XML\" & LogDirectory & "\"
        Else
            If initDir.IndexOf(":") <> -1 Then
                OpenFileDialog1.InitialDirectory = initDir
            Else
                OpenFileDialog1.InitialDirectory = WorkingDirectory & initDir

            End If
        End If

        If (OpenFileDialog1.ShowDialog()) <> DialogResult.OK Then
            Return Nothing
        Else
            If System.IO.File.Exists(OpenFileDialog1.FileName) = False Then
                mMsgBox = New LORVATRO.UI.msgboxLORVATRO(msgboxLORVATRO.dlg.OK, "Wrong load file name.", "File is missing", "", "")
                Return Nothing
            End If

            Return OpenFileDialog1.FileName
        End If

    End Function

    ''' <summary>
    ''' The dialog type's enum name becomes the extension: it is the first filter entry and replaces
    ''' the suggested name's extension. For example, with an xml type, "report.old.txt" is suggested
    ''' as "report.old.xml", and "a....xml" is first reduced to "a.xml" and then to "a.xml" again. A
    ''' Nothing name becomes "", so only the dot and extension are suggested.
    ''' </summary>
    Private Function DLGsave(ByVal e As dlgType, Optional ByVal init As String = Nothing, Optional ByVal fileName As String = Nothing) As String

        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = ((e).ToString)
        Dim _extension As String = e.ToString

        Dim filter As String = _extension & " files (*." & _extension & ")|*." & _extension & ";|"
        filter = filter & "XML files (*.xml)|*.xml;|XSD files (*.xsd)|*.xsd;|WSDL files (*.wsdl)|*.wsdl;|JSON files (*.json)|*.json;|txt files (*.txt)|*.txt;|All files (*.*)|*.*"

        SaveFileDialog1.Filter = filter

        If fileName Is Nothing Then
            fileName = ""
        End If

        If IO.Path.GetExtension(fileName).Length Then
            SaveFileDialog1.DefaultExt = _extension
        Else
            SaveFileDialog1.DefaultExt = ((e).ToString)
        End If
        fileName = fileName.Replace("....", ".")

        fileName = System.IO.Path.GetFileNameWithoutExtension(fileName) & "." & (e).ToString

        If Not fileName Is Nothing Then
            SaveFileDialog1.FileName = fileName
        End If
        SaveFileDialog1.AddExtension = True

        If init Is Nothing Then
            SaveFileDialog1.InitialDirectory = WorkingDirectory & "XML\" & LogDirectory & "\"
        Else
            ' The same folder rules as DLGopen, written with the test reversed: a value without a
            ' colon is relative to WorkingDirectory.
            If init.IndexOf(":") = -1 Then
                SaveFileDialog1.InitialDirectory = WorkingDirectory & init
            Else
                SaveFileDialog1.InitialDirectory = init

            End If
        End If
        SaveFileDialog1.AddExtension = True
        ' Returns the chosen path, or Nothing if the dialog is not confirmed.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Return Nothing Else Return SaveFileDialog1.FileName
    End Function

    ''' <summary>
    ''' Offers zip first with zip as the default extension, and uses the same folder rules as
    ''' DLGsave.
    ''' </summary>
    Private Function DLGsaveConfig(ByVal e As dlgType, Optional ByVal init As String = Nothing, Optional ByVal fileName As String = Nothing) As String

        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.AddExtension = True
        Dim filter As String = "zip files (*.zip)|*.zip|XML files (*.xml)|*.xml|All files (*.*)|*.*"
        SaveFileDialog1.DefaultExt = "zip"
        SaveFileDialog1.Filter = filter
        If Not fileName Is Nothing Then
            SaveFileDialog1.FileName = fileName
        End If
        SaveFileDialog1.AddExtension = True

        If init Is Nothing Then
            SaveFileDialog1.InitialDirectory = WorkingDirectory & "XML\" & LogDirectory & "\"
        Else
            If init.IndexOf(":") = -1 Then
                SaveFileDialog1.InitialDirectory = WorkingDirectory & init
            Else
                SaveFileDialog1.InitialDirectory = init

            End If
        End If
        SaveFileDialog1.AddExtension = True
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Return Nothing
        Else
            ' An existing file at the chosen path is deleted before returning, so the caller
            ' writes a new file. A Delete failure, such as a locked file, is not caught here and
            ' reaches the caller.
            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                System.IO.File.Delete(SaveFileDialog1.FileName)
            End If
            Return SaveFileDialog1.FileName
        End If
    End Function

#End Region

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim frm As New LORVATRO.config.frmOptionXMLTransmitter(True)
        frm.ShowDialog()

    End Sub


    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click


        ' The About box gets the home page and contact values from the shared variables.
        Dim frm As New frmAbout2(Var.SharedVariables.HomePage, Var.SharedVariables.email)
        frm.ShowDialog()

    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AbortConnection()
    End Sub

    Private Sub AbortConnection()
        Try

            If Mode = eMode.HTTP_POST_GET Or Mode = eMode.SOAP Then

            ElseIf Mode = eMode.FTP Then

            End If
            MessageBox.Show("Connection was aborted", TypeMessages.Warning)
        Catch ex As Exception
            MessageBox.Show(Err.Description, TypeMessages.Errors)

        End Try

    End Sub


#Region "DragDrop"
    Private Sub tabControlSend_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabControlSend.MouseMove
        Try

        Catch ex As Exception
            MessageBox.Show(Err.Description, TypeMessages.Errors)
        End Try

    End Sub

#End Region

    Private Sub tabControlReceived_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabControlReceived.MouseMove

    End Sub

    ''' <summary>
    ''' True builds a "Directory" tab holding the form's LorvatroBrowser2, set up for file selection
    ''' starting at C:\, and adds it to the received tab control. False removes the first tab named
    ''' tabDirectory.
    ''' </summary>
    Private Sub ControlTabDirectory(ByVal Add As Boolean)
        Dim Browser As LORVATRO.UI.LORVATROBrowser
        Dim tab2 As TabPage
        If Add Then

            Browser = New LORVATRO.UI.LORVATROBrowser()
            Me.LorvatroBrowser2.AppPath = Var.SharedVariables.WorkingDirectory
            ' The same RGB triple colours the browser, the rich text box and the new tab page.
            Me.LorvatroBrowser2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
            Me.LorvatroBrowser2.controlVisible = True
            Me.LorvatroBrowser2.Cursor = System.Windows.Forms.Cursors.Default
            Me.LorvatroBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LorvatroBrowser2.Drive = "C:\"
            Me.LorvatroBrowser2.Location = New System.Drawing.Point(0, 0)
            Me.LorvatroBrowser2.MODE = LORVATRO.UI.LORVATROBrowser.eMODE.FileSelect
            Me.LorvatroBrowser2.Name = "LorvatroBrowser2"
            Me.LorvatroBrowser2.Size = New System.Drawing.Size(488, 60)
            Me.LorvatroBrowser2.TabIndex = 0

            Me.LorvatroRichtextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
            Me.LorvatroRichtextBox2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LorvatroRichtextBox2.Font = New System.Drawing.Font("Arial", 8.25!)
            Me.LorvatroRichtextBox2.Location = New System.Drawing.Point(0, 0)
            Me.LorvatroRichtextBox2.Name = "LorvatroRichtextBox2"
            Me.LorvatroRichtextBox2.Size = New System.Drawing.Size(488, 60)
            Me.LorvatroRichtextBox2.TabIndex = 0

            tab2 = New TabPage
            tab2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
            tab2.Controls.Add(Me.LorvatroBrowser2)
            tab2.Location = New System.Drawing.Point(4, 24)
            tab2.Name = "tabDirectory"
            tab2.Size = New System.Drawing.Size(488, 60)
            tab2.TabIndex = 1
            tab2.Text = "Directory"
            tab2.Controls.Add(Browser)

            Me.tabControlReceived.Controls.Add(tab2)
        Else
            For Each Tab As TabPage In tabControlReceived.TabPages
                If Tab.Name = "tabDirectory" Then
                    ' Removing a tab changes the collection being enumerated; Exit For right after
                    ' it stops enumeration before the changed collection is read again.
                    Me.tabControlReceived.Controls.Remove(Tab)
                    Exit For
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Only tabs whose name starts with "dynamic" can be removed. Tabs from OpenFile are named
    ''' tab_N, so they are refused here; MenuItem6 closes those instead.
    ''' </summary>
    Private Sub removeXML()
        Dim _temp As EPOtabPage = tabControlSend.SelectedTab
        'What kind of TabPage should be removed


        If _temp.Name.StartsWith("dynamic") Then

            tabControlSend.TabPages.Remove(_temp)
        Else
            MessageBox.Show("This TabPage can not by removed!", TypeMessages.Warning)
        End If
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        removeXML()
    End Sub



    Private Sub ReplacePort()
        Dim ipStart, ipEnd As Integer
        Dim postServer As Integer
        Dim strPort As String
        If Not txtURL.Text = "" Then
            Try
                Dim _uri As Uri
                Try

                    _uri = New Uri(txtURL.Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, TypeMessages.Warning)
                    Exit Sub

                End Try

                postServer = txtURL.Text.IndexOf(_uri.Host, StringComparison.OrdinalIgnoreCase)
                ipStart = postServer + _uri.Host.Length

                ipEnd = txtURL.Text.IndexOf(_uri.AbsolutePath, ipStart)

                If ipEnd > ipStart Then
                    strPort = txtURL.Text.Substring(ipStart + 1, ipEnd - ipStart - 1)
                    txtURL.Text = txtURL.Text.Remove(ipStart + 1, strPort.Length).Insert(ipStart + 1, numPort.Text)
                Else
                    txtURL.Text = txtURL.Text.Insert(ipStart, ":" & numPort.Text)
                End If
            Catch
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try

        End If
    End Sub
    Private Sub txtPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            ' Enter in the port box rewrites the URL at once.
            ReplacePort()

        End If


    End Sub

    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' Any selected send tab other than tab__0 is closed; disposing a control also removes it
        ' from its parent's controls, so the page leaves the tab control.
        If tabControlSend.SelectedTab.Name <> tab__0.Name Then
            tabControlSend.SelectedTab.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Opens the selected tab's file outside the program. A tab without a Tag exits quietly, and
    ''' the name "clear" in any letter case is reported as no file. When the "saveChboxUseRegister"
    ''' setting is on, the editor path from "saveTxtXMLeditor" is started with the file name quoted
    ''' so spaces stay in one argument; otherwise the shell opens the file with its associated
    ''' program.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim pathNotepad As String = Nothing
        Dim fileName As String = Nothing
        Dim mMsgBox As LORVATRO.UI.msgboxLORVATRO

        Try
            pathNotepad = options.returnValue("saveTxtXMLeditor", LocalSetting)
            Dim XMLTagSender As LORVATRO.UI.TagControlClass = CType(tabControlSend.SelectedTab.Tag, LORVATRO.UI.TagControlClass)
            If Not XMLTagSender Is Nothing Then fileName = XMLTagSender.FileName

            If fileName Is Nothing Then
                Exit Sub

            End If

            If UCase(fileName) = UCase("clear") Then
                MessageBox.Show("No file loaded", TypeMessages.Errors)
                Exit Sub
            End If
            If options.returnValue("saveChboxUseRegister", LocalSetting) Then
                Process.Start(pathNotepad, """" & fileName & """")
            Else
                Process.Start(fileName)
            End If

        Catch
            ' After logging the failure, it retries once through the shell association; a second
            ' failure is reported in the program's own message box.
            AddInfoText(Err.Description, Now, Now, "Alert")
            Try
                Process.Start(fileName)
            Catch
                mMsgBox = New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.OK, Err.Description, Var.SharedVariables.ApplicationName, "", "")
            End Try
            If Not pathNotepad = "notepad.exe" Then
            Else
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Fills the user name and password boxes with fixed anonymous-login values.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        txtUsername.Text = "anonymous"
        txtPassword.Text = "anonymous@yahoo.com"

    End Sub
End Class
