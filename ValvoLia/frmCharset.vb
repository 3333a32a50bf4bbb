''' <summary>
''' Dialog that holds a chosen charset in the Charset property: OK closes and keeps the current
''' value, while Cancel clears it to Nothing before closing, so callers can test for Nothing.
''' </summary>
Public Class frmCharset
    Inherits LORVATRO.UI.frmUI
    Private pC As String
    Public Property Charset() As String
        Get
            Return Me.pC
        End Get
        Set(ByVal value As String)
            Me.pC = value
        End Set
    End Property
    Private Sub btnOK_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.Close()
    End Sub
    Private Sub comCharset_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Copies the combo box's selected item into the field that Charset returns.
        pC = Me.comCharset2.SelectedItem
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        pC = Nothing
        Me.Close()
    End Sub

    Private Sub frmCharset_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
