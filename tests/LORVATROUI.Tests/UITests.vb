Imports System.IO
Imports System.Reflection
Imports LORVATRO.UI
Imports Newtonsoft.Json.Linq
Imports Xunit

' LORVATRO.UI: the required-field check of its forms, and the editor of every tab
' (LORVATROSourceControl) formatting and validating XML and JSON. Modal dialogs are read and
' closed by a timer while they show.
Public Class UITests

    Private Shared Sub FreshUserFolder()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", dir)
    End Sub

    Private Shared Function Lines(ByVal text As String) As String()
        Return text.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
    End Function

    ' Runs action; when a form of type T opens meanwhile, hands it to onShown (which must close it).
    Private Shared Sub WhileDialog(Of T As Form)(ByVal action As Action, ByVal onShown As Action(Of T))
        ' seen is set inside the Tick handler and read after action returns; both run on the UI
        ' thread, because the modal dialog's own message loop is what raises the ticks.
        Dim seen As Boolean = False
        ' A Windows Forms timer ticks through the message loop, so it keeps firing while a
        ' ShowDialog inside action blocks; every 50 ms it looks for a form of type T.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is T Then
                                           ' The timer is stopped before onShown so that a later
                                           ' tick cannot hand the same dialog over a second time
                                           ' while it is being closed.
                                           timer.Stop()
                                           seen = True
                                           onShown(CType(f, T))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        ' This call blocks until the dialog it opens is closed by onShown; if no dialog opens, it
        ' simply returns.
        action()
        ' The timer is stopped again for the case where no T appeared, so it does not outlive this
        ' call.
        timer.Stop()
        Assert.True(seen, GetType(T).Name & " was not shown")
    End Sub

    ' The caption and text of the message box that action shows, closed through its OK button.
    Private Shared Function MessageShown(ByVal action As Action) As String()
        ' result stays Nothing if no message box appears, but the assertion in WhileDialog fails
        ' before that can matter.
        Dim result As String() = Nothing
        WhileDialog(Of msgboxLORVATRO)(action,
            Sub(m)
                ' The caption and the txtMessage text are read before closing, while the form and
                ' its controls still exist.
                result = {m.Caption, m.Controls("txtMessage").Text}
                ' btnOK_Click is non-public, so it is invoked by reflection with a null sender and
                ' null args, closing the box as its button would.
                m.GetType().GetMethod("btnOK_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, {Nothing, Nothing})
            End Sub)
        Return result
    End Function

    Private Shared Function NewEditor() As LORVATROSourceControl
        FreshUserFolder()
        ' The editor is put on a shown form so that it gets a window handle and behaves as it does
        ' inside the program.
        Dim host As New Form
        Dim sc As New LORVATROSourceControl
        host.Controls.Add(sc)
        host.Show()
        Return sc
    End Function

    <Fact>
    Public Sub Check_marks_every_blank_required_field_and_passes_once_they_are_filled()
        Dim f As New frmUI
        Dim required1 As New EPOtextbox With {.CanBeBlank = False}
        Dim required2 As New EPOtextbox With {.CanBeBlank = False}
        Dim optional1 As New EPOtextbox With {.CanBeBlank = True}
        f.Controls.AddRange(New Control() {required1, required2, optional1})
        required2.Caption = "filled"
        ' The colour is taken before Check so the test can show that Check leaves the optional box
        ' untouched.
        Dim before As Color = optional1.Color

        ' Check returns False while any required box is blank, and it paints only those blank
        ' required boxes with colorERROR.
        Assert.False(f.Check())
        Assert.Equal(EPOcolors.colorERROR, required1.Color)
        Assert.NotEqual(EPOcolors.colorERROR, required2.Color)
        Assert.Equal(before, optional1.Color)

        ' Once the last blank required box is filled, Check passes even though the optional box is
        ' still empty.
        required1.Caption = "x"
        Assert.True(f.Check())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Xml_is_indented_and_broken_xml_reports_the_parser_error_with_its_place()
        Dim sc = NewEditor()
        sc.Text = "<order id=""7""><item>pen</item><qty>2</qty></order>"
        ' Assigning Text is enough for the editor to detect the content type, here XML.
        Assert.Equal(enmContentType.xml, sc.eXMLType)
        sc.Format()
        ' Format indents each child by two spaces; Trim removes the surrounding line breaks so
        ' that Lines gives exactly four entries.
        Assert.Equal({"<order id=""7"">", "  <item>pen</item>", "  <qty>2</qty>", "</order>"}, Lines(sc.Text.Trim()))

        ' For well-formed XML, ValidateXML shows a msgboxLORVATRO captioned Info.
        WhileDialog(Of msgboxLORVATRO)(AddressOf sc.ValidateXML,
            Sub(m)
                Assert.Equal("Info", m.Caption)
                m.Close()
            End Sub)

        Dim broken As String = "<order><item>pen</order>"
        sc.Text = broken
        ' Format leaves text that does not parse exactly as it was.
        sc.Format()
        Assert.Equal(broken, sc.Text)
        Dim report As String = Nothing
        ' For broken XML the report comes in a frmResult2 instead, and its Message property holds
        ' the parser's text.
        WhileDialog(Of frmResult2)(AddressOf sc.ValidateXML,
            Sub(r)
                report = r.Message
                r.Close()
            End Sub)
        ' Position 9 is where the name item begins: "<order>" takes seven characters, then "<" is
        ' the 8th.
        Assert.Contains("'item' start tag on line 1 position 9 does not match the end tag of 'order'", report)
        Assert.Contains("Line 1, position", report)
    End Sub

    <Fact>
    Public Sub Json_is_indented_and_broken_json_reports_the_reader_error_with_its_place()
        Dim sc = NewEditor()
        sc.Text = "{""name"":""pen"",""sizes"":[1,2],""price"":1.50}"
        Assert.Equal(enmContentType.json, sc.eXMLType)
        Assert.Equal("json", sc.eXMLType.ToString())   ' Save1's file extension
        sc.Format()
        Assert.Equal({"{", "  ""name"": ""pen"",", "  ""sizes"": [", "    1,", "    2", "  ],", "  ""price"": 1.50", "}"}, Lines(sc.Text.Trim()))

        ' A top-level array goes through the {dummy:...} wrapper and comes back as the array alone.
        sc.Text = "[{""a"":1},{""a"":2}]"
        sc.Format()
        Assert.StartsWith("[", sc.Text.Trim())
        ' Both sides are compared as parsed tokens, so whitespace does not matter; only the array
        ' and its two objects have to come back.
        Assert.True(JToken.DeepEquals(JToken.Parse("[{""a"":1},{""a"":2}]"), JToken.Parse(sc.Text)))

        ' MessageShown returns {caption, text}, and the text is trimmed because it may carry
        ' surrounding whitespace.
        Dim shown = MessageShown(Sub() sc.ValidateLORVATRO())
        Assert.Equal({"Info", "Valid JSON"}, {shown(0), shown(1).Trim()})
        sc.Text = "{""type"":""invoice""}"    ' well-formed, though no JSON schema
        Assert.Equal("Valid JSON", MessageShown(Sub() sc.ValidateLORVATRO())(1).Trim())

        ' Text ending in ")" is JSONP only with a callback around JSON.
        sc.Text = "cb({""a"":1})"
        ' A callback name wrapped around a JSON object is detected as JSON.
        Assert.Equal(enmContentType.json, sc.eXMLType)
        sc.Text = "Call me (later)"
        ' Text that merely ends in parentheses, without JSON inside them, is detected as txt.
        Assert.Equal(enmContentType.txt, sc.eXMLType)

        Dim broken As String = "{""name"":""pen"",""sizes"":}"
        sc.Text = broken
        sc.Format()
        ' Format leaves unparseable JSON as it was.
        Assert.Equal(broken, sc.Text)
        shown = MessageShown(Sub() sc.ValidateLORVATRO())
        Assert.Equal("Error", shown(0))
        Assert.Contains("Unexpected character encountered while parsing value: }", shown(1))
        ' {"name":"pen","sizes": is 22 characters long, so the reader reports the place right
        ' after them, where the stray } stands.
        Assert.Contains("line 1, position 22", shown(1))
    End Sub

End Class
