''' <summary>
''' Holds one shared switch, off by default, telling HtmlConverter whether to encrypt and decrypt
''' text.
''' </summary>
Public Class SharedVariables
    Private Shared pUseEncryption As Boolean = False

    Public Shared Property UseEncryption() As Boolean
        Get
            Return pUseEncryption
        End Get
        Set(ByVal value As Boolean)
            pUseEncryption = value
        End Set
    End Property
End Class
