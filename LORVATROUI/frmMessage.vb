''' <summary>
''' Shows a longer result text, such as the outcome of a schema validation, in a read-only box with
''' a Close button. Written from its callers (LORVATROSourceControl, EPOrichtextBoxXML2).
''' </summary>
Public Class frmMessage
    Inherits frmUI

    Friend WithEvents txtMessage As New TextBox
    ''' <summary>
    ''' Declaring btnClose WithEvents with New attaches btnClose_myClick as the field is
    ''' initialised, before the constructor body runs.
    ''' </summary>
    Friend WithEvents btnClose As New EPObutton

    Public Sub New()
        MyBase.New()
        Me.Caption = "Result"
        Me.Text = "Result"
        Me.ClientSize = New Size(560, 320)
        txtMessage.Multiline = True
        txtMessage.ReadOnly = True
        txtMessage.ScrollBars = ScrollBars.Both
        txtMessage.WordWrap = False
        txtMessage.BackColor = Color.White
        txtMessage.Location = New Point(10, 30)
        txtMessage.Size = New Size(540, 250)
        txtMessage.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        btnClose.Caption = "Close"
        btnClose.Size = New Size(65, 23)
        ' The button's right edge, 485 + 65 = 550, lines up with the box's right edge, 10 + 540.
        ' The anchors keep both gaps when the form is resized.
        btnClose.Location = New Point(485, 288)
        btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.Add(txtMessage)
        Me.Controls.Add(btnClose)
        Me.Controls.SetChildIndex(txtMessage, 0)
        ' Both calls move a control to index 0, so btnClose ends up frontmost, with txtMessage
        ' just behind it.
        Me.Controls.SetChildIndex(btnClose, 0)
    End Sub

    Public Property Message() As String
        Get
            Return txtMessage.Text
        End Get
        Set(ByVal value As String)
            txtMessage.Text = value
        End Set
    End Property

    Private Sub btnClose_myClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub

End Class
