''' <summary>
''' Shows the well-formedness error of an XML text (ValidateXML of the editor controls).
''' </summary>
Public Class frmResult2
    Inherits frmMessage

    Public Sub New(ByVal text As String)
        MyBase.New()
        Me.Caption = "XML validation"
        Me.Text = "XML validation"
        Me.Message = text
    End Sub

End Class
