' A tab control that owner-draws its tab headers in the shared control colours and offers a Close,
' Close all and Close all BUT this context menu; none of these handlers removes pages named
' "received_tab__0" or "tab__0". Each DrawItem pass records the drawn tab's header rectangle in a
' table keyed by tab name. The mouse-down handler hit-tests those rectangles to report the clicked
' tab through the left and right button events. The save and save-as handlers write the selected
' tab's editor to a file; save-as asks for a name and rebuilds the tab around a new source control
' loaded from that file.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.IO

Imports Var
Imports LORVATRO.UI.EPOcolors


Public Class LORVATROTabControl

    ''' <summary>
    ''' Filled with three entries in the constructor and attached as this control's own context
    ''' menu.
    ''' </summary>
    Dim contextMenuLORVATRO As New ContextMenuStrip
    Private closeItem As ToolStripItem
    Private closeAllItem As ToolStripItem
    Private closeAllButThisItem As ToolStripItem
    Private c3 As ToolStripItem
    Private c4 As ToolStripItem
    Private c4s As ToolStripSeparator

    Private cXML As ToolStripMenuItem
    Private cFormat As ToolStripMenuItem
    Private cValidate As ToolStripMenuItem

    ''' <summary>
    ''' Maps tab name to its cTab and is filled only by DrawItem, so a tab can be hit-tested only
    ''' after it has been painted once. Entries for closed tabs are not removed here, which is why
    ''' the mouse handler also checks TabPages.ContainsKey.
    ''' </summary>
    Dim HashTab As New Hashtable
    ''' <summary>
    ''' Scratch reference to the cTab that DrawItem last handled.
    ''' </summary>
    Private cTab As cTab


    'MOUSE  
    Public Event OnRightMouseButton(sender As Object, e As System.Windows.Forms.MouseEventArgs, ByVal TabItem As String)

    ''' <summary>
    ''' Both mouse events pass the name of the tab under the pointer, or an empty string when no
    ''' recorded header was hit.
    ''' </summary>
    Public Event OnLeftMouseButton(sender As Object, e As System.Windows.Forms.MouseEventArgs, ByVal TabItem As String)

    ''' <summary>
    ''' When False, DrawItem still paints the background around the tabs but skips the header fill
    ''' and caption.
    ''' </summary>
    Public DisplayHeader As Boolean = True

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' DrawItem is where header rectangles are recorded, so the mouse events depend on this
        ' hookup to resolve tab names.
        AddHandler Me.DrawItem, AddressOf tabControl1_DrawItem

        contextMenuLORVATRO.Name = "ContextMenu"

        closeItem = contextMenuLORVATRO.Items.Add("Close")
        closeAllItem = contextMenuLORVATRO.Items.Add("Close all")
        closeAllButThisItem = contextMenuLORVATRO.Items.Add("Close all BUT this")

        AddHandler closeItem.Click, AddressOf closeItem_Click
        AddHandler closeAllItem.Click, AddressOf closeAllItem_Click
        AddHandler closeAllButThisItem.Click, AddressOf closeAllButThisItem_Click

        Me.ContextMenuStrip = contextMenuLORVATRO
    End Sub

    Private Sub closeItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim page As TabPage = Me.SelectedTab

        ' The two protected pages are left in place and the click does nothing for them.
        If Not page.Name = "received_tab__0" And Not page.Name = "tab__0" Then
            ' Moves the selection one tab left before removal, e.g. closing index 3 selects index
            ' 2 first; at index 0 or 1 the selection is not changed here.
            If Me.SelectedIndex > 1 Then
                Me.SelectedIndex = Me.SelectedIndex - 1
            End If
            Me.TabPages.Remove(page)
        End If
    End Sub

    Private Sub closeAllItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim page As TabPage

        For Each page In Me.TabPages
            ' Same protected names as the single close.
            If Not page.Name = "received_tab__0" And Not page.Name = "tab__0" Then
                Me.TabPages.Remove(page)
            End If
        Next
    End Sub

    Private Sub closeAllButThisItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim page As TabPage
        Dim current_page As TabPage = Me.SelectedTab

        For Each page In Me.TabPages
            ' The match is by name, so a page that shares the selected page's name is kept as
            ' well.
            If Not page.Name = current_page.Name And Not page.Name = "received_tab__0" And Not page.Name = "tab__0" Then
                Me.TabPages.Remove(page)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the selected tab's editor to the file name stored in its tag. Any exception is caught
    ''' and reported.
    ''' </summary>
    Private Sub c3_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim rtb As EPOrichtextBoxXML2 = CType(Me.SelectedTab.Controls(0), EPOrichtextBoxXML2)
            Dim p As TagControlClass = CType(Me.SelectedTab.Tag, TagControlClass)
            Dim fileName As String = p.FileName
            rtb.Save1(fileName)
            ' Drops a trailing "*" from the caption once saved, e.g. " report*" becomes " report".
            If Me.SelectedTab.Text.EndsWith("*") Then Me.SelectedTab.Text = Me.SelectedTab.Text.Substring(0, Me.SelectedTab.Text.Length - 1)

        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
        End Try
    End Sub

    Private Sub c4_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim rtb As EPOrichtextBoxXML2 = CType(Me.SelectedTab.Controls(0), EPOrichtextBoxXML2)
            Dim p As TagControlClass = CType(Me.SelectedTab.Tag, TagControlClass)
            Dim fileName As String = p.FileName
            ' DLGsaveFile returns Nothing when the dialog is cancelled, and the chosen path
            ' otherwise.
            fileName = DLGsaveFile(rtb.eXMLType, fileName)
            If fileName Is Nothing Then Exit Sub
            ' An empty name shows a warning and stops before anything is written.
            If fileName.Length = 0 Then
                Dim mb As New msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.exclamation, "Please type file name.", SharedVariables.ApplicationName, "", "")
                Exit Sub
            End If

            rtb.Save1(fileName)
            ' The editor's content is written under the new name first; the old tab is then
            ' discarded and a fresh one is built below.
            Me.SelectedTab.Dispose()


            Dim newTPpage As New EPOtabPage
            ' The name comes from the page count at this point, before the new page is added.
            newTPpage.Name = "tab_" & Me.TabPages.Count


            ' The tag holds the file name that c3_Click later reads to save again.
            Dim t As New TagControlClass
            t.FileName = fileName

            newTPpage.Tag = t
            Dim FileNameCaption As String = System.IO.Path.GetFileNameWithoutExtension(fileName)
            ' Captions longer than 15 characters are cut, e.g. "customerAddressList" becomes
            ' "customerAddress...".
            If FileNameCaption.Length > 15 Then
                FileNameCaption = FileNameCaption.Substring(0, 15) & "..."
            End If

            newTPpage.Text = " " & FileNameCaption
            Me.TabPages.Add(newTPpage)

            Dim newControl As New LORVATROSourceControl
            newControl.eTabType = enmTabType.client
            newControl.Dock = DockStyle.Fill
            newControl.Location = New System.Drawing.Point(0, 0)
            ' The & operator binds more loosely than -, so this is Me.Name followed by the new
            ' page's index, e.g. with three pages Me.Name followed by 2.
            newControl.Name = Me.Name & Me.TabPages.Count - 1
            newControl.Size = New System.Drawing.Size(312, 190)
            newControl.Text = ""
            newControl.FileNameCaption = newTPpage.Name & ".xml"
            newTPpage.Controls.Add(newControl)
            newTPpage.Location = New System.Drawing.Point(4, 22)
            ' A load failure is reported on its own, and the new tab is still kept and selected.
            Try
                newControl.LoadSTREAM1(fileName)
            Catch
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
            End Try
            Me.SelectedTab = newTPpage
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a save dialog whose first filter and default extension come from the content type's
    ''' enum name. It suggests the given name's base name with that extension, starting in the
    ''' shared working directory, and returns Nothing on cancel.
    ''' </summary>
    Private Function DLGsaveFile(ByVal e As enmContentType, Optional ByVal fileName As String = vbNullString) As String
        Dim dlgSave As New SaveFileDialog
        dlgSave.AddExtension = True

        dlgSave.DefaultExt = e.ToString
        Dim s As String = e.ToString
        Dim filter As String
        ' The enum member name becomes the extension, so a member named json would give "json
        ' files (*.json)|*.json;|" as the first filter.
        filter = s & " files (*." & s & ")|*." & s & ";|"

        dlgSave.Filter = filter & "XML files (*.xml)|*.xml;|XSD files (*.xsd)|*.xsd;|WSDL files (*.wsdl)|*.wsdl;|JSON files (*.json)|*.json;|txt files (*.txt)|*.txt;|All files (*.*)|*.*"

        If System.IO.Path.GetExtension(fileName).Length > 0 Then
            dlgSave.DefaultExt = s
        Else
            dlgSave.DefaultExt = e.ToString
        End If


        ' Collapses a run of four dots into one, e.g. "a....b" becomes "a.b".
        fileName = fileName.Replace("....", ".")

        ' Folder and old extension are dropped, e.g. "C:\work\order.txt" with a json type becomes
        ' "order.json".
        fileName = System.IO.Path.GetFileNameWithoutExtension(fileName) & "." & e.ToString


        If Not fileName Is Nothing Then dlgSave.FileName = fileName

        dlgSave.AddExtension = True
        dlgSave.InitialDirectory = SharedVariables.WorkingDirectory & "\"


        dlgSave.AddExtension = True

        ' Returning Nothing on any result other than OK is what c4_Click checks to abandon the
        ' save.
        If dlgSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Return Nothing
        Return dlgSave.FileName
    End Function

    ''' <summary>
    ''' Owner-draws one tab header and refreshes that tab's cached bounds in HashTab, which the
    ''' mouse-down handler uses for hit-testing.
    ''' </summary>
    Private Sub tabControl1_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        If Not Me.DesignMode Then
            If True Then
                ' Removes the old entry for this tab's name; the loop exits right after Remove, so
                ' enumeration never continues over the changed table.
                For Each tabControllItem In HashTab.Keys
                    Me.cTab = CType(HashTab(tabControllItem), LORVATRO.UI.cTab)
                    If TabPages(e.Index).Name = Me.cTab.TabName Then
                        HashTab.Remove(tabControllItem)
                        Exit For
                    End If

                Next tabControllItem
                ' Records the bounds and index for this paint; Hashtable.Add throws on a duplicate
                ' key, and the removal above keeps one entry per name.
                Me.cTab = New cTab
                Me.cTab.Height = e.Bounds.Height
                Me.cTab.Width = e.Bounds.Width
                Me.cTab.X = e.Bounds.X
                Me.cTab.Y = e.Bounds.Y
                Me.cTab.TabInd = e.Index
                Me.cTab.TabName = Me.TabPages(e.Index).Name
                HashTab.Add(TabPages(e.Index).Name, Me.cTab)
                Dim hwnd As IntPtr = New IntPtr
                Dim B As New SolidBrush(backColorControls)
                'Get the handle of the tab control the item is drawn on.
                hwnd = Me.Handle
                'Create a graphics object for the tab control.
                Dim g As Graphics = Graphics.FromHwnd(hwnd)
                ' Fills everything below the header row, starting at the header height.
                g.FillRectangle(B, New Rectangle(0, e.Bounds.Height, Me.Width, Me.Height))

                If e.Index = Me.TabPages.Count - 1 Then
                    ' After the last tab, also fills the strip to its right, starting 3 pixels
                    ' past its edge.
                    g.FillRectangle(B, New Rectangle(e.Bounds.X + e.Bounds.Width + 3, 0, Me.Width, e.Bounds.Height))
                End If
                B.Dispose()
                g.Dispose()

                Dim C As Color = foreColorControls
                Dim s As String = TabPages(e.Index).Text

                Dim paintFont As Font
                Dim PaintBrush As Brush
                Dim textBrush As Brush
                ' The selected tab gets a regular-style copy of the font, a foreColorControls fill
                ' and black text; the others get a background fill and the event's fore colour.
                If e.Index = MyBase.SelectedIndex Then
                    paintFont = New Font(e.Font, FontStyle.Regular)
                    PaintBrush = New SolidBrush(C)
                    textBrush = Brushes.Black
                Else
                    paintFont = e.Font
                    PaintBrush = New SolidBrush(backColorControls)
                    textBrush = New SolidBrush(e.ForeColor)
                End If

                If Me.DisplayHeader Then
                    Dim drawFormat As New StringFormat
                    drawFormat.Alignment = StringAlignment.Center
                    ' Fills the header, then centres the caption 4 pixels down inside it.
                    e.Graphics.FillRectangle(PaintBrush, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(s, paintFont, textBrush, New RectangleF(e.Bounds.X, e.Bounds.Y + 4, e.Bounds.Width, e.Bounds.Height - 4), drawFormat)
                    drawFormat.Dispose()
                End If

                ' Only objects created here are disposed: the shared Brushes.Black and the event's
                ' own e.Font are left alone.
                If e.Index = Me.SelectedIndex Then
                    paintFont.Dispose()
                    PaintBrush.Dispose()
                Else

                    PaintBrush.Dispose()
                    textBrush.Dispose()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the clicked tab among the cached header rectangles and raises the left or right button
    ''' event with its name.
    ''' </summary>
    Private Sub LORVATROTabControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        Dim currentTab As cTab
        Dim TabItem As Integer = -1
        Dim TabItemName As String = ""

        If Not Me.DesignMode Then
            Dim TagControl As String

            If True Then
                For Each tabControllItem In HashTab.Keys
                    currentTab = CType(HashTab(tabControllItem), LORVATRO.UI.cTab)

                    ' ContainsKey skips stale entries left in HashTab by tabs that have since been
                    ' closed.
                    If currentTab.IsTabIndex(e.X, e.Y) = True AndAlso Me.TabPages.ContainsKey(currentTab.TabName) Then
                        TabItem = currentTab.TabInd
                        TabItemName = currentTab.TabName
                        TagControl = CStr(tabControllItem)
                        Exit For
                    End If

                Next tabControllItem
                Try
                    ' Clicks with other buttons raise no event.
                    If e.Button = System.Windows.Forms.MouseButtons.Left Then
                        RaiseEvent OnLeftMouseButton(sender, e, TabItemName)
                    ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
                        RaiseEvent OnRightMouseButton(sender, e, TabItemName)
                    End If

                    Exit Sub

                Catch

                    MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.err)
                End Try

            End If
        Else

            Exit Sub

        End If

    End Sub
End Class

''' <summary>
''' Bounds, index and name of one tab header as last drawn, used for hit-testing clicks.
''' </summary>
Public Class cTab
    Private pX As Integer
    Public Property X() As Integer
        Get
            X = pX
        End Get
        Set(ByVal Value As Integer)
            pX = Value
        End Set
    End Property

    Private pY As Integer
    Public Property Y() As Integer
        Get
            Y = pY
        End Get
        Set(ByVal Value As Integer)
            pY = Value
        End Set
    End Property

    Private pWidth As Integer
    Public Property Width() As Integer
        Get
            Width = pWidth
        End Get
        Set(ByVal Value As Integer)
            pWidth = Value
        End Set
    End Property

    Private pHeight As Integer
    Public Property Height() As Integer
        Get
            Height = pHeight
        End Get
        Set(ByVal Value As Integer)
            pHeight = Value
        End Set
    End Property

    Private pTabInd As Integer
    Public Property TabInd() As Integer
        Get
            TabInd = pTabInd
        End Get
        Set(ByVal Value As Integer)
            pTabInd = Value
        End Set
    End Property

    Private pTabName As String
    Public Property TabName() As String
        Get
            TabName = pTabName
        End Get
        Set(ByVal Value As String)
            pTabName = Value
        End Set
    End Property

    ''' <summary>
    ''' Edges count as inside, e.g. X = 10 and Width = 80 match x from 10 to 90, so two adjacent
    ''' tabs can both match a point on their shared edge.
    ''' </summary>
    Public Function IsTabIndex(ByVal ex As Integer, ByVal ey As Integer) As Boolean
        If pX <= ex And ex <= pX + pWidth And pY <= ey And ey <= pY + pHeight Then Return True
        Return False
    End Function
End Class
