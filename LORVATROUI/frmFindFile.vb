''' <summary>
''' Dialog that shows a caption set by the caller and reports the user's choice through DialogResult
''' as OK or Cancel; the default extension given to the constructor, "*.xsd" when omitted, is kept
''' until Load passes it to LorvatroFind1.
''' </summary>
Public Class frmFindFile

    Private pDefaultEXT As String
    Private Sub btnClose_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Public Property CaptionFile() As String
        Get
            Return Me.lblInfoText.Text
        End Get
        Set(ByVal value As String)
            Me.lblInfoText.Text = value
        End Set
    End Property

    Private Sub btnOK_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmFindFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on each load, so LorvatroFind1 receives the extension kept from the constructor
        ' before the user sees the form.
        LorvatroFind1.DefaultExt = pDefaultEXT
    End Sub

    Sub New(Optional ByVal defaultEXT As String = "*.xsd")
        InitializeComponent()
        pDefaultEXT = defaultEXT
    End Sub
End Class
