''' <summary>
''' Dialog that asks for a folder name and leaves it in FolderName for the caller to read after
''' closing: the typed text on create or Enter, Nothing when ended.
''' </summary>
Public Class frmFolderCreate
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

    End Sub

    Private Sub btnLORVATROEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLORVATROEnd.myClick
        ' An empty text box gives an empty string rather than Nothing, so the caller can tell a
        ' dialog that was ended apart from a blank entry.
        FolderName = Nothing
        Me.Close()
    End Sub

    Private pFolderName As String
    Public Property FolderName() As String
        Get
            Return pFolderName
        End Get
        Set(ByVal Value As String)
            pFolderName = Value
        End Set
    End Property

    Private Sub frmFolderCreate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnCreate_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.myClick
        Me.FolderName = Me.txtLorvatroFolder.Text
        Me.Close()
    End Sub
End Class
