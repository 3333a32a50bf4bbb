''' <summary>
''' Small popup that EPObutton and LORVATROElypse show near the control with its Info text.
''' Written from its callers: borderless, 100 pixels high, not activated and not in the taskbar.
''' </summary>
Public Class frmInfo
    Inherits System.Windows.Forms.Form

    Private lblInfo As New Label

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Size = New Size(220, 100)
        Me.BackColor = EPOcolors.backColorControlsDark
        lblInfo.Dock = DockStyle.Fill
        lblInfo.Padding = New Padding(6)
        lblInfo.BackColor = EPOcolors.backColorControls
        lblInfo.TextAlign = ContentAlignment.MiddleLeft
        Me.Padding = New Padding(1)
        Me.Controls.Add(lblInfo)
    End Sub

    Public Property Info() As String
        Get
            Return lblInfo.Text
        End Get
        Set(ByVal value As String)
            lblInfo.Text = value
        End Set
    End Property

    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True
        End Get
    End Property

End Class
