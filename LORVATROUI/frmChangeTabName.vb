''' <summary>
''' Dialog closed by either of two buttons, each setting DialogResult before Close so a caller using
''' ShowDialog gets OK or Cancel back.
''' </summary>
Public Class frmChangeTabName

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        ' The result must be set before Close, because the caller reads it once ShowDialog
        ' returns.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtTabName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTabName.Load

    End Sub
End Class
