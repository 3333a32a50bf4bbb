' Menu, toolbar and keyboard handlers of the main window. They save and reopen response tabs,
' create and close request tabs, and pass edit, search, print and bookmark commands to the editor
' in the active tab. Each tab page holds its editor as Controls(0) and a TagControlClass in Tag,
' whose FileName is either a path or the marker CLEAR; the save code treats a trailing asterisk in
' the tab text as unsaved changes. Every edit, print and bookmark command goes through
' ActiveSourceControl, which picks the focused editor in the send or received tab control before
' falling back to the selected tabs. The Edit menu is enabled only while focus sits in one of the
' two tab controls.
Imports System.IO
Imports System.IO.Compression
Imports System.Web
Imports LORVATRO
Imports LORVATRO.storage
Imports System.Xml
Imports LORVATRO.Net
Imports TelreDor
Imports WELRETRO.LorvatroXML
Imports Microsoft.VisualBasic.Logging
Imports LORVATRO.var
Imports LORVATRO.Licence
Imports LORVATRO.UI
Imports ScintillaNET
Imports System.ComponentModel


Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


#Region "FilePageMenu"

    ''' <summary>
    ''' Saves the selected received tab and then replaces the tab with a freshly opened copy of the
    ''' written file. With SaveAs the user picks the path in a dialog; otherwise the tab's own path
    ''' is used. A plain save writes only when the tab text ends with an asterisk, while Save As
    ''' always writes. Errors while writing are reported through AddInfoText, and every other
    ''' exception is swallowed by the two outer handlers.
    ''' </summary>
    Private Sub saveResponse(Optional ByVal SaveAs As Boolean = False)
        Dim CloseAfter As Boolean
        Dim FileName As String, newFileName As String
        Dim initialPath As String
        Dim DisplayName As String
        Try
            Try
                ' Always True here, so each successful write ends with the tab being reopened from
                ' disk.
                CloseAfter = True

                DisplayName = Me.tabControlReceived.SelectedTab.Text

                'it is a path or CLEAR string 
                Dim TagStruct As TagControlClass
                ' A Tag that is Nothing or not a TagControlClass throws here. The tab is then
                ' treated as never saved and gets a fresh tag.
                Try
                    TagStruct = DirectCast(Me.tabControlReceived.SelectedTab.Tag, TagControlClass)
                    FileName = TagStruct.FileName
                Catch
                    TagStruct = New TagControlClass
                    FileName = "CLEAR"
                End Try

                ' For a plain save, a tab without a path (CLEAR or empty) gets a generated name:
                ' WorkingDirectory + "XML\" + LogDirectory + "\Request_<guid>.xml". Plain
                ' concatenation means WorkingDirectory must already end with a separator for the
                ' path to be well formed.
                If SaveAs = False Then
                    'if save 
                    If UCase(FileName) = "CLEAR" Or FileName = "" Then
                        'NEW file. need a name of the file 
                        newFileName = "Request_" & System.Guid.NewGuid.ToString
                        newFileName = "XML\" & Me.LogDirectory & "\" & newFileName & ".xml"
                        newFileName = Var.SharedVariables.WorkingDirectory & newFileName
                        ' Puts the tag onto the tab so later casts succeed; its FileName is filled
                        ' in only after a successful write of a tab titled "XML*".
                        Me.tabControlReceived.SelectedTab.Tag = TagStruct
                        FileName = newFileName


                    End If
                Else
                    'open a file dialog and let user select a folder and filename 
                    Try
                        ' The Save As dialog starts in the folder from the savetxtXMLLabel
                        ' setting. It falls back to the folder last used by a dialog when that
                        ' setting is missing or empty.
                        initialPath = LORVATRO.config.options.returnValue("savetxtXMLLabel", Me.LocalSetting)
                    Catch
                        initialPath = ""
                    End Try
                    If initialPath.Length = 0 Then
                        initialPath = Me.OpenConfigurationFileDialogLastPath
                    End If

                    'Detect the content 
                    Dim ctrl As LORVATROSourceControl
                    ctrl = DirectCast(Me.tabControlReceived.SelectedTab.Controls(0), LORVATROSourceControl)
                    ' Content is detected again so the dialog's file type matches the text as it
                    ' is now, not as it was loaded.
                    ctrl.DetectSourceInfo()
                    ' A content type matching none of the six checks below leaves SaveType at its
                    ' default 0, which is dlgType.xml.
                    Dim SaveType As frmMain.dlgType
                    If ctrl.eXMLType = enmContentType.xml Then SaveType = dlgType.xml
                    If ctrl.eXMLType = enmContentType.html Then SaveType = dlgType.html
                    If ctrl.eXMLType = enmContentType.json Then SaveType = dlgType.json
                    If ctrl.eXMLType = enmContentType.txt Then SaveType = dlgType.txt
                    If ctrl.eXMLType = enmContentType.wsdl Then SaveType = dlgType.wsdl
                    If ctrl.eXMLType = enmContentType.xsd Then SaveType = dlgType.xsd

                    FileName = DLGsave(SaveType, initialPath, "")

                    ' A Nothing result ends the method without writing anything or changing the
                    ' tab.
                    If FileName Is Nothing Then Exit Sub
                    ' Remembers the chosen folder so the next dialog opens there when the setting
                    ' is empty.
                    Me.OpenConfigurationFileDialogLastPath = Path.GetDirectoryName(FileName)

                End If


                ' Without Save As, a tab whose text lacks the trailing asterisk is left untouched
                ' and nothing is written.
                If DisplayName.EndsWith("*") Or SaveAs = True Then
                    'save file 
                    Try
                        'save file 
                        With CType(Me.tabControlReceived.SelectedTab.Controls(0), LORVATROSourceControl)
                            .SaveSTREAM1(FileName)
                            ' Clearing Scintilla's Modified flag keeps the editor from reporting
                            ' the just-written text as changed.
                            .rtx.Scintilla.Modified = False
                        End With
                        ' Only a tab titled exactly "XML*" gets a new title and a stored path. For
                        ' example, "Request_" plus a 36-character GUID is 44 characters, so the
                        ' title becomes its first 15 characters plus "...".
                        If DisplayName = "XML*" Then
                            'new file 
                            DisplayName = System.IO.Path.GetFileNameWithoutExtension(FileName)
                            If DisplayName.Length > 15 Then DisplayName = DisplayName.Substring(0, 15) + "..."
                            Me.tabControlReceived.SelectedTab.Text = DisplayName
                            TagStruct.FileName = FileName
                            Me.tabControlReceived.SelectedTab.Tag = TagStruct
                        Else
                            'save existing file 
                            DisplayName = DisplayName.Substring(0, DisplayName.Length - 1)
                            ' Any other title only loses its final character, the asterisk, so
                            ' "order*" becomes "order".
                            Me.tabControlReceived.SelectedTab.Text = DisplayName
                        End If

                        If CloseAfter Then
                            ' The tab is removed before the reopen, so the newly opened tab shows
                            ' what is actually on disk. The focus leaves its editor first: Mono's
                            ' tab control fails to repaint while the removed page holds it.
                            Me.tabControlReceived.Focus()
                            Me.tabControlReceived.TabPages.Remove(Me.tabControlReceived.SelectedTab)
                            Me.OpenResponseFile(FileName)
                        End If

                    Catch
                        ' A failure in SaveSTREAM1 happens before the title changes, so the tab
                        ' keeps its asterisk. Any error in this block is shown with
                        ' Err.Description and ends the method.
                        Me.AddInfoText(Err.Description, Now, Now, "false")
                        Exit Sub
                    End Try


                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ToolStripMenuItemNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemNew.Click
        ' Same call as Ctrl+N in the send tab control. The received tab control's shortcut passes
        ' False as the first argument instead.
        Me.createBlankPage(True, "", Nothing, False, True, "", False)
    End Sub

    Private Sub ToolStripMenuItemClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemClose.Click

        Me.RemoveRequestTab()

    End Sub

    Private Sub ToolStripMenuItemSaveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSaveAll.Click
        Me.SaveRequestAll(Nothing, True)
    End Sub

    Private Sub ToolStripMenuItemCloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCloseAll.Click
        Me.CloseRequest()
    End Sub

    ''' <summary>
    ''' Closes every request tab except the selected one, comparing by Name, so other tabs that
    ''' share the selected tab's Name are kept too. The page list is copied with ToArray first,
    ''' because removing pages from the live collection while enumerating it would throw.
    ''' </summary>
    Private Sub CloseAllRequestButThis() Handles ToolStripMenuItem15.Click
        Dim TabCurrent As TabPage
        Dim TabToCheck As TabPage = Me.tabControlSend.SelectedTab
        For Each TabCurrent In Me.tabControlSend.TabPages.Cast(Of TabPage)().ToArray()
            If TabCurrent.Name <> TabToCheck.Name Then
                Me.tabControlSend.TabPages.Remove(TabCurrent)
            End If
        Next
    End Sub

#End Region

#Region "Plain Text Menu"

    Private Sub ToolStripMenuItemDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemDisplay.Click

        Me.Display()
    End Sub


    Private Sub undoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles undoToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.UndoRedo.Undo()
    End Sub

#End Region

#Region "Method For Menu Item"
    ''' <summary>
    ''' Decides which editor the edit commands act on, checking in this order: the selected send
    ''' tab's editor if it has focus, then the selected received tab's editor if it has focus, then
    ''' the selected send tab's editor, then the selected received tab's editor. If none qualifies
    ''' it returns Nothing. Each step expects the editor to be the page's first control. A missing
    ''' selected tab, or a first control of another type, throws; the throw is caught and the next
    ''' step is tried.
    ''' </summary>
    Public ReadOnly Property ActiveSourceControl() As LORVATROSourceControl
        Get
            Dim c As LORVATROSourceControl
            ' test if any tabpages
            Try
                c = Me.tabControlSend.SelectedTab.Controls.Item(0)
                If c.rtx.Scintilla.Focused Then
                    Return c
                End If
            Catch ex As Exception
            End Try

            Try
                c = Me.tabControlReceived.SelectedTab.Controls.Item(0)
                If c.rtx.Scintilla.Focused Then
                    Return c
                End If
            Catch ex As Exception
            End Try

            Try
                c = Me.tabControlSend.SelectedTab.Controls.Item(0)
                Return c
            Catch ex As Exception
                ' The jump lands on the very next step, so it behaves the same as falling through.
                GoTo nextTest
            End Try

nextTest:
            Try
                c = Me.tabControlReceived.SelectedTab.Controls.Item(0)
                Return c
            Catch ex As Exception

            End Try

            ' Nothing means neither tab control has a selected tab with an editor as its first
            ' control. Every caller in this class checks for Nothing before acting.
            Return Nothing
        End Get
    End Property

#End Region

#Region "menu edit item"
    
    ''' <summary>
    ''' Redoes on the resolved editor. Like the other edit items below, it does nothing when
    ''' ActiveSourceControl is Nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.UndoRedo.Redo()
    End Sub

    Private Sub cutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cutToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Clipboard.Cut()
    End Sub

    Private Sub copyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Clipboard.Copy()
    End Sub

    Private Sub pasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pasteToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Clipboard.Paste()
    End Sub

    Private Sub selectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectAllToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Selection.SelectAll()
    End Sub

    Private Sub findToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.FindReplace.ShowFind()
    End Sub

    Private Sub replaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles replaceToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.FindReplace.ShowReplace()
    End Sub

    Private Sub goToToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles goToToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.GoTo.ShowGoToDialog()
    End Sub

    Private Sub MakeUpperCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeUpperCaseToolStripMenuItem.Click
        ' Scintilla's UpperCase and LowerCase commands change the case of the editor's current
        ' selection.
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Commands.Execute(BindableCommand.UpperCase)
    End Sub

    Private Sub MakeLowerCaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeLowerCaseToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Commands.Execute(BindableCommand.LowerCase)
    End Sub

#End Region

    ''' <summary>
    ''' The toolbar button and the Display menu item run the same Display call.
    ''' </summary>
    Private Sub btnView_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.myClick
        Me.Display()
    End Sub

    Private Sub TimerChangeLong_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ActiveSourceControlDetectSource()
    End Sub

    ''' <summary>
    ''' Enter with no modifiers calls GetRequest, and Shift+Enter calls PostRequest. Ctrl+V also
    ''' calls ImproveURI; because e.Control ignores other modifiers, Ctrl+Shift+V calls it too.
    ''' </summary>
    Private Sub txtURL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyDown
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then GetRequest()
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Shift Then PostRequest()
        If e.Control AndAlso e.KeyCode = Keys.V Then ImproveURI()
    End Sub

    Private Sub btnSaveResponse_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveResponse.Click
        SaveResponseOnly()
    End Sub

    ''' <summary>
    ''' Quick save of the selected received tab. Unlike saveResponse, it writes whether or not the
    ''' title has an asterisk, never opens a dialog and keeps the tab open. It also leaves the
    ''' editor's Modified flag as it is. Write errors go to AddInfoText, and all other exceptions
    ''' are swallowed.
    ''' </summary>
    Private Sub SaveResponseOnly()
        Dim CloseAfter As Boolean
        Dim FileName As String, newFileName As String
        Dim DisplayName As String
        Try
            Try
                CloseAfter = False

                DisplayName = Me.tabControlReceived.SelectedTab.Text

                'it is a path or CLEAR string 
                Dim TagStruct As TagControlClass
                Try
                    TagStruct = DirectCast(Me.tabControlReceived.SelectedTab.Tag, TagControlClass)
                    FileName = TagStruct.FileName
                Catch
                    TagStruct = New TagControlClass
                    FileName = "CLEAR"
                End Try


                ' An empty path is turned into CLEAR so both cases take the new-file branch.
                If FileName = "" Then FileName = "CLEAR"
                ' A new file is named WorkingDirectory + "XML\" + LogDirectory +
                ' "\Response_<guid>.xml". The path and the tab's Name are stored in the tag before
                ' the write, so even a failed write leaves the tag pointing at that path.
                If UCase(FileName) = "CLEAR" Then
                    'NEW file. need a name of the file 
                    newFileName = "Response_" & System.Guid.NewGuid.ToString
                    newFileName = "XML\" & Me.LogDirectory & "\" & newFileName & ".xml"
                    newFileName = Var.SharedVariables.WorkingDirectory & newFileName

                    TagStruct.FileName = newFileName
                    TagStruct.DisplayName = Me.tabControlReceived.SelectedTab.Name
                    Me.tabControlReceived.SelectedTab.Tag = TagStruct


                    FileName = newFileName
                End If

                Try
                    'save file 
                    With CType(Me.tabControlReceived.SelectedTab.Controls(0), LORVATROSourceControl)
                        .SaveSTREAM1(FileName)
                    End With



                    ' For example, "Response_" plus a 36-character GUID gives 45 characters, shown
                    ' as its first 15 characters followed by "...".
                    If DisplayName = "XML*" Then
                        'new file 
                        DisplayName = System.IO.Path.GetFileNameWithoutExtension(FileName)
                        If DisplayName.Length > 15 Then DisplayName = DisplayName.Substring(0, 15) + "..."

                        Me.tabControlReceived.SelectedTab.Text = DisplayName
                        TagStruct.FileName = FileName
                        Me.tabControlReceived.SelectedTab.Tag = TagStruct

                    Else
                        'save existing file 
                        If DisplayName.EndsWith("*") Then DisplayName = DisplayName.Substring(0, DisplayName.Length - 1)
                        ' Other titles lose a trailing asterisk if they have one and otherwise
                        ' stay as they are.
                        Me.tabControlReceived.SelectedTab.Text = DisplayName


                    End If

                Catch
                    Me.AddInfoText(Err.Description, Now, Now, "false")
                    Exit Sub

                End Try
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Shortcuts while the send tab control has focus: Ctrl+N opens a new page, Ctrl+S saves,
    ''' Ctrl+O opens a file and Ctrl+W closes. Modifiers must equal Control exactly, so Ctrl+Shift
    ''' combinations pass through untouched.
    ''' </summary>
    Private Sub tabControlSend_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabControlSend.KeyDown

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            createBlankPage(True, "", Nothing, False, True, "", False)
            Exit Sub
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveRequest(Nothing, True)
            Exit Sub
        End If

        If e.KeyCode = Keys.O AndAlso e.Modifiers = Keys.Control Then
            OpenFile(Nothing, False)
            Exit Sub
        End If

        If e.KeyCode = Keys.W AndAlso e.Modifiers = Keys.Control Then
            RemoveRequestTab()
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' The same keys on the received side go to the response routines. Ctrl+S is the quick save
    ''' that keeps the tab open, and Ctrl+O passes an empty path to OpenResponseFile.
    ''' </summary>
    Private Sub tabControlReceived_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabControlReceived.KeyDown

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            createBlankPage(False, "", Nothing, False, True, "", False)
            Exit Sub
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveResponseOnly()
            Exit Sub
        End If

        If e.KeyCode = Keys.O AndAlso e.Modifiers = Keys.Control Then
            OpenResponseFile("")
            Exit Sub
        End If

        If e.KeyCode = Keys.W AndAlso e.Modifiers = Keys.Control Then
            RemoveResponse()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Prints the active document.
    ''' </summary>
    Private Sub printToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printToolStripMenuItem.Click

        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Printing.Print()
    End Sub

    ''' <summary>
    ''' Display the print Preview of the selected document.
    ''' </summary>
    Private Sub printPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPreviewToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then Me.ActiveSourceControl.rtx.Scintilla.Printing.PrintPreview()
    End Sub

    ''' <summary>
    ''' Bookmarks use marker number 0. GetMarkerMask returns one bit per marker on the line, so 0
    ''' means the line has no marker at all. A line that holds some other marker but not marker 0
    ''' therefore gets DeleteMarker(0) instead of a new bookmark.
    ''' </summary>
    Private Sub ToggleBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleBookmarkToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then
            Dim line As ScintillaNET.Line

            line = Me.ActiveSourceControl.rtx.Scintilla.Lines.Current
            If Me.ActiveSourceControl.rtx.Scintilla.Markers.GetMarkerMask(line) = 0 Then
                line.AddMarker(0)
            Else
                line.DeleteMarker(0)
            End If

        End If
    End Sub

    Private Sub PreviousBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousBookmarkToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then

            Dim line As ScintillaNET.Line

            ' The mask 1UI sets only bit 0, so the search looks only for marker 0, the bookmark
            ' marker. Nothing means no earlier bookmark was found, and the caret stays where it
            ' is.
            line = Me.ActiveSourceControl.rtx.Scintilla.Lines.Current.FindPreviousMarker(1UI)
            If Not line Is Nothing Then
                line.Goto()
            End If

        End If
    End Sub

    Private Sub NextBookmarkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextBookmarkToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then

            Dim line As ScintillaNET.Line

            ' Same single-bit mask as the previous search, but searching forward from the current
            ' line.
            line = Me.ActiveSourceControl.rtx.Scintilla.Lines.Current.FindNextMarker(1UI)
            If Not line Is Nothing Then
                line.Goto()
            End If

        End If
    End Sub

    Private Sub ClearBookmarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBookmarksToolStripMenuItem.Click
        If Not ActiveSourceControl Is Nothing Then
            ' Removes marker 0 from every line and leaves other marker numbers in place.
            Me.ActiveSourceControl.rtx.Scintilla.Markers.DeleteAll(0)
        End If
    End Sub

    Private Sub tabControlSend_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabControlSend.Selecting

    End Sub

    Private Sub tabControlSend_Deselecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabControlSend.Deselecting


    End Sub

    ''' <summary>
    ''' Together with the Enter handlers, this keeps the Edit menu enabled only while focus is
    ''' inside the send or received tab control.
    ''' </summary>
    Private Sub tabControlSend_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlSend.Leave
        Me.EditToolStripMenuItem.Enabled = False
    End Sub
    Private Sub tabControlSend_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlSend.Enter
        Me.EditToolStripMenuItem.Enabled = True
    End Sub

    Private Sub tabControlReceived_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlReceived.Enter
        Me.EditToolStripMenuItem.Enabled = True
    End Sub

    Private Sub tabControlReceived_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlReceived.Leave
        Me.EditToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ContextMenuEXC_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuEXC.Opening
        Me.EnableEXCGetLocalMenu()
    End Sub


    Private Sub rtxtSendHttpHeader_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxtSendHttpHeader.Enter
        Try


        Catch ex As Exception

        End Try

    End Sub

    Private Sub URLHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles URLHistoryToolStripMenuItem.Click
        ' Clears both the stored URL list and the combo box items, so the dropdown and the kept
        ' history stay in step.
        Me.urlList.Clear()
        Me.txtURL.Items.Clear()


    End Sub


    Private Sub rtxtSendHttpHeader_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxtSendHttpHeader.CurrentCellChanged
        ' Each time the current cell moves, the grid is bound again to aLORVATRO_H and repainted,
        ' so it shows that list's present contents.
        Me.rtxtSendHttpHeader.DataSource = Me.aLORVATRO_H
        Me.rtxtSendHttpHeader.Refresh()

    End Sub

    Private Sub pictFirst_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictFirst.Click
        ' Process.Start hands the address to the shell, which opens it in the default browser.
        Process.Start("http://www.vendor.example")

    End Sub


    Private Sub btnPostAll_myClick(sender As Object, e As EventArgs) Handles btnPostAll.myClick
        Me.PostAll()
    End Sub

#Region "Enumerators"

    ''' <summary>
    ''' File kinds for the save dialog; saveResponse maps each detected content type onto the member
    ''' with the same name.
    ''' </summary>
    Public Enum dlgType
        xml = 0
        html = 1
        txt = 2
        wsdl = 3
        xsd = 4
        json = 5
    End Enum

    Public Enum viewType
        Log = 0
        Headers = 1
        Left = 2
        Right = 3
    End Enum

    ''' <summary>
    ''' 226 is the FTP reply code for a finished transfer (closing the data connection). NULL, -1,
    ''' is a value outside the reply code range and stands for no reply.
    ''' </summary>
    Public Enum eFTPresponse
        TansferCompleted = 226
        NULL = -1
    End Enum

    Public Enum eMode
        HTTP_POST_GET = 0
        SOAP = 1
        FTP = 2
    End Enum

    Public Enum eTransfer
        DOWNLOAD = 0
        UPLOAD = 1
        NONE = 2
    End Enum

    Public Enum eBar
        grow = 0
        lower = 1
        none = 2
    End Enum

#End Region

End Class
