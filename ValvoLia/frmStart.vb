''' <summary>
''' Shows the application name, the control background and a Major.Minor.Build version label. On
''' Load, gray 222,222,222 becomes both the back color and the transparency key, so the form
''' background is see-through. DoEvents lets pending messages run.
''' </summary>
Public Class frmStart

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.ShowHelpButton = False
        Me.BackColor = LORVATRO.UI.EPOcolors.backColorControls
        Me.Text = Var.SharedVariables.ApplicationName
    End Sub

    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.FromArgb(222, 222, 222)
        Me.TransparencyKey = Color.FromArgb(222, 222, 222)
        lblVersion.Text = Var.SharedVariables.VersionMajor & "." & Var.SharedVariables.VersionMinor & "." & Var.SharedVariables.Build
        Application.DoEvents()
    End Sub

End Class
