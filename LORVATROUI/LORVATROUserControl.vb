Imports MAIN.VAR

Public Class LORVATROUserControl

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub

    Dim pColor As Color = EPOcolors.backColorControls
    Public Property Color() As Color
        Get
            Color = pColor
        End Get
        Set(ByVal Color As Color)
            pColor = Color
            Me.BackColor = pColor
        End Set
    End Property

    ''' <summary>
    ''' child is Object, so .color is late-bound. A direct child without a Color member (a plain
    ''' label or button) is left to show this control's BackColor; the listed types keep their own
    ''' colour.
    ''' </summary>
    Private Sub ChangeWindowBackGround()
        Dim child As Object

        For Each child In Me.Controls
            If Not TypeOf child Is EPOtextbox And Not TypeOf child Is LORVATROFind _
                    And Not TypeOf child Is EPOcombobox And Not TypeOf child Is LORVATROMaskedTextBoxSuma _
                    And Not TypeOf child Is LORVATROMaskedTextBoxTel Then
                Try
                    child.color = pColor
                Catch ex As MissingMemberException
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Children receive pColor, which differs from BackColor when BackColor is set directly.
    ''' </summary>
    Private Sub LORVATROUserControl_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged

        ChangeWindowBackGround()

    End Sub

End Class
