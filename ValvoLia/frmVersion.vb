' Dialog showing a current and an available version string, whose OK and Cancel buttons close it
' and return the matching DialogResult.
Imports LORVATRO.UI

Public Class frmVersion

    Private Sub btnCancel_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the labels exist before their text is set.
    ''' </summary>
    Public Sub New(ByVal aktual As String, ByVal available As String)
        InitializeComponent()

        Me.lblAvailable.Text = available
        Me.lblVersion.Text = aktual
    End Sub

End Class
