' Dialog that shows a list box in the shared control background colour and closes when its button
' raises myClick.
Imports LORVATRO.UI

Public Class frmStatusCode
    Inherits frmUI

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

    Private Sub frmStatusCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.BackColor = EPOcolors.backColorControls

    End Sub
End Class
