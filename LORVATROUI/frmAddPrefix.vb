''' <summary>
''' Dialog closed by either of two buttons, each setting DialogResult before Close so a caller using
''' ShowDialog gets OK or Cancel back.
''' </summary>
Public Class frmAddPrefix

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        ' Close reports Cancel, the same result ShowDialog gives when the window is shut by other
        ' means.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtPrefix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrefix.Load

    End Sub
End Class
