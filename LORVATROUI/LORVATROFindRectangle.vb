' A WinForms control pairs a text box with a find button that opens a file-open, folder-browse or
' file-save dialog, depending on Type. The text box holds the current path: FileName reads it and
' the dialogs write into it. Every change to that text raises myFileNameChanged through
' TextChanged. The event is passed Nothing for both sender and arguments, so handlers must read
' FileName themselves.
Imports System.IO
Public Class LORVATROFindRectangle
    Private pFileNAme As String
    Private pInitDir As String = Nothing
    Private pRectangle As Boolean
    Private pDefaultExt As String = "*.xsd"
    Private pRatio As Integer = 60
    Private pCaption As String


    Private pType As eAction
    ''' <summary>
    ''' Raised from two places: the text box's TextChanged handler, and the FileName setter when the
    ''' text already matches the new value.
    ''' </summary>
    Public Event myFileNameChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Picks the dialog from Type. Type defaults to OpenFolder, the enum's first value, until a
    ''' caller sets it.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If Type = eAction.OpenFile Then
            OpenFileDialog()
        ElseIf Type = eAction.OpenFolder Then
            OpenFolderDialog()
        ElseIf Type = eAction.SaveFile Then
            SaveFileDialog()
        End If

    End Sub
    Public Property DefaultExt() As String
        Get
            Return pDefaultExt
        End Get
        Set(ByVal value As String)
            pDefaultExt = value
        End Set
    End Property
    Private Sub SaveFileDialog()
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        dlg.CheckFileExists = False
        dlg.CheckPathExists = True
        dlg.AddExtension = True
        dlg.DefaultExt = pDefaultExt
        ' With the default "*.xsd" this yields "files (*.xsd)|*.xsd|All files (*.*)|*.*", so the
        ' first filter is the chosen extension and the second lists every file.
        dlg.Filter = "files (" & pDefaultExt & ")|" & pDefaultExt & "|All files (*.*)|*.*"
        If Not InitDir Is Nothing Then
            dlg.InitialDirectory = InitDir
        End If
        ' Cancelling leaves FileName and the text box unchanged.
        If Not dlg.ShowDialog = DialogResult.OK Then
            Exit Sub
        End If
        ' The setter already puts the path in the text box, so the next line writes the same text
        ' and raises no second TextChanged.
        FileName = dlg.FileName
        txtFind.Text = FileName
    End Sub

    Private Sub OpenFolderDialog()
        Dim dlg As New System.Windows.Forms.FolderBrowserDialog
        Dim dlgresult As System.Windows.Forms.DialogResult
        If txtFind.Text.Length > 0 Then
            dlg.SelectedPath = txtFind.Text
        End If
        dlg.ShowNewFolderButton = False
        dlgresult = dlg.ShowDialog
        If dlgresult = Windows.Forms.DialogResult.OK Then
            ' The folder path goes straight to the text box, so the change event comes from
            ' TextChanged.
            txtFind.Text = dlg.SelectedPath
        End If
    End Sub

    Private Sub OpenFileDialog()
        Dim dlg As New System.Windows.Forms.OpenFileDialog
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        dlg.AddExtension = True
        dlg.DefaultExt = pDefaultExt
        dlg.Filter = "files (" & pDefaultExt & ")|" & pDefaultExt & "|All files (*.*)|*.*"
        If Not InitDir Is Nothing Then
            dlg.InitialDirectory = InitDir
        End If
        If Not dlg.ShowDialog = DialogResult.OK Then
            Exit Sub
        End If
        ' If the chosen file is not on disk, an error message box is created and FileName stays as
        ' it was.
        If File.Exists(dlg.FileName) = False Then
            Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.err, "File doesn´t exists.", "File is missing", "", "")
            Exit Sub
        End If
        FileName = dlg.FileName
        txtFind.Text = FileName
    End Sub
    Property Caption() As String
        Get
            Return pCaption
        End Get
        Set(ByVal value As String)
            pCaption = value
            ' Writing the caption into the text box also changes FileName and raises
            ' myFileNameChanged through TextChanged.
            txtFind.Text = pCaption
        End Set
    End Property
    Property FileName() As String
        Get
            ' Reads the text box each time, so text the user typed counts as the file name even
            ' when no dialog was used.
            pFileNAme = txtFind.Text
            Return pFileNAme
        End Get

        Set(ByVal Value As String)
            pFileNAme = Value
            ' Assigning unchanged text to a TextBox raises no TextChanged, so the event is raised
            ' here. This way every set fires it exactly once.
            If txtFind.Text = pFileNAme Then
                RaiseEvent myFileNameChanged(Nothing, Nothing)
            Else
                txtFind.Text = pFileNAme
            End If
        End Set
    End Property
    Property InitDir() As String
        Get
            Return pInitDir
        End Get
        Set(ByVal value As String)
            pInitDir = value
        End Set
    End Property

    Private Sub txtFind_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.Enter

    End Sub

    Private Sub txtFind_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.Leave

    End Sub

    Private Sub LORVATROFindRectangle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Me.BackColor.GetHashCode <> EPOcolors.background(EPOcolors.enm.active).GetHashCode Then

        End If
    End Sub

    Public Enum eAction
        OpenFolder
        OpenFile
        SaveFile
        ' The program's certificate file field.
        Open = OpenFile
    End Enum
    Public Property Type() As eAction
        Get
            Return pType
        End Get
        Set(ByVal value As eAction)
            pType = value
        End Set
    End Property


    ''' <summary>
    ''' The single source of the event for typed text, dialog results and the Caption and FileName
    ''' setters.
    ''' </summary>
    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        RaiseEvent myFileNameChanged(Nothing, Nothing)

    End Sub
End Class
