' Adds XSLT preview, selection formatting, content-type detection and line-number placement to a
' control that shows text in two rich text panes, rtx and rtx2. Turning XSLT on moves the text of
' rtx into rtx2 and remembers its file in pFileName2. Each transformation then writes an output
' file named after pFileName2_orig and the stylesheet, points pFileName1 at that file, and loads
' it back into rtx. Font, colour and style edits work on the selection in rtx, copying it through
' the scratch box rtbTemp. Every text change in rtx2 reclassifies its content into enmXMLType,
' which the Format menu uses to choose a formatter. Scroll, resize and font handlers do nothing
' while bInitialite is set.
Imports System.Xml.Xsl
Imports System.IO
Imports LORVATRO.WELRETRO.Classes
Imports WELRETRO.EPOXML
Imports LORVATRO.UI.Forms
Imports LORVATRO

Partial Public Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Paints a filled rounded rectangle straight onto the control's window. The corner diameter is
    ''' ratio percent of Height, and the shape is inset by depression percent of Height on every
    ''' side. Because the drawing goes through FromHwnd and not through a Paint handler, the next
    ''' repaint of the control erases it.
    ''' </summary>
    Private Sub DrawElipse(ByVal myColor As System.Drawing.Color, Optional ByVal ratio As Byte = 90, Optional ByVal depression As Byte = 0)

        Dim g As System.Drawing.Graphics
        Dim tmpBrush As System.Drawing.SolidBrush
        Dim formHandle = New IntPtr

        tmpBrush = New System.Drawing.SolidBrush(myColor)

        ' Example: Height 40 and ratio 90 give a diameter of 36. With Width 200, width becomes 164
        ' and height becomes 4, which are the left and top offsets of the right and bottom corner
        ' circles.
        Dim cercleDiameter As Double = (Me.Height * ratio) / 100
        'centre
        Dim width As Double = Me.Width - cercleDiameter
        Dim height As Double = Me.Height - cercleDiameter

        ' Determine the ellipse's bounding rectangle.

        Dim depression1 As Double
        ' With depression 10 and Height 40 the inset is 4 pixels, so every shape moves 4 pixels in
        ' from its edge. The Double values are rounded to Integer when the Rectangle structures
        ' are built.
        depression1 = (Me.Height * depression) / 100

        formHandle = Me.Handle

        g = System.Drawing.Graphics.FromHwnd(formHandle)

        'Quart elipse top left
        g.FillPie(tmpBrush, New System.Drawing.Rectangle(0 + depression1, 0 + depression1, cercleDiameter, cercleDiameter), 0, 360)

        'Top right
        g.FillPie(tmpBrush, New System.Drawing.Rectangle(width - depression1 - 1, 0 + depression1, cercleDiameter, cercleDiameter), 0, 360)

        'bottom left
        g.FillPie(tmpBrush, New System.Drawing.Rectangle(0 + depression1, height - depression1 - 1, cercleDiameter, cercleDiameter), 0, 360)
        'bottom right
        g.FillPie(tmpBrush, New System.Drawing.Rectangle(width - depression1 - 1, height - depression1 - 1, cercleDiameter, cercleDiameter), 0, 360)

        ' Middle band across the full width, between the centres of the top and bottom circles. In
        ' the example it is 200 wide and 4 tall, starting at y 18.
        g.FillRectangle(tmpBrush, New System.Drawing.Rectangle(0 + depression1, cercleDiameter / 2 + depression1, width + cercleDiameter - 2 * depression1, height - 2 * depression1))
        ' Top band between the two top circles, half a diameter tall, which fills the gap along
        ' the upper edge.
        g.FillRectangle(tmpBrush, New System.Drawing.Rectangle(cercleDiameter / 2 + depression1, 0 + depression1, width - 2 * depression1, cercleDiameter / 2))
        ' Bottom band between the two bottom circles, placed half a diameter below the middle
        ' band.
        g.FillRectangle(tmpBrush, New System.Drawing.Rectangle(cercleDiameter / 2 + depression1, height + cercleDiameter / 2 - depression1, width - 2 * depression1, cercleDiameter / 2))

        ' Both GDI objects are released here because the Graphics is created fresh on every call.
        g.Dispose()
        tmpBrush.Dispose()
    End Sub

    Private Sub rtx_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtx.MouseMove
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    ''' <summary>
    ''' Sets the same panel state as Load, except that SplitContainer1 stays as it is, so the XSLT
    ''' pane is not touched.
    ''' </summary>
    Public Sub CollapsePanels()
        Me.BackColor = EPOcolors.backColorControls
        Me.SplitContainer3.Panel2Collapsed = True
        Me.SplitContainer2.Panel2Collapsed = True
    End Sub

    ''' <summary>
    ''' Starts with every secondary panel collapsed, including SplitContainer1 (the XSLT pane). It
    ''' also points LocalSetting at the options file under the shared working directory.
    ''' </summary>
    Private Sub EPOrichtextBoxXML2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.BackColor = EPOcolors.backColorControls
        Me.SplitContainer3.Panel2Collapsed = True
        Me.SplitContainer2.Panel2Collapsed = True
        SplitContainer1.Panel2Collapsed = True
        LocalSetting = Var.SharedVariables.WorkingDirectory & "\config\options.xml"

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowFind(Me.Name, Me.rtx.Name, False)
    End Sub

    Private Sub btnMenu_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnUndoRight_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Redo()
    End Sub

    Private Sub btnUndoLeft_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Undo()
    End Sub

    Private Sub ChangePosition()
        Dim positionY As Integer = Me.rtx.GetPositionFromCharIndex(0).Y
    End Sub
    ''' <summary>
    ''' Substring(Length - 1) throws on an empty string. Otherwise the hash code of the last
    ''' character is compared against a fixed constant.
    ''' </summary>
    Private Function CheckNewLine(ByVal text As String) As Boolean
        Dim mychar As Char = text.Substring(text.Length - 1, 1)
        If mychar.GetHashCode() = 655370 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keeps the line-number label in step with the scrolled text. It does nothing while
    ''' bInitialite is set.
    ''' </summary>
    Private Sub rtx_VScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.VScroll
        If Not bInitialite Then
            Dim rest As Integer
            ChangePosition()

            Dim location As Point = Me.rtx.GetPositionFromCharIndex(0)
            ' The Y of character 0 goes negative as the text scrolls up. VB's Mod keeps the sign
            ' of the dividend, so the result is the partial-line offset. Example: Y = -50 with a
            ' font height of 15 gives -50 Mod 16 = -2, and 29 after adding 31.
            rest = location.Y Mod (rtx.Font.Height + 1)
            rest = rest + 31
            numberLabel.Location = New Point(0, rest)

            ' The label is made 3 pixels taller than rtx, so shifting it up by the partial-line
            ' offset still leaves it covering the whole visible height.
            numberLabel.Height = rtx.Height + 3
            updateNumberLabel()
        End If
    End Sub

    ''' <summary>
    ''' Stores a display flag only. Nothing in this part reads it.
    ''' </summary>
    Public Property showUndoLeft() As Boolean
        Get
            Return pShowUndoLeft
        End Get
        Set(ByVal value As Boolean)
            pShowUndoLeft = value
        End Set
    End Property
    Public Property showUndoRight() As Boolean
        Get
            Return pShowUndoRight
        End Get
        Set(ByVal value As Boolean)
            pShowUndoRight = value
        End Set
    End Property
    Public Property showMenu() As Boolean
        Get
            Return pshowMenu
        End Get
        Set(ByVal value As Boolean)
            pshowMenu = value
        End Set
    End Property

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub OpenXMLEditor(ByVal FileName As String)
        ' Open the file with its associated program
        Try
            System.Diagnostics.Process.Start(FileName)
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.exclamation)
        End Try
    End Sub

    Private Sub btnEditor2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenXMLEditor(pFileName1)
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Save1()
    End Sub

    ''' <summary>
    ''' Chooses the formatter from the type that DetectSourceInfo last detected. For html and txt
    ''' nothing happens, so text detected as HTML (for example anything containing "&lt;br /&gt;")
    ''' cannot be formatted from this menu.
    ''' </summary>
    Private Sub FormatXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFormat.Click
        If enmXMLType = enmContentType.xml Or enmXMLType = enmContentType.xsd Or enmXMLType = enmContentType.wsdl Then
            FormatXML1(True)
        ElseIf enmXMLType = enmContentType.json Then
            FormatJSON()
        End If
    End Sub

    Private Sub SaveXMLToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Save1()
    End Sub

    ''' <summary>
    ''' Replaces the whole of rtx with the clipboard text; it is not inserted at the caret.
    ''' </summary>
    Private Sub PasteFromClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtx.Text = GetClipboardText()
    End Sub

    Private Sub HighLightSyntaxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxHighLightSyntax()
    End Sub

    Private Sub NormalSyntaxToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rtxHighLightSyntaxBLACK()
    End Sub

    Private Sub HTMLUnicodeEncodingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HTMLUnicodecharEncodingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        ShowFind(Me.Name, Me.rtx.Name, False)
    End Sub

    Private Sub OpenXMLEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent OpenXMLEditorEvent(pFileName1, Me.Name)

    End Sub
    ''' <summary>
    ''' Goes through the XSLT property so that the setter's pane swap and transformation run before
    ''' listeners get the new value.
    ''' </summary>
    Private Sub mnuItemTransformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        XSLT = Not XSLT
        RaiseEvent XSLTChangedLORVATRO(XSLT)
    End Sub
    ''' <summary>
    ''' Leaves transformation view for the host. It hides the XSLT controls and collapses the pane
    ''' but leaves bXSLT unchanged, since only the XSLT setter writes it.
    ''' </summary>
    Public Sub Transformation(ByVal Value As Boolean, ByVal Source As String)
        SplitContainer1.Panel2Collapsed = Not Value
        Me.btnEdit.Visible = False
        Me.btnOpenFile.Visible = False
        Me.btnRefresh.Visible = False
        Me.lblXSLT.Visible = False
        Me.txtXSLT.Visible = False
        Me.txtHttpResponse.Visible = True
        ' pFileName1 may point at a generated output file. Restoring it from pFileName2 makes
        ' later saves and editor calls target the source file again.
        If Not pFileName2 Is Nothing Then
            pFileName1 = pFileName2
        End If
        ' When rtx2 holds the source text, that text goes back into rtx, and rtx2 receives the
        ' Source passed in.
        If rtx2.TextLength > 0 Then
            rtx.Text = rtx2.Text
            rtx2.Text = Source
        End If
    End Sub

    ''' <summary>
    ''' Setting it to True moves the current text and file name into the rtx2/pFileName2 side and
    ''' clears rtx. Setting it to False moves them back. The swap runs whenever the value is
    ''' assigned, even if it is unchanged.
    ''' </summary>
    Public Property XSLT() As Boolean
        Get
            Return bXSLT
        End Get
        Set(ByVal value As Boolean)

            ' The XSLT controls and the response box are mutually exclusive: one is visible
            ' exactly when the other is hidden.
            SplitContainer1.Panel2Collapsed = Not value

            bXSLT = value
            Me.btnEdit.Visible = value
            Me.btnOpenFile.Visible = value
            Me.btnRefresh.Visible = value
            Me.lblXSLT.Visible = value
            Me.txtXSLT.Visible = value
            Me.txtHttpResponse.Visible = Not value

            If Not bXSLT Then
                'Retrieves the original
                If Not pFileName2 Is Nothing Then
                    pFileName1 = pFileName2
                End If

                ' Checking the length guards against wiping rtx when rtx2 was never filled, for
                ' example when XSLT is set to False twice.
                If rtx2.TextLength > 0 Then
                    rtx.Text = rtx2.Text
                    rtx2.Text = ""
                End If

            Else
                ' rtx is cleared so that it ends up holding only the transformation output.
                rtx2.Text = rtx.Text
                rtx.Text = ""
                If Not pFileName1 Is Nothing Then
                    pFileName2 = pFileName1
                End If

                ' A transformation runs at once only if a stylesheet path is already known.
                ' Otherwise rtx stays empty until one is chosen or btnRefresh is clicked.
                If txtXSLT.TextLength > 0 Then
                    ApplyTransformation(pFileName2, txtXSLT.Text, CreateTransformedName())
                End If
            End If

        End Set
    End Property
    Public Property StrOriginalFile() As String
        Get
            Return (pStrOriginalFile)
        End Get
        Set(ByVal value As String)
            pStrOriginalFile = value
        End Set
    End Property
    Private Sub btnOpenFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenFile.Click
        Dim ofle As New OpenFileDialog

        ofle.CheckFileExists = True
        ofle.CheckPathExists = True
        ofle.AddExtension = True
        ' Each Filter entry is a description followed by its pattern after the bar, giving three
        ' entries, the last being all files.
        ofle.DefaultExt = "*.xsl"
        ofle.Filter = "XSL files (*.xsl)|*.xsl;|" +
             "XSLT files (*.xslt)|*.xslt;|" +
             "All files (*.*)|*.*"

        If ofle.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtXSLT.Text = ofle.FileName
            ' Pumps pending messages and repaints so the chosen path shows before the
            ' transformation blocks the UI thread.
            Application.DoEvents()
            Me.Refresh()
            ApplyTransformation(pFileName2, txtXSLT.Text, CreateTransformedName())
        End If
    End Sub
    ''' <summary>
    ''' Builds the output path as the source directory, then the source base name, an underscore,
    ''' the stylesheet base name and ".xml". Example: source C:\data\order.xml and stylesheet
    ''' toHtml.xsl give C:\data\order_toHtml.xml.
    ''' </summary>
    Private Function CreateTransformedName() As String
        Dim tmpName As String

        tmpName = System.IO.Path.GetDirectoryName(pFileName2_orig) + "\" +
                    System.IO.Path.GetFileNameWithoutExtension(pFileName2_orig) + "_" +
                    System.IO.Path.GetFileNameWithoutExtension(txtXSLT.Text) + ".xml"

        ' An existing output from an earlier run is deleted, so a failed transformation cannot
        ' leave stale content for the later load.
        If System.IO.File.Exists(tmpName) Then
            System.IO.File.Delete(tmpName)
        End If
        ' This is a side effect of building the name. Callers evaluate it as an argument, so
        ' pFileName1 moves to the output path before ApplyTransformation starts, even if that call
        ' then exits early.
        pFileName1 = tmpName
        Return tmpName
    End Function

    ''' <summary>
    ''' Compiles FileNameXSLT, transforms the file FileNameXML into the file OutPutXML, then loads
    ''' the output into rtx and formats it as XML. All three arguments are file paths, not document
    ''' text.
    ''' </summary>
    Public Sub ApplyTransformation(ByVal FileNameXML As String, ByVal FileNameXSLT As String, ByVal OutPutXML As String)
        ' With no source file there is nothing to transform. The method writes only a debug trace
        ' and returns without changing the panes.
        If FileNameXML Is Nothing Then
            System.Diagnostics.Debug.WriteLine("No input file for the transofrmation!")
            Exit Sub
        End If
        Dim myxsltCompiledTransform As XslCompiledTransform = New XslCompiledTransform()

        ' A load or transform error is reported to the user, and the method still goes on to try
        ' loading the output file.
        Try
            myxsltCompiledTransform.Load(FileNameXSLT)
            myxsltCompiledTransform.Transform(FileNameXML, OutPutXML)
        Catch
            MessageBox.Show("XSLT transformation " + Err.Description.ToString, msgboxLORVATRO.dlg.err)
        End Try
        ' Errors while loading or formatting the output are discarded, so after a failed transform
        ' rtx may stay empty with no second message.
        Try
            LoadSTREAM1(OutPutXML)
            FormatXML1(True)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reruns the current stylesheet against the saved source. This picks up stylesheet edits made
    ''' outside the control.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        ApplyTransformation(pFileName2, txtXSLT.Text, CreateTransformedName())
    End Sub

    Private Sub toolSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When no file has been associated yet, the stream is saved under the fixed name
        ' "filename".
        If pFileName1 Is Nothing Then
            pFileName1 = "filename"
        End If
        SaveSTREAM1(pFileName1)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        FormatXML2()
    End Sub

    ''' <summary>
    ''' Saves the rtx2 pane under pFileName2, which holds the source file while XSLT view is on.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        SaveSTREAM2(pFileName2)
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Save2()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Replaces the whole rtx2 text with the output of the shared conversion; the next handler
        ' applies the reverse conversion.
        rtx2.Text = ClassSharedFunctions.ConvertToHTML_(rtx2.Text)
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        rtx2.Text = ClassSharedFunctions.ConvertToHTML_back(rtx2.Text)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowFind(Me.Name, Me.rtx2.Name, False)
    End Sub

    Private Sub EpObutton1_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the current stylesheet in a result window for editing. The True argument lets the
    ''' reader detect the encoding from a byte order mark.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEdit.Click
        If txtXSLT.TextLength > 0 Then
            Dim tr As StreamReader = Nothing
            Dim msg As String = Nothing
            Try
                tr = New StreamReader(txtXSLT.Text, True)
                msg = tr.ReadToEnd()
                Dim frmRes As New frmResult(msg, txtXSLT.Text)
                frmRes.TopMost = True
                ' Subscribing to Saved means that saving in the window updates the stylesheet path
                ' here and transforms again.
                AddHandler frmRes.Saved, AddressOf Saved
                frmRes.Show()
                frmRes.TopMost = True
            Catch
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
            Finally
                ' The reader is closed in Finally because an exception from reading or from
                ' creating the window would otherwise leave the file open.
                If tr IsNot Nothing Then
                    tr.Close()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Called through the Saved event of the edit window opened by btnEdit_Click, with the path
    ''' that was saved.
    ''' </summary>
    Public Sub Saved(ByVal FileName As String)
        txtXSLT.Text = FileName
        ApplyTransformation(pFileName2, txtXSLT.Text, CreateTransformedName())
    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Sets the size of every character in the selection while keeping each one's family and style.
    ''' Sizes of zero or less are rejected with an exception before anything changes.
    ''' </summary>
    Public Sub ChangeFontSize(ByVal fontSize As Single)

        If fontSize <= 0 Then
            Throw New InvalidProgramException("Invalid font size parameter to ChangeFontSize")
        End If

        Dim start As Integer = Me.rtx.SelectionStart
        Dim length As Integer = Me.rtx.SelectionLength
        Dim position As Integer = 0
        ' SelectionFont is Nothing when the selection mixes fonts. In that case, and for
        ' selections of two or more characters, the per-character path below is taken.
        If length <= 1 AndAlso rtx.SelectionFont IsNot Nothing Then
            ' as with font style, if there's zero or one characters selected we can change the
            ' selection font directly
            rtx.SelectionFont = New Font(rtx.SelectionFont.FontFamily, fontSize, rtx.SelectionFont.Style)
        Else
            ' Otherwise we must loop through each character, setting as we go along
            ' Since using Select() will change the value of .SelectionStart we'll use a
            ' temporary control
            rtbTemp.Rtf = rtx.SelectedRtf
            ' rtbTemp holds only the selected RTF, so its characters are indexed from 0 (position
            ' never changes). Example: a 3-character selection visits indexes 0, 1 and 2.
            For index As Integer = 0 To length - 1
                rtbTemp.Select(position + index, 1)
                ' Each character keeps its own family and style, so a bold word inside the
                ' selection stays bold at the new size.
                rtbTemp.SelectionFont = New Font(rtbTemp.SelectionFont.FontFamily, fontSize, rtbTemp.SelectionFont.Style)
            Next
            ' now that the font properties of each individual character have been set in our temp
            ' control we can retrieve the complete rich text value including all styling information
            rtbTemp.Select(position, length)
            ' Writing SelectedRtf replaces the selection in rtx with the restyled copy. The Select
            ' call after it restores the original start and length.
            rtx.SelectedRtf = rtbTemp.SelectedRtf
            ' restore the selection as when we began
            rtx.Select(start, length)
        End If

    End Sub
    ''' <summary>
    ''' Same approach as ChangeFontSize, but it replaces the family and keeps each character's size
    ''' and style. The family name is not checked.
    ''' </summary>
    Public Sub ChangeFont(ByVal fontFamily As String)
        Dim length As Integer
        Dim start As Integer = Me.rtx.SelectionStart
        length = Me.rtx.SelectionLength
        Dim position As Integer = 0
        If length <= 1 AndAlso rtx.SelectionFont IsNot Nothing Then
            rtx.SelectionFont = New Font(fontFamily, rtx.SelectionFont.Size, rtx.SelectionFont.Style)
        Else
            rtbTemp.Rtf = rtx.SelectedRtf
            Dim index As Integer
            For index = 0 To length - 1
                rtbTemp.Select(position + index, 1)
                rtbTemp.SelectionFont = New Font(fontFamily, rtbTemp.SelectionFont.Size, rtbTemp.SelectionFont.Style)
            Next
            rtbTemp.Select(position, length)
            rtx.SelectedRtf = rtbTemp.SelectedRtf
            rtx.Select(start, length)
        End If
    End Sub
    ''' <summary>
    ''' Colours the selection. The direct path assigns SelectionColor; longer or mixed-font
    ''' selections go through rtbTemp so each character keeps its own font.
    ''' </summary>
    Public Sub ChangeFontColor(ByVal newColor As Color)
        Dim length As Integer
        Dim start As Integer = Me.rtx.SelectionStart
        length = Me.rtx.SelectionLength
        Dim position As Integer = 0
        If length <= 1 AndAlso rtx.SelectionFont IsNot Nothing Then
            ' as with font style, if there's zero or one characters selected we can change the
            ' selection font directly
            rtx.SelectionColor = newColor
        Else
            ' Otherwise we must loop through each character, setting as we go along
            ' Since using Select() will change the value of .SelectionStart we'll use a
            ' temporary control
            rtbTemp.Rtf = rtx.SelectedRtf
            Dim index As Integer
            For index = 0 To length - 1
                rtbTemp.Select(position + index, 1)
                rtbTemp.SelectionColor = newColor
            Next
            ' now that the font properties of each individual character have been set in our temp
            ' control we can retrieve the complete rich text value including all styling information
            rtbTemp.Select(position, length)
            rtx.SelectedRtf = rtbTemp.SelectedRtf
            ' restore the selection as when we began
            rtx.Select(start, length)
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes one style flag on the selection. Only Bold, Italic, Strikeout or Underline
    ''' on its own is accepted; Regular or a combination such as Bold Or Italic throws.
    ''' </summary>
    Public Sub ChangeFontStyle(ByVal style As FontStyle, ByVal add As Boolean)

        If style <> FontStyle.Bold AndAlso style <> FontStyle.Italic AndAlso _
           style <> FontStyle.Strikeout AndAlso style <> FontStyle.Underline Then
            Throw New InvalidProgramException("Invalid style parameter to ChangeFontStyle")
        End If

        Dim start As Integer = Me.rtx.SelectionStart
        Dim length As Integer = Me.rtx.SelectionLength
        Dim position As Integer = 0
        If length <= 1 AndAlso rtx.SelectionFont IsNot Nothing Then
            ' as with font style, if there's zero or one characters selected we can change the
            ' selection font directly
            If add Then
                ' Adding uses Or, so existing flags remain. Removing uses And Not: Bold Or Italic
                ' (value 3) with Bold (1) removed gives 3 And Not 1 = 2, which is Italic.
                rtx.SelectionFont = New Font(rtx.SelectionFont, rtx.SelectionFont.Style Or style)
            Else
                rtx.SelectionFont = New Font(rtx.SelectionFont, rtx.SelectionFont.Style And (Not style))
            End If
        Else
            ' Otherwise we must loop through each character, setting as we go along
            ' Since using Select() will change the value of .SelectionStart we'll use a
            ' temporary control
            rtbTemp.Rtf = rtx.SelectedRtf
            ' In a mixed selection each character keeps its other flags, so only the requested
            ' flag changes.
            For index As Integer = 0 To length - 1
                rtbTemp.Select(position + index, 1)
                If add Then
                    rtbTemp.SelectionFont = New Font(rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style Or style)
                Else
                    rtbTemp.SelectionFont = New Font(rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style And (Not style))
                End If
            Next
            ' now that the font properties of each individual character have been set in our temp
            ' control we can retrieve the complete rich text value including all styling information
            rtbTemp.Select(position, length)
            rtx.SelectedRtf = rtbTemp.SelectedRtf
            ' restore the selection as when we began
            rtx.Select(start, length)
        End If

    End Sub
    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TimesNewRomanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub FontToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ArialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MicrosotfSansSerifToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TahomaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TimesNewRomanToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub VerdanaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The Static flag begins True, so the first click adds bold and the next removes it. It
    ''' follows the click count, not the current style of the selection.
    ''' </summary>
    Private Sub BoldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static r As Boolean = True
        ChangeFontStyle(FontStyle.Bold, r)
        r = Not r
    End Sub
    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static t As Boolean = True
        ChangeFontStyle(FontStyle.Italic, t)
        t = Not t
    End Sub

    Private Sub ColorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFontColor(Color.Red)
    End Sub

    Private Sub GreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFontColor(Color.Green)
    End Sub

    Private Sub BlueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFontColor(Color.Blue)
    End Sub

    Private Sub BlackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFontColor(Color.Black)
    End Sub

    ''' <summary>
    ''' Reloads rtx from pFileName1, which after a transformation is the output file.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadSTREAM1(pFileName1)
    End Sub

    ''' <summary>
    ''' Reclassifies the rtx2 content on every edit and refreshes its line numbers. URL detection is
    ''' switched off so links are not highlighted.
    ''' </summary>
    Private Sub rtx2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx2.TextChanged

        If Not bInitialite Then
            rtx2.DetectUrls = False


            DetectSourceInfo(LabelTyp3, LabelTyp4, rtx2)

            updateNumberLabel()

        End If
    End Sub

    ''' <summary>
    ''' DetectSourceInfo overwrites the backing field on every text change in rtx2, so a value set
    ''' here lasts only until the next change.
    ''' </summary>
    Public Property eXMLType() As enmContentType
        Get
            Return enmXMLType
        End Get
        Set(ByVal value As enmContentType)
            enmXMLType = value
        End Set
    End Property
    ''' <summary>
    ''' Only the outer characters are checked and the text is not parsed. Example: " [1,2] " gives
    ''' True and "{a" gives False.
    ''' </summary>
    Private Function IsJSON(ByVal input As String) As Boolean
        ' Simplified check: starts with { and ends with } or starts with [ and ends with ]
        input = input.Trim()
        Return (input.StartsWith("{") AndAlso input.EndsWith("}")) OrElse (input.StartsWith("[") AndAlso input.EndsWith("]"))
    End Function
    ''' <summary>
    ''' Classifies the text of rr and sets both labels and the shared enmXMLType. The checks run in
    ''' sequence and each match overwrites the one before, so the last matching rule wins. A SOAP
    ''' envelope first matches the generic XML rule and then becomes "SOAP message". JSON with the
    ''' OPERATION and URI keys ends as "LORVATRO MELDETIX JSON IF". Reordering the blocks changes
    ''' the result.
    ''' </summary>
    Private Sub DetectSourceInfo(ByVal label1 As Label, ByVal label2 As Label, ByVal rr As RichTextBox)
        ' Records whether any rule matched. When none does, the labels are hidden and the type
        ' falls back to txt.
        Dim bDetected As Boolean
        Try
            bDetected = False

            ' Any text wrapped in angle brackets counts as XML. Later rules can override it.
            If rr.Text.Trim().StartsWith("<") And rr.Text.Trim.EndsWith(">") Then
                enmXMLType = enmContentType.xml
                label1.Visible = True
                label2.Visible = True
                label1.Text = "XML"
                label2.Text = "XML"
                bDetected = True
            End If
            ' Either marker is enough, even inside XML, so an XML document that contains "<br />"
            ' ends up classified as html.
            If rr.Text.IndexOf("<br />") > -1 Or rr.Text.IndexOf("<!DOCTYPE html") > -1 Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "HTML"
                label2.Text = "HTML"
                bDetected = True
                enmXMLType = enmContentType.html
            End If


            If rr.Text.IndexOf("http://www.w3.org/2001/XMLSchema") > -1 Then
                ' The schema namespace alone is not enough; an element declaration is required
                ' too, so ordinary XML that merely refers to the namespace stays xml.
                If rr.Text.IndexOf(":element") > -1 Then
                    label1.Visible = True
                    label2.Visible = True
                    label1.Text = "XSD schema"
                    label2.Text = "XSD schema"
                    bDetected = True
                    enmXMLType = enmContentType.xsd
                End If
            End If
            If rr.Text.IndexOf("http://schemas.xmlsoap.org/wsdl") > -1 Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "WSDL schema"
                label2.Text = "WSDL schema"
                bDetected = True
                enmXMLType = enmContentType.wsdl
            End If


            ' All three markers are required, and "Envelope " must be followed by a space.
            If rr.Text.IndexOf("http://schemas.xmlsoap.org/soap/envelope") > -1 And rr.Text.IndexOf("Envelope ") > -1 And rr.Text.IndexOf("Body") > -1 Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "SOAP message"
                label2.Text = "SOAP message"
                bDetected = True
                enmXMLType = enmContentType.xml
            End If

            If rr.Text.IndexOf("<EPOFMIF_OPERATION>") > -1 And rr.Text.IndexOf("<EPOFMIF_URI>") > -1 And rr.Text.IndexOf("<EPOFMIF_REQUEST>") > -1 Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "LORVATRO MELDETIX XML IF"
                label2.Text = "LORVATRO MELDETIX XML IF"
                bDetected = True
                enmXMLType = enmContentType.xml
            End If


            ' Detect JSON
            If IsJSON(rr.Text) Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "JSON message"
                label2.Text = "JSON message"
                bDetected = True
                enmXMLType = enmContentType.json
            End If

            If rr.Text.IndexOf("""OPERATION"":""") > -1 And rr.Text.IndexOf("""URI"":""") > -1 Then
                label1.Visible = True
                label2.Visible = True
                label1.Text = "LORVATRO MELDETIX JSON IF"
                label2.Text = "LORVATRO MELDETIX JSON IF"
                bDetected = True
                enmXMLType = enmContentType.json
            End If

            ' Any exception is discarded, which leaves the labels and type as the last matching
            ' rule set them.
            If bDetected = False Then
                label1.Visible = False
                label2.Visible = False
                enmXMLType = enmContentType.txt
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same offset calculation as for rtx, but with no fixed 31-pixel shift and no height change.
    ''' </summary>
    Private Sub rtx2_VScroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx2.VScroll
        Dim x As Integer
        If Not bInitialite Then
            Dim location As Point = Me.rtx2.GetPositionFromCharIndex(0)
            x = location.Y Mod (rtx2.Font.Height + 1)
            numberLabel2.Location = New Point(0, x)
            updateNumberLabel2()
        End If
    End Sub

    ''' <summary>
    ''' Repositions and resizes the number label when the box is resized, using the scroll handler
    ''' with empty arguments.
    ''' </summary>
    Private Sub rtx_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.Resize
        If Not bInitialite Then
            rtx_VScroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub rtx2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx2.Resize
        If Not bInitialite Then
            rtx2_VScroll(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' After a font change the line height changes, so the numbers are rebuilt first and then the
    ''' label offset is recalculated with the new height.
    ''' </summary>
    Private Sub rtx_FontChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx.FontChanged
        If Not bInitialite Then
            updateNumberLabel()
            rtx_VScroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub rtx2_FontChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtx2.FontChanged
        If Not bInitialite Then
            updateNumberLabel2()
            rtx2_VScroll(Nothing, Nothing)
        End If
    End Sub

    Private Sub HTMLUnicodeEncodingToolStripMenuItemAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Removes every line break in three passes, first CR LF pairs and then any lone CR or LF. Each
    ''' pass assigns rtx.Text again.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        'Remove line separators
        rtx.Text = rtx.Text.Replace(vbCrLf, "")
        rtx.Text = rtx.Text.Replace(vbCr, "")
        rtx.Text = rtx.Text.Replace(vbLf, "")
    End Sub

    Private Sub OpenResponseWithExternalProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns a folder path under the user's application data folder, ending with a backslash.
    ''' </summary>
    Private Function GetWorkingDirectory() As String
        Dim WorkingDirectory, TmpDirectory As String
        WorkingDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        TmpDirectory = WorkingDirectory + "\LORVATROConsulting"
        WorkingDirectory += "\LORVATROConsulting\ValvoLia\XML\"
        Return WorkingDirectory
    End Function

    ''' <summary>
    ''' Loads the options file into a new DataSet, writing a default file first if none exists. Any
    ''' failure is swallowed, and the caller gets an empty DataSet.
    ''' </summary>
    Public Shared Function GetTable(ByVal file As String) As DataSet

        Dim ds As New DataSet
        Try


            Dim StrData As String
            Dim strFileName As String

            ' The argument may be the full options path or a folder prefix. A prefix has
            ' "config\options.xml" appended with no separator, so it must end with a backslash:
            ' "C:\app\" becomes "C:\app\config\options.xml".
            If Not file.EndsWith("config\options.xml") Then
                strFileName = file + "config\options.xml"
            Else
                strFileName = file
            End If

            ' The default document has one OPTIONS root with SAVE settings as child elements. It
            ' is written only when the file is missing; the config folder itself is not created
            ' here.
            If Not System.IO.File.Exists(strFileName) Then
                Dim quote As String = """"
                StrData = "<?xml version=" + quote + "1.0" + quote + " standalone=" + quote + "yes" + quote + "?>"
                StrData = StrData + "<OPTIONS>"
                StrData = StrData + "  <SAVE />"
                StrData = StrData + "     <saveMode>1</saveMode>"
                StrData = StrData + "     <savetxtfireHost />"
                StrData = StrData + "     <savetxtproxyPass />"
                StrData = StrData + "     <Label9 />"
                StrData = StrData + "     <saveChboxUseFireWall>False</saveChboxUseFireWall>"
                StrData = StrData + "     <Label7>False</Label7>"
                StrData = StrData + "     <Label8>False</Label8>"
                StrData = StrData + "     <savetxtproxyUser />"
                StrData = StrData + "     <savechboxShowResponseExcel>False</savechboxShowResponseExcel>"
                StrData = StrData + "     <savechboxShowResponse>True</savechboxShowResponse>"
                StrData = StrData + "     <btnCancel>True</btnCancel>"
                StrData = StrData + "     <btnSave>True</btnSave>"
                StrData = StrData + "     <Panel2>True</Panel2>"
                StrData = StrData + "     <savechboxAsk>False</savechboxAsk>"
                StrData = StrData + "     <savechboxStorePassword>True</savechboxStorePassword>"
                StrData = StrData + "     <GroupBoxProxyServer>False</GroupBoxProxyServer>"
                StrData = StrData + "</OPTIONS>"

                Dim fout As New StreamWriter(strFileName)
                fout.Write(StrData)
                fout.Close()
            End If


            ' ReadXml turns the elements into DataSet tables, whether the file was just written or
            ' already existed.
            ds.ReadXml(strFileName)

        Catch

        End Try

        Return ds
    End Function


End Class
