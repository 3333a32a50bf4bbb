' A user control that holds two rich text boxes, rtx and rtx2, and loads, saves, reformats,
' searches and colours their text. The two boxes are paired with the remembered file names
' pFileName1 and pFileName2, and with their _orig copies. The load, save and format methods write
' these names, and some of them restore the names afterwards. Find and replace go through a
' separate frmFind form. pCanOpenFind allows one such form at a time, and myClosed lets another
' open. pActive and pRatio decide how the ellipse border is drawn by DrawRectangle, rtx_Leave and
' OnPaint.
#Region "Imports"

Imports System.Text.RegularExpressions
Imports System.Text
Imports System.IO
Imports System.Xml
Imports System.Xml.Xsl
Imports System.Xml.XPath
Imports SharedClassClasses.UI.Main
Imports LORVATRO.UI.SharedClassClasses
Imports SharedClassClasses.XMLprocessor
Imports SharedClassClasses.Communication

#End Region

''' <summary>
''' Richtextbox with syntax highlighting
''' </summary>
''' <remarks></remarks>
Partial Public Class EPOrichtextBoxXML2
    Inherits UserControl

#Region "Parts"

#End Region

    Public Property HttpResponse() As String
        Get
            Return txtHttpResponse.Text
        End Get
        Set(ByVal value As String)
            txtHttpResponse.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the line-number column for rtx from the first and last visible lines. The first
    ''' visible line comes from the character at the top-left corner. The last comes from the
    ''' character nearest the bottom-right of this control's client area, not rtx's own area.
    ''' Numbers are 1-based with one per line, so visible line indexes 4 to 9 show 5 to 10.
    ''' </summary>
    Private Sub updateNumberLabel()

        Dim intFirstIndex As Integer = 0
        Dim intFirstLine As Integer = 0
        Dim intLastIndex As Integer = 0
        Dim intLastLine As Integer = 0
        Dim pointStart As Point = New Point(0, 0)

        intFirstIndex = rtx.GetCharIndexFromPosition(pointStart)
        intFirstLine = rtx.GetLineFromCharIndex(intFirstIndex)

        pointStart.X = Me.ClientRectangle.Width

        pointStart.Y = Me.ClientRectangle.Height

        intLastIndex = rtx.GetCharIndexFromPosition(pointStart)
        intLastLine = rtx.GetLineFromCharIndex(intLastIndex)

        pointStart = rtx.GetPositionFromCharIndex(intLastIndex)

        numberLabel.Text = ""

        For intLine As Integer = intFirstLine To intLastLine
            numberLabel.Text = numberLabel.Text & (intLine + 1).ToString & vbCrLf
        Next

    End Sub
    ''' <summary>
    ''' Same calculation as updateNumberLabel, but for rtx2 and numberLabel2.
    ''' </summary>
    Private Sub updateNumberLabel2()

        Dim intFirstIndex As Integer = 0
        Dim intFirstLine As Integer = 0
        Dim intLastIndex As Integer = 0
        Dim intLastLine As Integer = 0
        Dim pointStart As Point = New Point(0, 0)

        intFirstIndex = rtx2.GetCharIndexFromPosition(pointStart)
        intFirstLine = rtx2.GetLineFromCharIndex(intFirstIndex)

        pointStart.X = Me.ClientRectangle.Width

        pointStart.Y = Me.ClientRectangle.Height

        intLastIndex = rtx2.GetCharIndexFromPosition(pointStart)
        intLastLine = rtx2.GetLineFromCharIndex(intLastIndex)

        pointStart = rtx2.GetPositionFromCharIndex(intLastIndex)

        numberLabel2.Text = ""

        For intLine As Integer = intFirstLine To intLastLine
            numberLabel2.Text = numberLabel2.Text & (intLine + 1).ToString & vbCrLf
        Next

    End Sub
    ''' <summary>
    ''' Copies the tab's XSL flag, XSL name, XML name and send name into this control. Each file
    ''' name is stored as both its current and _orig value. The XML file and XSL name are then
    ''' passed to ApplyTransformation. Any exception, including one thrown there, turns into False.
    ''' </summary>
    Public Function XMLEPOTabSet(ByVal XMLEPOTab As XMLEPOTab) As Boolean
        Try
            pXMLEPOTab = XMLEPOTab
            XSLT = pXMLEPOTab.UseXSL
            txtXSLT.Text = pXMLEPOTab.FileNameXSL
            pFileName2 = pXMLEPOTab.FileNameXML
            pFileName2_orig = pXMLEPOTab.FileNameXML
            pFileName1 = pXMLEPOTab.FileNameSend
            pFileName1_orig = pXMLEPOTab.FileNameSend
            ApplyTransformation(pFileName2, txtXSLT.Text, CreateTransformedName())
            Return True
        Catch
            Return False
        End Try
    End Function
    Public Property ShowEditor() As Boolean
        Get
            Return pShowEditor
        End Get
        Set(ByVal value As Boolean)
            pShowEditor = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the current state back into the same object given to XMLEPOTabSet and returns it. If
    ''' pXMLEPOTab is Nothing, the first assignment throws and Nothing is returned.
    ''' </summary>
    Public Function XMLEPOTabGet() As XMLEPOTab
        Try
            pXMLEPOTab.UseXSL = XSLT
            pXMLEPOTab.FileNameXSL = txtXSLT.Text
            pXMLEPOTab.FileNameXML = pFileName2
            pXMLEPOTab.FileNameSend = pFileName1
            Return pXMLEPOTab
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Setting this does not touch pFileName1_orig. Only the load and save methods update that.
    ''' </summary>
    Public Property FileName1() As String
        Get
            Return pFileName1
        End Get
        Set(ByVal value As String)
            pFileName1 = value
        End Set
    End Property

    Public Property FileName2() As String
        Get
            Return pFileName2
        End Get
        Set(ByVal value As String)
            pFileName2 = value
        End Set
    End Property

    ''' <summary>
    ''' With draw True, the ellipse is drawn twice: first in the control foreground colour at offset
    ''' 0, then filled with the active or inactive background at offset 4, which leaves a border
    ''' ring. With draw False, a single background-coloured ellipse at offset 0 covers it. CByte
    ''' throws OverflowException if pRatio is outside 0 to 255.
    ''' </summary>
    Public Sub DrawRectangle(draw As Boolean)
        If draw Then
            If Not pActive Then
                DrawElipse(EPOcolors.foreColorControls, CByte(pRatio), 0)
                DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), CByte(pRatio), 4)
            Else
                DrawElipse(EPOcolors.foreColorControls, CByte(pRatio), 0)
                DrawElipse(EPOcolors.background(EPOcolors.enm.active), CByte(pRatio), 4)
            End If
        Else
            If Not pActive Then
                DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), CByte(pRatio), 0)
            Else
                DrawElipse(EPOcolors.background(EPOcolors.enm.active), CByte(pRatio), 0)
            End If
        End If

    End Sub

    Public Sub ChangeEnabled()
        ' Controls are handled late-bound as Object. Any control without a settable Enabled or
        ' BackColor throws, and that control is skipped. A disabled child turns grey, and an
        ' enabled one takes this control's BackColor again.
        For Each control As Object In Controls
            Try
                control.Enabled = Enabled
                control.BackColor = If(Enabled, BackColor, Color.FromArgb(240, 240, 240))
            Catch ex As Exception
                'do nothing
            End Try
        Next
    End Sub

#Region "EPOtextbox"

    Private Sub rtx_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.Enter

    End Sub

    Private Sub ChangeColors()

    End Sub

    ''' <summary>
    ''' Leaving the box marks it inactive and repaints both the box and its ellipse in the inactive
    ''' background.
    ''' </summary>
    Private Sub rtx_Leave(sender As Object, e As EventArgs) Handles rtx.Leave
        pActive = False
        rtx.BackColor = EPOcolors.background(EPOcolors.enm.unactive)
        ChangeColors()
        DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), CByte(pRatio), 0)
    End Sub

    ''' <summary>
    ''' ModifierKeys = Keys.Control matches only when Control is the sole modifier held, so
    ''' Ctrl+Shift+F does nothing here. F3 and Ctrl+F open the find form, and Ctrl+R and Ctrl+H open
    ''' it in replace mode.
    ''' </summary>
    Private Sub rtx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtx.KeyDown
        If e.KeyCode = Keys.F3 Then
            ShowFind(Me.Name, rtx.Name, False)
        ElseIf Windows.Forms.Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.Space Then
            ' Ctrl+Space replaces the whole text. When the clipboard holds no Unicode text,
            ' the text is kept.
            Dim clipText As String = GetClipboardText()
            If clipText IsNot Nothing Then rtx.Text = clipText
        ElseIf Windows.Forms.Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.F Then
            ShowFind(Me.Name, rtx.Name, False)
        ElseIf Windows.Forms.Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.R Then
            ShowFind(Me.Name, rtx.Name, True)
        ElseIf Windows.Forms.Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.H Then
            ShowFind(Me.Name, rtx.Name, True)
        End If
    End Sub

    ''' <summary>
    ''' The form is given this control's Name. myFind and myReplace later compare that name with
    ''' Me.Name. Once a form is shown, no other opens until myClosed sets pCanOpenFind back to True.
    ''' </summary>
    Private Sub ShowFind(ByVal ComponentName As String, ByVal RichTextName As String, ByVal Replace As Boolean)

        If pCanOpenFind Then
            Dim newfrm As New frmFind(ComponentName, Replace)
            newfrm.TopMost = True
            newfrm.Show()
            pCanOpenFind = False
            newfrm.TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the clipboard's Unicode text, or Nothing when none is present. Callers must handle
    ''' Nothing.
    ''' </summary>
    Public Function GetClipboardText() As String

        Dim iData As IDataObject
        iData = Clipboard.GetDataObject()
        If (iData.GetDataPresent(DataFormats.UnicodeText)) Then
            Return CType(iData.GetData(DataFormats.UnicodeText), String)
        Else
            iData = Nothing
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' posStart is a Static local, so it keeps the search position between calls on this instance.
    ''' The call does nothing unless rtxt equals this control's Name, or if rtx holds only
    ''' whitespace.
    ''' </summary>
    Private Sub myFind(ByVal str As String, ByVal rtxt As String, ByVal options As System.Windows.Forms.RichTextBoxFinds)
        Dim index As Integer
        Static posStart As Integer = 0

        If Me.Name = rtxt Then
            If rtx.Text.Trim.Length = 0 Then Exit Sub
            ' The text may have shrunk since the last hit, so a stale position is reset to the
            ' start.
            If posStart > rtx.TextLength Then
                posStart = 0
            End If
            index = rtx.Find(str, posStart, options)
            If (index <> -1) Then
                rtx.SelectionStart = index
                Me.Select()
                ' Moving on by one character lets overlapping matches be found: searching "aa" in
                ' "aaaa" hits 0, then 1, then 2.
                posStart = index + 1
                rtx.Focus()
            Else
                ' A miss resets posStart, so the next search starts again from the top.
                MessageBox.Show("Not found.", msgboxLORVATRO.dlg.err)
                posStart = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces every occurrence in one pass with String.Replace, which is case-sensitive whatever
    ''' options says. It acts only when rtxt equals this control's Name.
    ''' </summary>
    Private Sub myReplace(ByVal str As String, ByVal strReplace As String, ByVal rtxt As String, ByVal options As System.Windows.Forms.RichTextBoxFinds)
        Static index As Integer = 0
        If Me.Name = rtxt Then
            rtx.Text = rtx.Text.Replace(str, strReplace)
        Else
        End If

    End Sub

    Private Sub myClosed(ByVal rtxt As String)
        pCanOpenFind = True
    End Sub
    ''' <summary>
    ''' The name "tmp.xml" is not remembered, so loading a scratch file keeps the real file name.
    ''' The name check runs before the Nothing test, and Nothing differs from "tmp.xml", so both
    ''' fields become Nothing before False is returned.
    ''' </summary>
    Public Function LoadSTREAM1(ByVal FileName As String) As Boolean
        If FileName <> "tmp.xml" Then
            pFileName1 = FileName
            pFileName1_orig = FileName
        End If

        If FileName Is Nothing Then
            Return False
        Else
            Dim _Text = Var.Utils.LoadStreamWithEncodingDetection(FileName)
            Try
                rtx.Text = _Text
                Return True
            Catch
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same as LoadSTREAM1 but for rtx2 and pFileName2.
    ''' </summary>
    Private Function LoadSTREAM2(ByVal FileName As String) As Boolean

        If FileName <> "tmp.xml" Then
            pFileName2 = FileName
            pFileName2_orig = FileName

        End If

        Dim _Text As String = Nothing
        _Text = Var.Utils.LoadStreamWithEncodingDetection(FileName)
        Try
            rtx2.Text = _Text
            Return True
        Catch
            Return False
        End Try
    End Function
    Public Sub Clear()
        rtx.Clear()
        rtx2.Clear()
    End Sub
    ''' <summary>
    ''' Builds the suggested name from FileNameCaption, with its extension replaced by the eXMLType
    ''' enum name. For example, the caption "order.txt" with json becomes "order.json". An empty
    ''' caption gives just ".json". Returns the chosen path, or Nothing if the dialog is cancelled.
    ''' </summary>
    Public Function Save1() As String
        Dim mySaveFileDialog As New SaveFileDialog()
        Dim DefaultFilename As String = ""
        If FileNameCaption.Length = 0 Then
            mySaveFileDialog.DefaultExt = "*.xml"
        Else
            DefaultFilename = FileNameCaption
        End If
        DefaultFilename = DefaultFilename.Replace("....", ".")
        DefaultFilename = Path.GetFileNameWithoutExtension(DefaultFilename) + "." + eXMLType.ToString()

        mySaveFileDialog.FileName = DefaultFilename
        mySaveFileDialog.Filter = "XML files (*.xml)|*.xml;|JSON files (*.json)|*.json;|" _
        + "Text files (*.txt)|*.txt;|" + "Html files (*.html)|*.html;|" + "Wsdl files (*.wsdl)|*.wsdl;|" + "Xsd files (*.xsd)|*.xsd;|" _
         + "All files (*.*)|*.*"

        ' This replaces the DefaultExt set above. FilterIndex is 1-based and picks the filter
        ' entry that matches the content type.
        mySaveFileDialog.DefaultExt = "." + eXMLType.ToString()
        If eXMLType = enmContentType.json Then mySaveFileDialog.FilterIndex = 2
        If eXMLType = enmContentType.html Then mySaveFileDialog.FilterIndex = 4
        If eXMLType = enmContentType.txt Then mySaveFileDialog.FilterIndex = 3
        If eXMLType = enmContentType.wsdl Then mySaveFileDialog.FilterIndex = 5
        If eXMLType = enmContentType.xsd Then mySaveFileDialog.FilterIndex = 6
        If eXMLType = enmContentType.xml Then mySaveFileDialog.FilterIndex = 1
        Dim DialogResult As DialogResult
        DialogResult = mySaveFileDialog.ShowDialog()
        If (DialogResult = Windows.Forms.DialogResult.OK) Then
            SaveSTREAM1(mySaveFileDialog.FileName)
            Return mySaveFileDialog.FileName
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns False only when SaveSTREAM1 throws, for example when the StreamWriter cannot open
    ''' the file. A False return from SaveSTREAM1 is still reported as True.
    ''' </summary>
    Public Function Save1(ByVal fileName As String) As Boolean
        Try
            SaveSTREAM1(fileName)

        Catch
            Return False
        End Try
        Return True
    End Function

    Public Function Save2() As String
        Dim mySaveFileDialog As New SaveFileDialog()
        mySaveFileDialog.DefaultExt = "xml"
        mySaveFileDialog.Filter = "XML files (*.xml)|*.xml;|JSON files (*.json)|*.json;|" _
         + "All files (*.*)|*.*"
        Dim DialogResult As DialogResult
        DialogResult = mySaveFileDialog.ShowDialog()
        If (DialogResult = Windows.Forms.DialogResult.OK) Then
            SaveSTREAM2(mySaveFileDialog.FileName)
            Return mySaveFileDialog.FileName
        End If
        Return Nothing
    End Function
    Public Function Loads() As String
        Dim myOpenFileDialog As New OpenFileDialog()
        myOpenFileDialog.DefaultExt = "*.xml"
        myOpenFileDialog.Filter = "XML files (*.xml)|*.xml;|JSON files (*.json)|*.json;|" _
         + "All files (*.*)|*.*"
        Dim DialogResult As DialogResult
        DialogResult = myOpenFileDialog.ShowDialog()
        If (DialogResult = Windows.Forms.DialogResult.OK) Then
            LoadSTREAM1(myOpenFileDialog.FileName)
            Return myOpenFileDialog.FileName
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Only pFileName1_orig takes the new name, and pFileName1 is left as it was. The BOM setting
    ''' comes from the local setting "saveChboxBOM", and a missing or non-Boolean value counts as
    ''' False.
    ''' </summary>
    Public Function SaveSTREAM1(ByVal fileName As String) As Boolean
        If fileName Is Nothing Then
            Return False
        Else
            pFileName1_orig = fileName
            Dim Bom As Boolean
            Try
                Bom = Convert.ToBoolean(returnValue("saveChboxBOM", LocalSetting))
            Catch ex As Exception
                Bom = False
            End Try
            Dim sw As StreamWriter
            ' XML gets a BOM only when the setting asks for it, and JSON never gets one. Every
            ' other type is written with Encoding.UTF8, which emits a BOM.
            If enmXMLType = enmContentType.xml Then

                If Not Bom Then
                    sw = New StreamWriter(fileName, False, New UTF8Encoding(False))
                Else
                    sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
                End If

            ElseIf enmXMLType = enmContentType.json Then

                sw = New StreamWriter(fileName, False, New UTF8Encoding(False))

            Else

                sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            End If
            Dim T As String = rtx.Text
            ' Each \n-separated piece is written with WriteLine, which ends it with
            ' Environment.NewLine. So "a\nb" is written as "a", newline, "b", newline, with a line
            ' break after the last piece too.
            Dim regex1 As New Regex("\n")
            Dim substrings() As String = regex1.Split(T)
            Try
                For Each substring As String In substrings
                    sw.WriteLine(substring)
                Next
                sw.Close()
                Return True
            Catch
                sw.Close()
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same as SaveSTREAM1 but for rtx2 and pFileName2_orig. The encoding still follows enmXMLType.
    ''' </summary>
    Public Function SaveSTREAM2(ByVal fileName As String) As Boolean
        If fileName Is Nothing Then
            Return False
        Else
            pFileName2_orig = fileName
            Dim Bom As Boolean
            Try
                Bom = Convert.ToBoolean(returnValue("saveChboxBOM", LocalSetting))
            Catch ex As Exception
                Bom = False
            End Try
            Dim sw As StreamWriter
            If enmXMLType = enmContentType.xml Then

                If Not Bom Then
                    sw = New StreamWriter(fileName, False, New UTF8Encoding(False))
                Else
                    sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
                End If

            ElseIf enmXMLType = enmContentType.json Then

                sw = New StreamWriter(fileName, False, New UTF8Encoding(False))

            Else

                sw = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            End If
            Dim T As String = rtx2.Text
            Dim regex1 As New Regex("\n")
            Dim substrings() As String = regex1.Split(T)
            Try
                For Each substring As String In substrings
                    sw.WriteLine(substring)
                Next
                sw.Close()
                Return True
            Catch
                sw.Close()
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Always returns True except when rtx is empty. Text containing "&lt;!DOCTYPE html", or an
    ''' html content type, is left untouched.
    ''' </summary>
    Public Function FormatXML1(Optional ByVal bFormatSpecial As Boolean = True) As Boolean
        Dim doc As XmlDocument = New XmlDocument
        If rtx.Text.Length = 0 Then Return False
        ' SaveSTREAM1 and LoadSTREAM1 below both record the temp file name, so the real names are
        ' kept here and restored at the end.
        Dim docFileName As String = pFileName1, docFileNameOrig As String = pFileName1_orig
        Try
            'dont format html
            If rtx.Text.IndexOf("<!DOCTYPE html") > -1 Or enmXMLType = enmContentType.html Then
                Return True
            End If
            ' Formatting works by round-tripping through a temp file. XmlDocument.Save writes
            ' indented output, and LoadSTREAM1 puts that indented text back into rtx. If the
            ' text is not well-formed, the empty Catch leaves it unchanged and True is still
            ' returned. Either way the file names the temp file took are put back.
            Dim tmp As String = System.IO.Path.GetTempFileName
            SaveSTREAM1(tmp)
            doc.LoadXml(rtx.Text)
            doc.Save(tmp)
            LoadSTREAM1(tmp)
            If bFormatSpecial Then
                FormatSpecial()
            End If

        Catch

        End Try
        pFileName1 = docFileName
        pFileName1_orig = docFileNameOrig
        Return True
    End Function
    ''' <summary>
    ''' Removes comments with a lazy match, but "." does not match a line break, so comments that
    ''' span lines stay. The Boolean return is converted to the string "True".
    ''' </summary>
    Public Function RemoveXMLComments() As String
        rtx.Text = System.Text.RegularExpressions.Regex.Replace(rtx.Text, "<!--.*?-->", "")
        Return True
    End Function
    ''' <summary>
    ''' Returns indented XML as a string without changing rtx. Because the return type is String,
    ''' empty text gives "False", and text that will not parse gives "True" after the error is
    ''' written to debug output.
    ''' </summary>
    Public Function FormatXMLMemory() As String

        Dim doc As XmlDocument = New XmlDocument
        If rtx.Text.Length = 0 Then Return False
        Dim strResult As String = ""
        Try
            doc.LoadXml(rtx.Text)
            Dim MemoryStream As Stream = New System.IO.MemoryStream
            doc.Save(MemoryStream)
            MemoryStream.Position = 0
            Dim MyStreamReader As StreamReader = New StreamReader(MemoryStream)
            strResult = MyStreamReader.ReadToEnd()
            MyStreamReader.Close()
            Return strResult
        Catch
            System.Diagnostics.Debug.WriteLine(Err.Description)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Same as FormatXMLMemory but for rtx2, and without the debug output on failure.
    ''' </summary>
    Public Function FormatXMLMemory2() As String

        Dim doc As XmlDocument = New XmlDocument
        If rtx2.Text.Length = 0 Then Return False
        Dim strResult As String = ""
        Try
            doc.LoadXml(rtx2.Text)
            Dim MemoryStream As Stream = New System.IO.MemoryStream
            doc.Save(MemoryStream)
            MemoryStream.Position = 0
            Dim MyStreamReader As StreamReader = New StreamReader(MemoryStream)
            strResult = MyStreamReader.ReadToEnd()
            MyStreamReader.Close()
            Return strResult
        Catch
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reformats rtx2 in place through a file in the working directory's XML folder. A parse or I/O
    ''' failure leaves the text and names unchanged and still returns True.
    ''' </summary>
    Public Function FormatXML2() As Boolean
        Dim doc As XmlDocument = New XmlDocument
        If rtx2.Text.Length = 0 Then
            Return False
        End If
        Try
            ' A GUID file name keeps parallel formatting runs from overwriting each other. The
            ' file is deleted only after a successful reload, so a failure before the Delete
            ' leaves it in the XML folder. The second box keeps its own file names.
            Dim tmp As String = Var.SharedVariables.WorkingDirectory + "\XML\" + System.Guid.NewGuid.ToString + ".xml"
            ' LoadSTREAM2 records the GUID path as the file name, so both names are kept here and
            ' put back right after the reload.
            Dim docFileName As String = pFileName2, docFileNameOrig As String = pFileName2_orig
            doc.LoadXml(rtx2.Text)
            doc.Save(tmp)
            LoadSTREAM2(tmp)
            pFileName2 = docFileName
            pFileName2_orig = docFileNameOrig
            System.IO.File.Delete(tmp)
        Catch
        End Try
        Return True
    End Function

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatXML1(True)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Text = GetClipboardText()
    End Sub
    ''' <summary>
    ''' Backs bInitialite. While it is True, rtx_TextChanged skips its whole update, so True
    ''' suppresses the event.
    ''' </summary>
    Public Property RaiseEventTextChanged As Boolean
        Get
            Return bInitialite
        End Get
        Set(value As Boolean)
            bInitialite = value
        End Set
    End Property

    ''' <summary>
    ''' On each edit this updates position, line numbers, URL detection and the type labels. The
    ''' TextChangedLORVATRO event is raised only for controls whose name, in any case, starts with
    ''' RTXTSEND or is EPORICHTEXTBOX1.
    ''' </summary>
    Private Sub rtx_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtx.TextChanged

        If bInitialite = False Then
            Dim upperName = UCase(Me.Name)
            ChangePosition()
            updateNumberLabel()
            rtx.DetectUrls = False
            DetectSourceInfo(Me.LabelTyp1, Me.LabelTyp2, Me.rtx)
            If upperName.StartsWith("RTXTSEND") Or upperName = "EPORICHTEXTBOX1" Then
                RaiseEvent TextChangedLORVATRO(e, rtx.Text)
            End If
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxHighLightSyntax()
    End Sub

    ''' <summary>
    ''' Colours every angle-bracket tag dark grey, using the pattern "&lt;", one character, then
    ''' anything up to "&gt;".
    ''' </summary>
    Public Sub HighLightSyntax2()
        CreateColor("<.[^>]*>", Color.DarkGray, False)
    End Sub

    ''' <summary>
    ''' The pattern is matched in the text after startPos, and rtx.Find then locates that exact
    ''' matched text from startPos to get its absolute index. For "&lt;a&gt;x&lt;b&gt;", the first
    ''' pass colours 0 to 2 and sets startPos to 4. The second finds "&lt;b&gt;" at 4 and sets
    ''' startPos to 8, which is beyond length 7, so the loop exits.
    ''' </summary>
    Private Sub CreateColor(ByVal myPattern As String, ByVal myColor As Color, ByVal myBold As Boolean)

        Dim myMatch As String
        Dim startPos As Integer = 0
        Dim matchLength As Integer = 0
        Dim bufStr As String = Me.rtx.Text

        Do While startPos > -1

            If startPos > Me.rtx.Text.Length Then
                Exit Do
            End If

            bufStr = Me.rtx.Text.Substring(startPos)

            myMatch = Regex.Match(bufStr, myPattern).Value
            startPos = rtx.Find(myMatch, startPos, RichTextBoxFinds.MatchCase)
            matchLength = myMatch.Length

            If startPos = -1 Then
                Exit Do
            End If

            rtx.[Select](startPos, matchLength)
            rtx.SelectionColor = myColor

            If myBold Then
                rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)
            End If

            ' The extra +1 skips one character after each match, so a match that starts right
            ' after the previous one is passed over.
            startPos += matchLength + 1

            If matchLength > Me.rtx.Text.Length Then
                startPos = -1
            End If

        Loop

    End Sub

    Public Property Caption() As String
        Get
            Return rtx.Text
        End Get
        Set(ByVal value As String)
            rtx.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The split pattern has a capture group, so Regex.Split keeps each delimiter as its own token:
    ''' "a=b" gives "a", "=", "b". Each token is inserted at the caret after the colour and font are
    ''' set, so the insert takes that formatting. Keywords are blue bold, operators red bold and the
    ''' rest black regular.
    ''' </summary>
    Private Sub ParseLine(ByVal line As String)
        Dim regex As New Regex("([ \t{}<>():;=&""])")
        Dim words() As String = regex.Split(line)
        For Each word As String In words

            ' other words come in black
            rtx.SelectionColor = Color.Black
            rtx.SelectionFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)

            Dim bRecognizedToken As Boolean = False

            ' keywords come in blue
            For i As Integer = 0 To keywords.Length - 1

                If keywords(i) = word Then

                    rtx.SelectionColor = Color.Blue
                    rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)

                    bRecognizedToken = True

                End If

            Next i

            ' operators and delimiters come in red
            Dim index As Integer = 0
            ' The operator check is skipped once a keyword has matched, so a keyword keeps its
            ' blue formatting.
            While Not bRecognizedToken AndAlso index < operators.Length

                If operators(index) = word Then

                    rtx.SelectionColor = Color.Red
                    rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)

                End If

                index += 1
            End While

            ' add the word to the text
            rtx.SelectedText = word
        Next

        ' After each insert the selection is empty, so this only appends a line break after the
        ' line's tokens.
        rtx.SelectedText = rtx.SelectedText & Environment.NewLine
    End Sub
    ''' <summary>
    ''' Rebuilds rtx line by line through ParseLine. Empty or Nothing input leaves the box as it is.
    ''' </summary>
    Private Sub HighLightSyntax(ByVal input As String)

        If input Is Nothing OrElse input = "" Then
            Return
        End If
        Dim regex1 As New Regex("\n")
        Dim substrings() As String = regex1.Split(input)
        For Each substring As String In substrings
            ParseLine(substring)
        Next
        ' ParseLine also adds a break after the final line, and deleting the last character
        ' removes it.
        rtx.Select(rtx.TextLength - 1, 1)
        rtx.SelectedText = ""
    End Sub
    ''' <summary>
    ''' rtx is cleared and refilled token by token, so the formatting is rebuilt from scratch. The
    ''' caret position is saved first and set again afterwards.
    ''' </summary>
    Public Sub rtxHighLightSyntax()

        Dim myText = rtx.Text
        IsEmpty = (myText Is Nothing OrElse myText = String.Empty)
        Dim ii As Integer = rtx.SelectionStart
        rtx.Text = ""
        HighLightSyntax(myText)
        rtx.SelectionStart = ii

    End Sub
    ''' <summary>
    ''' Resets all text to black regular Arial 8. The caret is then returned to its old position,
    ''' with one character selected there.
    ''' </summary>
    Public Sub rtxHighLightSyntaxBLACK()

        Dim myText = rtx.Text
        Dim ii As Integer = rtx.SelectionStart

        rtx.SelectAll()
        rtx.SelectionColor = Color.Black
        rtx.SelectionFont = New Font("Arial", 8, FontStyle.Regular)
        rtx.SelectionStart = ii
        rtx.Select(ii, 1)

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Text = ClassSharedFunctions.ConvertToHTML_(rtx.Text)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Text = ClassSharedFunctions.ConvertToHTML_back(rtx.Text)
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxHighLightSyntaxBLACK()
    End Sub

#End Region

#Region "Zeichnen"

    ''' <summary>
    ''' Base painting runs first, and then the ellipse is drawn in rtx's current background. That
    ''' colour reflects the active state last set, for example by rtx_Leave.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        DrawElipse(rtx.BackColor, CByte(pRatio), 0)
        ChangeColors()
    End Sub

#End Region

End Class
