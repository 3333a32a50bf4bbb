Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ValvoLia

' The main window's own handlers for request/response tabs, format and validate,
' configurations, clear, the program log and the panes. Each test starts the window on its own empty
' user folder (Mono reads ApplicationData from XDG_CONFIG_HOME), as Sub Main opens it. The modal
' windows a click opens (file dialogs, messages) are answered by a window timer, as a user would.
Public Class TabsAndConfigTests

    Private Shared Function FileOf(ByVal page As TabPage) As String
        Return CType(page.Tag, LORVATRO.UI.TagControlClass).FileName
    End Function

    Friend Shared Function NewFile(ByVal name As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return Path.Combine(dir, name)
    End Function

    ''' <summary>
    ''' Answers the modal windows opened while it runs: a file dialog gets fileName typed into its
    ''' name box and is confirmed; any other window (message, validation result) is closed. The
    ''' texts of every window seen are kept in Seen.
    ''' </summary>
    Friend Class Answer
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Private WithEvents T As New Timer With {.Interval = 200}
        Private ReadOnly FileName As String

        Public Sub New(Optional ByVal fileName As String = Nothing)
            Me.FileName = fileName
            T.Start()
        End Sub

        Private Shared Sub Walk(ByVal c As Control, ByVal all As List(Of Control))
            all.Add(c)
            For Each k As Control In c.Controls
                Walk(k, all)
            Next
        End Sub

        Private Sub T_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
            For Each w As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If Not w.Visible OrElse Not w.Modal Then Continue For
                Dim all As New List(Of Control)
                Walk(w, all)
                Seen.Add(String.Join(" | ", all.Select(Function(c) c.Text)))
                Dim ok As Button = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Save" OrElse b.Text = "Open")
                Dim name As ComboBox = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso
                                           Not c.Items.Cast(Of Object)().Any(Function(i) i.ToString().Contains("(*.")))
                If FileName IsNot Nothing AndAlso ok IsNot Nothing AndAlso name IsNot Nothing Then
                    name.Text = FileName
                    ok.PerformClick()
                Else
                    w.Close()
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            T.Dispose()
        End Sub
    End Class

    ' File›New makes a request tab with its own file under XML\<date>\; a file dropped on the
    ' request or the response tabs opens (with its declaration); an edit marks the caption, sets a
    ' ContentLength header to the request's length, and Save writes it back; a response tab is saved
    ' and deleted with its file; Close All leaves only the first tab, Close all But Active Document
    ' only the active one.
    <Fact>
    Public Sub Request_and_response_tabs_open_save_close_and_delete()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Dim rec As TabControl = M(f, "tabControlReceived")

        Click(f, "ToolStripMenuItemNew_Click")
        Assert.Equal(2, send.TabPages.Count)
        Assert.True(File.Exists(FileOf(send.SelectedTab)))
        Assert.StartsWith(Var.SharedVariables.WorkingDirectory & "XML\" & CStr(M(f, "LogDirectory")) & "\Request_", FileOf(send.SelectedTab))

        Dim order As String = NewFile("order.xml")
        File.WriteAllText(order, "<order><id>7</id></order>")
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {order})
        Run(f, "tabControlSend_DragDrop", send, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(3, send.TabPages.Count)
        Assert.Equal("<order><id>7</id></order>", Editor(send.SelectedTab).Text)
        Run(f, "AddHeader", "ContentLength", "0")
        Editor(send.SelectedTab).Text = "<order><id>8</id></order>"
        WaitFor(Function() False, 1600)
        Assert.EndsWith("*", send.SelectedTab.Text)
        Assert.Equal("25", CType(M(f, "aLORVATRO_H"), ArrayList).Cast(Of ZensaLin.HTTPheaders)().First(Function(h) h.Name = "ContentLength").Value)
        Click(f, "btnSaveSend_Click_1")
        Assert.Equal("<order><id>8</id></order>", File.ReadAllText(order))
        Assert.False(send.SelectedTab.Text.EndsWith("*"))
        Run(rec, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Contains("<id>8</id>", Editor(rec.SelectedTab).Text)

        Click(f, "btnBlankRight_Click")
        Editor(rec.SelectedTab).Text = "<answer/>"
        Click(f, "btnSaveResponse_Click_1")
        Dim answerFile As String = FileOf(rec.SelectedTab)
        Assert.Equal("<answer/>", File.ReadAllText(answerFile))
        Using answer As New Answer()
            Click(f, "btnSaveAllResponse_Click")   ' the saved tab is written again, the empty first tab asks nothing
            WaitFor(Function() False, 600)
            Assert.Empty(answer.Seen)
        End Using
        Click(f, "btnDeleteReceived_Click")
        Assert.Equal(2, rec.TabPages.Count)
        Assert.False(File.Exists(answerFile))
        Dim declared As String = NewFile("declared.xml")
        File.WriteAllText(declared, "<?xml version=""1.0""?><order/>")
        Run(f, "tabControlSend_DragDrop", send, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {declared}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("<?xml version=""1.0""?><order/>", Editor(send.SelectedTab).Text)

        Click(f, "ToolStripMenuItemCloseAll_Click")
        Assert.Equal(1, send.TabPages.Count)
        Click(f, "ToolStripMenuItemNew_Click")
        Click(f, "ToolStripMenuItemNew_Click")
        Dim active As TabPage = send.SelectedTab
        CType(M(f, "ToolStripMenuItem15"), ToolStripMenuItem).PerformClick()
        Assert.Equal({active}, send.TabPages.Cast(Of TabPage)().ToArray())
        f.Close()
    End Sub

    ' Well-formed XML and JSON are indented, and the tab keeps its file; a broken document stays as
    ' typed, and Validate shows the reader's error with its line and position (XML in a request, JSON
    ' in a response). Neither a failed Format nor Validate takes the edit mark away.
    <Fact>
    Public Sub Format_indents_and_validate_reports_a_broken_document_with_its_place()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Dim rec As TabControl = M(f, "tabControlReceived")
        Click(f, "ToolStripMenuItemNew_Click")
        Editor(send.SelectedTab).Text = "<a><b>1</b></a>"
        Click(f, "btnFormat_Click")
        Assert.Equal("<a>" & vbLf & "  <b>1</b>" & vbLf & "</a>", Editor(send.SelectedTab).Text.Replace(vbCr, ""))
        Click(f, "btnBlankRight_Click")
        Editor(rec.SelectedTab).Text = "{""a"":[1,2]}"
        Click(f, "btnFormatResponse_Click")
        Assert.Contains(vbLf & "  ""a"": [", Editor(rec.SelectedTab).Text.Replace(vbCr, ""))

        Editor(send.SelectedTab).Text = "<a><b>1</b>"
        Click(f, "btnFormat_Click")
        Assert.Equal("<a><b>1</b>", Editor(send.SelectedTab).Text)
        WaitFor(Function() send.SelectedTab.Text.EndsWith("*"), 1600)
        Assert.EndsWith("*", send.SelectedTab.Text)
        Using answer As New Answer()
            Click(f, "ToolStripButton3_Click")
            Assert.Contains(answer.Seen, Function(s) s.Contains("The following elements are not closed: a. Line 1, position 12."))
            Editor(rec.SelectedTab).Text = "{""a"": }"
            Click(f, "btnValidateXMLResponse_Click")
            Assert.Contains(answer.Seen, Function(s) s.Contains("Unexpected character encountered while parsing value: }. Path 'a', line 1, position 6."))
        End Using
        Dim doc As String = NewFile("doc.xml")
        File.WriteAllText(doc, "<c><d/></c>")
        Run(f, "tabControlSend_DragDrop", send, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {doc}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Click(f, "btnFormat_Click")
        Assert.Equal(doc, Editor(send.SelectedTab).XMLEPOTabGet().FileNameSend)
        Editor(send.SelectedTab).Text = "<c/>"
        Using New Answer()
            Click(f, "ToolStripButton3_Click")
        End Using
        WaitFor(Function() send.SelectedTab.Text.EndsWith("*"), 1600)
        Assert.EndsWith("*", send.SelectedTab.Text)
        f.Close()
    End Sub

    ' The Edit menu works on the active tab's editor: select all, upper case, and undo.
    <Fact>
    Public Sub Edit_menu_changes_the_active_editor_and_undo_takes_it_back()
        Dim f As frmMain = StartMain()
        Click(f, "ToolStripMenuItemNew_Click")
        Dim ed As LORVATRO.UI.LORVATROSourceControl = Editor(CType(M(f, "tabControlSend"), TabControl).SelectedTab)
        ed.Text = "<a>x</a>"
        Click(f, "selectAllToolStripMenuItem_Click")
        Click(f, "MakeUpperCaseToolStripMenuItem_Click")
        Assert.Equal("<A>X</A>", ed.Text)
        Click(f, "undoToolStripMenuItem_Click")
        Assert.Equal("<a>x</a>", ed.Text)
        f.Close()
    End Sub

    ' File›Save Configuration stores two tabs, the URL and a header into a .zip
    ' (LORVATRO.Storage.Configuration); File›Open Configuration brings them back on a fresh start,
    ' and so does the file dropped on the request tabs.
    <Fact>
    Public Sub Configuration_saved_to_a_zip_opens_again_on_a_fresh_start()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Click(f, "ToolStripMenuItemNew_Click")
        Editor(send.SelectedTab).Text = "<first>1</first>"
        Click(f, "ToolStripMenuItemNew_Click")
        Editor(send.SelectedTab).Text = "{""second"":2}"
        CType(M(f, "txtURL"), ComboBox).Text = "http://127.0.0.1:8787/svc"
        Run(f, "AddHeader", "SOAPAction", "urn:op")
        Dim zip As String = NewFile("config_session.zip")
        Using New Answer(zip)
            Click(f, "SaveConfigurationToolStripMenuItem_Click")
        End Using
        Assert.True(File.Exists(zip))
        f.Close()

        Dim g As frmMain = StartMain()
        Using New Answer(zip)
            Click(g, "OpenConfigurationToolStripMenuItem_Click")
        End Using
        send = M(g, "tabControlSend")
        Assert.Equal(3, send.TabPages.Count)
        Assert.Equal("<first>1</first>", Editor(send.TabPages(1)).Text)
        Assert.Equal("{""second"":2}", Editor(send.TabPages(2)).Text)
        Assert.Equal("http://127.0.0.1:8787/svc", CType(M(g, "txtURL"), ComboBox).Text)
        Assert.Contains(CType(M(g, "aLORVATRO_H"), ArrayList).Cast(Of ZensaLin.HTTPheaders)(), Function(h) h.Name = "SOAPAction" AndAlso h.Value = "urn:op")

        ' A dropped file named config_… opens as a configuration in place of the open tabs.
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {zip})
        Run(g, "tabControlSend_DragDrop", send, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(3, send.TabPages.Count)
        Assert.Equal("{""second"":2}", Editor(send.TabPages(2)).Text)
        g.Close()
    End Sub

    ' Clear›URL history empties the address list; Clear›All closes every added tab on both
    ' sides, empties the log and the send headers.
    <Fact>
    Public Sub Clear_all_empties_tabs_log_and_headers_and_the_url_history()
        Dim f As frmMain = StartMain()
        Dim send As TabControl = M(f, "tabControlSend")
        Dim rec As TabControl = M(f, "tabControlReceived")
        Dim lstInfo As ListView = M(f, "lstInfo")
        Dim txtURL As ComboBox = M(f, "txtURL")
        txtURL.Items.Add("http://127.0.0.1:8787/a")
        CType(M(f, "urlList"), AutoCompleteStringCollection).Add("http://127.0.0.1:8787/a")
        Click(f, "URLHistoryToolStripMenuItem_Click")
        Assert.Empty(txtURL.Items)
        Assert.Equal(0, CType(M(f, "urlList"), AutoCompleteStringCollection).Count)

        Click(f, "ToolStripMenuItemNew_Click")
        Click(f, "btnBlankRight_Click")
        Run(f, "AddInfoText", "row", Now, Now, "true")
        Click(f, "AllToolStripMenuItem_Click")
        Assert.Equal(1, send.TabPages.Count)
        Assert.Equal(1, rec.TabPages.Count)
        Assert.Empty(lstInfo.Items)
        Assert.Equal(0, CType(M(f, "aLORVATRO_H"), ArrayList).Count)
        f.Close()
    End Sub

    ' File›Save Program Log writes each log row to the .txt file chosen.
    <Fact>
    Public Sub Program_log_is_written_to_the_chosen_txt_file()
        Dim f As frmMain = StartMain()
        Run(f, "AddInfoText", "first row", Now, Now, "true")
        Run(f, "AddInfoText", "second row", Now, Now, "Alert")
        Dim log As String = NewFile("log.txt")
        Using New Answer(log)
            Click(f, "SaveProgramLogToolStripMenuItem_Click")
        End Using
        Dim lines() As String = File.ReadAllLines(log).Where(Function(l) l.Length > 0).ToArray()
        Assert.Equal(CType(M(f, "lstInfo"), ListView).Items.Count, lines.Length)
        Assert.Contains(lines, Function(l) l.EndsWith(";first row;true"))
        Assert.Contains(lines, Function(l) l.EndsWith(";second row;Alert"))
        f.Close()
    End Sub

    ' View›Display opens frmView; the HTTP headers pane unticked there is hidden and the
    ' program log (hidden at a first start) ticked is shown, and both stay so at the next start.
    <Fact>
    Public Sub Panes_chosen_in_frmView_stay_so_after_a_restart()
        Dim f As frmMain = StartMain()
        Assert.True(CType(M(f, "SplitContainer1"), SplitContainer).Panel2Collapsed)
        Click(f, "ToolStripMenuItemDisplay_Click")
        Dim v As frmView = Application.OpenForms.OfType(Of frmView)().Single()
        CType(M(v, "chHeaders"), LORVATRO.UI.EPOcheckbox).Checked = False
        CType(M(v, "chLog"), LORVATRO.UI.EPOcheckbox).Checked = True
        Assert.True(CType(M(f, "SplitContainer2"), SplitContainer).Panel2Collapsed)
        Assert.False(CType(M(f, "SplitContainer1"), SplitContainer).Panel2Collapsed)
        Click(v, "btnClose_Click")
        f.Close()

        Dim g As frmMain = StartMain(False)
        Assert.True(CType(M(g, "SplitContainer2"), SplitContainer).Panel2Collapsed)
        Assert.False(CType(M(g, "SplitContainer1"), SplitContainer).Panel2Collapsed)
        g.Close()
    End Sub

End Class
