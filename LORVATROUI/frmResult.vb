''' <summary>
''' Shows the text given to the constructor in an editor control and lets the user write it to disk,
''' raising Saved with the path after each write. The constructor stores a starting file name that
''' Save reuses, and Save As asks for a path and replaces it.
''' </summary>
Public Class frmResult

    Public Event Saved(ByVal FileName As String)

    Private Sub btnClose_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

    Private Sub frmResult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private pFileName As String
    Public Property FileName() As String
        Get
            Return pFileName
        End Get
        Set(ByVal Value As String)
            pFileName = Value
        End Set
    End Property
    Public Sub New(ByVal Text As String, ByVal xFileName As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        richResult.rtx.Scintilla.Text = Text
        pFileName = xFileName
    End Sub

    Private Sub lblSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub btnSaveAS_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAS.myClick
        Dim R As DialogResult
        Dim dlg As New SaveFileDialog()
        dlg.DefaultExt = "xsl"
        dlg.Filter = "XSL files (*.xsl)|*.xsl;|All files (*.*)|*.*"
        R = dlg.ShowDialog()
        If R = DialogResult.OK Then
            richResult.SaveSTREAM1(dlg.FileName)
            ' Keeps the chosen path so that later Save clicks overwrite the same file without
            ' prompting again.
            pFileName = dlg.FileName
            RaiseEvent Saved(pFileName)
        End If
    End Sub

    Private Sub btnSave_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.myClick
        ' A null or empty name falls through to the Save As dialog, so saving with no name set
        ' asks the user for one.
        If Not pFileName Is Nothing AndAlso pFileName.Length > 0 Then
            richResult.SaveSTREAM1(pFileName)
            RaiseEvent Saved(pFileName)
        Else
            btnSaveAS_myClick(Nothing, Nothing)
        End If
    End Sub
End Class
