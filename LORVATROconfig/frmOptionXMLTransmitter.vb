' Options dialog that shows stored settings on tab pages and writes them back to
' config\options.xml under the working directory. LoadOptions reads the first row of the table
' from options.GetTable and fills each control whose name starts with "save" from the column with
' that name upper-cased; the Load handler then fills defaults only where the stored value is
' blank. SaveConfig re-reads the same table, copies each textbox, numeric, checkbox, find and list
' box value into it, and writes the whole DataSet. List box items are stored as numbered columns
' named after the list box plus an index, such as ListBoxExternalPrograms0.
Imports System.IO
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports LORVATRO.Secure

Public Class frmOptionXMLTransmitter

    ''' <summary>
    ''' Holds the constructor flag; when False, the external programs tab page is hidden.
    ''' </summary>
    Dim pFullVersion As Boolean

    ''' <summary>
    ''' The default is True, so callers that pass nothing get every tab page.
    ''' </summary>
    Public Sub New(Optional ByVal fullVersion As Boolean = True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pFullVersion = fullVersion
        If pFullVersion = False Then
            tabJSONP.TabPages("tabExternalPrograms").Hide()
        End If

    End Sub

    ''' <summary>
    ''' Skipped at design time. LoadOptions runs before the defaults below, so a default is used
    ''' only where the stored value came back empty.
    ''' </summary>
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If DesignMode = False Then
            saveChboxUseRegister_CheckedChanged(Nothing, Nothing)
            LoadOptions()
            '/Set default path
            If savetxtConfig.FileName = "" Then savetxtConfig.FileName = "XML\"
            '/Change default path for XML messages
            If savetxtXML.FileName = "" Then savetxtXML.FileName = "XML\"

            ' The timeout is kept as text. Empty becomes "0", and "0" then becomes 10. Text that
            ' CDbl cannot parse, such as "abc", lands in the Catch and also becomes 10.
            If savenumTimeOut.Value = "" Then savenumTimeOut.Value = CStr(0)
            Try
                If CDbl(savenumTimeOut.Value) = 0 Then savenumTimeOut.Value = CStr(10)
            Catch
                savenumTimeOut.Value = CStr(10)
            End Try
            ' Called directly so the proxy fields' enabled state matches the checkbox state just
            ' loaded.
            saveChboxUseFireWall_CheckedChanged(Nothing, Nothing)


            If savetxtJSONPRequest.Caption.Length = 0 Then savetxtJSONPRequest.Caption = "request"
            If savetxtJSONPCallback.Caption.Length = 0 Then savetxtJSONPCallback.Caption = "callback"
            If savetxtEPOFM.Caption.Length = 0 Then savetxtEPOFM.Caption = "EPOFM"
            If savetxtFilter.Caption.Length = 0 Then savetxtFilter.Caption = "BAPI_USER_%"

        End If
    End Sub

    ''' <summary>
    ''' Walks only the form's direct child controls. The named control is shown, every other control
    ''' whose name begins with "panel" is hidden, and the rest are left as they are;
    ''' ChangeVisible("panelA") shows panelA and hides panelB.
    ''' </summary>
    Public Sub ChangeVisible(ByVal panelName As String)
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If ctrl.Name = panelName Then
                ctrl.Visible = True
            ElseIf ctrl.Name.StartsWith("panel") = True Then
                ctrl.Visible = False
            End If
        Next
    End Sub


    ''' <summary>
    ''' Only row 0 of the first table is read. Column lookups by name fall back to a
    ''' case-insensitive match, so the upper-cased key also finds columns that SaveConfig wrote in
    ''' the control's own casing.
    ''' </summary>
    Sub LoadOptions()
        Dim ds As DataSet = options.GetTable(SharedVariables.WorkingDirectory)
        Dim tb As DataTable = ds.Tables(0)
        Dim drRow As DataRow = ds.Tables(0).Rows(0)
        ' Declared as Object, so members such as Text, tag and checked are resolved at run time,
        ' and a missing column raises an error that the matching Catch turns into a blank value.
        Dim ctrl As Object

        For Each page As TabPage In tabJSONP.TabPages
            For Each ctrl In page.Controls
                If ctrl.Name.StartsWith("save") Then
                    If TypeOf ctrl Is EPOtextbox Then
                        Try
                            ' Controls tagged "Decrypt" (any case) are stored encoded; they are
                            ' decoded here and encoded again by SaveConfig.
                            If UCase(ctrl.tag) = UCase("Decrypt") Then
                                ctrl.Text = myCode.makeCode(CStr(drRow.Item(UCase(ctrl.name))), myCode.enm.decode)
                            Else
                                ctrl.Text = CStr(drRow.Item(UCase(ctrl.name)))
                            End If
                        Catch
                            ' A missing column or an unreadable value resets the control to empty,
                            ' 0, unchecked or no file.
                            ctrl.Text = ""
                        End Try
                    ElseIf TypeOf ctrl Is NumericUpDown Then
                        Try
                            ctrl.value = CDbl(drRow.Item(UCase(ctrl.name)))
                        Catch
                            ctrl.value = 0
                        End Try
                    ElseIf TypeOf ctrl Is EPOcheckbox Then
                        Try
                            ctrl.checked = drRow.Item(UCase(ctrl.name))
                        Catch
                            ctrl.checked = 0
                        End Try
                    ElseIf TypeOf ctrl Is LORVATROFind Then
                        Try
                            ctrl.FileName = drRow.Item(UCase(ctrl.name))
                        Catch
                            ctrl.FileName = ""
                        End Try
                    End If
                End If

                ' Unlike the branch above, this branch does not require the "save" prefix.
                If TypeOf ctrl Is ListBox Then
                    Dim found As Boolean = False
                    Try
                        Dim j As Integer = 0
                        ' The column count only bounds the index. The first missing numbered
                        ' column throws, and the empty Catch ends the loop. With columns 0 and 1
                        ' present and 2 absent, two items are added.
                        For j = 0 To ds.Tables(0).Columns.Count - 1
                            Dim value As String = UCase(ctrl.name) + j.ToString
                            found = False
                            For i As Integer = 0 To ctrl.Items.Count - 1
                                ' Items already in the list are compared to the stored value so
                                ' reloading never adds duplicates.
                                If ctrl.Items(i) = drRow(value) Then found = True
                            Next
                            If found = False Then
                                ctrl.Items.Add(drRow(value))
                            End If
                        Next
                    Catch

                    End Try
                End If
            Next
        Next
        tb = Nothing
    End Sub

    ''' <summary>
    ''' The host, user and password fields are editable only while the firewall box is checked.
    ''' </summary>
    Private Sub saveChboxUseFireWall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveChboxUseFireWall.CheckedChanged
        If saveChboxUseFireWall.Checked = True Then
            savetxtfireHost.Enabled = True
            savetxtproxyUser.Enabled = True
            savetxtproxyPass.Enabled = True
        Else
            savetxtfireHost.Enabled = False
            savetxtproxyUser.Enabled = False
            savetxtproxyPass.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        ' Cancel closes without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' SaveConfig errors are shown with Err.Description, and the dialog then closes with OK whether
    ''' or not the save succeeded.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.myClick

        Dim msg As New UI.msgboxLORVATRO(msgboxLORVATRO.dlg.YESNO, "Save changes?", Var.SharedVariables.ApplicationName, "", "")
        Try
            SaveConfig()
        Catch
            Dim msgLOG As New UI.msgboxLORVATRO(msgboxLORVATRO.dlg.IError, "Saving was not successfull!" & vbNewLine & Err.Description, Var.SharedVariables.ApplicationName, "", "")
            msgLOG.ShowDialog()
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The table is read from storage again, so each control is compared with the stored value
    ''' rather than with what the form loaded.
    ''' </summary>
    Private Sub SaveConfig()
        Dim change As Boolean = False
        Dim value As String = Nothing
        Dim list As New ArrayList()

        '/load Options
        Dim ds As DataSet = options.GetTable(SharedVariables.WorkingDirectory)
        Dim tb As DataTable = ds.Tables(0)


        ' Names are gathered first and removed afterwards, because removing columns inside this
        ' loop would shift the indexes being walked.
        For i As Integer = 0 To tb.Columns.Count - 1
            If tb.Columns(i).ColumnName.StartsWith("ListBoxExternalPrograms", StringComparison.OrdinalIgnoreCase) = True Then
                list.Add(tb.Columns(i).ColumnName)
            End If
        Next
        ' Dropping every ListBoxExternalPrograms column before rewriting means items deleted in
        ' the list do not survive in the file.
        For j As Integer = 0 To list.Count - 1
            tb.Columns.Remove(list.Item(j))
        Next

        ' Every control of a handled type on every page is written, whether or not its name starts
        ' with "save".
        For Each page As TabPage In tabJSONP.TabPages
            For Each ctrl As Object In page.Controls
                '/make change bolean 
                If TypeOf ctrl Is EPOtextbox Then
                    If UCase(ctrl.tag) = UCase("Decrypt") Then
                        value = myCode.makeCode(CStr(ctrl.Text), myCode.enm.encode)
                        change = True
                    Else
                        value = CStr(ctrl.Text)
                        change = True
                    End If
                ElseIf TypeOf ctrl Is NumericUpDown Then
                    value = CStr(ctrl.value)
                    change = True
                ElseIf TypeOf ctrl Is EPOcheckbox Then
                    value = CStr(ctrl.checked)
                    change = True
                ElseIf TypeOf ctrl Is LORVATROFind Then
                    value = CStr(ctrl.FileName)
                    change = True
                ElseIf TypeOf ctrl Is ListBox Then
                    Try
                        For i As Integer = 0 To ctrl.Items.count - 1
                            ' Item i is written to the column named after the list box plus i, so
                            ' ListBoxExternalPrograms gets ListBoxExternalPrograms0,
                            ' ListBoxExternalPrograms1 and so on, the pattern LoadOptions reads.
                            Dim nameColumn As String = ctrl.name.ToString & i.ToString
                            Dim item As Object = ctrl.Items(i)
                            Dim valueItem As String = item.ToString
                            If tb.Columns.Contains(nameColumn) = False Then
                                tb.Columns.Add(nameColumn)
                                tb.Rows(0).Item(nameColumn) = valueItem
                                change = True
                            ElseIf tb.Rows(0).Item(nameColumn) <> valueItem Then
                                tb.Rows(0).Item(nameColumn) = valueItem
                                change = True
                            End If
                        Next
                        change = True
                    Catch
                    End Try
                End If

                '/Add Rows colums if doesn't exsit else change old value
                If Not value Is Nothing AndAlso ctrl.Name <> "" Then ' Mono's ErrorProvider puts a nameless ErrorWindow on the page
                    ' A missing column is created and filled; an existing one is overwritten only
                    ' when its text differs.
                    If tb.Columns.Contains(ctrl.name) = False Then
                        tb.Columns.Add(ctrl.name)
                        tb.Rows(0).Item(ctrl.name) = value
                        change = True
                    ElseIf tb.Rows(0).Item(ctrl.name) <> value Then
                        tb.Rows(0).Item(ctrl.name) = value
                        change = True
                    End If
                End If
            Next
        Next

        '/save table oprions Xml file if value change
        If change = True Then
            ' The whole DataSet is written, replacing the previous options file.
            ds.WriteXml(SharedVariables.WorkingDirectory & "config\options.xml")
        End If

        '/Clear table
        tb = Nothing

    End Sub

    ''' <summary>
    ''' Offers only .exe files and checks afterwards that the chosen file exists.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Dialog
        Dim OFD As New OpenFileDialog
        OFD.CheckFileExists = True
        OFD.CheckPathExists = True
        OFD.AddExtension = True
        OFD.DefaultExt = "*.exe"
        OFD.Filter = "*.exe | *.exe"
        OFD.ShowDialog()
        If File.Exists(OFD.FileName) = False Then
            Dim msg As New UI.msgboxLORVATRO(msgboxLORVATRO.dlg.IError, "File doesn't exists.", Var.SharedVariables.ApplicationName, "", "")
            Exit Sub
        End If
    End Sub

    Private Sub saveChboxUseRegister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FBD As New FolderBrowserDialog
        FBD.ShowNewFolderButton = False

        ' The text box changes only when the user confirms with OK.
        Select Case FBD.ShowDialog
            Case Windows.Forms.DialogResult.OK
                savetxtXML.Text = FBD.SelectedPath
            Case Else
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FBD2 As New FolderBrowserDialog
        FBD2.ShowNewFolderButton = False

        ' The text box changes only when the user confirms with OK.
        Select Case FBD2.ShowDialog
            Case Windows.Forms.DialogResult.OK
                savetxtConfig.Text = FBD2.SelectedPath
            Case Else
        End Select

    End Sub

    Private Sub btnColorXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Color As New System.Windows.Forms.ColorDialog
        ' FullOpen shows the custom colour section when the dialog opens.
        Color.FullOpen = True
        Color.ShowDialog()
    End Sub

    Private Sub btnColorWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Color As New System.Windows.Forms.ColorDialog
        Color.FullOpen = True
        Color.ShowDialog()
    End Sub

    Private Sub btnColorOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Color As New System.Windows.Forms.ColorDialog
        Color.FullOpen = True
        Color.ShowDialog()
    End Sub

    Private Sub btnDelete_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.myClick
        ' The removal reaches the options file only on Save, when SaveConfig rebuilds the numbered
        ' columns from the remaining items.
        ListBoxExternalPrograms.Items.Remove(ListBoxExternalPrograms.SelectedItem)
    End Sub

    Private Sub btnAddExternalProgram_myClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExternalProgram.myClick
        Dim fileName As String


        Try
            ' The file name is read from the find control after the dialog closes and before Using
            ' disposes it.
            Using frmFind As New frmFindFile("*.exe")
                frmFind.ShowDialog()
                fileName = frmFind.LorvatroFind1.FileName
            End Using

            ' A path is added only if the file exists, is not empty and is not already in the
            ' list. Any error is swallowed, so a failed pick adds nothing.
            If File.Exists(fileName) = False Then
                Exit Sub
            End If

            If ListBoxExternalPrograms.Items.IndexOf(fileName) = -1 Then
                If fileName.Length > 0 Then
                    ListBoxExternalPrograms.Items.Add(fileName)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub saveTxtXMLeditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub saveChboxUseRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub savetxtXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetxtXML.Load

    End Sub

    Private Sub savetxtConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetxtConfig.Load

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListBoxexternalPrograms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxExternalPrograms.SelectedIndexChanged
        ' The selected path is copied into the default program box, so Save stores it as that
        ' control's value.
        savetxtDefaultProgram.Text = CStr(ListBoxExternalPrograms.SelectedItem)
    End Sub

    Private Sub saveChboxUseRegister_myCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
