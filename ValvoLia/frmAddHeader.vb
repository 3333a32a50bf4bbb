''' <summary>
''' Dialog whose two buttons set DialogResult to OK or Cancel and then close it, so the caller of
''' ShowDialog learns which was pressed.
''' </summary>
Public Class frmAddHeader

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Load

    End Sub
End Class
