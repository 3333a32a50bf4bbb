' A user control around a Scintilla editor document that holds one message or schema text, works
' out whether it is XML, HTML, XSD, WSDL, SOAP, JSON, JSONP or plain text, and offers format,
' validate, encode/decode and clean-up actions from its context menu. DetectSourceInfo sets the
' content-type field that the menu, syntax highlighting, Format, ValidateLORVATRO and SaveSTREAM1
' all read, so the paths that replace the text (the Text and HttpResponse setters, LoadSTREAM1,
' Clear) call it again. Formatting, validation, browser preview and XSD generation work on a
' temporary copy written by SaveSTREAM1 with KeepModified set. XML formatting and XSD generation
' reload text through LoadSTREAM1, so they save and restore the document's file name around it.
' Settings are read from config\options.xml under the working directory, which GetTable recreates
' with defaults when it is missing or has no OPTIONS element.
Imports SCide
Imports LORVATRO.UI.SharedClassClasses
Imports Var
Imports System.Xml
Imports System.IO
Imports SCide.EditorGlobals
Imports System.Xml.Schema
Imports System.Text.RegularExpressions
Imports System.Text
Imports EPOJSON
Imports WELRETRO
Imports LORVATRO.UI.ClassSharedFunctions
Imports Common.SHAREDCLASS
Imports Common.SHAREDFUNCTION
Imports LORVATRO.UI.msgboxLORVATRO
Public Class LORVATROSourceControl
    ''' <summary>
    ''' pFileName1 is the document's name, handed out by XMLEPOTabGet; pFileName1_orig also follows
    ''' every SaveSTREAM1 target, temporary copies included.
    ''' </summary>
    Private pFileName1 As String, pFileName1_orig As String
    Public FileNameCaption As String
    ''' <summary>
    ''' Content type chosen by DetectSourceInfo or set through eXMLType; it drives menu state,
    ''' highlighting, the save encoding and which formatter or validator runs.
    ''' </summary>
    Private enmType As enmContentType
    Private enmCustomFormat As enmContentCustomFormat
    ''' <summary>
    ''' Full path of the options file, set in the constructor and read by returnValue for the
    ''' highlighting and BOM settings.
    ''' </summary>
    Private LocalSetting As String
    Private pStrOriginalFile As String
    ''' <summary>
    ''' Shared by ValidateXMLXSD and ValidationCallBack: ValidateXMLXSD clears it, the callback
    ''' appends one block per schema problem, and the finished text is shown in a dialog.
    ''' </summary>
    Private resultMessage As String
    Public eTabType As enmTabType = enmTabType.client
    ''' <summary>
    ''' Tab data exchanged with the host through XMLEPOTabSet and XMLEPOTabGet.
    ''' </summary>
    Private pXMLEPOTab As New XMLEPOTab
    Private cFormat As ToolStripMenuItem, cValidate As ToolStripMenuItem, cStringBase64 As ToolStripMenuItem, cBase64String As ToolStripMenuItem
    Private chtmlencode As ToolStripMenuItem, chtmldencode As ToolStripMenuItem
    Private cRemoveCRLF As ToolStripMenuItem, cClearValues As ToolStripMenuItem
    Private cRemoveXMLComments As ToolStripMenuItem

    Private WebBrowserObject As System.Windows.Forms.WebBrowser

    ''' <summary>
    ''' Builds the editor context menu, wires its item handlers and reads the highlighting option.
    ''' The outer Try swallows every failure, so a setup error leaves the control without menu or
    ''' handlers and shows no message.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.pRtx = SCide.Utils.SetScintillaToCurrentOptions(Me.pRtx)

        Try
            Me.enmCustomFormat = enmContentCustomFormat.none
            ' Items are created in display order; Add(String) returns the ToolStripMenuItem kept
            ' in the fields so that the Opening handler can enable or hide each one later.
            Dim cm As New ContextMenuStrip
            Me.cFormat = cm.Items.Add("Format")
            Me.cValidate = cm.Items.Add("Validate")
            Me.cStringBase64 = cm.Items.Add("String to Base64")
            Me.cBase64String = cm.Items.Add("Base64 to String")
            Me.chtmlencode = cm.Items.Add("HTML Entities encode")
            Me.chtmldencode = cm.Items.Add("HTML Entities decode")
            Me.cRemoveCRLF = cm.Items.Add("Remove CRLF")
            Me.cClearValues = cm.Items.Add("Clear values from XLM elements")

            Me.cRemoveXMLComments = cm.Items.Add("Remove XML Comments")

            AddHandler Me.cFormat.Click, AddressOf Me.cFormat_Click
            AddHandler Me.cValidate.Click, AddressOf Me.cValidate_Click
            AddHandler Me.cStringBase64.Click, AddressOf Me.cStringBase64_Click
            AddHandler Me.cBase64String.Click, AddressOf Me.cBase64String_Click
            AddHandler Me.chtmlencode.Click, AddressOf Me.chtmlencode_Click
            AddHandler Me.chtmldencode.Click, AddressOf Me.chtmldencode_Click


            AddHandler Me.cRemoveCRLF.Click, AddressOf Me.cRemoveCRLF_Click
            AddHandler Me.cClearValues.Click, AddressOf Me.cClearValues_Click
            AddHandler Me.cRemoveXMLComments.Click, AddressOf Me.cRemoveXMLComments_Click

            AddHandler Me.CheckBoxUseHightLight.CheckedChanged, AddressOf Me.CheckBoxUseHightLight_CheckedChanged

            ' State is decided each time the menu opens, from the current selection and the last
            ' detected content type.
            AddHandler cm.Opening, AddressOf Me.contextMenuLORVATRO_Opening


            Me.rtx.Scintilla.ContextMenuStrip = cm
            Me.LocalSetting = Var.SharedVariables.WorkingDirectory & "\config\options.xml"
            Try
                ' returnValue upper-cases the key and returns an empty string when the column is
                ' missing. The default options file has no such element, so Convert.ToBoolean("")
                ' throws a FormatException and the Catch sets False.
                Me.CheckBoxUseHightLight.Checked = Convert.ToBoolean(Me.returnValue("saveChboxSyntaxHightLight", Me.LocalSetting))
            Catch ex As Exception
                Me.CheckBoxUseHightLight.Checked = False
            End Try
            ' Hidden until DetectSourceInfo finds a type that supports highlighting.
            Me.CheckBoxUseHightLight.Visible = False
        Catch ex As Exception
        End Try


    End Sub

    Private Sub CheckBoxUseHightLight_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UseHightLight()
    End Sub

    Private Sub cRemoveCRLF_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.RemoveCRLF()
    End Sub
    Private Sub cRemoveXMLComments_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.RemoveXMLComments()
    End Sub

    ''' <summary>
    ''' Any language name other than "ini" goes to the configuration manager; an empty name turns
    ''' highlighting off. Configure runs at the end in both branches, so the ini lexer setup is
    ''' applied the same way.
    ''' </summary>
    Private Sub SetLanguage(ByVal language As String)
        If "ini".Equals(language, StringComparison.OrdinalIgnoreCase) Then
            Me.rtx.IniLexer = True
            SCide.IniLexer.Init(Me.rtx.Scintilla)
        Else
            Me.rtx.IniLexer = False
            Me.rtx.Scintilla.ConfigurationManager.Language = language
            ' UseHightLight asks for "cs" on JSON content, so JSON gets the C-style lexer and CPP
            ' smart indenting through this branch; every other language gets no smart indenting.
            If "cs".Equals(language, StringComparison.OrdinalIgnoreCase) Or "json".Equals(language, StringComparison.OrdinalIgnoreCase) Then
                Me.rtx.Scintilla.Indentation.SmartIndentType = ScintillaNET.SmartIndent.CPP
            Else
                Me.rtx.Scintilla.Indentation.SmartIndentType = ScintillaNET.SmartIndent.None
            End If
        End If

        Me.rtx.Scintilla.ConfigurationManager.Configure()
    End Sub

    Private Sub cClearValues_Click(ByVal sender As Object, ByVal e As EventArgs)
        ClearValuesFromXMLElements()
    End Sub
    ''' <summary>
    ''' The whole text is passed through CLEARVALUESTRING and then re-indented; FormatXML1 returns
    ''' False and leaves that text as it is when it doesn't parse as XML.
    ''' </summary>
    Private Sub ClearValuesFromXMLElements()

        Dim o As WELRETRO.EPOXML = New WELRETRO.EPOXML()
        Me.rtx.Scintilla.Text = o.CLEARVALUESTRING(Me.rtx.Scintilla.Text)

        Me.FormatXML1()
    End Sub

    Private Sub RemoveCRLF()
        ' With a selection only the selected text changes; without one the whole document does.
        If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
            Me.rtx.Scintilla.Selection.Text = Me.rtx.Scintilla.Selection.Text.Replace(vbCrLf, " ")
            Me.rtx.Scintilla.Selection.Text = Me.rtx.Scintilla.Selection.Text.Replace(vbCr, " ")
            Me.rtx.Scintilla.Selection.Text = Me.rtx.Scintilla.Selection.Text.Replace(vbLf, " ")

        Else
            ' CRLF is replaced first so that a pair becomes one space; "a" + CRLF + "b" gives "a
            ' b", and only then are lone CR and LF characters turned into spaces.
            Me.rtx.Scintilla.Text = Me.rtx.Scintilla.Text.Replace(vbCrLf, " ")
            Me.rtx.Scintilla.Text = Me.rtx.Scintilla.Text.Replace(vbCr, " ")
            Me.rtx.Scintilla.Text = Me.rtx.Scintilla.Text.Replace(vbLf, " ")

        End If

    End Sub
    ''' <summary>
    ''' Format and Validate need a type that Format and ValidateLORVATRO handle: JSON, WSDL, XSD or
    ''' XML. HTML and plain text disable both.
    ''' </summary>
    Private Sub contextMenuLORVATRO_Opening(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.enmType = enmContentType.json Or Me.enmType = enmContentType.wsdl Or Me.enmType = enmContentType.xsd Or Me.enmType = enmContentType.xml Then
            Me.cFormat.Enabled = True
            Me.cValidate.Enabled = True
        Else
            Me.cFormat.Enabled = False
            Me.cValidate.Enabled = False
        End If
        ' Encoding items need a selection because each one rewrites only the selected text.
        If Me.rtx.Scintilla.Selection.Text.Length = 0 Then
            Me.cStringBase64.Enabled = False
            Me.cBase64String.Enabled = False
            Me.chtmlencode.Enabled = False
            Me.chtmldencode.Enabled = False
        Else
            Me.cStringBase64.Enabled = True
            Me.cBase64String.Enabled = True
            Me.chtmlencode.Enabled = True
            Me.chtmldencode.Enabled = True
        End If
        ' Clearing values and removing comments are XML operations, so these items are hidden
        ' rather than disabled for other types.
        If Me.enmType = enmContentType.wsdl Or Me.enmType = enmContentType.xsd Or Me.enmType = enmContentType.xml Then
            Me.cClearValues.Visible = True
            Me.cRemoveXMLComments.Visible = True
        Else
            Me.cClearValues.Visible = False
            Me.cRemoveXMLComments.Visible = False
        End If


        ' The second pass narrows the enabled items for a non-empty selection. Decode needs both
        ' an "&" and a ";" somewhere in the selection, and Base64-to-string needs a selection that
        ' parses as Base64.
        If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
            If Me.rtx.Scintilla.Selection.Text.IndexOf("&") > -1 And Me.rtx.Scintilla.Selection.Text.IndexOf(";") > -1 Then
                Me.chtmldencode.Enabled = True
            Else
                Me.chtmldencode.Enabled = False
            End If
            Try
                ' FromBase64String throws a FormatException when the text is not valid Base64, for
                ' example when its length is not a multiple of four, and that exception is what
                ' disables the item. The decoded bytes are discarded.
                Dim ar As Byte() = Convert.FromBase64String(Me.rtx.Scintilla.Selection.Text)
                Me.cBase64String.Enabled = True
            Catch ac As Exception
                Me.cBase64String.Enabled = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The selection is replaced by its encoded form; any exception is shown in a message box and
    ''' the text stays as it was.
    ''' </summary>
    Private Sub chtmlencode_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
                Me.rtx.Scintilla.Selection.Text = ConvertToHTMLWithSpecial_(Me.rtx.Scintilla.Selection.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.exclamation)
        End Try

    End Sub
    Private Sub chtmldencode_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
                Me.rtx.Scintilla.Selection.Text = ConvertToHTML_back(Me.rtx.Scintilla.Selection.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.exclamation)
        End Try

    End Sub

    Private Sub cFormat_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Format()
    End Sub

    ''' <summary>
    ''' Replaces the selection with its Base64 form; a failure leaves the selection and shows the
    ''' error.
    ''' </summary>
    Private Sub cStringBase64_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
                Me.rtx.Scintilla.Selection.Text = WELRETRO.SHAREDFUNCTION.CONVERTSTRINGTOBASE64(Me.rtx.Scintilla.Selection.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' The Opening handler enables this item only when the selection parses as Base64, but the call
    ''' can still fail, and that error is shown in a message box.
    ''' </summary>
    Private Sub cBase64String_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Me.rtx.Scintilla.Selection.Text.Length > 0 Then
                Me.rtx.Scintilla.Selection.Text = WELRETRO.SHAREDFUNCTION.CONVERTBASE64TOSTRING(Me.rtx.Scintilla.Selection.Text)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.exclamation)
        End Try
    End Sub

    Private Sub cValidate_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.ValidateLORVATRO()
    End Sub

    ''' <summary>
    ''' Writes the current text to a fresh temporary file without clearing the Modified flag and
    ''' opens it in a modal browser form. SaveSTREAM1 also sets pFileName1_orig to that temporary
    ''' path.
    ''' </summary>
    Private Sub WebBrowser()
        Dim tempfileName As String = Path.GetTempFileName()
        Me.SaveSTREAM1(tempfileName, True)
        Dim m As New frmWebBrowser(tempfileName)
        m.ShowDialog()

    End Sub
    ''' <summary>
    ''' Detection errors are ignored, so a bad text change can never raise from the editor event.
    ''' </summary>
    Private Sub ScintillaTextChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            DetectSourceInfo(LabelTyp1, Me.pRtx.Scintilla.Text)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Setting the text re-detects the content type and re-applies highlighting in the same call.
    ''' Assigning pRtx.Scintilla.Text directly skips both steps.
    ''' </summary>
    Public Property Text() As String
        Get
            Return Me.pRtx.Scintilla.Text
        End Get
        Set(ByVal value As String)
            Me.pRtx.Scintilla.Text = value
            DetectSourceInfo()
            Me.UseHightLight()
        End Set
    End Property

    Public Property rtx() As DocumentForm
        Get
            Return Me.pRtx
        End Get
        Set(ByVal value As DocumentForm)
            Me.pRtx = value
        End Set
    End Property
    Public Property TabText() As String
        Get
            Return Me.pRtx.Text
        End Get
        Set(ByVal value As String)
            Me.pRtx.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Children follow this control's Enabled: a disabled child turns grey, and an enabled one
    ''' takes this control's BackColor again. Controls lacking a property are skipped by the Catch.
    ''' </summary>
    Public Sub ChangeEnabled()
        For Each c As Object In Me.Controls()
            Try
                c.Enabled = Me.Enabled
                c.BackColor = If(Me.Enabled, Me.BackColor, Color.FromArgb(240, 240, 240))
            Catch ex As Exception

            End Try

        Next
    End Sub
    ''' <summary>
    ''' Acts only when rtxt equals this control's Name. It replaces every occurrence of str in the
    ''' whole text, with no selection or position involved, then re-detects the type.
    ''' </summary>
    Private Sub myReplace(ByVal str As String, ByVal strReplace As String, ByVal rtxt As String, ByVal options As RichTextBoxFinds)
        Static replaceCount As Integer = 0
        If Me.Name = rtxt Then
            Me.pRtx.Scintilla.Text = Me.pRtx.Scintilla.Text.Replace(str, strReplace)
            DetectSourceInfo()
        End If
    End Sub

    ''' <summary>
    ''' Loads a file into the editor and marks it unmodified. The name "tmp.xml" is never stored as
    ''' the document's name. A Nothing name is still assigned before the check below returns False,
    ''' because the assignment comes first.
    ''' </summary>
    Public Function LoadSTREAM1(ByVal FileName As String) As Boolean
        If FileName <> "tmp.xml" Then
            Me.pFileName1 = FileName
            Me.pFileName1_orig = FileName
        End If
        If FileName Is Nothing Then
            LoadSTREAM1 = False
            Exit Function
        End If
        ' This call is outside the Try, so a read failure is raised to the caller instead of
        ' becoming False.
        Dim loc_text As String = Var.Utils.LoadStreamWithEncodingDetection(FileName)
        Try
            Me.pRtx.Scintilla.Text = loc_text

            ' Resetting Modified after the assignment stops the load itself from counting as an
            ' edit; the caret goes to the start.
            Me.pRtx.Scintilla.Modified = False
            Me.pRtx.Scintilla.CurrentPos = 0
            DetectSourceInfo()
            Me.UseHightLight()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Empties the editor; detection then finds no match and the type becomes plain text, which
    ''' turns highlighting off.
    ''' </summary>
    Public Sub Clear()
        Me.pRtx.Scintilla.Text = ""
        DetectSourceInfo()
        Me.UseHightLight()
    End Sub

    ''' <summary>
    ''' Highlighting applies only when the checkbox is checked: HTML uses the html lexer, XML, WSDL
    ''' and XSD share the xml lexer, and JSON uses the cs lexer. Every other case falls through to
    ''' the empty language, which clears highlighting.
    ''' </summary>
    Private Sub UseHightLight()
        If Me.enmType = enmContentType.html Then
            If Me.CheckBoxUseHightLight.Checked Then
                Me.SetLanguage("html")
                Exit Sub
            End If

        ElseIf Me.enmType = enmContentType.xml Or Me.enmType = enmContentType.wsdl Or Me.enmType = enmContentType.xsd Then
            If Me.CheckBoxUseHightLight.Checked Then
                Me.SetLanguage("xml")
                Exit Sub
            End If

        ElseIf Me.enmType = enmContentType.json Then
            If Me.CheckBoxUseHightLight.Checked Then
                Me.SetLanguage("cs")
                Exit Sub
            End If
        ElseIf Me.enmType = enmContentType.txt Then
            If Me.CheckBoxUseHightLight.Checked Then
                Me.SetLanguage(String.Empty)
                Exit Sub
            End If
        End If
        Me.SetLanguage(String.Empty)
    End Sub

    ''' <summary>
    ''' Asks for a target path and saves there, returning the chosen path, or Nothing when the
    ''' dialog is cancelled.
    ''' </summary>
    Public Function Save1() As String
        Dim savefile As New SaveFileDialog
        Dim defaultFileName As String = ""
        If Me.FileNameCaption.Length = 0 Then
            savefile.DefaultExt = "*.xml"
        Else
            defaultFileName = Me.FileNameCaption
        End If
        ' The suggested name always takes the current type as its extension. With caption
        ' "order....json" and type json, "...." collapses to "." giving "order.json", then "order"
        ' + ".json". An empty caption gives just ".xml" for XML.
        defaultFileName = defaultFileName.Replace("....", ".")
        defaultFileName = Path.GetFileNameWithoutExtension(defaultFileName) & "." & Me.eXMLType.ToString()
        savefile.FileName = defaultFileName
        savefile.Filter = "XML files (*.xml)|*.xml;|JSON files (*.json)|*.json;|Text files (*.txt)|*.txt;|Html files (*.html)|*.html;|Wsdl files (*.wsdl)|*.wsdl;|Xsd files (*.xsd)|*.xsd;|All files (*.*)|*.*"
        savefile.DefaultExt = "." & Me.eXMLType.ToString()
        ' The FilterIndex values are 1-based positions in the filter string above: 1 XML, 2 JSON,
        ' 3 Text, 4 Html, 5 Wsdl, 6 Xsd. Other types keep the dialog's default index.
        If Me.eXMLType = enmContentType.json Then
            savefile.FilterIndex = 2
        End If
        If Me.eXMLType = enmContentType.html Then
            savefile.FilterIndex = 4
        End If
        If Me.eXMLType = enmContentType.txt Then
            savefile.FilterIndex = 3
        End If
        If Me.eXMLType = enmContentType.wsdl Then
            savefile.FilterIndex = 5
        End If
        If Me.eXMLType = enmContentType.xsd Then
            savefile.FilterIndex = 6
        End If
        If Me.eXMLType = enmContentType.xml Then
            savefile.FilterIndex = 1
        End If

        Dim test As DialogResult = savefile.ShowDialog
        If test = Windows.Forms.DialogResult.OK Then
            Me.SaveSTREAM1(savefile.FileName)
            Return savefile.FileName
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Unlike SaveSTREAM1, which lets a StreamWriter constructor error escape, this wrapper turns
    ''' any exception into False.
    ''' </summary>
    Public Function Save1(ByVal fileName As String) As Boolean
        Try
            Me.SaveSTREAM1(fileName)
        Catch
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The result of LoadSTREAM1 is not checked; the chosen path is returned even if the load
    ''' failed.
    ''' </summary>
    Public Function Loads() As String
        Dim sFile As New OpenFileDialog
        sFile.DefaultExt = "*.xml"
        sFile.Filter = "XML files (*.xml)|*.xml;|JSON files (*.json)|*.json;|All files (*.*)|*.*"
        Dim test As DialogResult = sFile.ShowDialog
        If test = Windows.Forms.DialogResult.OK Then
            Me.LoadSTREAM1(sFile.FileName)
            Return sFile.FileName
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Reads one setting from the options file: the key, upper-cased, is looked up as a column of
    ''' the first row of the first table GetTable returns. Any failure, such as an unreadable file,
    ''' an empty table or an unknown key, returns an empty string.
    ''' </summary>
    Public Function returnValue(ByVal nSave As String, ByVal file As String) As String
        Try
            ' A folder path is completed with config\options.xml; a path that already contains it
            ' is left as it is.
            If file.IndexOf("config\options.xml") = -1 Then
                file = file & "config\options.xml"
            End If

            Dim ds As DataSet = Me.GetTable(file)

            Dim dt As DataTable = ds.Tables(0)
            Dim nRow As DataRow = ds.Tables(0).Rows(0)
            Try
                Return nRow.Item(UCase(nSave))
            Catch
                Return ""
            End Try
        Catch ex As Exception

            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the options file as a DataSet. An empty file, or one without "&lt;OPTIONS&gt;", is
    ''' deleted first, and a missing file is then recreated with default values. All errors are
    ''' swallowed, so the result may be an empty DataSet, which returnValue then turns into an empty
    ''' string.
    ''' </summary>
    Public Function GetTable(ByVal file As String) As DataSet
        Dim ds As New DataSet
        Try
            Dim newfile As String
            If Not file.EndsWith("config\options.xml") Then
                newfile = file & "config\options.xml"
            Else
                newfile = file
            End If
            Dim sfile As IO.StreamReader
            Dim str As String
            Dim ex As Exception
            Try
                sfile = New IO.StreamReader(newfile)
                str = sfile.ReadToEnd
                sfile.Close()
                ' A read error here, such as a missing file, lands in the inner Catch and the code
                ' goes on to the existence check, which writes the defaults.
                If str.Length = 0 OrElse str.IndexOf("<OPTIONS>") = -1 Then
                    IO.File.Delete(newfile)
                End If
            Catch ex
            End Try

            ' The defaults are written as one line with no line breaks. saveMode appears twice in
            ' them, with 1 and 0.
            If Not IO.File.Exists(newfile) Then
                Dim quote As String
                Dim optionsXml As String
                quote = """"
                optionsXml = "<?xml version=" & quote & "1.0" & quote & " standalone=" & quote & "yes" & quote & "?>"
                optionsXml = optionsXml & "<OPTIONS>"
                optionsXml = optionsXml & "  <SAVE />"
                optionsXml = optionsXml & "     <saveMode>1</saveMode>"
                optionsXml = optionsXml & "     <savetxtfireHost />"
                optionsXml = optionsXml & "     <savetxtproxyPass />"
                optionsXml = optionsXml & "     <Label9 />"
                optionsXml = optionsXml & "     <saveChboxUseFireWall>False</saveChboxUseFireWall>"
                optionsXml = optionsXml & "     <Label7>False</Label7>"
                optionsXml = optionsXml & "     <Label8>False</Label8>"
                optionsXml = optionsXml & "     <savetxtproxyUser />"
                optionsXml = optionsXml & "     <savechboxShowResponseExcel>False</savechboxShowResponseExcel>"
                optionsXml = optionsXml & "     <savechboxShowResponse>True</savechboxShowResponse>"
                optionsXml = optionsXml & "     <btnCancel>True</btnCancel>"
                optionsXml = optionsXml & "     <btnSave>True</btnSave>"
                optionsXml = optionsXml & "     <Panel2>True</Panel2>"
                optionsXml = optionsXml & "     <savechboxAsk>False</savechboxAsk>"
                optionsXml = optionsXml & "     <savechboxStorePassword>True</savechboxStorePassword>"
                optionsXml = optionsXml & "     <GroupBoxProxyServer>False</GroupBoxProxyServer>"
                optionsXml = optionsXml & "     <savetxtlastURL>http://www.vendor.example</savetxtlastURL>"
                optionsXml = optionsXml & "     <savetxtPort>80</savetxtPort>"
                optionsXml = optionsXml & "     <savetxtPassword />"
                optionsXml = optionsXml & "     <savetxtLogin />"
                optionsXml = optionsXml & "    <saveMode>0</saveMode>"
                optionsXml = optionsXml & "</OPTIONS>"
                Dim sw As IO.StreamWriter = New IO.StreamWriter(newfile)
                sw.Write(optionsXml)
                sw.Close()
            End If

            ' ReadXml runs on both existing and freshly written files, so callers always see the
            ' file on disk as it is now.
            ds.ReadXml(newfile)

        Catch

        End Try


        Return ds

    End Function
    ''' <summary>
    ''' Writes the editor text to fileName. A Nothing name exits with the default False. The target
    ''' always becomes pFileName1_orig, even when it is a temporary copy.
    ''' </summary>
    Public Function SaveSTREAM1(ByVal fileName As String, Optional ByVal KeepModified As Boolean = False) As Boolean
        If fileName Is Nothing Then
            Exit Function
        End If
        Me.pFileName1_orig = fileName
        Dim sw As StreamWriter
        Dim bShowBOM As Boolean
        Try
            ' The BOM option affects XML only; an empty or missing setting throws in
            ' Convert.ToBoolean and counts as False.
            bShowBOM = Convert.ToBoolean(Me.returnValue("saveChboxBOM", LocalSetting))
        Catch ex As Exception
            bShowBOM = False
        End Try

        ' XML gets a BOM only when the option is on. JSON is never written with one. HTML, WSDL,
        ' XSD and plain text are written with Encoding.UTF8, whose preamble StreamWriter writes as
        ' a BOM.
        If Me.enmType = enmContentType.xml Then
            If Not bShowBOM Then
                Dim utf8NoBom As UTF8Encoding = New UTF8Encoding(False)
                sw = New StreamWriter(fileName, False, utf8NoBom)
            Else
                sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            End If
        ElseIf Me.enmType = enmContentType.json Then
            Dim utf8NoBom As UTF8Encoding = New UTF8Encoding(False)
            sw = New StreamWriter(fileName, False, utf8NoBom)
        Else
            sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
        End If

        ' Saving marks the document unmodified; a temporary copy (KeepModified) leaves the flag.
        If Not KeepModified Then Me.pRtx.Scintilla.Modified = False

        ' Modified is cleared before the write, so a failed write still leaves the document marked
        ' as saved; the writer is closed on both paths.
        Try
            sw.Write(Me.pRtx.Scintilla.Text)
            sw.Close()
            Return True
        Catch ex As Exception
            sw.Close()

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Re-indents XML text in place, then by default runs FormatSpecial. Returns False for empty
    ''' text or an XML parse failure, and True when HTML is skipped or the formatting is done.
    ''' </summary>
    Public Function FormatXML1(Optional ByVal bFormatSpecial As Boolean = True) As Boolean
        Dim xmlDOC As New XmlDocument
        If Me.pRtx.Scintilla.Text.Length = 0 Then
            Return False
        End If
        Try

            ' Anything containing an HTML doctype, or already typed as HTML, counts as done
            ' without being parsed.
            If Me.pRtx.Scintilla.Text.IndexOf("<!DOCTYPE html") > -1 Or Me.enmType = enmContentType.html Then
                Return True
            End If
            ' Round trip through a temporary file. XmlDocument.Save writes the parsed document
            ' indented, and LoadSTREAM1 puts it back, re-detects the type and clears Modified.
            ' Parse errors land in the Catch and leave the text unchanged. The temp name is not
            ' "tmp.xml", so LoadSTREAM1 stores it as the current file name, and the document's
            ' own name is put back.
            Dim FileName1 As String = Path.GetTempFileName()
            Dim docFileName As String = Me.pFileName1
            Me.SaveSTREAM1(FileName1, True)
            xmlDOC.LoadXml(Me.pRtx.Scintilla.Text)
            xmlDOC.Save(FileName1)
            Me.LoadSTREAM1(FileName1)
            Me.pFileName1 = docFileName
            ' FormatSpecial runs on the reloaded, indented text, not on the original.
            If bFormatSpecial Then
                Me.FormatSpecial()
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Deletes each XML comment with a lazy match, so "&lt;!--a--&gt;&lt;x/&gt;&lt;!--b--&gt;"
    ''' loses both comments and keeps "&lt;x/&gt;". The Boolean True is returned through the String
    ''' result type.
    ''' </summary>
    Public Function RemoveXMLComments() As String
        Me.pRtx.Scintilla.Text = Regex.Replace(Me.pRtx.Scintilla.Text, "<!--.*?-->", "")
        DetectSourceInfo()
        Return True
    End Function
    ''' <summary>
    ''' Produces indented XML in memory without touching the editor. Empty text returns the string
    ''' "False" and a parse failure returns "True", because the Boolean values are converted to the
    ''' String return type.
    ''' </summary>
    Public Function FormatXMLMemory() As String
        Dim xmlDOC As New XmlDocument
        If Me.pRtx.Scintilla.Text.Length = 0 Then
            Return False
        End If
        Dim TempText As String = ""

        Try
            xmlDOC.LoadXml(Me.pRtx.Scintilla.Text)
            Dim ms As System.IO.Stream = New System.IO.MemoryStream
            xmlDOC.Save(ms)
            ' The stream is rewound after Save so that the reader starts at the first byte instead
            ' of the end.
            ms.Position = 0
            Dim sr As New StreamReader(ms)
            TempText = sr.ReadToEnd()
            sr.Close()
            Return TempText

        Catch
            Debug.WriteLine(Err.Description)
            GoTo jump
        End Try
jump:
        Return True
    End Function
    ''' <summary>
    ''' Formats the whole editor text and moves the caret to the start. A formatter exception is
    ''' ignored and leaves the text unchanged.
    ''' </summary>
    Public Sub FormatJSON()
        Try
            Me.pRtx.Scintilla.Text = Me.FormatJSON(Me.pRtx.Scintilla.Text)
            Me.pRtx.Scintilla.CurrentPos = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A top-level array is first wrapped in an object property: "[1,2]" becomes "{dummy:[1,2]}".
    ''' After formatting, removeDummy cuts the wrapper off again. Input that does not both start
    ''' with "[" and end with "]" is passed to the formatter as it is.
    ''' </summary>
    Public Function FormatJSON(ByVal input As String) As String
        Dim createdummy As Boolean = False
        input = input.Trim
        If Not input.StartsWith("[") OrElse Not input.EndsWith("]") Then
        Else
            input = Me.createDummy(input)
            createdummy = True
        End If
        Dim formattedJSON As String = New EPOJSON.JsonFormatter(input).Format()
        If createdummy Then
            formattedJSON = Me.removeDummy(formattedJSON)
        End If
        Return formattedJSON
    End Function
    ''' <summary>
    ''' Trims, drops the first 13 characters and the last 2, then trims again. It depends on the
    ''' layout the formatter gives to the "dummy" wrapper.
    ''' </summary>
    Private Function removeDummy(ByVal input As String) As String
        input = input.Trim
        input = input.Substring(13)
        input = input.Remove(input.Length - 2)
        input = input.Trim
        Return input
    End Function
    Private Function createDummy(ByVal input As String) As String
        input = input.Trim
        input = "{dummy:" & input & "}"
        Return input
    End Function

    ''' <summary>
    ''' Stores the tab data and takes its FileNameSend as both file-name fields. A Nothing argument
    ''' fails on the property read and returns False after the field has already been set.
    ''' </summary>
    Public Function XMLEPOTabSet(ByVal XMLEPOTab As SharedClassClasses.XMLEPOTab) As Boolean
        Try
            Me.pXMLEPOTab = XMLEPOTab
            Me.pFileName1 = Me.pXMLEPOTab.FileNameSend
            Me.pFileName1_orig = Me.pXMLEPOTab.FileNameSend

            Return True
        Catch
            Return False
        End Try
    End Function
    Public Property HttpResponse() As String
        Get
            Return Me.pRtx.Scintilla.Text
        End Get
        Set(ByVal value As String)
            Me.pRtx.Scintilla.Text = value
            DetectSourceInfo()
            Me.UseHightLight()
        End Set
    End Property

    ''' <summary>
    ''' Writes the current file name back into the tab data and forces UseXSL off before returning
    ''' the same instance; with no tab data the call returns Nothing.
    ''' </summary>
    Public Function XMLEPOTabGet() As XMLEPOTab
        Try
            Me.pXMLEPOTab.UseXSL = False
            Me.pXMLEPOTab.FileNameSend = Me.pFileName1
            Return Me.pXMLEPOTab
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    Public Property StrOriginalFile() As String
        Get
            Return Me.pStrOriginalFile
        End Get
        Set(ByVal value As String)
            Me.pStrOriginalFile = value
        End Set
    End Property
    Public Property eXMLType() As enmContentType
        Get
            Return Me.enmType
        End Get
        Set(ByVal value As enmContentType)
            Me.enmType = value
        End Set
    End Property
    Public Property eCustomFormat() As enmContentCustomFormat
        Get
            Return Me.enmCustomFormat
        End Get
        Set(ByVal value As enmContentCustomFormat)
            Me.enmCustomFormat = value
        End Set
    End Property
    ''' <summary>
    ''' Shape check only: after trimming, the text must start and end with matching braces or
    ''' brackets, so "[1,2]" passes and "{a" does not. Content is not parsed.
    ''' </summary>
    Private Function IsJSON(ByVal input As String) As Boolean
        input = input.Trim
        If input.StartsWith("{") AndAlso input.EndsWith("}") Then
            Return True
        ElseIf input.StartsWith("[") AndAlso input.EndsWith("]") Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Needs the trimmed text to end with ")" and contain a brace or bracket after position 0;
    ''' "cb({"a":1})" passes because "{" is at index 3.
    ''' </summary>
    Private Function IsJSONP(ByVal input As String) As Boolean
        input = input.Trim
        If input.EndsWith(")") Then
            ' The callback name comes first, so the JSON's brace or bracket stands after the start.
            If (input.IndexOf("{") > 0 OrElse input.IndexOf("}") > 0) Or (input.IndexOf("[") > 0 OrElse input.IndexOf("]") > 0) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Re-runs detection on the full current text and updates the type label.
    ''' </summary>
    Public Sub DetectSourceInfo()
        DetectSourceInfo(LabelTyp1, Me.pRtx.Scintilla.Text)
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and each later match overwrites the type set by an earlier
    ''' one, so the last match wins. HTML is the exception and returns at once. If nothing matched,
    ''' the type is plain text. Any exception is swallowed and the earlier type stays.
    ''' </summary>
    Private Sub DetectSourceInfo(ByVal label1 As Label, ByVal SourceText As String)
        Try
            Dim Stype As Boolean = False
            ' Text that starts with "<" and ends with ">" is XML unless a later check overrides
            ' it.
            If SourceText.Trim.StartsWith("<") And SourceText.Trim.EndsWith(">") Then
                Me.enmType = enmContentType.xml
                label1.Visible = True
                label1.Text = "XML"
                Stype = True
            End If
            ' Either marker makes the text HTML and stops detection, even inside an XML document,
            ' so the XSD, SOAP and JSON checks never run for it.
            If SourceText.IndexOf("<br />") > -1 Or SourceText.IndexOf("<!DOCTYPE html") > -1 Then
                label1.Visible = True
                label1.Text = "HTML"
                Stype = True
                Me.enmType = enmContentType.html
                Me.CheckBoxUseHightLight.Visible = True
                Exit Sub
            End If
            ' Only an XML Schema namespace together with a prefixed ":element" counts as XSD.
            If SourceText.IndexOf("http://www.w3.org/2001/XMLSchema") > -1 Then
                If SourceText.IndexOf(":element") > -1 Then
                    label1.Visible = True
                    label1.Text = "XSD schema"
                    Stype = True
                    Me.enmType = enmContentType.xsd
                End If
            End If
            ' A SOAP envelope keeps the XML type and changes only the label.
            If SourceText.IndexOf("http://schemas.xmlsoap.org/soap/envelope") > -1 And SourceText.IndexOf("Envelope ") > -1 And SourceText.IndexOf("Body") > -1 Then
                label1.Visible = True
                label1.Text = "SOAP message"
                Stype = True
                Me.enmType = enmContentType.xml
                Me.CheckBoxUseHightLight.Visible = True
            End If
            If SourceText.IndexOf("http://schemas.xmlsoap.org/wsdl") > -1 Then
                If SourceText.ToUpper.IndexOfAny("location=") > -1 Then
                    If SourceText.ToUpper.IndexOfAny("binding=") > -1 Then
                        label1.Visible = True
                        label1.Text = "WSDL schema"
                        Stype = True
                        Me.enmType = enmContentType.wsdl
                        Me.CheckBoxUseHightLight.Visible = True
                    End If
                End If


            End If

            ' The interface format needs all three elements; it also sets the custom format, which
            ' this method never clears.
            If SourceText.IndexOf("<EPOFMIF_OPERATION>") > -1 And SourceText.IndexOf("<EPOFMIF_URI>") > -1 And SourceText.IndexOf("<EPOFMIF_REQUEST>") > -1 Then
                label1.Visible = True
                label1.Text = "LORVATRO GFMC XML IF"
                Stype = True
                Me.enmType = enmContentType.xml
                Me.enmCustomFormat = enmContentCustomFormat.EPOIF

            End If
            ' JSON and JSONP override any earlier XML match, since XML text cannot both start with
            ' "{" or "[" and end with the matching closer.
            If Me.IsJSON(SourceText) Then
                label1.Visible = True
                label1.Text = "JSON message"
                Stype = True
                Me.enmType = enmContentType.json
            End If
            If Me.IsJSONP(SourceText) Then
                label1.Visible = True
                label1.Text = "JSONP message"
                Stype = True
                Me.enmType = enmContentType.json
            End If
            ' Plain string search for quoted "OPERATION" and "URI" keys with string values,
            ' checked after the JSON tests so that it keeps the JSON type and adds the custom
            ' format.
            If SourceText.IndexOf("""OPERATION"":""") > -1 And SourceText.IndexOf("""URI"":""") > -1 Then
                label1.Visible = True
                label1.Text = "LORVATRO GFMC JSON IF"
                Stype = True
                Me.enmType = enmContentType.json
                Me.enmCustomFormat = enmContentCustomFormat.EPOIFJSON
            End If
            ' Stype stays False only when none of the checks above matched.
            If Not Stype Then
                label1.Visible = True
                label1.Text = "Plain text"
                Me.enmType = enmContentType.txt
            End If
            ' Highlighting is offered for every type except plain text.
            If Me.enmType = enmContentType.html Or Me.enmType = enmContentType.json Or Me.enmType = enmContentType.wsdl Or Me.enmType = enmContentType.xml Or Me.enmType = enmContentType.xsd Then
                Me.CheckBoxUseHightLight.Visible = True
            Else
                Me.CheckBoxUseHightLight.Visible = False
            End If

        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Detection runs first so that the formatter matches the current text rather than a stale
    ''' type. XML types go to FormatXML1, JSON to FormatJSON, and HTML and plain text are left
    ''' alone.
    ''' </summary>
    Public Sub Format()
        Me.DetectSourceInfo()
        If Me.enmType = enmContentType.xml Or Me.enmType = enmContentType.xsd Or Me.enmType = enmContentType.wsdl Then
            Me.FormatXML1(True)
        ElseIf Me.enmType = enmContentType.json Then
            Me.FormatJSON()
        End If
        UseHightLight()
    End Sub
    ''' <summary>
    ''' Returns a folder under the user's roaming application data directory, always ending with a
    ''' backslash.
    ''' </summary>
    Private Function GetWorkingDirectory() As String
        Dim s As String
        s = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim temps As String = s & "\LORVATROConsulting"
        s = s & "\LORVATROConsulting\ValvoLia\XML\"
        Return s
    End Function
    ''' <summary>
    ''' Detects, then checks XML types for well-formedness or JSON for parseability; other types do
    ''' nothing except re-apply highlighting.
    ''' </summary>
    Public Sub ValidateLORVATRO()
        Me.DetectSourceInfo()
        If Me.enmType = enmContentType.xml Or Me.enmType = enmContentType.xsd Or Me.enmType = enmContentType.wsdl Then
            Me.ValidateXML()
        ElseIf Me.enmType = enmContentType.json Then
            Me.ValidateJSON()
        End If
        UseHightLight()
    End Sub
    Public Sub ValidateJSON()
        Me.ValidateJSON(Me.pRtx.Scintilla.Text)
    End Sub
    ''' <summary>
    ''' Returns True and shows a confirmation when the text parses; otherwise shows the parser's
    ''' message and returns False.
    ''' </summary>
    Public Function ValidateJSON(ByVal txtJSON As String) As Boolean
        Try
            Dim createdummy As Boolean = False
            txtJSON = txtJSON.Trim
            ' Same wrapping as FormatJSON. Any well-formed JSON counts as valid; otherwise the
            ' reader's error message is shown.
            If Not txtJSON.StartsWith("[") OrElse Not txtJSON.EndsWith("]") Then
            Else
                txtJSON = Me.createDummy(txtJSON)
                createdummy = True
            End If

            ' Only whether Parse throws matters here; the parsed token is not used.
            Dim json As Newtonsoft.Json.Linq.JToken = Newtonsoft.Json.Linq.JToken.Parse(txtJSON)
            MessageBox.Show("Valid JSON", dlg.information)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.err)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Validates a temporary copy of the text against a schema file the user picks. The copy is
    ''' written before the dialog, so it holds the text as it was when validation started.
    ''' </summary>
    Public Sub ValidateXMLXSD()

        Dim FileName1 As String = Path.GetTempFileName()
        Me.SaveSTREAM1(FileName1, True)

        Dim DTDFile As String
        Dim test As MsgBoxResult
        ' A cancelled dialog leaves DTDFile unassigned; Trim of Nothing gives "", which triggers
        ' the message below.
        Using testf As New frmFindFile("*.xsd")
            testf.CaptionFile = "Please find a DTD (XSD) file"
            test = testf.ShowDialog
            If test = MsgBoxResult.Ok Then
                DTDFile = testf.LorvatroFind1.FileName
            End If
        End Using

        If Trim(FileName1) = "" Or Trim(DTDFile) = "" Then

            MessageBox.Show("Please select XML/XSD file", msgboxLORVATRO.dlg.information)
            Exit Sub
        End If

        ' The legacy validating reader checks every node against the chosen schema while the loop
        ' reads to the end; problems go to ValidationCallBack instead of being thrown.
        Dim xtr As XmlTextReader = New XmlTextReader(FileName1)
        Dim schemaC As XmlSchemaCollection = New XmlSchemaCollection
        Dim xvr As XmlValidatingReader = New XmlValidatingReader(xtr)

        Try
            Me.resultMessage = ""
            schemaC.Add(Nothing, DTDFile)
            xvr.ValidationType = ValidationType.Schema
            xvr.Schemas.Add(schemaC)
            ' The handler is attached before the first Read, so every reported problem reaches
            ' resultMessage.
            AddHandler xvr.ValidationEventHandler, AddressOf ValidationCallBack
            While xvr.Read()
            End While
            resultMessage = resultMessage & "Validation Success"
            resultMessage = resultMessage & vbCrLf
        Catch ex1 As Exception

            ' An exception, such as an unreadable schema or malformed XML, replaces all collected
            ' text with its message and source.
            Me.resultMessage = ex1.Message & ":" & ex1.Source
        Finally
            xvr.Close()
            xtr.Close()
        End Try

        Dim nnew As New frmMessage
        nnew.Message = Me.resultMessage
        nnew.ShowDialog()
    End Sub

    ''' <summary>
    ''' Appends one block per schema problem to the shared resultMessage.
    ''' </summary>
    Public Sub ValidationCallBack(ByVal sender As Object, ByVal args As ValidationEventArgs)

        resultMessage = resultMessage & "***Validation error"
        resultMessage = resultMessage & vbCrLf
        ' The severity is written as the enum's number, 0 for Error and 1 for Warning, after
        ' literal text that includes "{0}".
        resultMessage = resultMessage & "Severity:{0} " & CType(args.Severity, Integer)
        resultMessage = resultMessage & vbCrLf
        resultMessage = resultMessage & "Message:{0} " & args.Message
        resultMessage = resultMessage & vbCrLf
    End Sub

    ''' <summary>
    ''' Checks only well-formedness, not a schema. A non-empty report opens the result form; an
    ''' empty one means the reader reached the end without error.
    ''' </summary>
    Public Sub ValidateXML()
        Dim FileName1 As String = Path.GetTempFileName()
        Me.SaveSTREAM1(FileName1, True)
        Dim test As String = CheckXMLSource(FileName1)
        If test.Length > 0 Then
            Dim f As New frmResult2(test)
            f.ShowDialog()
        Else
            MessageBox.Show("XML message is valid.", dlg.information)

        End If

    End Sub

    ''' <summary>
    ''' Same check as ValidateXML, but returns the report text instead of showing it; "" means
    ''' well-formed.
    ''' </summary>
    Public Function ValidateXMLMessage() As String
        Dim FileName1 As String = Path.GetTempFileName()
        Me.SaveSTREAM1(FileName1, True)

        Dim test As String = CheckXMLSource(FileName1)
        If test.Length > 0 Then
            Return test
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Reads the file node by node; the first well-formedness error stops the read and becomes a
    ''' framed report holding its source and message. The reader is closed in every case.
    ''' </summary>
    Private Function CheckXMLSource(ByVal fileName As String) As String
        Dim resultmessage As String = ""
        Dim xtr As XmlTextReader = New XmlTextReader(fileName)
        Try
            While xtr.Read()

            End While
        Catch ex As Exception
            resultmessage = resultmessage & "error--------"
            resultmessage = resultmessage & vbCrLf
            resultmessage = resultmessage & ex.Source
            resultmessage = resultmessage & vbCrLf
            resultmessage = resultmessage & ex.Message
            resultmessage = resultmessage & vbCrLf
            resultmessage = resultmessage & "--------"

        Finally
            xtr.Close()
        End Try
        Return resultmessage
    End Function

    ''' <summary>
    ''' Compacts indented XML: an element whose opening tag and closing tag sit on consecutive lines
    ''' with only spaces between them is joined into "&lt;a x="1"&gt;&lt;/a&gt;". Any error is shown
    ''' and leaves the text unchanged.
    ''' </summary>
    Private Sub FormatSpecial()
        Try


            Dim str1 As StringReader = New StringReader(Me.pRtx.Scintilla.Text)
            Dim valuesStr As String

            Dim listEquals As ArrayList = New ArrayList
            Dim prevValue As String
            ' The first line is read in full; each later line loses its first character to the
            ' Read call in the loop condition before ReadLine returns the rest.
            prevValue = str1.ReadLine
            Dim nextValue As String
            While str1.Read()
                valuesStr = str1.ReadLine()
                If valuesStr Is Nothing Then
                    Exit While
                End If
                ' Indented "  </item>" arrives as " </item>" and becomes "<item>" after the
                ' replace and trim, ready to compare with the reduced opening tag.
                nextValue = valuesStr.Replace(" </", " <").Trim()
                ' RemoveAttribute turns "<item id="1">" into "<item>", so a match means that
                ' opening line is directly followed by its own closing tag.
                If Me.RemoveAttribute(prevValue) = nextValue Then

                    listEquals.Add(prevValue)
                End If
                prevValue = valuesStr
            End While

            Dim myString As String = Me.pRtx.Scintilla.Text
            Dim i As Integer, j As Integer, k As Integer
            For i = 0 To listEquals.Count - 1
                If listEquals(i).ToString.Length > 0 Then
                    prevValue = listEquals(i).ToString
                    ' Removing the CRLF after each matched opening line pulls its closing tag up,
                    ' giving "<item id="1">  </item>" with the closing line's indentation left
                    ' between. Lines that end without CRLF are not joined.
                    myString = myString.Replace(prevValue & vbCrLf, prevValue)
                End If
            Next
            Dim myString1 As String = " "
            str1 = New StringReader(myString)
            Dim Whatinside As String = ""
            Dim listEqualsremove As ArrayList = New ArrayList
            ' Second scan over the joined text collects each distinct run of spaces found between
            ' a ">" and the next "</" on a line.
            While str1.Read()
                valuesStr = str1.ReadLine
                If valuesStr Is Nothing Then
                    Exit While
                End If
                i = valuesStr.IndexOf(">")
                j = valuesStr.IndexOf("</")
                If i > -1 And j > -1 And j - i > 0 Then
                    k = j - i - 1
                    ' The slice starts at ">" and holds j - i - 1 characters. For ">  </" with i =
                    ' 0 and j = 3, it is ">" plus one space; the space test passes and k = 2 gives
                    ' the pattern ">  </". Text such as "x y" between the tags also passes the
                    ' test, but its all-space pattern then matches nothing.
                    If valuesStr.Substring(i, j - i - 1).IndexOf(" ") > -1 Then
                        Whatinside = Me.CreateSpaces(k)
                        If (listEqualsremove.IndexOf(">" & Whatinside & "</") = -1) Then
                            listEqualsremove.Add(">" & Whatinside & "</")
                        End If
                    End If
                End If
            End While


            ' Each collected pattern is replaced throughout the text, so every element with the
            ' same gap length is closed up in one pass.
            For k = 0 To listEqualsremove.Count - 1
                myString = myString.Replace(listEqualsremove(k), "></")
            Next
            Me.pRtx.Scintilla.Text = myString
            Me.pRtx.Scintilla.CurrentPos = 0
            DetectSourceInfo()
        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.err)

        End Try


    End Sub

    ''' <summary>
    ''' Keeps the tag name up to the first space and closes it with "&gt;", so "&lt;a b="1"&gt;"
    ''' gives "&lt;a&gt;". A line with no space is returned trimmed and unchanged.
    ''' </summary>
    Private Function RemoveAttribute(ByVal Input As String) As String
        Dim loc_return As String
        loc_return = Input.Trim
        If loc_return.IndexOf(" ") > -1 Then
            loc_return = loc_return.Substring(0, loc_return.IndexOf(" "))
            loc_return = loc_return.Trim
            loc_return = loc_return & ">"
        End If
        Return loc_return
    End Function

    ''' <summary>
    ''' Returns n spaces; n of 0 or less gives an empty string.
    ''' </summary>
    Private Function CreateSpaces(ByVal n As Integer) As String
        Dim s As String = ""
        Dim i As Integer
        For i = 0 To n - 1
            s = s & " "
        Next

        Return s
    End Function

    ''' <summary>
    ''' Writes the text to a temporary .xml copy and generates schemas from it, asking the user for
    ''' the target file. Returns the path of the last schema written, or "" on cancel or when
    ''' nothing was produced.
    ''' </summary>
    Public Function GenerateXSDfromXML() As String
        Dim result As String
        Dim FileName1 As String = Path.GetTempFileName()
        ' GetTempFileName returns a name ending in ".tmp"; the replace gives a sibling ".xml" path
        ' in the temporary folder.
        FileName1 = FileName1.Replace(".tmp", ".xml")

        ' The generator reloads the temporary copy at its end; the document's own name is put back.
        Dim docFileName As String = Me.pFileName1
        Me.SaveSTREAM1(FileName1, True)
        result = GenerateXSDfromXML(FileName1, Nothing)
        Me.pFileName1 = docFileName
        Return result
    End Function

    ''' <summary>
    ''' Runs the external schema tool on sourceXML, then renames its output to the target's base
    ''' name and rewrites those files. A Nothing path asks for the target with a save dialog. Any
    ''' error is raised again as a new Exception with the same message.
    ''' </summary>
    Public Function GenerateXSDfromXML(ByVal sourceXML As String, ByVal path As String) As String

        Try

            Dim FileName1 As String = ""
            Dim filelist() As String
            Dim ShortFileName As String
            Dim allText As String

            Dim file As SaveFileDialog = New SaveFileDialog
            Dim testXML As String
            Dim processStartInfo As ProcessStartInfo = New ProcessStartInfo()
            Dim CurrentDirectory As String = Environment.CurrentDirectory


            ' Cancelling the dialog returns "" before any file is deleted or generated.
            If path Is Nothing Then
                file.Filter = "XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"
                file.AddExtension = True
                Dim result As DialogResult = file.ShowDialog()
                If result <> DialogResult.OK Then
                    Return ""
                End If
            Else
                file.FileName = path
            End If


            Dim targetBaseName As String
            targetBaseName = IO.Path.GetFileNameWithoutExtension(file.FileName)
            Dim f As String
            ' Before generating, deletes every schema in the target folder whose base name equals
            ' the target's or starts with it plus "_app". For "order.xsd" this includes
            ' "order_app1.xsd", but not "order.xml".
            For Each f In Directory.GetFiles(IO.Path.GetDirectoryName(file.FileName), "*.xsd")
                If IO.Path.GetFileNameWithoutExtension(f).StartsWith(targetBaseName & "_app") Or targetBaseName = IO.Path.GetFileNameWithoutExtension(f) Then
                    IO.File.Delete(f)
                End If
            Next


            Dim folder As String
            Dim testnew As String
            Dim dfolder As String
            Dim dname As String
            Dim dnewname As String

            folder = IO.Path.GetDirectoryName(file.FileName)
            If folder Is Nothing Then
                Return Nothing
            End If
            testXML = file.FileName
            processStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            processStartInfo.CreateNoWindow = True
            ' cmd /c runs the tool file from the process's current directory with the source path
            ' and /outputdir set to the target folder; the outer quote pair keeps cmd from
            ' splitting the quoted paths.
            processStartInfo.Arguments = "/c """"" & CurrentDirectory & "\\LORVATRO.XSD.dll"" """ & sourceXML & """ /outputdir:""" & folder & """"""

            processStartInfo.FileName = "cmd.exe"


            Dim process As Process = New Process()
            process.StartInfo = processStartInfo
            process.Start()

            ' Waits until the tool exits, so the scan below sees all the files it has written.
            process.WaitForExit()

            ' The whole target folder is listed, so any file there whose base name starts with the
            ' source's base name is renamed and rewritten below.
            filelist = Directory.GetFiles(folder)

            For Each f In filelist
                ' ShortFileName is the name of the first file in the listing, whichever file that
                ' is, for every pass of the loop.
                ShortFileName = IO.Path.GetFileName(filelist(0))
                If IO.Path.GetFileNameWithoutExtension(f).StartsWith(IO.Path.GetFileNameWithoutExtension(sourceXML)) Then
                    dfolder = IO.Path.GetFileNameWithoutExtension(sourceXML)
                    dname = IO.Path.GetFileName(f)
                    dnewname = IO.Path.GetFileNameWithoutExtension(testXML)
                    ' Only the file name is rewritten: with source "tmpAB12.xml", target
                    ' "order.xsd" and a file "tmpAB12_app1.xsd", the result is "order_app1.xsd" in
                    ' the same folder.
                    dfolder = IO.Path.GetDirectoryName(f) & "\" & dname.Replace(dfolder, dnewname)
                    IO.File.Move(f, dfolder)
                    FileName1 = dfolder
                    Dim reader As New StreamReader(FileName1)
                    allText = reader.ReadToEnd()
                    reader.Close()
                    ' Inside the moved file, each occurrence of its old base name becomes the
                    ' target's base name, and the schemaLocation attribute naming ShortFileName is
                    ' removed.
                    allText = allText.Replace(IO.Path.GetFileNameWithoutExtension(f), dnewname)
                    Dim zn As String = """"
                    testnew = "schemaLocation=" & zn & ShortFileName & zn
                    allText = allText.Replace(testnew, "")
                    Dim sww As New StreamWriter(FileName1)
                    sww.Write(allText)
                    sww.Close()

                End If
            Next

            ' FileName1 holds the last renamed file; an empty value means the tool produced no
            ' matching output.
            If FileName1 Is Nothing Or FileName1.Length = 0 Then
                Return ""
            End If
            Dim ss As String
            ' The last file is read back with encoding detection and written with a default
            ' StreamWriter, which writes UTF-8 without a BOM.
            ss = Var.Utils.LoadStreamWithEncodingDetection(FileName1)

            Dim sw As New StreamWriter(FileName1)
            sw.Write(ss)
            sw.Close()

            ' Loading the source copy back sets the document's file name to the temporary path;
            ' the wrapper overload restores it.
            Me.LoadSTREAM1(sourceXML)
            Return FileName1
        Catch ex As Exception
            Throw New Exception(ex.Message)

        End Try


    End Function
    ''' <summary>
    ''' Strips exactly the two attribute texts msdata:IsDataSet="true" and
    ''' msdata:UseCurrentLocale="true", leaving the space before each in place.
    ''' </summary>
    Private Function RemoveMSDATA(ByVal source As String) As String
        Dim zn As String = """"
        Dim zn1 As String
        zn1 = "msdata:IsDataSet=" & zn & "true" & zn
        source = source.Replace(zn1, "")
        zn1 = "msdata:UseCurrentLocale=" & zn & "true" & zn
        source = source.Replace(zn1, "")

        Return source
    End Function
    ''' <summary>
    ''' Parses the editor text and walks it from its last child, which is the root element when
    ''' nothing follows it, copying each referenced schema into the temporary folder. Returns the
    ''' "schemaLocation=name" entries for schemas that could not be found.
    ''' </summary>
    Private Function CopyXSDfilesToTempFolder() As ArrayList
        Dim ReplaceXSD As Hashtable = New Hashtable
        Dim xdoc As XmlDocument = New XmlDocument

        Dim ArrayRemoveSchema As ArrayList = New ArrayList
        Dim CheckXSD As ArrayList = New ArrayList
        Dim ErrorList As ArrayList = New ArrayList
        Dim i As Integer
        xdoc.LoadXml(Me.pRtx.Scintilla.Text)

        LoopElements(xdoc.LastChild, ReplaceXSD, ArrayRemoveSchema, CheckXSD)
        ' The original file is also copied into the temporary folder, overwriting any copy already
        ' there.
        If Me.StrOriginalFile.Length > 0 Then
            File.Copy(Me.StrOriginalFile, Path.GetTempPath() & Path.GetFileName(Me.StrOriginalFile), True)
        End If

        Return ArrayRemoveSchema
    End Function
    ''' <summary>
    ''' Recursive walk over schema import nodes. ReplaceXSD is passed down unchanged. Any exception,
    ''' such as a matched node without a schemaLocation attribute or a cancelled file dialog, ends
    ''' the loop at that level and its remaining siblings are skipped, while levels above continue.
    ''' </summary>
    Private Sub LoopElements(ByVal input As XmlNode, ByVal ReplaceXSD As Hashtable, ByRef RemoveSchema As ArrayList, ByRef CheckXSD As ArrayList)
        Try
            Dim pc As Integer = input.ChildNodes.Count
            Dim textfile As String
            Dim ShortFileName As String
            Dim f As OpenFileDialog
            Dim i As Integer

            For i = 0 To pc - 1
                If input.ChildNodes(i).NodeType.ToString <> "XmlDeclaration" Then
                    ' Leaf nodes, nodes whose first child is text, and any node named import are
                    ' treated as schema references and are not descended into.
                    If Not input.ChildNodes.Item(i).HasChildNodes OrElse input.ChildNodes.Item(i).ChildNodes(0).Name = "#text" OrElse input.ChildNodes.Item(i).LocalName = "import" Then
                        textfile = input.ChildNodes.Item(i).Attributes("schemaLocation").InnerText

                        ' Without a known original file, the user is asked once for it; the choice
                        ' is stored, so later references in the same walk resolve against the same
                        ' folder.
                        If pStrOriginalFile.Length = 0 Then
                            f = New OpenFileDialog
                            f.CheckFileExists = True
                            f.CheckPathExists = True
                            f.AddExtension = True
                            f.DefaultExt = "*.xsd"
                            f.Filter = "XSD files (*.xsd)|*.xsd;|All files (*.*)|*.*"
                            If f.ShowDialog <> DialogResult.OK Then
                                Throw New Exception("Please locate file")
                            End If
                            pStrOriginalFile = f.FileName
                        End If

                        If pStrOriginalFile.Length > 0 Then
                            ' schemaLocation is taken as relative to the original file's folder.
                            textfile = Path.GetDirectoryName(pStrOriginalFile) & "\" & textfile
                            If Not File.Exists(textfile) Then
                                ' A missing schema is recorded by file name only, in the same
                                ' "schemaLocation=name" form the caller gets back.
                                RemoveSchema.Add("schemaLocation=" & Path.GetFileName(textfile))
                            Else
                                ' Found schemas are copied flat into the temporary folder under
                                ' their own file name, overwriting any earlier copy with that
                                ' name.
                                ShortFileName = Path.GetTempPath() & Path.GetFileName(textfile)
                                File.Copy(textfile, ShortFileName, True)
                                CheckXSD.Add(textfile)

                            End If
                        End If

                        Continue For
                    End If

                    ' Other element nodes are walked recursively with the same collections, so
                    ' results from all depths land in one list.
                    If input.ChildNodes.Item(i).ChildNodes.Count >= 1 Then

                        LoopElements(input.ChildNodes.Item(i), ReplaceXSD, RemoveSchema, CheckXSD)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The link opens the text in the browser preview.
    ''' </summary>
    Private Sub linkBrowser_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkBrowser.LinkClicked
        Me.WebBrowser()
    End Sub
End Class
