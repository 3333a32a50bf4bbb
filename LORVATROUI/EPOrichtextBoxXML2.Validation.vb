' Checks, previews and rewrites the XML or JSON text held in the rich text box rtx, which is part
' of a user control. The validation, preview and XSD-generation paths all start by writing the
' editor text to a temporary file with SaveSTREAM1 or SaveSTREAM2. They then hand that path to an
' XmlTextReader, an XmlValidatingReader, a WebBrowser or an external tool run through cmd.exe.
' Schema validation gathers its report in the shared resultMessage field, through
' ValidationCallBack. The preview browsers are rebuilt on each request, and the link labels
' collapse their panes again. The context menu changes its labels and visibility to match
' enmXMLType each time it opens.
Imports System.Windows.Forms
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports Jalvotia.LORVATRO
Imports System.Xml.Xsl
Imports System.Data.OleDb
Imports System.Xml.Xpath

Partial Public Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl

#Region "PRIVATE VARIABLES"

    Dim r As Boolean
#End Region

#Region "PROPERTIES"

#End Region

#Region "PUBLIC FUNCTIONS"
    ''' <summary>
    ''' Looks up one setting from the options data set and returns "" on any failure. Failures
    ''' include an unreadable file, an empty first table, a missing column, or a value CStr cannot
    ''' convert. The path "config\options.xml" is appended whenever the argument does not already
    ''' contain it, so a folder must end with a backslash. For example, "C:\app\" becomes
    ''' "C:\app\config\options.xml". Only row 0 of table 0 is read, and the column is found by the
    ''' upper-cased name: "theme" reads column "THEME".
    ''' </summary>
    Private Function returnValue(ByVal nSave As String, ByVal file As String) As String
        Try
            If file.IndexOf("config\options.xml") = -1 Then
                file += "config\options.xml"
            End If
            Dim DataLorvatro As DataSet = GetTable(file)
            Dim table As DataTable = DataLorvatro.Tables(0)
            Dim enrg As DataRow = DataLorvatro.Tables(0).Rows(0)
            Try
                Return CStr(enrg(UCase(nSave)))
            Catch
                Return ""
            End Try
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "PUBLIC SUBS"
    ''' <summary>
    ''' Sends XML, XSD and WSDL content to the well-formedness check and JSON to ValidateJSON. Any
    ''' other content type does nothing.
    ''' </summary>
    Private Sub CheckXML_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemValidate.Click
        If enmXMLType = enmContentType.xml Or enmXMLType = enmContentType.xsd Or enmXMLType = enmContentType.wsdl Then
            ValidateXML()
        ElseIf enmXMLType = enmContentType.json Then
            ValidateJSON(rtx.Text)
        End If

    End Sub

    ''' <summary>
    ''' Validates the editor text against an XSD the user picks. The text is first saved to a fresh
    ''' temp file so the reader works on a stable copy rather than the live control.
    ''' </summary>
    Sub ValidateXMLXSD()
        Dim nXMLXSDFileName As String
        Dim nSRC As String = System.IO.Path.GetTempFileName
        SaveSTREAM1(nSRC)

        Dim response As MsgBoxResult
        Dim frm As frmFindFile
        frm = New frmFindFile("*.xsd")
        frm.CaptionFile = "Please find a DTD (XSD) file"
        response = frm.ShowDialog
        ' When the dialog is cancelled, nXMLXSDFileName stays Nothing.
        If response = vbOK Then
            nXMLXSDFileName = frm.LorvatroFind1.FileName
        Else

        End If

        ' VB's Trim turns Nothing into an empty string, so a cancelled dialog ends here with a
        ' message instead of a null error. GetTempFileName always returns a path, so nSRC is not
        ' empty.
        If (Trim(nSRC) = "" Or Trim(nXMLXSDFileName) = "") Then
            MessageBox.Show("Please select XML/XSD file", msgboxLORVATRO.dlg.information)
        Else
            Dim txtReader As XmlTextReader = New XmlTextReader(nSRC)
            Dim cacheSchemas As XmlSchemaCollection = New XmlSchemaCollection
            Dim vr As XmlValidatingReader = New XmlValidatingReader(txtReader)

            Try
                resultMessage = ""

                ' Passing Nothing as the namespace makes the collection take it from the schema's
                ' targetNamespace.
                cacheSchemas.Add(Nothing, nXMLXSDFileName)
                vr.ValidationType = ValidationType.Schema

                vr.Schemas.Add(cacheSchemas)

                ' With this handler attached, schema errors go to ValidationCallBack and reading
                ' carries on. Without a handler, the reader throws on the first schema error.
                AddHandler vr.ValidationEventHandler, AddressOf ValidationCallBack

                ' Validation happens as a side effect of reading, so the loop must read to the end
                ' of the document.
                While vr.Read
                End While

                ' This line is appended whenever reading finishes without an exception. It
                ' therefore follows any error entries the callback added.
                resultMessage += "Validation Success"
                resultMessage += vbCrLf
            Catch ex As Exception
                ' A thrown error, such as badly formed XML or an unreadable schema, replaces
                ' everything collected so far with one message.
                resultMessage = ex.Message & ":" & ex.Source
            Finally
                ' Both readers are closed in Finally so the temp file is released even after a
                ' failure.
                vr.Close()
                txtReader.Close()
            End Try

            Dim resultTest As frmMessage
            resultTest = New frmMessage()
            resultTest.Message = resultMessage
            resultTest.ShowDialog()
        End If

    End Sub
    '''<summary>
    '''       the event to handle validation
    '''</summary>
    '''-----------------------------------------------------------------------------
    Public Sub ValidationCallBack(ByVal sender As Object, ByVal args As Xml.Schema.ValidationEventArgs)


        '--     add the error details
        resultMessage += "***Validation error"
        resultMessage += vbCrLf


        ' Adds one entry per schema error or warning. The "{0}" text is concatenated literally,
        ' and the enum is converted to its number. An error therefore shows as "Severity:{0} 0"
        ' and a warning as "Severity:{0} 1".
        resultMessage += "Severity:{0} " & args.Severity
        resultMessage += vbCrLf
        resultMessage += "Message:{0} " & args.Message
        resultMessage += vbCrLf

    End Sub
    ''' <summary>
    ''' Checks only that the editor text is well-formed. CheckXMLSource returns an empty string when
    ''' parsing succeeds, so any non-empty result is an error report and is shown in frmResult2.
    ''' </summary>
    Sub ValidateXML()
        Dim nSrc As String = System.IO.Path.GetTempFileName
        SaveSTREAM1(nSrc)
        Dim nTxt As String = CheckXMLSource(nSrc)
        If nTxt.Length > 0 Then
            Dim frm As New frmResult2(nTxt)
            frm.ShowDialog()
        Else
            MessageBox.Show("XML message is valid.", msgboxLORVATRO.dlg.information)
        End If
    End Sub

    ''' <summary>
    ''' Reads the whole file with XmlTextReader and stops at the first well-formedness error. It
    ''' returns "" on success. On failure it returns one block: "error--------", the exception
    ''' source, the message and "--------", each on its own line. Only the first error is ever
    ''' reported.
    ''' </summary>
    Private Function CheckXMLSource(ByVal fileName As String) As String
        Dim ReturnedVal As String = ""
        Dim reader As New XmlTextReader(fileName)
        Try
            Do While reader.Read()
            Loop
        Catch ex As Exception
            ReturnedVal += "error--------"
            ReturnedVal += vbCrLf
            ReturnedVal += ex.Source
            ReturnedVal += vbCrLf
            ReturnedVal += ex.Message
            ReturnedVal += vbCrLf
            ReturnedVal += "--------"
        Finally
            ' Closing in Finally releases the file handle on both the success and the error path.
            reader.Close()
        End Try
        Return ReturnedVal
    End Function

    ''' <summary>
    ''' The same well-formedness check, applied to the second stream saved by SaveSTREAM2. It stays
    ''' silent when the text is valid.
    ''' </summary>
    Private Sub ToolStripMenuItemValidateXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemValidateXML.Click
        Dim nSrc As String = System.IO.Path.GetTempFileName
        SaveSTREAM2(nSrc)
        Dim nTxt As String = CheckXMLSource(nSrc)
        If nTxt.Length > 0 Then
            Dim frm As New frmResult2(nTxt)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Hides the second pane of SplitContainer2, where WebBrowser2 places its browser. The removal
    ''' of WebBrowserObject from SplitContainer3 is wrapped in an empty Catch, so the collapse still
    ''' runs if it fails.
    ''' </summary>
    Private Sub LinkLabelSource_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelSource.LinkClicked
        Try
            SplitContainer3.Panel2.Controls.Remove(WebBrowserObject)
        Catch ex As Exception

        End Try
        SplitContainer2.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' Opens the browser preview in SplitContainer2.
    ''' </summary>
    Private Sub LinkLabelBrowser_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelBrowser.LinkClicked
        WebBrowser2()
    End Sub
    ''' <summary>
    ''' Takes the shared WebBrowserObject out of SplitContainer3 and collapses that pane. Errors
    ''' from the removal are ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            SplitContainer3.Panel2.Controls.Remove(WebBrowserObject)
        Catch ex As Exception

        End Try
        SplitContainer3.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' Opens the browser preview in SplitContainer3, using the shared WebBrowserObject.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        WebBrowser()
    End Sub

    ''' <summary>
    ''' These handlers forward clicks to the four handlers above. Labels 4 and 9 go to the source
    ''' view, 3 and 11 to the SplitContainer2 browser, 6, 7 and 10 to closing SplitContainer3, and
    ''' 5, 8 and 12 to the SplitContainer3 browser. Nothing is passed because the targets do not use
    ''' their arguments.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        LinkLabelSource_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        LinkLabelBrowser_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        LinkLabel1_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        LinkLabel2_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        LinkLabel1_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        LinkLabel2_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel10_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel10.LinkClicked
        LinkLabel1_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel12_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel12.LinkClicked
        LinkLabel2_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel9_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel9.LinkClicked
        LinkLabelSource_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub LinkLabel11_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel11.LinkClicked
        LinkLabelBrowser_LinkClicked(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens FileName1 in the editor set in Var.SharedVariables.TxtEditor. The path is wrapped in
    ''' double quotes so spaces in it survive as one argument. If that launch throws, the file is
    ''' opened through its shell association. A second failure shows Err.Description, which VB fills
    ''' from the exception caught in this block.
    ''' </summary>
    Private Sub OpenXMLEditorToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If FileName1 Is Nothing Then Exit Sub

        Dim sStrEditor As String = Nothing
        Try
            sStrEditor = Var.SharedVariables.TxtEditor
            System.Diagnostics.Process.Start(sStrEditor, """" & FileName1 & """")
        Catch ex As Exception
            Try
                System.Diagnostics.Process.Start(FileName1)
            Catch
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Same fallback chain as the FileName1 handler, applied to FileName2.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If FileName2 Is Nothing Then Exit Sub

        Dim sStrEditor As String = Nothing
        Try
            sStrEditor = Var.SharedVariables.TxtEditor
            System.Diagnostics.Process.Start(sStrEditor, """" & FileName2 & """")
        Catch ex As Exception
            Try
                System.Diagnostics.Process.Start(FileName2)
            Catch
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the editor text with the result of the helper's CLEARVALUESTRING. It then calls
    ''' FormatXML1(True) so the changed text is laid out again.
    ''' </summary>
    Private Sub ClearValuesFromElementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim efunc As WELRETRO.EPOXML = New WELRETRO.EPOXML
        rtx.Text = efunc.CLEARVALUESTRING(rtx.Text)
        FormatXML1(True)
    End Sub

    ''' <summary>
    ''' Builds a fresh browser in SplitContainer2 each time. Any earlier control found under the
    ''' name "WebBrowser2" is disposed first. The new control gets that same name so the next call
    ''' can find it. Panel1 is collapsed so only the browser shows. The browser loads the editor
    ''' text from a new temp file through a file URI.
    ''' </summary>
    Private Sub WebBrowser2()
        Dim oldWbc As Control = SplitContainer2.Panel2.Controls("WebBrowser2")
        If oldWbc IsNot Nothing Then oldWbc.Dispose()
        Dim wbc As WebBrowser = New WebBrowser
        SplitContainer2.Panel2.Controls.Add(wbc)
        wbc.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
        wbc.Location = New System.Drawing.Point(3, 29)
        wbc.MinimumSize = New System.Drawing.Size(20, 20)
        wbc.Name = "WebBrowser2"
        wbc.Size = New System.Drawing.Size(876, 20)
        SplitContainer2.Panel1Collapsed = True
        SplitContainer2.Panel2Collapsed = False
        Dim nsource As String = System.IO.Path.GetTempFileName
        SaveSTREAM1(nsource)
        Dim url As New Uri(nsource)
        wbc.Url = url
    End Sub

    ''' <summary>
    ''' Same as WebBrowser2, but the control is kept in the WebBrowserObject field instead of being
    ''' found by name. This is the instance that LinkLabel1 and LinkLabelSource remove from
    ''' SplitContainer3.
    ''' </summary>
    Private Sub WebBrowser()

        If WebBrowserObject IsNot Nothing Then WebBrowserObject.Dispose()
        WebBrowserObject = New WebBrowser()
        SplitContainer3.Panel2.Controls.Add(WebBrowserObject)
        WebBrowserObject.Anchor = (AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right)
        WebBrowserObject.Location = New System.Drawing.Point(6, 21)
        WebBrowserObject.MinimumSize = New System.Drawing.Size(20, 20)
        WebBrowserObject.Name = "WebBrowser"
        WebBrowserObject.Size = New System.Drawing.Size(873, 20)
        SplitContainer3.Panel1Collapsed = True
        SplitContainer3.Panel2Collapsed = False
        Dim nsource As String = System.IO.Path.GetTempFileName
        SaveSTREAM1(nsource)
        Dim url As New Uri(nsource)
        WebBrowserObject.Url = url
    End Sub

    Private Sub TestReplaceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#Region "Remove Attribute"
    'Remove nodes attribute
    Private Function RemoveAttribute(ByVal Input As String) As String
        ' Reduces a tag line to its bare opening tag by cutting at the first space and adding ">".
        ' For example, "  <item id="5">" becomes "<item>". A line with no space after trimming,
        ' such as "<a>", comes back only trimmed.
        RemoveAttribute = Input.Trim
        If RemoveAttribute.IndexOf(" ") > -1 Then
            RemoveAttribute = RemoveAttribute.Substring(0, RemoveAttribute.IndexOf(" "))
            RemoveAttribute = RemoveAttribute.Trim
            RemoveAttribute += ">"
        End If
    End Function
#End Region

#Region "Format Special Cases"
    ''' <summary>
    ''' Puts empty elements written over two lines onto one line, then removes the spaces between
    ''' "&gt;" and "&lt;/". bInitialite is True while rtx.Text is rewritten. Both steps use
    ''' String.Replace on the whole text, so every identical line or spacing pattern elsewhere
    ''' changes as well.
    ''' </summary>
    Private Sub FormatSpecial()
        Try
            bInitialite = True
            Dim nstringreader As New IO.StringReader(rtx.Text)
            Dim arrLines As New ArrayList
            Dim nPrevLine As String = nstringreader.ReadLine
            Dim nLine As String
            ' Read consumes one character before each ReadLine, so every line after the first
            ' loses its first character (one space when indented). Read returns -1 at the end, and
            ' VB treats that as True. The loop therefore stops only through the Nothing check.
            While nstringreader.Read
                nLine = nstringreader.ReadLine()
                If nLine Is Nothing Then Exit While
                ' Turns a closing tag into the opening form to compare it with the line before.
                ' For example, "  <name type="x">" followed by "  </name>" gives "<name>" on both
                ' sides, so the earlier line is recorded.
                Dim n1 As String = nLine.Replace(" </", " <").Trim
                If RemoveAttribute(nPrevLine) = n1 Then
                    arrLines.Add(nPrevLine)
                End If
                nPrevLine = nLine
            End While


            Dim nAllText As String = rtx.Text

            For i As Integer = 0 To arrLines.Count - 1
                If arrLines(i).ToString.Length > 0 Then
                    nPrevLine = arrLines(i).ToString
                    ' Removing the line feed after each recorded line joins it to its closing-tag
                    ' line. The result is "  <name type="x">  </name>". RichTextBox text uses bare
                    ' line feeds, which is why vbLf alone matches.
                    nAllText = nAllText.Replace(nPrevLine & vbLf, nPrevLine)
                End If
            Next

            Dim nstringreader2 As New IO.StringReader(nAllText)
            Dim nLine2 As String
            Dim nSpace As String = " "
            Dim nSpace2 As String = ""
            Dim arrLines2 As New ArrayList


            While nstringreader2.Read


                nLine2 = nstringreader2.ReadLine()
                If nLine2 Is Nothing Then Exit While
                Dim pos As Integer = nLine2.IndexOf(">")
                Dim pos2 As Integer = nLine2.IndexOf("</")
                ' pos2 - pos > 0 ensures the first ">" comes before "</". For "  <name>  </name>",
                ' pos is 7 and pos2 is 10, so nlength is 2. Substring(7, 2) is "> ", which
                ' contains a space, so the token ">  </" is recorded once.
                If pos > -1 And pos2 > -1 And pos2 - pos > 0 Then
                    Dim nlength As Integer = pos2 - pos - 1
                    If nLine2.Substring(pos, pos2 - pos - 1).IndexOf(" ") > -1 Then
                        nSpace2 = CreateSpaces(nlength)
                        If arrLines2.IndexOf(">" & nSpace2 & "</") = -1 Then
                            arrLines2.Add(">" & nSpace2 & "</")
                        End If
                    End If
                End If

            End While

            For i As Integer = 0 To arrLines2.Count - 1
                ' Each recorded token is replaced with "></" throughout the text. This makes "
                ' <name>  </name>" into "  <name></name>".
                nAllText = nAllText.Replace(CStr(arrLines2(i)), "></")
            Next

            rtx.Text = nAllText
            bInitialite = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.err)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns n spaces. Zero or a negative n gives "".
    ''' </summary>
    Private Function CreateSpaces(ByVal n As Integer) As String
        Dim s As String = ""
        For i As Integer = 0 To n - 1
            s += " "
        Next
        Return s
    End Function

    Private Sub TestReplace2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Replaces the editor text with the result of the helper's NAMEINTOVALUES and reformats it, as
    ''' the clear-values action does.
    ''' </summary>
    Private Sub PutElementNamesIntoValuesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim efunc As WELRETRO.EPOXML = New WELRETRO.EPOXML
        rtx.Text = efunc.NAMEINTOVALUES(rtx.Text)
        FormatXML1(True)
    End Sub

    Private Sub GenerateXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        GenerateXMLfromXSD()

    End Sub
    ''' <summary>
    ''' Saves the editor text to a temp path whose ".tmp" is replaced by ".xml". For example,
    ''' "C:\Temp\tmpA1B2.tmp" becomes "C:\Temp\tmpA1B2.xml". It then generates the XSD, letting the
    ''' user choose the target because path is Nothing. The tool's output is later matched by that
    ''' "tmpA1B2" base name.
    ''' </summary>
    Public Function GenerateXSDfromXML() As String
        Dim nsource As String = System.IO.Path.GetTempFileName
        nsource = nsource.Replace(".tmp", ".xml")
        SaveSTREAM1(nsource)
        Dim nTargetXSDFile As String = GenerateXSDfromXML(nsource, Nothing)
        Return nTargetXSDFile
    End Function

    ''' <summary>
    ''' Runs the external XSD tool on sourceXML. It renames the output files to the base name the
    ''' user chose and rewrites their contents. It then loads the XSD into the second pane and the
    ''' source XML into the first. It returns the path of the last renamed file, or "" when the
    ''' dialog was cancelled or no output matched. Every error is rethrown as a plain Exception that
    ''' carries only the message.
    ''' </summary>
    Public Function GenerateXSDfromXML(ByVal sourceXML As String, ByVal path As String) As String
        Try

            Dim nNewFile As String = ""
            Dim oProcessStartInfo As New System.Diagnostics.ProcessStartInfo
            Const C_StrExeName As String = "\\LORVATRO.XSD.dll"
            Dim StrExePath As String = System.Environment.CurrentDirectory & C_StrExeName
            Dim oProcess As New System.Diagnostics.Process
            Dim currentLocation As String = System.Environment.CurrentDirectory
            Dim fdxsd As New SaveFileDialog
            Dim response As DialogResult
            If path Is Nothing Then
                fdxsd.Filter = "XSD files (*.xsd)|*.xsd|All files (*.*)|*.*"
                fdxsd.AddExtension = True
                response = fdxsd.ShowDialog
                ' A cancelled save dialog ends the method with "" before any file is deleted or
                ' written.
                If response <> Windows.Forms.DialogResult.OK Then Return ""
            Else
                fdxsd.FileName = path
            End If

            'Deleting files reading from xsd if already exists

            Dim StrXSDFileName As String = System.IO.Path.GetFileNameWithoutExtension(fdxsd.FileName)
            Dim filePaths As String() = Directory.GetFiles(System.IO.Path.GetDirectoryName(fdxsd.FileName), "*.xsd")
            For Each fileN As String In filePaths
                ' Clears earlier output for the chosen name. For "orders.xsd" it deletes
                ' orders.xsd and orders_app1.xsd (not orders.xml), so the scan below finds only
                ' this run's files.
                If System.IO.Path.GetFileNameWithoutExtension(fileN).StartsWith(StrXSDFileName & "_app") Or StrXSDFileName = System.IO.Path.GetFileNameWithoutExtension(fileN) Then
                    System.IO.File.Delete(fileN)
                End If
            Next

            Dim nTargetXSDFile As String
            Dim nTargetLocation As String = System.IO.Path.GetDirectoryName(fdxsd.FileName)
            ' GetDirectoryName returns Nothing for a root path, and the method then returns
            ' Nothing.
            If nTargetLocation Is Nothing Then Return Nothing
            nTargetXSDFile = fdxsd.FileName
            oProcessStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            oProcessStartInfo.CreateNoWindow = True
            Dim q As String = Chr(34)
            ' cmd /c strips the first and last quote of its command line when it starts with a
            ' quote. The outer pair lets the quoted tool path and quoted arguments pass through
            ' unchanged. "\." is added to the output folder so a trailing backslash never sits
            ' right before a closing quote, where argument parsers read it as an escaped quote.
            oProcessStartInfo.Arguments = "/c " & q & q & StrExePath & q & " " & q & sourceXML & q & " /outputdir:" & q & nTargetLocation.TrimEnd("\"c) & "\." & q & q
            oProcessStartInfo.FileName = "cmd.exe"
            oProcess.StartInfo = oProcessStartInfo
            oProcess.Start()
            ' The wait lasts until the tool exits, so the folder scan below sees all the files it
            ' has written.
            oProcess.WaitForExit()

            Dim fd2 As String = nTargetLocation
            Dim filePaths2 As String() = Directory.GetFiles(fd2)
            Dim strProcesedFileName As String
            Dim nMainFileName As String
            'Start adding new file for reading from xsd (example: ibatis file)
            For Each fileN As String In filePaths2
                ' This is always the name of the first file in the folder listing, whichever file
                ' the loop is on. The schemaLocation attribute stripped below refers to that name.
                strProcesedFileName = System.IO.Path.GetFileName(filePaths2(0))
                ' Outputs are recognised by starting with the source's base name. The name is then
                ' rewritten to the chosen one: with source tmpA1B2.xml and target orders.xsd,
                ' "tmpA1B2_app1.xsd" becomes "orders_app1.xsd". Each match overwrites nNewFile, so
                ' the last match in listing order is returned.
                If System.IO.Path.GetFileNameWithoutExtension(fileN).StartsWith(System.IO.Path.GetFileNameWithoutExtension(sourceXML)) Then

                    Dim nName As String
                    nName = System.IO.Path.GetFileNameWithoutExtension(sourceXML)
                    Dim nShort As String = System.IO.Path.GetFileName(fileN)
                    Dim nFullName As String = System.IO.Path.GetFileNameWithoutExtension(fdxsd.FileName)
                    nName = System.IO.Path.GetDirectoryName(fileN) & "\" & nShort.Replace(nName, nFullName)
                    System.IO.File.Move(fileN, nName)
                    nNewFile = nName
                    Dim sr1 As New StreamReader(nNewFile)
                    Dim nAllftext As String = sr1.ReadToEnd
                    sr1.Close()
                    ' Inside the moved file, the old base name of that same file is replaced with
                    ' the chosen base name. In the example, "tmpA1B2_app1" becomes "orders".
                    nAllftext = nAllftext.Replace(System.IO.Path.GetFileNameWithoutExtension(fileN), nFullName)

                    Dim str As String
                    Dim str2 As String = Chr(34)
                    str = "schemaLocation=" & str2 & strProcesedFileName & str2
                    nAllftext = nAllftext.Replace(str, "")
                    Dim sw As New StreamWriter(nNewFile)
                    sw.Write(nAllftext)
                    sw.Close()
                End If
            Next
            'End Of adding file for reading from xsd

            If nNewFile Is Nothing Or nNewFile.Length = 0 Then Return ""

            ' The file is read back with encoding detection and written again with StreamWriter's
            ' default UTF-8 encoding. This leaves the output in one known encoding before it is
            ' loaded.
            Dim nTargetXsdText As String = Var.Utils.LoadStreamWithEncodingDetection(nNewFile)
            Dim sw2 As New StreamWriter(nNewFile)
            sw2.Write(nTargetXsdText)
            sw2.Close()

            ' pFileName2 records the source XML. The XSD goes into the second stream and the XML
            ' into the first. Transformation then runs on the reloaded editor text.
            pFileName2 = sourceXML
            LoadSTREAM2(nNewFile)
            LoadSTREAM1(sourceXML)
            Transformation(True, rtx.Text)
            Return nNewFile

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Removes msdata:IsDataSet="true" and msdata:UseCurrentLocale="true" only when written exactly
    ''' so, with double quotes. Other values or single-quoted forms stay, and so does the space
    ''' before each attribute.
    ''' </summary>
    Private Function RemoveMSDATA(ByVal source As String) As String
        Dim str As String = Chr(34)

        source = source.Replace("msdata:IsDataSet=" & str & "true" & str, "")
        source = source.Replace("msdata:UseCurrentLocale=" & str & "true" & str, "")

        Return source

    End Function

    ''' <summary>
    ''' Parses the editor text and scans it from the document's last child for schema references.
    ''' Each reference found next to pStrOriginalFile is copied into the temp folder.
    ''' StrOriginalFile itself is copied there too, overwriting any earlier copy. The returned list
    ''' holds one "schemaLocation=name" entry for each reference whose file was missing.
    ''' </summary>
    Private Function CopyXSDfilesToTempFolder() As ArrayList

        Dim hashtableXSD As Hashtable = New Hashtable
        Dim doc As XmlDocument = New XmlDocument
        Dim arrRemoveSchema As New ArrayList
        Dim arrCheckXSD As New ArrayList
        Dim arrCheckAvaialbleXSD As New ArrayList

        doc.LoadXml(rtx.Text)
        LoopElements(doc.LastChild, hashtableXSD, arrRemoveSchema, arrCheckXSD)

        If StrOriginalFile.Length > 0 Then
            File.Copy(StrOriginalFile, Path.GetTempPath & Path.GetFileName(StrOriginalFile), True)
        End If

        Return arrRemoveSchema


    End Function

    ' loops through the elements
    Private Sub LoopElements(ByVal input As XmlNode, ByVal ReplaceXSD As Hashtable, ByRef RemoveSchema As ArrayList, ByRef CheckXSD As ArrayList)

        Try
            ' Walks child nodes recursively and skips the XML declaration. A node with no
            ' children, text as its first child, or the local name "import" is treated as a schema
            ' reference. Any other node is descended into. Any exception ends the scan of the
            ' current level only, and the parent's loop goes on with its next sibling. Such
            ' exceptions include a node with no schemaLocation attribute, or the user cancelling
            ' the file dialog.
            Dim count As Integer = input.ChildNodes.Count ' gets the count of child elements

            Dim i As Integer

            Dim strNewFile As String
            Dim nOriginalXSDFile As String
            For i = 0 To count - 1 '  goes through child elements
                Dim str As String = input.ChildNodes(i).NodeType.ToString()

                If str <> "XmlDeclaration" Then 'makes sure the current element is not the XML header element
                    ' OrElse stops at the first True test, so ChildNodes(0) is read only when
                    ' children exist.
                    If Not input.ChildNodes(i).HasChildNodes OrElse input.ChildNodes(i).ChildNodes(0).Name = "#text" OrElse input.ChildNodes(i).LocalName = "import" Then

                        nOriginalXSDFile = input.ChildNodes(i).Attributes("schemaLocation").InnerText

                        ' The user is asked to locate the main schema only while pStrOriginalFile
                        ' is empty. After that, its folder is reused for every later reference.
                        If pStrOriginalFile.Length = 0 Then
                            Dim ofdXSD As OpenFileDialog
                            ofdXSD = New OpenFileDialog
                            ofdXSD.CheckFileExists = True
                            ofdXSD.CheckPathExists = True
                            ofdXSD.AddExtension = True
                            ofdXSD.DefaultExt = "*.xsd"
                            ofdXSD.Filter = "XSD files (*.xsd)|*.xsd;|All files (*.*)|*.*"

                            If ofdXSD.ShowDialog <> DialogResult.OK Then
                                Throw New Exception("Please locate file")
                            End If
                            pStrOriginalFile = ofdXSD.FileName

                        End If

                        If pStrOriginalFile.Length > 0 Then

                            ' Relative locations are resolved against the main schema's folder.
                            ' For example, "C:\s\main.xsd" with "types.xsd" gives
                            ' "C:\s\types.xsd". A missing file adds "schemaLocation=types.xsd",
                            ' without quotes. An existing one is copied into the temp folder,
                            ' overwriting any copy there, and recorded in CheckXSD.
                            nOriginalXSDFile = System.IO.Path.GetDirectoryName(pStrOriginalFile) & "\" & nOriginalXSDFile
                            If Not System.IO.File.Exists(nOriginalXSDFile) Then
                                RemoveSchema.Add("schemaLocation=" & System.IO.Path.GetFileName(nOriginalXSDFile))
                            Else

                                strNewFile = System.IO.Path.GetTempPath & System.IO.Path.GetFileName(nOriginalXSDFile)
                                System.IO.File.Copy(nOriginalXSDFile, strNewFile, True)
                                CheckXSD.Add(nOriginalXSDFile)
                            End If

                        End If

                    Else

                        If input.ChildNodes(i).ChildNodes.Count >= 1 Then
                            LoopElements(input.ChildNodes(i), ReplaceXSD, RemoveSchema, CheckXSD)

                        End If

                    End If
                End If

            Next
        Catch ex As Exception
        End Try


    End Sub
    Public Sub GenerateXMLfromXSD()

    End Sub

    ''' <summary>
    ''' Collapses the second pane of SplitContainer1 and hides the edit, open and refresh buttons
    ''' and the XSLT label and box. It shows txtHttpResponse in their place.
    ''' </summary>
    Private Sub LinkLabelHide_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHide.LinkClicked

        SplitContainer1.Panel2Collapsed = True

        btnEdit.Visible = False
        btnOpenFile.Visible = False
        btnRefresh.Visible = False

        lblXSLT.Visible = False
        txtXSLT.Visible = False

        txtHttpResponse.Visible = True

    End Sub
    ''' <summary>
    ''' Forwards to LinkLabelHide_LinkClicked, which ignores its arguments.
    ''' </summary>
    Private Sub LinkLabelHide1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelHide1.LinkClicked
        LinkLabelHide_LinkClicked(Nothing, Nothing)
    End Sub

    Private Sub GenerateXSDFromXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GenerateXSDfromXML()
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Replaces only the selected text with its Base64 form. Any exception from the helper is
    ''' swallowed, so the selection then stays as it was.
    ''' </summary>
    Private Sub ConvertToBase64ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertToBase64ToolStripMenuItem.Click
        Try
            rtx.SelectedText = WELRETRO.SHAREDFUNCTION.CONVERTSTRINGTOBASE64(rtx.SelectedText)
        Catch : End Try
    End Sub

    Private Sub ContextMenuStrip1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Click

    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The selection submenu is enabled only while some text is selected.
        If rtx.SelectedText.Length > 0 Then
            ToolStripMenuWithSelection.Enabled = True
        Else
            ToolStripMenuWithSelection.Enabled = False
        End If

        Try
            If rtx.Text.IndexOf("http://www.w3.org/2001/XMLSchema") > -1 Then
                If rtx.Text.IndexOf(":element") > -1 Then
                End If
            ElseIf rtx.Text.IndexOf("http://schemas.xmlsoap.org/wsdl") > -1 Then
                If rtx.Text.IndexOf(":address") > -1 Then
                    If rtx.Text.IndexOf(":service") > -1 Then
                        If rtx.Text.IndexOf(":operation") > -1 Then
                        End If
                    End If
                End If
            End If

            If Var.SharedVariables.Shareware Then
            End If

            ' Visibility is reset on every opening before the content type is checked, so no state
            ' carries over from an earlier opening. The XML menu is shown only for XML, XSD and
            ' WSDL. The JSON menu stays hidden in every branch here. Content types other than
            ' these four hide the Format and Validate items.
            Me.XMLToolStripMenuItem.Visible = False
            Me.JSONToolStripMenuItem.Visible = False

            Me.ToolStripMenuItemFormat.Visible = True
            Me.ToolStripMenuItemValidate.Visible = True

            If enmXMLType = enmContentType.xml Or enmXMLType = enmContentType.xsd Or enmXMLType = enmContentType.wsdl Then
                Me.ToolStripMenuItemFormat.Text = "Format XML"
                Me.ToolStripMenuItemValidate.Text = "Validate XML(syntax)"
                Me.XMLToolStripMenuItem.Visible = True
            ElseIf enmXMLType = enmContentType.json Then
                Me.ToolStripMenuItemFormat.Text = "Format JSON"
                Me.ToolStripMenuItemValidate.Text = "Validate JSON(syntax)"
            Else
                Me.ToolStripMenuItemFormat.Visible = False
                Me.ToolStripMenuItemValidate.Visible = False
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Decodes the selected Base64 text in place. Errors from the helper are swallowed and leave
    ''' the selection unchanged.
    ''' </summary>
    Private Sub CovertSelectedBase64ToStringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CovertSelectedBase64ToStringToolStripMenuItem.Click
        Try
            rtx.SelectedText = WELRETRO.SHAREDFUNCTION.CONVERTBASE64TOSTRING(rtx.SelectedText)
        Catch : End Try

    End Sub

    ''' <summary>
    ''' Writes the selected Base64 text to the chosen file only when the dialog returns OK. A cancel
    ''' does nothing.
    ''' </summary>
    Private Sub SaveSelectedBase64IntoFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSelectedBase64IntoFileToolStripMenuItem.Click
        Dim saveDialog As New SaveFileDialog
        saveDialog.AddExtension = True
        If saveDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
        Else
            WELRETRO.SHAREDFUNCTION.SAVEBASE64TOFILE(rtx.SelectedText, saveDialog.FileName)
        End If
    End Sub

    Private Sub ToolStripMenuItem23_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub InsertBase64FromFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub menustripAddPrefixNamespace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuWithSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuWithSelection.Click

    End Sub

    Private Sub HTMLUnicodeEncodingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLUnicodeEncodingToolStripMenuItem1.Click
        ' Replaces the whole editor text, not only the selection, with the result of
        ' ConvertToHTML_.
        rtx.Text = ClassSharedFunctions.ConvertToHTML_(rtx.Text)
    End Sub
    Private Sub HTMLcharEncodingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLcharEncodingToolStripMenuItem.Click
        ' Replaces the whole editor text with the result of ConvertToHTML_back.
        rtx.Text = ClassSharedFunctions.ConvertToHTML_back(rtx.Text)
    End Sub

#End Region

End Class
