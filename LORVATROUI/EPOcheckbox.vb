''' <summary>
''' Check box of the LORVATRO.UI look: a CheckBox with its caption on the control's background.
''' Written from its callers (frmFind, frmColumnsVisible, the options and view dialogs).
''' </summary>
Public Class EPOcheckbox
    Inherits UserControl

    Public Event CheckedChanged As EventHandler
    Public Event myCheckedChanged As EventHandler

    Private WithEvents chk As New CheckBox

    Public Sub New()
        MyBase.New()
        chk.Dock = DockStyle.Fill
        chk.BackColor = Color.Transparent
        Me.Controls.Add(chk)
        Me.BackColor = EPOcolors.backColorControls
    End Sub

    Public Property Caption() As String
        Get
            Return chk.Text
        End Get
        Set(ByVal value As String)
            chk.Text = value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Return chk.Checked
        End Get
        Set(ByVal value As Boolean)
            chk.Checked = value
        End Set
    End Property

    Public ReadOnly Property checkState() As Boolean
        Get
            Return chk.Checked
        End Get
    End Property

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk.CheckedChanged
        RaiseEvent CheckedChanged(Me, e)
        RaiseEvent myCheckedChanged(Me, e)
    End Sub

End Class
