' Wraps a RichTextBox named rtx in a user control that paints its own rounded frame and adds XML
' editing: loading and saving files, re-indenting XML, colouring tags and keywords, searching, and
' pasting from the clipboard. The context menu, the key handler and the frmFind search form all
' call into the same public methods, which read and write rtx.Text directly. Search requests
' arrive through a shared frmFind event and are filtered by this control's Name, and text changes
' go out through a shared event. The file path kept by LoadSTREAM is the one OpenXMLEditor later
' opens, so whichever load ran last decides which file is opened.
Imports System.Drawing.Drawing2D
Imports LORVATRO.UI.msgboxLORVATRO
Imports Var.Utils
Imports System.IO
Imports System.Text.RegularExpressions

Public Class EPOrichtextBox
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' frmFind.myFind is a shared event, so every instance of this control hears every search
        ' request, and myFind ignores the ones that are not meant for it.
        AddHandler frmFind.myFind, AddressOf myFind
        rtx.BorderStyle = BorderStyle.None
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        ' Removing before adding keeps the handler attached once, even though the constructor
        ' already attached it and the handle can be created more than once.
        RemoveHandler frmFind.myFind, AddressOf myFind
        AddHandler frmFind.myFind, AddressOf myFind
        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnHandleDestroyed(ByVal e As System.EventArgs)
        ' While the handle is only being recreated, the subscription is kept, because
        ' OnHandleCreated runs again straight after. A destroyed control is detached from the
        ' shared event.
        If Not RecreatingHandle Then RemoveHandler frmFind.myFind, AddressOf myFind
        MyBase.OnHandleDestroyed(e)
    End Sub

    ''' <summary>
    ''' Set only by rtxHighLightSyntax, from the text it finds before re-colouring it.
    ''' </summary>
    Public IsEmpty As Boolean = False

    ''' <summary>
    ''' Diameter of each painted corner circle, as a percentage of the control's height.
    ''' </summary>
    Private pRatio As Integer = 3
    Private pActive As Boolean = False
    ''' <summary>
    ''' Set by LoadSTREAM before it reads the file, so it changes even when the read fails.
    ''' FormatXML also points it at its generated file.
    ''' </summary>
    Private pfileName As String
    Private pfileEditor As String
    Private pshowUndoLeft As Boolean = True
    Private pshowUndoRight As Boolean = True

    ''' <summary>
    ''' Compared case-sensitively and as whole tokens by ParseLine. These are the XML Schema
    ''' built-in type names plus two extra entries. The array is shared, so a change to it affects
    ''' every instance.
    ''' </summary>
    Public Shared keywords() As String = {"anyURI", "base64Binary", "boolean", _
   "byte", "date", "dateTime", "decimal", "double", "duration", "ENTITY", _
   "float", "gDay", "gMonth", "gMonthDay", _
   "gYear", "gYearMonth", "hexBinary", "ID", "IDREF", "integer", _
   "int", "language", "long", "Name", "NCName", "negativeInteger", _
   "NMTOKEN", "nonNegativeInteger", "nonPositiveInteger", _
   "normalizedString", "NOTATION", "positiveInteger", "QName", _
   "short", "string", "time", "token", "unsignedByte", _
   "unsignedInt", "unsignedLong", "unsignedShort", "XmlSchemaElement", _
   "XmlSchemaAttribute"}
    ''' <summary>
    ''' Only "&lt;" and "&gt;" are split out as separate tokens by ParseLine, so "/" and "?" are
    ''' coloured only when a whole token is exactly that character.
    ''' </summary>
    Public Shared operators() As String = {"<", "/", ">", "?"}

    Public Delegate Sub TextChangedLORVATROEventHandler(e As EventArgs, text As String)
    ''' <summary>
    ''' Shared, so subscribers receive text changes from every instance that passes the name test in
    ''' rtx_TextChanged.
    ''' </summary>
    Public Shared Event TextChangedLORVATRO As TextChangedLORVATROEventHandler
    Private Sub rtx_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.Enter

    End Sub

    Private Sub ChangeColors()

        btnMenu.BackColor = rtx.BackColor
        btnMenu.Color = rtx.BackColor


    End Sub

    ''' <summary>
    ''' Leaving the text box returns it to the inactive colour, then repaints the frame and the menu
    ''' button to match.
    ''' </summary>
    Private Sub rtx_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.Leave
        pActive = False
        rtx.BackColor = EPOcolors.background(EPOcolors.enm.unactive)
        ChangeColors()

        DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio)
    End Sub

    Private Sub rtx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtx.KeyDown

        ' F3 and Ctrl+F both open a new, non-modal find window for this control.
        If e.KeyCode = Keys.F3 Then
            showFind()
        ElseIf Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.Space Then
            ' Control.ModifierKeys must be exactly Control, so Ctrl+Shift+Space does nothing. The
            ' whole text is replaced, and it is kept when the clipboard has no Unicode text.
            Dim clipText As String = GetClipboardText()
            If clipText IsNot Nothing Then rtx.Text = clipText
        ElseIf Control.ModifierKeys = Keys.Control And e.KeyCode = Keys.F Then
            showFind()
        End If
    End Sub
    Private Sub showFind()
        ' Passing Name lets myFind recognise the requests that come back from this window, because
        ' they carry this name.
        Dim frm As New frmFind(Name, False)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the clipboard holds no Unicode text. The paste key and menu then keep
    ''' rtx.Text as it is.
    ''' </summary>
    Public Function GetClipboardText() As String
        Dim iData As IDataObject = Clipboard.GetDataObject()
        With iData
            If .GetDataPresent(DataFormats.UnicodeText) Then
                Return (CType(.GetData(DataFormats.UnicodeText), String))
            Else
                Return Nothing
            End If
        End With

    End Function

    ''' <summary>
    ''' Searches forward from where the last hit ended, in the text box whose Name equals rtxt. When
    ''' nothing is found it shows a message and wraps back to the start.
    ''' </summary>
    Private Sub myFind(str As String, rtxt As String, options As RichTextBoxFinds)
        ' A Static local, so the search position carries over between calls, even when the search
        ' text changes.
        Static start As Integer
        Dim indexToText As Integer

        If rtxt = Name Then
            If rtx.Text.Trim.Length = 0 Then GoTo salir

            ' Text can shrink between searches, so a start past the end restarts the search from
            ' the top.
            If start > rtx.TextLength Then start = 0

            indexToText = rtx.Find(str, start, options)
            If indexToText <> -1 Then
                rtx.SelectionStart = indexToText
                Me.Select()
                ' Restarting one character after the hit finds overlapping matches. For "aaa"
                ' searching "aa", the hits are at 0 and then 1, then "Not found." is shown and the
                ' search resets to 0.
                start = indexToText + 1
            Else
                MessageBox.Show("Not found.", dlg.exclamation)
                start = 0
            End If
            rtx.Focus()
        End If
salir:
    End Sub

    ''' <summary>
    ''' Reading through LoadStreamWithEncodingDetection, then showing the text. Any exception
    ''' returns Nothing, which converts to False, and leaves rtx.Text unchanged.
    ''' </summary>
    Public Function LoadSTREAM(ByVal fileName As String) As Boolean
        pfileName = fileName

        Dim res As String = Nothing
        Try

            res = LoadStreamWithEncodingDetection(fileName)
            rtx.Text = res

            Return True
        Catch
            Return Nothing
        End Try

    End Function

    Public Sub clear()
        rtx.Clear()
    End Sub

    ''' <summary>
    ''' Returns the chosen file name when the save succeeds. It returns Nothing when the dialog is
    ''' cancelled or the save fails.
    ''' </summary>
    Public Function Save() As String
        ' This local dlg hides the imported msgboxLORVATRO.dlg, which is why the message calls
        ' below name it in full.
        Dim dlg As New SaveFileDialog
        dlg.DefaultExt = "xml"
        dlg.Filter = "XML files (*.xml)|*.xml;|All files (*.*)|*.*"
        Dim res As DialogResult = dlg.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then
            Try
                If SaveSTREAM(dlg.FileName) Then Return dlg.FileName
                MessageBox.Show("The file could not be saved.", msgboxLORVATRO.dlg.err)
            Catch ex As Exception
                MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.err)
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the chosen path even when LoadSTREAM fails, because its result is not checked.
    ''' Returns Nothing only when the dialog is cancelled.
    ''' </summary>
    Public Function Loads() As String
        Dim dlg As New OpenFileDialog
        dlg.DefaultExt = "*.xml"
        dlg.Filter = "XML files (*.xml)|*.xml;|All files (*.*)|*.*"
        Dim res As DialogResult = dlg.ShowDialog
        If res = Windows.Forms.DialogResult.OK Then
            LoadSTREAM(dlg.FileName)
            Return dlg.FileName
        End If
        Return Nothing
    End Function
    Public Function SaveSTREAM(ByVal fileName As String) As Boolean
        ' The writer is created outside the Try, so a path that cannot be opened throws to the
        ' caller. Save catches that. Encoding.UTF8 writes a byte-order mark.
        Dim fstream As New System.IO.StreamWriter(fileName, False, System.Text.Encoding.UTF8)
        Dim Token As String
        Dim strings() As String
        Dim Expresion As String
        Expresion = rtx.Text

        Const space = " "
        ' RichTextBox separates lines with Chr(10), and WriteLine ends each piece with
        ' Environment.NewLine. For example, "a" & Chr(10) & "b" is saved as two CRLF-terminated
        ' lines.
        strings = Split(rtx.Text, Chr(10))

        Try
            For Each Token In strings
                fstream.WriteLine(Token)
            Next Token

            fstream.Close()
            Return True
        Catch
            fstream.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Re-indents the XML in memory without touching disk. It returns False on empty text or on a
    ''' parse error, and in that case the text is left as it was.
    ''' </summary>
    Public Function FormatXMLMemory() As Boolean
        Dim doc As New System.Xml.XmlDocument
        ' With no resolver, external DTDs and entities are not fetched while parsing.
        doc.XmlResolver = Nothing

        If rtx.Text.Length = 0 Then Return False
        Dim str As String = ""
        Try
            doc.LoadXml(rtx.Text)

            Dim stream As New MemoryStream()
            ' XmlDocument.Save indents the output when PreserveWhitespace is False. Rewinding the
            ' stream lets the reader start from the first byte and pick the encoding from the
            ' written byte-order mark.
            doc.Save(stream)
            stream.Flush()
            stream.Position = 0
            Dim sreader As StreamReader = New StreamReader(stream)

            str = sreader.ReadToEnd()
            sreader.Close()
            rtx.Text = str
            Return True

        Catch
            Return False
        End Try

    End Function

    Public Function FormatXML() As Boolean
        Dim doc As New System.Xml.XmlDocument
        doc.XmlResolver = Nothing

        ' Empty text returns False, as does a parse or save failure. Otherwise it returns True.
        If rtx.Text.Length = 0 Then Return Nothing
        Try
            ' A new GUID file name under WorkingDirectory\XML keeps each call from overwriting an
            ' earlier output. If that folder is missing, Save throws and the error message is
            ' shown.
            Dim fn As String = Var.SharedVariables.WorkingDirectory & "\XML\" & Guid.NewGuid.ToString & ".xml"

            doc.LoadXml(rtx.Text)
            doc.Save(fn) 'it reformats to the FileName w/o verification
            ' Reloading from the file shows the indented text and also makes this generated file
            ' the one OpenXMLEditor opens. Whether this reload succeeds is not checked.
            LoadSTREAM(fn)

        Catch ex As Exception
            MessageBox.Show(ex.Message, dlg.exclamation)
            Return False
        End Try
        Return True
    End Function

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatXML()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Text = GetClipboardText()
    End Sub

    Private Sub rtx_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.TextChanged
        Dim upperName As String = UCase(Me.Name)
        Call ChangePosition()
        ' Only controls named like "rtxtSendBody" (upper-cased to RTXTSENDBODY) or
        ' "EPOrichtextBox1", in any letter case, raise the shared event.
        If (upperName.StartsWith("RTXTSEND") Or upperName = "EPORICHTEXTBOX1") Then
            RaiseEvent TextChangedLORVATRO(e, rtx.Text)
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxHighLightSyntax()
    End Sub

    Public Sub HighLightSyntax2()
        ' Matches one tag from "<" up to the first ">", such as "<a b='1'>".
        Dim pattern As String = "<.[^>]*>"
        Me.CreateColor(pattern, Color.DarkGray, False)
    End Sub


    ''' <summary>
    ''' Colours each regex match by finding its text with rtx.Find from the current position,
    ''' selecting it, and optionally making it bold. The selection is left on the last match.
    ''' </summary>
    Private Sub CreateColor(ByVal myPattern As String, ByVal myColor As Color, ByVal myBold As Boolean)
        'Creates a color for a pattern
        Dim myStart As Integer = 0
        Dim matchLength As Integer = 0

        Dim auxText As String = rtx.Text
        While myStart > -1
            If myStart > rtx.Text.Length Then
                Exit Sub
            End If
            auxText = rtx.Text.Substring(myStart)
            Dim myMatch As String = System.Text.RegularExpressions.Regex.Match(auxText, myPattern).Value
            ' Find looks for the literal matched text, case-sensitively, from myStart, so the
            ' selection falls on its first occurrence at or after that point.
            myStart = rtx.Find(myMatch, myStart, RichTextBoxFinds.MatchCase)
            matchLength = myMatch.Length
            If (myStart = -1) Then
                Exit Sub
            End If
            rtx.Select(myStart, matchLength)
            rtx.SelectionColor = myColor
            If (myBold = True) Then
                rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)
            End If
            ' The next regex search starts one character past the end of this match.
            myStart = myStart + (matchLength + 1)
            If matchLength > rtx.Text.Length Then
                myStart = -1
            End If
        End While

    End Sub

    Public Property Caption() As String
        Get
            Return rtx.Text
        End Get
        Set(ByVal Value As String)
            rtx.Text = Value
        End Set
    End Property

    Private Sub ParseLine(ByVal line As String)
        ' The capturing group makes Split keep the separators as tokens. For example, "<a:b>"
        ' gives "", "<", "a", ":", "b", ">", "".
        Dim rgx As New Regex("([ \t{}<>():;=&""])")
        Dim tokens() As String = rgx.Split(line)

        For Each token As String In tokens
            rtx.SelectionColor = Color.Black
            rtx.SelectionFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            Dim found As Boolean = False
            Dim i As Integer = 0
            While i < keywords.Length
                If keywords(i) = token Then
                    rtx.SelectionColor = Color.Blue
                    rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)
                    found = True
                End If
                ' Only adds one to i. The Math.Min result is discarded.
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While
            i = 0
            ' A keyword match skips the operator check, so a token keeps the first styling it
            ' received.
            While Not found AndAlso i < operators.Length
                If operators(i) = token Then
                    rtx.SelectionColor = Color.Red
                    rtx.SelectionFont = New Font("Arial", 8, FontStyle.Bold)
                End If
                System.Math.Min(System.Threading.Interlocked.Increment(i), i - 1)
            End While
            ' Setting the colour and font first makes the inserted token take them, because it
            ' goes in at the caret.
            rtx.SelectedText = token
        Next

        ' After an insert the selection is empty, so this adds just a line break after the line.
        rtx.SelectedText = rtx.SelectedText & Environment.NewLine
    End Sub

    Private Sub HighLightSyntax(ByVal input As String)
        Dim strings() As String


        If input Is Nothing OrElse input = "" Then
        Else

            Const space = " "

            ' Each piece is rebuilt by ParseLine, which adds its own break, so the text keeps its
            ' line structure.
            Dim rgx As New Regex("\n")
            strings = rgx.Split(input)
            For Each Token As String In strings
                ParseLine(Token)
            Next Token
            ' Removes the break added after the last line. This only runs when at least one line
            ' was inserted, so the text is never empty here.
            rtx.Select(rtx.TextLength - 1, 1)
            rtx.SelectedText = ""

        End If

    End Sub

    Public Sub rtxHighLightSyntax()

        Dim myStart As Integer
        Dim myText As String
        myText = rtx.Text
        If myText Is Nothing OrElse myText = String.Empty Then IsEmpty = True Else IsEmpty = False

        myStart = rtx.SelectionStart

        ' Clearing and re-inserting token by token gives every token fresh colouring. The caret
        ' offset saved above is restored afterwards.
        rtx.Text = ""
        Call HighLightSyntax(myText)

        rtx.SelectionStart = myStart

    End Sub
    Public Sub rtxHighLightSyntaxBLACK()

        'Create a color for all the characters

        Dim myStart As Integer
        Dim myText As String
        myText = rtx.Text

        myStart = rtx.SelectionStart

        ' Resets every character to black, regular Arial 8, then leaves one character selected at
        ' the old caret position.
        rtx.SelectAll()
        rtx.SelectionColor = Color.Black
        rtx.SelectionFont = New Font("Arial", 8, FontStyle.Regular)

        rtx.SelectionStart = myStart
        rtx.Select(myStart, 1)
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
    ''' <summary>
    ''' With draw True, the frame is filled in the foreground colour and then again, inset by 4% of
    ''' the height, in the state's background colour, which leaves a border ring. Otherwise only the
    ''' background fill is drawn.
    ''' </summary>
    Public Sub DrawRectangle(ByVal draw As Boolean)
        If draw Then
            If Not pActive Then
                Call DrawElipse(EPOcolors.foreColorControls, pRatio)
                Call DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio, 4)
            Else
                Call DrawElipse(EPOcolors.foreColorControls, pRatio)
                Call DrawElipse(EPOcolors.background(EPOcolors.enm.active), pRatio, 4)
            End If
            Return
        End If

        If Not pActive Then
            Call DrawElipse(EPOcolors.background(EPOcolors.enm.unactive), pRatio)
        Else
            Call DrawElipse(EPOcolors.background(EPOcolors.enm.active), pRatio)
        End If

        Return
    End Sub
    Public Property Ratio() As Integer
        Get
            Return pRatio
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' MyBase.OnPaint raises the Paint handlers attached to this control before the frame is drawn.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Drawing the frame in rtx's back colour makes the border area match the text box.
        Call DrawElipse(rtx.BackColor, pRatio)
        ChangeColors()
    End Sub

    ''' <summary>
    ''' Draws a filled rounded rectangle straight onto the control's window: four corner circles
    ''' plus three bands. depression insets it by that percentage of the height. Because this is not
    ''' the PaintEventArgs graphics, OnPaint has to redraw it.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As Color, Optional ByVal myRatio As Byte = 90, Optional ByVal depression As Byte = 0)

        Dim brushColor As New SolidBrush(myColor)

        Dim hwnd As IntPtr = New IntPtr()
        Dim fWidth As Double
        ' Example: with Height 200, Width 300 and myRatio 3, fWidth is 6, X is 294 and Y is 194,
        ' so the corner circles sit at 0 and 293 across, and at 0 and 193 down.
        fWidth = Me.Height * myRatio / 100
        Dim X As Double = Me.Width - fWidth
        Dim Y As Double = Me.Height - fWidth
        Dim depresioninY As Double = Me.Height * depression / 100
        hwnd = Me.Handle
        Dim g As Graphics = Graphics.FromHwnd(hwnd)
        Dim rect1 As New Rectangle(0 + depresioninY, 0 + depresioninY, fWidth, fWidth)
        g.FillPie(brushColor, rect1, 0, 360)

        Dim rect2 As New Rectangle(X - depresioninY - 1, 0 + depresioninY, fWidth, fWidth)
        g.FillPie(brushColor, rect2, 0, 360)

        Dim rect3 As New Rectangle(0 + depresioninY, Y - depresioninY - 1, fWidth, fWidth)
        g.FillPie(brushColor, rect3, 0, 360)

        Dim rect4 As New Rectangle(X - depresioninY - 1, Y - depresioninY - 1, fWidth, fWidth)
        g.FillPie(brushColor, rect4, 0, 360)

        ' The middle band runs the full width, from half a circle below the top to half a circle
        ' above the bottom. The two narrower bands fill the top and bottom edges between the
        ' corner circles.
        Dim myrect As New Rectangle(0 + depresioninY, (fWidth / 2) + depresioninY, X + fWidth - (2 * depresioninY), Y - (2 * depresioninY))
        g.FillRectangle(brushColor, myrect)

        Dim myrect2 As New Rectangle((fWidth / 2) + depresioninY, 0 + depresioninY, X - (2 * depresioninY), (fWidth / 2))
        g.FillRectangle(brushColor, myrect2)

        Dim myrect3 As New Rectangle((fWidth / 2) + depresioninY, (Y + (fWidth / 2)) - depresioninY, X - (2 * depresioninY), (fWidth / 2))
        g.FillRectangle(brushColor, myrect3)
        brushColor.Dispose()
        g.Dispose()

    End Sub

    Private Sub rtx_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtx.MouseMove
    End Sub

    ''' <summary>
    ''' With no call to MyBase.OnMouseMove, MouseMove handlers attached to this control are not
    ''' raised.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub EPOrichtextBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = EPOcolors.backColorControls
    End Sub


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        showFind()
    End Sub

    Private Sub btnMenu_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.myClick
        Dim menuLocation As New Point
        menuLocation.X = 10
        menuLocation.Y = 10
        ' Opens the menu 10 pixels right of and below the button's top-left corner.
        ContextMenuStrip1.Show(btnMenu, menuLocation)
    End Sub

    Private Sub btnUndoRight_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Redo()
    End Sub

    Private Sub btnUndoLeft_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Undo()
    End Sub

    Private Sub ChangePosition()
        Dim pos As Integer = rtx.GetPositionFromCharIndex(0).Y

    End Sub

    Private Function CheckNewLine(ByVal myText As String) As Boolean
        If CChar(myText.Substring(myText.Length - 1, 1)).GetHashCode() = 655370 Then Return True
        Return False
    End Function

    Private Sub rtx_VScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.VScroll
        Call ChangePosition()
    End Sub

    Public Property showUndoLeft() As Boolean
        Get
            Return pshowUndoLeft
        End Get
        Set(ByVal Value As Boolean)
            pshowUndoLeft = Value
        End Set
    End Property

    Public Property showUndoRight() As Boolean
        Get
            Return pshowUndoRight
        End Get
        Set(ByVal Value As Boolean)
            pshowUndoRight = Value
        End Set
    End Property
    Private pshowMenu As Boolean = True
    Public Property showMenu() As Boolean
        Get
            Return pshowMenu
        End Get
        Set(ByVal Value As Boolean)
            pshowMenu = Value
            ' Unlike the undo flags, this setter also shows or hides the button at once.
            btnMenu.Visible = Value

        End Set
    End Property

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub OpenXMLEditor()
        Try
            ' Process.Start with a file path opens it in the application the shell associates with
            ' it. When no file has been loaded, pfileName is Nothing, the call throws, and the
            ' message is shown.
            Process.Start(pfileName)

        Catch
            MessageBox.Show(Err.Description, dlg.exclamation)
        End Try

    End Sub

    Private Sub btnEditor2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenXMLEditor()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Save()
    End Sub

    Private Sub FormatXMLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FormatXMLToolStripMenuItem.Click
        FormatXML()
    End Sub

    Private Sub SaveXMLToFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveXMLToFileToolStripMenuItem.Click
        Save()
    End Sub

    Private Sub PasteFromClipboardToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteFromClipboardToolStripMenuItem.Click
        Dim clipText As String = GetClipboardText()
        If clipText IsNot Nothing Then rtx.Text = clipText
    End Sub

    Private Sub HighLightSyntaxToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HighLightSyntaxToolStripMenuItem.Click
        rtxHighLightSyntax()
    End Sub

    Private Sub NormalSyntaxToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NormalSyntaxToolStripMenuItem.Click
        rtxHighLightSyntaxBLACK()
    End Sub

    Private Sub HTMLUnicodeEncodingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HTMLUnicodeEncodingToolStripMenuItem.Click
        rtx.Text = ClassSharedFunctions.ConvertToHTML_(rtx.Text)
    End Sub

    Private Sub HTMLUnicodecharEncodingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HTMLUnicodecharEncodingToolStripMenuItem.Click
        rtx.Text = ClassSharedFunctions.ConvertToHTML_back(rtx.Text)
    End Sub

    Private Sub FindToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FindToolStripMenuItem.Click
        showFind()
    End Sub

    Private Sub OpenXMLEditorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        OpenXMLEditor()
    End Sub


End Class
