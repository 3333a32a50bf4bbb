''' <summary>
''' Displays, in WebBrowser1, the page whose address the constructor receives.
''' </summary>
Public Class frmWebBrowser

    Public Sub New(ByVal location As String)
        InitializeComponent()
        ' Throws UriFormatException when location is not an absolute URI.
        Dim wurl As New Uri(location)
        WebBrowser1.Url = wurl

    End Sub

   

    Private Sub btnClose_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
