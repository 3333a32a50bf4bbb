' Menu handlers for a rich-text editing control, each reading or rewriting the text of rtx. The
' XML actions (adding a namespace prefix, clearing element values, copying element names into
' values) hand the text or the original file path to a WELRETRO.EPOXML instance, then reformat
' with FormatXML1(True). The JSON actions format or parse the same text. The transformation item
' flips the XSLT property and reports the new state through XSLTChangedLORVATRO.
Imports MAIN.VAR
Imports System.Xml.XPath
Imports System.Drawing.Printing

Partial Public Class EPOrichtextBoxXML2
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Handler signature that carries the event arguments together with the control's text, so a
    ''' listener does not have to read it back.
    ''' </summary>
    Public Delegate Sub TextChangedLORVATROEventHandler(ByVal e As System.EventArgs, ByVal text As String)
    ''' <summary>
    ''' Handler signature for the XSLT toggle; the Boolean is the value of XSLT after
    ''' mnuItemTransformation_Click_1 flips it.
    ''' </summary>
    Public Delegate Sub XSLTChangedLORVATROEventHandler(ByVal state As Boolean)

    Public Delegate Sub OpenXMLEditorEventEventHandler(ByVal FileName As String, Name As String)


    Private Sub HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTMLUnicodeEncodingWithSpecialCharactersToolStripMenuItem.Click
        ' Encodes the whole text, not just the selection, and replaces it in one assignment.
        rtx.Text = ClassSharedFunctions.ConvertToHTMLWithSpecial_(rtx.Text)
    End Sub

    Private Sub ArialToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' sender is typed Object, so .Text is resolved at run time. The menu caption itself is
        ' passed as the font name, so renaming one of these items changes the font requested.
        ChangeFont(sender.Text)
    End Sub

    Private Sub CourierNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFont(sender.Text)
    End Sub

    Private Sub MicrosoftSansSerifToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFont(sender.Text)
    End Sub

    Private Sub TahomaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFont(sender.Text)
    End Sub

    Private Sub TimesNewRomanToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFont(sender.Text)
    End Sub

    Private Sub VerdanaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ChangeFont(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem35.Click
        Dim fileDialog As New OpenFileDialog
        fileDialog.AddExtension = True
        Dim dlgRes = fileDialog.ShowDialog()

        If dlgRes = Windows.Forms.DialogResult.OK Then
            ' Assigning SelectedText inserts the decoded file content at the caret, or replaces
            ' the current selection. If the dialog is cancelled, the text is left unchanged.
            rtx.SelectedText = WELRETRO.SHAREDFUNCTION.LoadBase64File(fileDialog.FileName)
        End If

    End Sub

    Private Sub RemoveXMLCommentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RemoveXMLComments()
    End Sub

    Private Sub ToolStripMenuItem26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dlgmod As System.Windows.Forms.DialogResult
        Dim EPOXMLLib As New WELRETRO.EPOXML
        Dim myResponse As String
        Dim frmAddPrefix1 As New frmAddPrefix

        ' Prefills the dialog with the XML Schema namespace and prefix "s". The user may edit both
        ' before confirming.
        frmAddPrefix1.txtNamespaceURI.Caption = "http://www.w3.org/2001/XMLSchema"
        frmAddPrefix1.txtPrefix.Caption = "s"
        dlgmod = frmAddPrefix1.ShowDialog()
        If dlgmod = Windows.Forms.DialogResult.OK Then
            ' addPrefix is given pFileName1_orig, the original file path, rather than rtx.Text.
            ' Its result is loaded with LoadSTREAM1 and then formatted.
            myResponse = EPOXMLLib.addPrefix(frmAddPrefix1.txtPrefix.Caption, frmAddPrefix1.txtNamespaceURI.Caption, pFileName1_orig)
            LoadSTREAM1(myResponse)
            FormatXML1(True)

        End If
    End Sub


    Private Sub ToolStripMenuItem23_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ValidateXMLXSD()

    End Sub

    Private Sub ToolStripMenuItem26_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormatJSON()
    End Sub

    Public Sub FormatJSON()
        Try
            ' The assignment runs only after the formatter returns, so any exception leaves the
            ' existing text untouched, and it is discarded without a message.
            rtx.Text = FormatJSON(rtx.Text)
        Catch ex As Exception

        End Try
    End Sub

    Function FormatJSON(ByVal input As String) As String
        Dim jsf As New EPOJSON.JsonFormatter(input)
        ' Returns the formatter's result by assigning it to the function name; input is passed
        ' straight to the JsonFormatter constructor.
        FormatJSON = jsf.Format()


    End Function

    Private Sub ToolStripValidateJSON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ValidateJSON(rtx.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    '''  http://json.codeplex.com/wikipage?title=JsonSchemaParser&referringTitle=JSONSchemaSampleProject
    ''' </summary>
    Function ValidateJSON(ByVal txtJSON As String) As Boolean
        Try

            Dim Parser As Newtonsoft.Json.Linq.JToken
            ' JToken.Parse accepts any JSON value, including a bare scalar such as 42. The parsed
            ' token is used only to prove the text is valid.
            Parser = Newtonsoft.Json.Linq.JToken.Parse(txtJSON)
            MessageBox.Show("Valid JSON", msgboxLORVATRO.dlg.information)
            Return True
        Catch ex As Exception
            ' A parse failure raises an exception whose message is shown to the user. The message
            ' box appears on both outcomes, so callers only need the Boolean.
            MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.err)
            Return False
        End Try

    End Function

    Private Sub mnuItemTransformation_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemTransformation.Click
        ' Flips the flag first, so the event always carries the state now in effect: false becomes
        ' true, and true becomes false.
        Me.XSLT = Not Me.XSLT
        RaiseEvent XSLTChangedLORVATRO(Me.XSLT)
    End Sub

    Private Sub menustripAddPrefixNamespace_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menustripAddPrefixNamespace.Click
        Dim dlgmod As System.Windows.Forms.DialogResult
        Dim EPOXMLLib As New WELRETRO.EPOXML
        Dim myResponse As String
        Dim frmAddPrefix1 As New frmAddPrefix

        frmAddPrefix1.txtNamespaceURI.Caption = "http://www.w3.org/2001/XMLSchema"
        frmAddPrefix1.txtPrefix.Caption = "s"
        dlgmod = frmAddPrefix1.ShowDialog()
        If dlgmod = Windows.Forms.DialogResult.OK Then
            ' Same flow as the item above: the prefix and namespace from the dialog are applied to
            ' the original file, then reloaded and formatted.
            myResponse = EPOXMLLib.addPrefix(frmAddPrefix1.txtPrefix.Caption, frmAddPrefix1.txtNamespaceURI.Caption, pFileName1_orig)
            LoadSTREAM1(myResponse)
            FormatXML1(True)

        End If
    End Sub


    Private Sub ToolStripMenuItem23_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        ValidateXMLXSD()

    End Sub

    Private Sub ClearValuesFromElementsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearValuesFromElementsToolStripMenuItem.Click
        Dim LORVATRO As New WELRETRO.EPOXML
        ' The whole text is rebuilt by ClearValueString, then reformatted, because the returned
        ' string is set directly.
        rtx.Text = LORVATRO.ClearValueString(rtx.Text)
        FormatXML1(True)
    End Sub

    Private Sub RemoveXMLCommentsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveXMLCommentsToolStripMenuItem.Click
        RemoveXMLComments()

    End Sub

    Private Sub PutElementNamesIntoValuesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PutElementNamesIntoValuesToolStripMenuItem.Click
        Dim LORVATRO As New WELRETRO.EPOXML
        ' NameIntoValues rewrites the full text, and it is then reformatted in the same way as
        ' after clearing values.
        rtx.Text = LORVATRO.NameIntoValues(rtx.Text)
        FormatXML1(True)
    End Sub

    Private Sub ClearValuesFromJSONElementsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearValuesFromJSONElementsToolStripMenuItem.Click
        ClearValuesFromJSONElements()
    End Sub

    Private Sub ClearValuesFromJSONElements()

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
